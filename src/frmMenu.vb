Public Class frmMenu
    ' The program's main window: each entry shows the default instance of its form.

    Private Sub btnATVS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATVS.Click
        frmATVS.Show()
    End Sub

    Private Sub btnCalcPOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcPOD.Click
        frmCalcPOD.Show()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
