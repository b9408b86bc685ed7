''' <summary>
''' A dialog that stores the chosen export option in ExportType when it closes: 1 for rbPar, 2 for
''' rbSect, 0 when Button2 cancels.
''' </summary>
Public Class frmExportArea
    Public ExportType As Integer

    ''' <summary>
    ''' If neither option is checked, ExportType keeps its previous value.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If rbPar.Checked = True Then
            ExportType = 1
        End If
        If rbSect.Checked = True Then
            ExportType = 2
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' Checking either option enables btnOK, and nothing here disables it again.
    ''' </summary>
    Private Sub rbPar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPar.CheckedChanged
        btnOK.Enabled = True
    End Sub

    Private Sub rbSect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSect.CheckedChanged
        btnOK.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ExportType = 0
        Me.Close()
    End Sub

End Class
