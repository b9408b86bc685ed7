''' <summary>
''' Asks for the search target and its description for the SAR Solution; a blank target falls back to
''' the target type chosen in the track space step.
''' </summary>
Public Class frmTargetInput

    Private Sub frmTargetInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If txtTarget.Text = "" Then txtTarget.Text = Solution_Two(1)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        frmCoords.SolutionInput(1) = If(Trim(txtTarget.Text) = "", Solution_Two(1), txtTarget.Text)
        frmCoords.SolutionInput(2) = txtDescription.Text
        Close()
    End Sub
End Class
