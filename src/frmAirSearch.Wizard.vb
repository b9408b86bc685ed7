Imports System.Drawing.Printing

Partial Public Class frmAirSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws each print page through PrintWorksheet, passing the form and the page event. A WS of 0
    ''' titles the sheet "Worksheet 2/3"; any other value prints its own number, and statLBL's
    ''' current text goes with it.
    ''' </summary>
    Private Sub PrtDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrtDoc.PrintPage
        PrintWorksheet(Me, e, "Aviation Search - Worksheet " & If(WS = 0, "2/3", WS.ToString), "Search Height", statLBL.Text)
    End Sub

    Private Sub btnWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWizard.Click
        WizardCompromise(Me)
    End Sub

    Private Sub pictWizardBall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictWizardBall.Click
        ShowWizardHelp(frmWizardHelp.pnlSearch)
    End Sub

    ''' <summary>
    ''' One handler serves all four list views, passing only the item whose check state changed to
    ''' WizardRowChecked.
    ''' </summary>
    Private Sub ListView_ItemChecked(ByVal sender As Object, ByVal e As ItemCheckedEventArgs) Handles ListView1.ItemChecked, ListView2.ItemChecked, ListView3.ItemChecked, ListView4.ItemChecked
        WizardRowChecked(Me, e.Item)
    End Sub
End Class
