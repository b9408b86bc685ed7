' Builds the aviation search results grid from the form's inputs, and handles saving, opening and
' the increment menu. Calculate fills four list views in turn: the whole area at the current
' spacing, the area the available hours can cover, the spacing needed to cover the whole area, and
' a series of compromise spacings. The shared fields tie these together. Processed gates saving,
' BoolDirty marks unsaved results, and SavedFile, Filename and MyTitle drive the window caption.
' Save, SaveNew and the Open handler all rebuild the caption by the same steps, and opening
' recalculates straight away.
Partial Public Class frmAirSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True only after Calculate finishes without error; Save and SaveNew do nothing while it
    ''' is False.
    ''' </summary>
    Dim Processed As Boolean
    ''' <summary>
    ''' Worksheet number used in the default "Worksheet N.scd" name; the Save menu handler returns
    ''' at once while it is zero.
    ''' </summary>
    Public WS As Integer
    ''' <summary>
    ''' Step between compromise spacings in Calculate's loop; SetIncMnu ticks the matching menu item
    ''' from it.
    ''' </summary>
    Public Increment As Single
    ''' <summary>
    ''' Set True after each calculation and cleared after a successful save or open.
    ''' </summary>
    Dim BoolDirty As Boolean
    ''' <summary>
    ''' File name without its folder; MyTitle is this name minus its last four characters, such as
    ''' ".scd".
    ''' </summary>
    Dim Filename As String
    Dim MyTitle As String
    Dim SavedFile As String

    Friend WithEvents txtAvHrs As System.Windows.Forms.TextBox
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents lblPOD As System.Windows.Forms.Label
    Friend WithEvents lblC As System.Windows.Forms.Label
    Friend WithEvents lblHrs As System.Windows.Forms.Label
    Friend WithEvents lblS As System.Windows.Forms.Label
    Friend WithEvents lblW As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents lblCompromise As System.Windows.Forms.Label
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents mnuInc4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInc3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInc2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInc1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInc6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInc5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInc7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIncC As System.Windows.Forms.ToolStripMenuItem

    Public Sub Calculate()
        Try
            Dim TMPsearchHrs As Single
            Dim ThisArea As Single
            Dim UnitsArray As Single
            Dim TempString As String
            Dim TempS As Single
            Dim TempW As Single
            Dim TempK As Single
            Dim ItemX As ListViewItem
            Dim TMPsearchKts As Single
            Dim TMPAreaKM As Single
            Dim TMPsearchHrs2 As Single
            Dim Count As Integer

            ' Val gives 0 on non-numeric text, but assigning txtArea.Text to a Single throws on
            ' non-numeric text, which sends control to the Catch block.
            TMPsearchKts = Val(lblS.Text)
            TMPAreaKM = txtArea.Text

            ItemX = New ListViewItem
            ListView1.Items.Clear()
            ItemX.Text = txtArea.Text
            ItemX.SubItems.Add(lblS.Text)
            ItemX.SubItems.Add(lblC.Text)
            ItemX.SubItems.Add(lblPOD.Text)
            ' Dividing the area by itself gives 1, so for any nonzero area this row shows "100%".
            UnitsArray = TMPAreaKM / TMPAreaKM
            ItemX.SubItems.Add(Format(UnitsArray * 100, "###") & "%")
            ListView1.Items.Add(ItemX)


            ' When the available hours fall short of lblHrs, the compromise tables are built.
            ' Otherwise they are cleared and control jumps to column formatting.
            If Val(txtAvHrs.Text) < Val(lblHrs.Text) Then
                lblCompromise.ForeColor = Color.Firebrick
                lblCompromise.Text = "Whole Area at Practical Track Spacing - (not achievable with available search hours)"
            Else
                lblCompromise.ForeColor = Color.Navy
                lblCompromise.Text = "Whole Area at Practical Track Spacing"
                ListView2.Items.Clear()
                ListView3.Items.Clear()
                ListView4.Items.Clear()
                GoTo FormatColumns
            End If

            ItemX = New ListViewItem
            ListView2.Items.Clear()
            ' Covered area is available hours × lblS × 120, for example 2 hours × 0.5 × 120 = 120.
            TempString = (Val(txtAvHrs.Text) * Val(lblS.Text)) * 120
            ItemX.Text = Format(Val(TempString), "#,###,###")
            ItemX.SubItems.Add(lblS.Text)
            ItemX.SubItems.Add(lblC.Text)
            ItemX.SubItems.Add(lblPOD.Text)
            ' The covered area as a fraction of the whole area. With 120 of 240 the row shows 50%;
            ' this value is not clamped, unlike in the loop below.
            UnitsArray = Val(txtAvHrs.Text * Val(lblS.Text) * 120) / TMPAreaKM
            ItemX.SubItems.Add(Format(UnitsArray * 100, "###") & "%")
            ListView2.Items.Add(ItemX)

            ItemX = New ListViewItem
            ListView3.Items.Clear()
            ItemX.Text = txtArea.Text
            ' The spacing that spreads the available hours over the whole area: area ÷ (hours ×
            ' 120). For example 240 ÷ (2 × 120) = 1.
            TempK = TMPAreaKM / (Val(txtAvHrs.Text) * 120)
            ' TempS keeps this spacing rounded to two decimals as the loop's upper bound. Format
            ' returns text that is converted back to Single.
            TempS = Format(TempK, "##.##")
            ItemX.SubItems.Add(Format(TempK, "##.##"))
            ' Divides lblW by the spacing; the result is shown and passed to PODideal.
            TempW = Val(lblW.Text) / TempK
            ItemX.SubItems.Add(Format(TempW, "0.##"))
            ItemX.SubItems.Add(PODideal(TempW))
            UnitsArray = Val(txtArea.Text) / Val(txtArea.Text)
            ItemX.SubItems.Add(Format(UnitsArray * 100, "###") & "%")
            ListView3.Items.Add(ItemX)


            ListView4.Items.Clear()
            ' The loop runs from one increment above lblS up to one increment past TempS. With
            ' lblS 0.5, Increment 0.5 and TempS 1, it tries 1.0 and 1.5.
            TMPsearchHrs = TMPsearchKts + Increment
            TMPsearchHrs2 = CSng(TempS) + Increment
            For ThisArea = TMPsearchHrs To TMPsearchHrs2 Step Increment

                If Val(lblHrs.Text) > Val(txtAvHrs.Text) Then
                    ItemX = New ListViewItem
                    TempK = Val(txtAvHrs.Text) * ThisArea * 120
                    TempString = Val(TempK)
                    ' The displayed covered area is capped at the whole area.
                    If Val(TempString) > TMPAreaKM Then TempString = TMPAreaKM
                    ItemX.Text = Format(Val(TempString), "#,###,###")
                    ItemX.SubItems.Add(Format(ThisArea, "##.##"))

                    TempW = Val(lblW.Text) / ThisArea
                    ItemX.SubItems.Add(Format(TempW, "0.##"))
                    ItemX.SubItems.Add(PODideal(TempW))

                    ' Coverage fraction, clamped to 1 on the next line. The loop stops at the
                    ' first spacing that reaches full coverage, so at most one 100% row is listed.
                    UnitsArray = TempK / CSng(txtArea.Text)
                    If UnitsArray > 1 Then UnitsArray = 1

                    ItemX.SubItems.Add(Format(UnitsArray * 100, "###") & "%")
                    ListView4.Items.Add(ItemX)
                    Count = Count + 1
                    If UnitsArray = 1 Then Exit For
                Else
                    Exit Sub
                End If
            Next ThisArea

FormatColumns:
            ' Column widths depend on how many compromise rows were added: more than four gives
            ' narrower columns 3 and 4.
            If Count > 4 Then
                ListView4.Columns(3).Width = 83
                ListView4.Columns(4).Width = 65
            Else
                ListView4.Columns(3).Width = 92
                ListView4.Columns(4).Width = 73
            End If
            ' The file menus are enabled only outside the wizard. Save As also needs a file that
            ' was already saved.
            If WizardActive = False Then
                mnuSave.Enabled = True
                If SavedFile > "" Then mnuSaveAs.Enabled = True
                mnuPrint.Enabled = True
                mnuPDF.Enabled = True
            End If
            btnWizard.Visible = False

            Processed = True

            ' With no file name the caption shows the generic worksheet label; otherwise it shows
            ' the saved title.
            If Filename = "" Then
                Text = "Aviation Search  {WS 2/3}"
            Else
                Text = "Aviation Search {" & MyTitle & "}"
            End If
            BoolDirty = True

        Catch ex As Exception
            ListView1.Items.Clear()
            ListView2.Items.Clear()
            ListView3.Items.Clear()
            ListView4.Items.Clear()
            mnuSave.Enabled = False
            mnuSaveAs.Enabled = False
            mnuPrint.Enabled = False
            mnuPDF.Enabled = False
            btnWizard.Visible = False
            Processed = False
        End Try
    End Sub

    ''' <summary>
    ''' A drop replaces the whole box text with the dragged text; DragEnter allows only text drops,
    ''' and only as a copy.
    ''' </summary>
    Private Sub txtAvHrs_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAvHrs.DragDrop

        txtAvHrs.Text = e.Data.GetData(DataFormats.Text).ToString()
    End Sub

    Private Sub txtAvHrs_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAvHrs.DragEnter

        If e.Data.GetDataPresent(DataFormats.Text) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub txtAvHrs_ImeModeChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Runs after each key. Non-numeric text is cleared, except a lone "." so that decimals can be
    ''' started. Enter runs the calculation.
    ''' </summary>
    Private Sub txtAvHrs_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAvHrs.KeyUp

        If txtAvHrs.Text = "" Then Exit Sub
        If Not IsNumeric(txtAvHrs.Text) Then
            If txtAvHrs.Text = "." Then Exit Sub
            txtAvHrs.Text = ""
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then Calculate()
    End Sub

    ''' <summary>
    ''' A custom increment is read from an input box. TopMost is dropped while the box is shown and
    ''' restored in Finally, even when the input throws.
    ''' </summary>
    Private Sub CustomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIncC.Click
        Dim TempInc As Single = 0
        Try
            If Me.TopMost Then
                Me.TopMost = False
                Try
                    TempInc = InputBox("Enter a value to increment the compromise calculations by;", Me.Text)
                Finally
                    Me.TopMost = True
                End Try
            Else
                TempInc = InputBox("Enter a value to increment the compromise calculations by;", Me.Text)
            End If
            ' Zero, negative or non-numeric input is ignored; non-numeric text throws when
            ' converted to Single and the empty Catch swallows it. The label is rewritten after
            ' SetIncMnu so it shows the value rounded to two decimals.
            If TempInc > 0 Then
                Increment = TempInc
                SetIncMnu()
                Calculate()
                lblIncrement.Text = "(Increment: " & Format(TempInc, "##.##") & "nm)"
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A file that has already been saved is overwritten in place; otherwise the user is asked for
    ''' a name.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If WS = 0 Then Exit Sub
        If SavedFile > "" Then
            Save()
        Else
            SaveNew()
        End If
    End Sub

    Sub Save()
        Dim ThisPos As Integer
        Dim i As Integer
        If Processed = False Then Exit Sub
        If SavedFile = "" Then
            SaveNew()
        Else
            SaveFile(SavedFile)
            ThisPos = Len(SavedFile)
            ' Scans backwards for the last backslash and keeps the text after it as Filename. If
            ' there is no backslash, Filename stays as it was.
            For i = ThisPos To 1 Step -1

                If Mid(SavedFile, i, 1) = "\" Then
                    Filename = Mid(SavedFile, i + 1, ThisPos - i)
                    Exit For
                End If
            Next i

            ThisPos = Len(Filename)
            ' Drops the last four characters, for example "Route.scd" becomes "Route".
            MyTitle = Mid(Filename, 1, ThisPos - 4)
            Text = "Aviation Search {" & MyTitle & "}"
            BoolDirty = False

        End If
    End Sub

    Sub SaveNew()
        Dim ThisPos As Integer
        Dim i As Integer
        If Processed = False Then Exit Sub
        ' Defaults the dialog name to "Worksheet N.scd" using WS when nothing has been named yet.
        If Filename = "" Then Filename = "Worksheet " & WS & ".scd"

        SaveFileDialog1.Filter = "Search Area Calculator files (*.scd)|*.scd"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.FileName = Filename
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The file is written first; SavedFile, the caption and Save As are updated only after
            ' that.
            SaveFile(SaveFileDialog1.FileName)
            SavedFile = SaveFileDialog1.FileName
            ThisPos = Len(SaveFileDialog1.FileName)
            For i = ThisPos To 1 Step -1

                If Mid(SaveFileDialog1.FileName, i, 1) = "\" Then
                    Filename = Mid(SaveFileDialog1.FileName, i + 1, ThisPos - i)
                    Exit For
                End If
            Next i

            ThisPos = Len(Filename)
            MyTitle = Mid(Filename, 1, ThisPos - 4)
            Text = "Aviation Search {" & MyTitle & "}"
            mnuSaveAs.Enabled = True
            BoolDirty = False

        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim ThisPos As Integer

        ' Offers to save pending work before the dialog, then Reset clears the form before
        ' OpenFile loads it.
        CheckSave()
        OpenFileDialog1.Filter = "Compatible files (*.scd)|*.scd"
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                Reset()
                OpenFile(OpenFileDialog1.FileName)
                Filename = OpenFileDialog1.SafeFileName
                SavedFile = OpenFileDialog1.FileName
                ThisPos = Len(Filename)
                MyTitle = Mid(Filename, 1, ThisPos - 4)
                Text = "Aviation Search {" & MyTitle & "}"

                ' The menu is synced to the loaded increment, then the tables are rebuilt.
                ' BoolDirty is cleared last because Calculate sets it True.
                SetIncMnu()
                Calculate()

                BoolDirty = False
            Catch ex As Exception
                MsgBox("There was a problem opening the file", MsgBoxStyle.Critical, "SAR Calculator")
                Filename = ""
                SavedFile = ""
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Unticks every increment item, then ticks the one that matches exactly, or the custom item
    ''' for any other value.
    ''' </summary>
    Sub SetIncMnu()
        'Set chx for previously selected increment
        mnuInc6.Checked = False
        mnuInc5.Checked = False
        mnuInc4.Checked = False
        mnuInc3.Checked = False
        mnuInc2.Checked = False
        mnuInc1.Checked = False
        mnuInc7.Checked = False
        mnuIncC.Checked = False
        lblIncrement.Text = "(Increment: " & Increment.ToString & "nm)"
        Select Case Increment
            ' The F suffix makes this a Single 0.1. Compared with the Double 0.1 it would not
            ' match, because Increment is a Single; 0.25, 0.5 and the whole numbers are exact in
            ' both types.
            Case Is = 0.1F
                mnuInc1.Checked = True
            Case Is = 0.25
                mnuInc2.Checked = True
            Case Is = 0.5
                mnuInc3.Checked = True
            Case Is = 1
                mnuInc4.Checked = True
            Case Is = 1.5
                mnuInc5.Checked = True
            Case Is = 2
                mnuInc6.Checked = True
            Case Is = 5
                mnuInc7.Checked = True
            Case Else
                mnuIncC.Checked = True
        End Select
    End Sub

    Private Sub ConvertKtsHrsCalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmConvertHrs.Show()
    End Sub

    Private Sub TrackSpaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTSC.Click
        LoadTSC()
    End Sub

    ''' <summary>
    ''' Hides the Apply button on the track spacing form before loading it.
    ''' </summary>
    Private Sub AirSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmTSC.btnApply.Visible = False
        LoadTSC()
    End Sub

    ''' <summary>
    ''' Shows day, hour and minute as six two-digit figures, for example the 5th at 09:07 gives
    ''' "050907", followed by "(UTC)" or "(L)".
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If tsUTC.Checked Then
            Dim d = Format(DateTime.UtcNow.Day, "00")
            Dim h = Format(DateTime.UtcNow.Hour, "00")
            Dim m = Format(DateTime.UtcNow.Minute, "00")
            tsClock.Text = d & h & m & "(UTC)"
        Else
            Dim d = Format(DateTime.Now.Day, "00")
            Dim h = Format(DateTime.Now.Hour, "00")
            Dim m = Format(DateTime.Now.Minute, "00")
            tsClock.Text = d & h & m & "(L)"
        End If
    End Sub

    ''' <summary>
    ''' The local and UTC items act as a pair: selecting one clears the other, and the timer reads
    ''' tsUTC on each tick.
    ''' </summary>
    Private Sub tsLCL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLCL.Click
        tsLCL.Checked = True
        tsUTC.Checked = False
    End Sub

    Private Sub tsUTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsUTC.Click
        tsLCL.Checked = False
        tsUTC.Checked = True
    End Sub

End Class
