''' <summary>A stopwatch: start, stop and reset of the elapsed time.</summary>
Public Class frmStopWatch
    Private ReadOnly Watch As New Stopwatch

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Watch.Start()
        ' Ticks only refresh the label while the watch runs. Stop switches the timer off and shows
        ' the final reading once.
        Timer1.Enabled = True
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Watch.Stop()
        Timer1.Enabled = False
        ShowTime()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Watch.Reset()
        ShowTime()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ShowTime()
    End Sub

    Private Sub ShowTime()
        ' Hours come from TotalHours cut to a whole number, so readings past a day keep counting
        ' up. For example, 25 h 3 min shows 25:03:00, where Elapsed.Hours would wrap to 01.
        lblTime.Text = Format(Int(Watch.Elapsed.TotalHours), "00") & ":" & Format(Watch.Elapsed.Minutes, "00") & ":" & Format(Watch.Elapsed.Seconds, "00")
    End Sub
End Class
