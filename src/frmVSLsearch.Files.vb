Imports System.Drawing.Printing

Partial Public Class frmVSLsearch
    Inherits System.Windows.Forms.Form

    ' The worksheet's state, as frmAirSearch keeps it.
    Dim Processed As Boolean
    ''' <summary>
    ''' The compromise step in nautical miles. SetIncMnu ticks the matching menu item, and each
    ''' change is followed by Calculate.
    ''' </summary>
    Public Increment As Single
    ''' <summary>
    ''' The full path of the last save or open. While it is empty, Save goes through the Save As
    ''' dialog.
    ''' </summary>
    Dim SavedFile As String
    Dim ClrFrm As Boolean

    Sub Save()
        Dim ThisPos As Integer
        Dim i As Integer
        ' Nothing is written while Processed is False, whether through Save or SaveNew.
        If Processed = False Then Exit Sub
        If SavedFile = "" Then
            SaveNew()
        Else
            SaveFile2(SavedFile)
            ThisPos = Len(SavedFile)
            ' Scans back to the last backslash to take the bare file name from the full path.
            For i = ThisPos To 1 Step -1

                If Mid(SavedFile, i, 1) = "\" Then
                    ' For example, "C:\Data\Case.scd" has length 16 and its last backslash at 8,
                    ' so Mid(9, 8) gives "Case.scd". A path with no backslash leaves Filename
                    ' unchanged.
                    Filename = Mid(SavedFile, i + 1, ThisPos - i)
                    Exit For
                End If
            Next i

            ThisPos = Len(Filename)
            ' Drops the last four characters, the ".scd" extension, for the title. This needs a
            ' name of at least four characters.
            MyTitle = Mid(Filename, 1, ThisPos - 4)
            ' The title has no trailing "*", so the TextChanged handler returns Calculate to its
            ' normal colour.
            Text = "Maritime Search {" & MyTitle & "}"
            BoolDirty = False

        End If
    End Sub

    Sub SaveNew()
        Dim ThisPos As Integer
        Dim i As Integer
        If Processed = False Then Exit Sub
        ' An unnamed worksheet is offered as, for example, "Worksheet 8.scd" when WS is 8.
        If Filename = "" Then Filename = "Worksheet " & WS & ".scd"

        SaveFileDialog1.Filter = "Search Area Calculator files (*.scd)|*.scd"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.FileName = Filename
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The file is written before SavedFile is set, so later Saves go straight to this
            ' path. Cancelling leaves the name, title and dirty flag unchanged.
            SaveFile2(SaveFileDialog1.FileName)
            SavedFile = SaveFileDialog1.FileName
            ThisPos = Len(SaveFileDialog1.FileName)
            For i = ThisPos To 1 Step -1

                If Mid(SaveFileDialog1.FileName, i, 1) = "\" Then
                    Filename = Mid(SaveFileDialog1.FileName, i + 1, ThisPos - i)
                    Exit For
                End If
            Next i

            ThisPos = Len(Filename)
            ' For example, "Case.scd" has length 8, so Mid(1, 4) gives "Case" for the title.
            MyTitle = Mid(Filename, 1, ThisPos - 4)
            Text = "Maritime Search {" & MyTitle & "}"
            ' Save As becomes available once the worksheet has a file.
            mnuSaveAs.Enabled = True
            BoolDirty = False

        End If
    End Sub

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
        ' For example, 0.25 shows as "(Increment: 0.25nm)", using the current culture's decimal
        ' separator.
        lblIncrement.Text = "(Increment: " & Increment.ToString & "nm)"
        Select Case Increment
            ' The F suffix is required here: Increment is a Single, and against a Double literal
            ' 0.1 it would widen to 0.100000001… and never match. The other cases are exactly
            ' representable, and any other value falls through to the custom item.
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
    Private Sub frmVSLsearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' As Air Search: the default increment and the columns shared out across each list.
        Increment = 0.25
        ' The loop counts ListView1's columns and indexes the other three lists with the same W,
        ' so each needs at least as many columns. Each share is rounded into the Integer width;
        ' for example, 500 / 5 gives 100.
        For W = 0 To ListView1.Columns.Count - 1
            ListView1.Columns(W).Width = ListView1.Width / ListView1.Columns.Count
            ListView2.Columns(W).Width = ListView2.Width / ListView2.Columns.Count
            ListView3.Columns(W).Width = ListView3.Width / ListView3.Columns.Count
            ListView4.Columns(W).Width = ListView4.Width / ListView4.Columns.Count
        Next
        ListView4.Columns(4).Width -= 5
        Filename = ""
        MyTitle = ""
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' A worksheet number of zero cannot be saved.
        If WS = 0 Then Exit Sub
        ' Any non-empty path compares greater than "".
        If SavedFile > "" Then
            Save()
        Else
            SaveNew()
        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim ThisPos As Integer

        ' Runs before the dialog, so it runs even if the user then cancels the open.
        CheckSave()
        OpenFileDialog1.Filter = "Compatible files (*.scd)|*.scd"
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' The form is reset before loading so that values from the previous worksheet do
                ' not survive.
                Reset()
                OpenFile2(OpenFileDialog1.FileName)
                ' SafeFileName is already the bare name, so no backslash scan is needed here.
                Filename = OpenFileDialog1.SafeFileName
                SavedFile = OpenFileDialog1.FileName
                ThisPos = Len(Filename)
                MyTitle = Mid(Filename, 1, ThisPos - 4)
                Text = "Maritime Search {" & MyTitle & "}"

                ' Brings the ticks and the increment label into line with whatever Increment holds
                ' after OpenFile2.
                SetIncMnu()
                Calculate()

                ' This must follow Calculate, which sets the flag to True.
                BoolDirty = False
            Catch ex As Exception
                MsgBox("There was a problem opening the file", MsgBoxStyle.Critical, "SAR Calculator")
                ' Clearing both names makes the next Save go through the Save As dialog.
                Filename = ""
                SavedFile = ""
            End Try

        End If

    End Sub

    Private Sub btnTSC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSC.Click, mnuTSC.Click
        frmTSCM.btnApply.Text = "Apply"
        ' In wizard mode the form is shown modeless; otherwise LoadTSCM opens it as a modal
        ' dialog.
        If WizardActive = True Then
            frmTSCM.Show()
        Else
            LoadTSCM()
        End If
    End Sub

    Private Sub mnuInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInc1.Click, mnuInc2.Click, mnuInc3.Click, mnuInc4.Click, mnuInc5.Click, mnuInc6.Click, mnuInc7.Click
        Dim Steps() As Single = {0.1F, 0.25, 0.5, 1, 1.5, 2, 5}
        ' Steps runs parallel to the menu items, so the clicked item's position picks its step;
        ' for example, mnuInc3 gives 0.5.
        Increment = Steps(Array.IndexOf({mnuInc1, mnuInc2, mnuInc3, mnuInc4, mnuInc5, mnuInc6, mnuInc7}, sender))
        SetIncMnu()
        Calculate()
    End Sub

    Private Sub mnuIncC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIncC.Click
        ' The InputBox text is converted to Single on assignment. Empty text from Cancel or
        ' non-numeric text throws, and the outer Catch leaves Increment unchanged.
        Dim TempInc As Single = 0
        Try
            If Me.TopMost Then
                Me.TopMost = False
                ' The inner Finally restores TopMost even when the conversion throws.
                Try
                    TempInc = InputBox("Enter a value to increment the compromise calculations by;", Me.Text)
                Finally
                    Me.TopMost = True
                End Try
            Else
                TempInc = InputBox("Enter a value to increment the compromise calculations by;", Me.Text)
            End If
            ' Zero or negative entries are ignored.
            If TempInc > 0 Then
                Increment = TempInc
                SetIncMnu()
                Calculate()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Calculate()
        Try
            ' The Finally sets frmMenu.TopMost to True afterwards whatever it was before.
            frmMenu.TopMost = False
            PrtPreview.Document = PrtDoc
            PrtPreview.ShowDialog()
        Catch ex As Exception
            MsgBox("An error has occured printing the solution", MsgBoxStyle.Critical, "SAR Calculator")
        Finally
            frmMenu.TopMost = True
        End Try
    End Sub

    Private Sub PrtDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrtDoc.PrintPage
        ' Prints this worksheet with its title, the "Search Platform" heading and the target label
        ' text.
        PrintWorksheet(Me, e, "Maritime Search - Worksheet 8", "Search Platform", statLBL.Text)
    End Sub

    Private Sub btnWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWizard.Click
        WizardCompromise(Me)
    End Sub

    Private Sub pictWizardBall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictWizardBall.Click
        ShowWizardHelp(frmWizardHelp.pnlSearch)
    End Sub

    Private Sub ListView_ItemChecked(ByVal sender As Object, ByVal e As ItemCheckedEventArgs) Handles ListView1.ItemChecked, ListView2.ItemChecked, ListView3.ItemChecked, ListView4.ItemChecked
        WizardRowChecked(Me, e.Item)
    End Sub
End Class
