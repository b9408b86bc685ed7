' Handles the search form's menu actions: switching always-on-top, opening the TSC, conversion and
' fuel windows, and Save As. When the area or lblS text changes, it recalculates the hours label.
' It also marks unsaved work by adding "*" to the title, and the form's own TextChanged handler
' then turns btnCalc red. While ClrFrm is True, the hours recalculation is skipped.
Partial Public Class frmAirSearch
    Inherits System.Windows.Forms.Form

    Dim ClrFrm As Boolean
    '                                  prevents the LBS from recalculating to Zero. prevents Missing Value error
    '                                  when Setting Fuel LBS  and hours  
    '                    Calculator

    Friend WithEvents btnCalc As System.Windows.Forms.Button

    ''' <summary>
    ''' Returns to frmTSC in wizard mode, with Apply and Close hidden and the wizard pictures shown.
    ''' </summary>
    Private Sub pictWizRtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictWizRtn.Click
        Me.Hide()
        My.Forms.frmTSC.btnApply.Visible = False
        My.Forms.frmTSC.btnClose.Visible = False
        My.Forms.frmTSC.pictWizardBall.Visible = True
        My.Forms.frmTSC.pictWizRtn.Visible = True
        My.Forms.frmTSC.Show()


    End Sub

    Private Sub txtArea_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtArea.TextChanged, lblS.TextChanged
        Dim Q1, Q2 As Single
        If Processed = True Then SetTitle()
        Try
            Q1 = CSng(txtArea.Text)
            Q2 = CSng(lblS.Text)
            ' Hours are area / (lblS * 120). For example, area 2400 with lblS 10 gives 2400 / 1200
            ' = 2. If either text is not numeric, CSng throws, the empty Catch swallows it, and
            ' lblHrs keeps its old value.
            If ClrFrm = False Then lblHrs.Text = Format(Q1 / (Q2 * 120), "###.#")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The trailing "*" added here is what frmAirSearch_TextChanged looks for to colour btnCalc.
    ''' </summary>
    Sub SetTitle()
        If Filename = "" Then
            Me.Text = "Aviation Search {WS 2/3}" & " *"
        Else
            Me.Text = "Aviation Search {" & MyTitle & "}" & "  " & "*"
        End If
        BoolDirty = True
    End Sub

    Private Sub frmAirSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Dim myString As String
        'Turn save button Red when frmTitle has a * indicating an unsaved change
        Try
            myString = Me.Text
            Dim strLen As Integer = Len(myString)
            ' An empty title gives strLen 0, so Mid throws and the Catch leaves the button colour
            ' unchanged.
            If Mid(myString, strLen, 1) = "*" Then
                btnCalc.BackColor = Color.Red
            Else
                btnCalc.BackColor = SystemColors.Control
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub mnuTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        If Me.TopMost = True Then
            Me.TopMost = False
            mnuTopMost.Checked = False

        Else
            Me.TopMost = True
            mnuTopMost.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' TopMost is dropped while frmTSC is shown modally, then both TopMost and the menu check are
    ''' set back to True after the dialog closes.
    ''' </summary>
    Public Sub LoadTSC()
        If Me.TopMost = True Then
            mnuTopMost.Checked = False
            TopMost = False
            My.Forms.frmTSC.ShowDialog()
            mnuTopMost.Checked = True
            Me.TopMost = True
        Else
            My.Forms.frmTSC.ShowDialog()
        End If
    End Sub

    Private Sub SearchTASConvertorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTASConvertorToolStripMenuItem.Click
        ' A child window only inherits TopMost = True from this form; it is never set back to
        ' False here.
        If Me.TopMost = True Then My.Forms.frmConvertHrs.TopMost = True
        My.Forms.frmConvertHrs.Show()

    End Sub

    Private Sub FuelAreaCalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuelAreaCalculatorToolStripMenuItem.Click
        If Me.TopMost = True Then
            My.Forms.frmFuel.TopMost = True
            My.Forms.frmFuel.mnuTopMost.Checked = True
        End If
        My.Forms.frmFuel.Show()

    End Sub
    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        ' Save As does nothing while WS is 0.
        If WS = 0 Then
            Exit Sub
        End If
        SaveNew()
    End Sub
End Class
