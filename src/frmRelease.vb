''' <summary>Shows the release notes, MyPath\Documentation\Release Notes.</summary>
Public Class frmRelease

    Private Sub frmRelease_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtNotes.Text = System.IO.File.ReadAllText(MyPath & "\Documentation\Release Notes")
        ' Places the caret at the start with nothing selected, so the loaded notes do not appear
        ' highlighted.
        txtNotes.Select(0, 0)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class
