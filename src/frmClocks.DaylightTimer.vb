' Counts Timer2 ticks and calls LoadLight once every thirty ticks.
Partial Public Class frmClocks
    Inherits System.Windows.Forms.Form

    Private Sub Timer2_Tick(sender As System.Object, e As EventArgs) Handles Timer2.Tick

        CountDown += 1

        If CountDown = 30 Then

            LoadLight()
            ' Resetting restarts the cycle; the check uses equality, so the count must not pass
            ' 30.
            CountDown = 0

        End If

    End Sub

End Class
