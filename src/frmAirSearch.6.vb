Imports System.Drawing.Printing

Partial Public Class frmAirSearch
    Inherits System.Windows.Forms.Form

    Private Sub PrtDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrtDoc.PrintPage
        PrintWorksheet(Me, e, "Aviation Search - Worksheet " & If(WS = 0, "2/3", WS.ToString), "Search Height")
    End Sub

    Private Sub btnWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWizard.Click
        WizardCompromise(Me)
    End Sub

    Private Sub pictWizardBall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictWizardBall.Click
        ShowWizardHelp(frmWizardHelp.pnlSearch)
    End Sub
End Class
