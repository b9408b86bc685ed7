''' <summary>
''' Asks whether the wizard plans an aviation or a maritime search, then opens the track space
''' calculator for it in wizard mode.
''' </summary>
Public Class frmWizardInput

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim TSC As Form = If(rbAviation.Checked, CType(frmTSC, Form), frmTSCM)
        Close()
        If rbAviation.Checked Then
            frmTSC.btnApply.Visible = False
            frmTSC.btnClose.Visible = False
            frmTSC.pictWizardBall.Visible = True
            frmTSC.pictWizRtn.Visible = True
        Else
            frmTSCM.btnApply.Visible = False
            frmTSCM.btnClose.Visible = False
            frmTSCM.pictWizardBall.Visible = True
            frmTSCM.pictWizRtn.Visible = True
        End If
        frmWizard.lblTrkSpace.ForeColor = Color.Navy
        TSC.Show()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
        If frmWizard.lblType.Text = "1" Then frmNWM.Show() Else frmSrchRad.Show()
    End Sub
End Class
