''' <summary>
''' The solution wizard's floating checklist. lblType holds the module that started it (1 Maritime
''' Drift, 3 Land Plot); a completed (ForestGreen) step label returns to its stage.
''' </summary>
Public Class frmWizard

    Private Sub frmWizard_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        WizardActive = True
        Wizard(CInt(lblType.Text)) = True
        lblSearchArea.ForeColor = Color.Navy
        For Each lbl As Label In {lblTrkSpace, lblCompromise, lblLegs, lblSolution}
            lbl.ForeColor = Color.DarkRed
            lbl.Cursor = Cursors.No
        Next
    End Sub

    Private Sub frmWizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        WizardActive = False
        For i As Integer = 0 To Wizard.GetUpperBound(0)
            Wizard(i) = False
        Next
        ' The forms left in wizard mode are closed, so the next use starts afresh.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf frm Is frmTSC Or TypeOf frm Is frmTSCM Or TypeOf frm Is frmAirSearch Or TypeOf frm Is frmVSLsearch Or TypeOf frm Is frmCoords Then frm.Dispose()
        Next
        If lblType.Text = "1" Then frmNWM.btnWizard.Visible = False Else frmSrchRad.btnWizard.Visible = False
    End Sub

    ''' <summary>A completed step returns to its stage: the module, the track space calculator or the worksheet.</summary>
    Private Sub Step_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSearchArea.Click, lblTrkSpace.Click, lblCompromise.Click, lblLegs.Click
        Dim lbl As Label = CType(sender, Label)
        If lbl.ForeColor <> Color.ForestGreen Then Exit Sub
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm IsNot Me AndAlso frm IsNot frmMenu Then frm.Hide()
        Next
        If lbl Is lblSearchArea Then
            If lblType.Text = "1" Then frmNWM.Show() Else frmSrchRad.Show()
        ElseIf lbl Is lblTrkSpace Then
            If frmWizardInput.rbAviation.Checked Then frmTSC.Show() Else frmTSCM.Show()
        ElseIf lbl Is lblCompromise Then
            If frmWizardInput.rbAviation.Checked Then frmAirSearch.Show() Else frmVSLsearch.Show()
        Else
            frmCoords.Show()
        End If
    End Sub
End Class
