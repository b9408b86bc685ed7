''' <summary>
''' Dialog that stores the user's choice in the public ExportType when it closes. OK sets 1 if rbAir
''' is checked and 2 if rbSurface is checked, Button2 sets 0, and checking either radio button
''' enables OK.
''' </summary>
Public Class frmAllocType

    ''' <summary>
    ''' Keeps its earlier value if OK is clicked with neither radio button checked.
    ''' </summary>
    Public ExportType As Integer

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If rbAir.Checked Then
            ExportType = 1
        End If

        If rbSurface.Checked Then
            ExportType = 2
        End If

        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ExportType = 0
        Close()
    End Sub

    Private Sub rbAir_CheckedChanged(sender As Object, e As EventArgs) Handles rbAir.CheckedChanged
        btnOK.Enabled = True
    End Sub

    Private Sub rbSurface_CheckedChanged(sender As Object, e As EventArgs) Handles rbSurface.CheckedChanged
        btnOK.Enabled = True
    End Sub
End Class
