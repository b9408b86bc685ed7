''' <summary>Short help for the wizard's stage; the caller shows one of pnlTSC, pnlSearch and pnlCoords.</summary>
Public Class frmWizardHelp

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub
End Class
