''' <summary>
''' When the form loads, txtCoords gets focus with the caret placed after any existing text.
''' </summary>
Public Class frmBox

    Private Sub frmCoords_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtCoords.Focus()
        ' A zero-length selection starting at Text.Length moves the caret to the end without
        ' highlighting anything.
        txtCoords.Select(txtCoords.Text.Length, 0)
    End Sub
End Class
