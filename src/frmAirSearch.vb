' Handles the aviation search form's top-level actions: starting a new calculation, choosing the
' search increment, opening helper forms and closing. Each increment menu item sets the shared
' Increment value, refreshes the menu with SetIncMnu, reruns Calculate and only then rewrites
' lblIncrement, so the label follows the value just applied. Starting a new calculation and
' closing both go through CheckSave first, which prompts only when BoolDirty is set. Reset returns
' the form, its four list views, the file and title state and the AvailHrs, SelectedS and
' Processed flags to their starting values, and disposes the frmTSC and frmConvertHrs forms.
Partial Public Class frmAirSearch
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblIncrement As System.Windows.Forms.Label
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTSC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsClock As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsUTC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsLCL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents statLBL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblBuff As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrtDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrtPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents btnWizard As System.Windows.Forms.Button
    Friend WithEvents pictWizardBall As System.Windows.Forms.PictureBox
    Friend WithEvents SolutionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pictWizRtn As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchTASConvertorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FuelAreaCalculatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Asks about saving only when BoolDirty is True, and calls Save only on Yes. BoolDirty is
    ''' cleared afterwards whatever the answer, so choosing No discards the pending change and a
    ''' second call does not ask again.
    ''' </summary>
    Sub CheckSave()
        If BoolDirty = True Then
            Dim answer = MsgBox("Do you want to save the Air Search Calculation?", vbYesNo + vbQuestion, "SAR Calculator)")
            Select Case answer
                Case vbYes
                    Save()
            End Select
        End If
        BoolDirty = False
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTSC.Click
        frmTSC.btnApply.Text = "Apply"
        ' While the wizard runs, the existing frmTSC is shown directly; otherwise LoadTSC is
        ' called.
        If WizardActive = True Then
            frmTSC.Show()
        Else
            LoadTSC()
        End If
    End Sub
    
    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the box on any key that leaves non-numeric text, so "12a" becomes empty while "3.5"
    ''' stays. A lone "." is kept so the user can begin a decimal value.
    ''' </summary>
    Private Sub txtArea_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtArea.KeyUp
        If txtArea.Text = "" Then
            Exit Sub
        End If
        If Not IsNumeric(txtArea.Text) Then
            If txtArea.Text = "." Then
                Exit Sub
            Else
                txtArea.Text = ""
                Exit Sub
            End If
        End If

    End Sub
    Private Sub NewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewToolStripMenuItem.Click

        ' CheckSave must come before Reset, because Reset sets BoolDirty to False and the prompt
        ' would then never appear.
        CheckSave()
        Reset()

        ' Called after Reset so the increment menu reflects the 0.25 default Reset just restored.
        SetIncMnu()


        ' Uses frmTSC's default form instance, so the btnApply access below works on a fresh form
        ' after this Dispose.
        frmTSC.Dispose()

        frmTSC.btnApply.Text = "Apply"

        LoadTSC()

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Calculate()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The converter is made topmost only when this form is, so it is not hidden behind it.
        If TopMost Then frmConvertHrs.TopMost = True
        frmConvertHrs.Show()
    End Sub
    
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Keeps the status label as wide as the clock button on every activation.
        lblBuff.Width = tsClock.Width
        
    End Sub
    Private Sub frmAirSearch_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' With the wizard active, closing skips both the save prompt and the frmTSC disposal.
        If WizardActive = True Then Exit Sub

        CheckSave()

        frmTSC.Dispose()

    End Sub
    
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
       

        ' 0.25 matches the value Reset and the mnuInc2 handler use.
        Increment = 0.25 'set default

        ' Splits each list's width evenly among its columns, for example 400 pixels over 5 columns
        ' gives 80 each. The count comes from ListView1, so every other list needs at least that
        ' many columns.
        For W = 0 To ListView1.Columns.Count - 1
            ListView1.Columns(W).Width = ListView1.Width / ListView1.Columns.Count
            ListView2.Columns(W).Width = ListView2.Width / ListView2.Columns.Count
            ListView3.Columns(W).Width = ListView3.Width / ListView3.Columns.Count
            ListView4.Columns(W).Width = ListView4.Width / ListView4.Columns.Count
        Next

        ' ListView4 needs at least five columns for this index to exist.
        ListView4.Columns(4).Width -= 5

        Filename = ""
        MyTitle = ""


    End Sub

    ''' <summary>
    ''' All the increment handlers follow one order: set Increment, SetIncMnu, Calculate, then the
    ''' label. mnuInc1 through mnuInc7 map to 0.1, 0.25, 0.5, 1, 1.5, 2 and 5.
    ''' </summary>
    Private Sub NmToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles mnuInc6.Click

        Increment = 2
        SetIncMnu()
        Calculate()

        lblIncrement.Text = "(Increment: 2nm)"

    End Sub

    Private Sub NmToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles mnuInc5.Click

        Increment = 1.5
        SetIncMnu()
        Calculate()
        lblIncrement.Text = "(Increment: 1.5nm)"

    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles mnuInc4.Click

        Increment = 1
        SetIncMnu()
        Calculate()
        lblIncrement.Text = "(Increment: 1nm)"

    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As System.Object, e As System.EventArgs) Handles mnuInc3.Click

        Increment = 0.5
        SetIncMnu()
        Calculate()
        lblIncrement.Text = "(Increment: .5nm)"

    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As System.Object, e As System.EventArgs) Handles mnuInc1.Click

        Increment = 0.1
        SetIncMnu()
        Calculate()
        lblIncrement.Text = "(Increment: .1nm)"

    End Sub

    Private Sub NmToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles mnuInc7.Click

        Increment = 5
        SetIncMnu()
        Calculate()
        lblIncrement.Text = "(Increment: 5nm)"

    End Sub

    Sub Reset()

        ' ClrFrm stays True while every field is cleared and returns to False only at the end of
        ' Reset, so any code reading it during the clearing sees the form as being reset.
        ClrFrm = True

        WS = 0
        Increment = 0.25

        lblC.Text = ""
        lblHrs.Text = ""
        lblPOD.Text = ""
        lblS.Text = ""
        lblW.Text = ""
        lblHeight.Text = ""
        ' lblIncrement is not among the cleared labels, so it keeps the last increment text even
        ' though Increment returns to 0.25.
        statLBL.Text = ""

        Filename = ""
        SavedFile = ""
        MyTitle = ""

        txtArea.Text = ""
        txtAvHrs.Text = ""

        ' The save, print and PDF items stay disabled until they are enabled again elsewhere.
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        mnuPrint.Enabled = False
        mnuPDF.Enabled = False

        btnWizard.Visible = False

        lblCompromise.ForeColor = Color.Navy
        lblCompromise.Text = "Whole Area at Practical Track Spacing"

        mnuTSC.Enabled = False

        ListView1.Items.Clear()
        ListView2.Items.Clear()
        ListView3.Items.Clear()
        ListView4.Items.Clear()

        ' Both helper forms are disposed so the next use starts from a new default instance with
        ' no values left over.
        frmTSC.Dispose()

        frmConvertHrs.Dispose()

        AvailHrs = 0
        SelectedS = 0
        ' Cleared here so a later CheckSave does not prompt for a form that was just emptied.
        BoolDirty = False
        Processed = False

        ' Sets the title to the fixed starting text, after MyTitle and Filename have been emptied
        ' above.
        Text = "Aviation Search  {WS 2/3}"

        ClrFrm = False

    End Sub

 

    ''' <summary>
    ''' Restores the default 0.25 increment, matching the value set in Load and Reset.
    ''' </summary>
    Private Sub mnuIncrement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInc2.Click

        Increment = 0.25
        SetIncMnu()
        Calculate()
        lblIncrement.Text = "(Increment: .25nm)"

    End Sub
End Class
