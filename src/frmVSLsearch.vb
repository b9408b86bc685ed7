' Works out the search hours a maritime search area needs and, when the available hours fall
' short, lists alternative ways to spend them. Typing in the area box, or any change to lblS,
' recalculates the required hours into lblHrs. Calculate then fills four list views: the whole
' area at the current spacing, the part of the area the available hours can cover, the whole area
' at a wider spacing, and a series of intermediate spacings. The flags BoolDirty, Processed and
' ClrFrm link these steps. Reset sets ClrFrm while it clears the form, Calculate marks results as
' processed and unsaved, and CheckSave runs before a new search starts or the form closes.
Partial Public Class frmVSLsearch
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuInc3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInc4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInc5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInc6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInc7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIncC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents statLBL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PrtDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrtPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnTSC As System.Windows.Forms.Button
    Friend WithEvents btnWizard As System.Windows.Forms.Button
    Friend WithEvents pictWizardBall As System.Windows.Forms.PictureBox
    Friend WithEvents SolutionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pictWizRtn As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchSpeedConvertorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator

    Sub CheckSave()
        ' Whether the user answers Yes or No, BoolDirty is cleared afterwards, so the user is
        ' asked at most once for the current results.
        If BoolDirty = True Then
            Dim x As Integer = MsgBox("Do you want to save the Maritime Search Calculation?", vbQuestion + vbYesNo, "SAR Calculator)")
            Select Case x
                Case vbYes : Save()

            End Select

        End If
        BoolDirty = False


    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The converter window copies this form's always-on-top setting, so it does not open
        ' hidden behind this form.
        If TopMost = True Then
            frmConvertHrs.TopMost = True
        End If
        frmConvertHrs.Text = "Convert Hours to 10 Knot Equivalent"
        frmConvertHrs.lblKts.Text = "= Hours @ 10 kts"
        frmConvertHrs.Show()
    End Sub

    ''' <summary>
    ''' Any text that does not parse as a number is wiped as soon as a key is released. A lone "."
    ''' is kept so that the user can begin typing a decimal such as ".5".
    ''' </summary>
    Private Sub txtArea_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtArea.KeyUp
        If txtArea.Text = "" Then
            Exit Sub

        ElseIf IsNumeric(txtArea.Text) = False Then
            If txtArea.Text = "." Then
                Exit Sub
            Else
                txtArea.Text = ""
            End If

            Exit Sub
        Else
        End If

    End Sub

    Private Sub txtArea_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtArea.TextChanged, lblS.TextChanged
        If Processed = True Then
            SetTitle()
        End If

        Try
            Dim S As Single
            Dim A As Single

            ' Both text values are converted implicitly. An empty or non-numeric value throws, and
            ' the empty Catch then leaves lblHrs unchanged.
            A = txtArea.Text
            S = lblS.Text

            ' Required hours are the area divided by ten times the lblS value. For example, an
            ' area of 500 with lblS of 2 gives 500 / 20 = 25 hours. ClrFrm stops this update while
            ' Reset is clearing the boxes.
            If ClrFrm = False Then
                lblHrs.Text = Format(A / Val(S * 10), "###.#")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Sub Reset()
        ' Clearing txtArea and lblS below raises the TextChanged handler, and ClrFrm stops that
        ' handler from writing hours during the clear. ClrFrm is set back to False at the end of
        ' this method.
        ClrFrm = True
        WS = 0
        Increment = 0.25
        lblC.Text = ""
        lblHrs.Text = ""
        lblPOD.Text = ""
        lblS.Text = ""
        lblW.Text = ""
        lblHeight.Text = ""

        statLBL.Text = ""
        Filename = ""
        SavedFile = ""
        MyTitle = ""

        txtArea.Text = ""
        txtAvHrs.Text = ""

        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        mnuPrint.Enabled = False
        mnuPrint.Enabled = False
        mnuPDF.Enabled = False

        btnWizard.Visible = False
        lblCompromise.ForeColor = System.Drawing.Color.Navy
        lblCompromise.Text = "Whole Area at Practical Track Spacing"


        mnuTSC.Enabled = False

        ListView1.Items.Clear()
        ListView2.Items.Clear()
        ListView3.Items.Clear()
        ListView4.Items.Clear()

        ' Disposing the default instances means that the next time frmTSCM or frmConvertHrs is
        ' used, a fresh form is created with no leftover values.
        frmTSCM.Dispose()
        frmConvertHrs.Dispose()
        AvailHrs = 0
        SelectedS = 0
        BoolDirty = False
        Processed = False
        Me.Text = "Maritime Search {WS 8}"
        ClrFrm = False
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        ' The user is offered the chance to save before Reset discards the results. After the
        ' reset, the frmTSCM default instance is rebuilt and reloaded by LoadTSCM.
        CheckSave()

        Reset()
        SetIncMnu()
        frmTSCM.Dispose()
        frmTSCM.btnApply.Text = "Apply"
        LoadTSCM()

    End Sub

    Private Sub txtAvHrs_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAvHrs.DragDrop
        txtAvHrs.Text = e.Data.GetData(DataFormats.Text).ToString()
    End Sub

    Private Sub txtAvHrs_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAvHrs.DragEnter
        ' Only plain-text drops are accepted. Any other data leaves the drag effect at None, so
        ' DragDrop is never raised for it.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Calculate()

    End Sub

    Sub Calculate()
        Try
            Dim S As Single = Val(lblS.Text)

            ' An empty or non-numeric area throws here, and the Catch block then clears all four
            ' lists and disables the save and print menus.
            Dim Area As Single = txtArea.Text

            Dim LI As New System.Windows.Forms.ListViewItem
            ListView1.Items.Clear()

            LI.Text = txtArea.Text
            LI.SubItems.Add(lblS.Text)
            LI.SubItems.Add(lblC.Text)
            LI.SubItems.Add(lblPOD.Text)
            ' The first row always covers the whole area, so its coverage is Area / Area, which is
            ' 100%.
            Dim PCI As Single = Area / Area
            LI.SubItems.Add(Format(PCI * 100, "###") + "%")

            ListView1.Items.Add(LI)

            Dim Cnt As Integer

            ' If the available hours cover the required hours, there is nothing to trade off. The
            ' alternative lists are emptied and the code jumps straight to ShowOptions.
            If Val(txtAvHrs.Text) < Val(lblHrs.Text) Then
                lblCompromise.ForeColor = System.Drawing.Color.Firebrick
                lblCompromise.Text = "Whole Area at Practical Track Spacing - (not achievable with available search hours)"
            Else
                lblCompromise.ForeColor = System.Drawing.Color.Navy
                lblCompromise.Text = "Whole Area at Practical Track Spacing"
                ListView2.Items.Clear()
                ListView3.Items.Clear()
                ListView4.Items.Clear()
                GoTo ShowOptions
            End If

            'Show alternative track spacing achievable with available search hours
            LI = New System.Windows.Forms.ListViewItem
            ListView2.Items.Clear()
            ' This row shows the area the available hours can cover at the current spacing. For
            ' example, 10 available hours with lblS of 2 gives 10 × 2 × 10 = 200. Against an area
            ' of 500, that is 200 / 500 = 40% coverage.
            Dim Area2 As Single = Val(txtAvHrs.Text) * Val(lblS.Text) * 10
            LI.Text = Format(Val(Area2), "#,###,###")
            LI.SubItems.Add(lblS.Text)
            LI.SubItems.Add(lblC.Text)
            LI.SubItems.Add(lblPOD.Text)

            PCI = Val(txtAvHrs.Text * Val(lblS.Text) * 10) / Area
            LI.SubItems.Add(Format(PCI * 100, "###") + "%")
            ListView2.Items.Add(LI)

            LI = New System.Windows.Forms.ListViewItem
            ListView3.Items.Clear()
            LI.Text = txtArea.Text

            Dim IdealTS As Single = 0
            ' This row covers the whole area with the hours available by widening the spacing to
            ' Area / (hours × 10). With the same figures, 500 / (10 × 10) gives a spacing of 5.
            ' IdealS keeps that spacing rounded to two decimals for use as the loop limit.
            IdealTS = Area / (Val(txtAvHrs.Text) * 10)
            Dim IdealS As Single = Format(IdealTS, "##.##")
            LI.SubItems.Add(Format(IdealTS, "##.##"))

            Dim IdealWS As Single = 0
            ' The ratio is lblW divided by the new spacing, and it is passed to PODideal to get
            ' this row's POD.
            IdealWS = Val(lblW.Text) / IdealTS
            LI.SubItems.Add(Format(IdealWS, "0.##"))

            LI.SubItems.Add(PODideal(IdealWS))


            PCI = Val(txtArea.Text) / Val(txtArea.Text)
            LI.SubItems.Add(Format(PCI * 100, "###") + "%")
            ListView3.Items.Add(LI)

            ListView4.Items.Clear()

            Dim S2 As Single = S + (Increment)
            Dim S3 As Single = IdealS + (Increment)
            Dim Step1 As Single = Increment
            Dim i As Single

            ' The loop steps the spacing from one Increment above lblS up to one Increment past
            ' IdealS. With lblS of 2, an Increment of 0.25 and IdealS of 5, it tries 2.25, 2.5 and
            ' so on up to 5.25.
            For i = S2 To S3 Step Step1
                If Val(lblHrs.Text) <= Val(txtAvHrs.Text) Then
                    Exit Sub
                Else
                End If
                LI = New System.Windows.Forms.ListViewItem

                Dim A As Single = Val(txtAvHrs.Text) * i * 10

                Area2 = Val(A)

                ' The covered area and the coverage fraction are both capped at the full area, so
                ' no row shows more than 100%.
                If Val(Area2) > Area Then

                    Area2 = Area
                End If
                LI.Text = Format(Val(Area2), "#,###,###")

                LI.SubItems.Add(Format(i, "##.##"))
                IdealWS = Val(lblW.Text) / i
                LI.SubItems.Add(Format(IdealWS, "0.##"))

                LI.SubItems.Add(PODideal(IdealWS))

                PCI = A / CSng(txtArea.Text)
                If PCI > 1 Then
                    PCI = 1
                End If

                LI.SubItems.Add(Format(PCI * 100, "###") + "%")
                ListView4.Items.Add(LI)
                Cnt = Cnt + 1
                ' The loop stops at the first spacing that reaches full coverage. In the example
                ' above, that is a spacing of 5 (10 × 5 × 10 = 500), so the 5.25 step is never
                ' added.
                If PCI = 1 Then
                    Exit For
                End If

            Next i

ShowOptions:
            ' Cnt holds the number of intermediate rows added. More than four rows makes the last
            ' two columns narrower. The no-shortfall path arrives here with Cnt at zero, so it
            ' gets the wider widths.
            If Cnt > 4 Then
                'resize columns 
                ListView4.Columns(3).Width = 85
                ListView4.Columns(4).Width = 65
            Else
                ListView4.Columns(3).Width = 92
                ListView4.Columns(4).Width = 73
            End If
            'Show save options
            If WizardActive = False Then

                mnuSave.Enabled = True
                If SavedFile > "" Then
                    mnuSaveAs.Enabled = True
                End If

                mnuPrint.Enabled = True
                mnuPDF.Enabled = True
            End If

            btnWizard.Visible = False
            ' Processed makes later edits to the area or to lblS call SetTitle. BoolDirty makes
            ' CheckSave prompt before these results are discarded.
            Processed = True
            If Filename = "" Then
                Me.Text = "Maritime Search {WS 8}"
            Else
                Me.Text = "Maritime Search {" + MyTitle + "}"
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
        End Try
    End Sub

    Private Sub frmVSLsearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While the wizard is active, closing skips the save prompt and leaves frmTSCM in place.
        If WizardActive = False Then
            CheckSave()

            frmTSCM.Dispose()
        End If

    End Sub
End Class
