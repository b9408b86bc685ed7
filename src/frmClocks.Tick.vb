' Timer1 drives the clocks: each tick either counts down a time comparison or shows UTC and has
' frmClocks2 fill the eight state labels, using the 24- or 12-hour format chosen by ClockFormat
' and a daylight-saving offset. While CompareActive is set, the clocks stay frozen; after 300
' ticks, or on any state-label click, ResetTimeFind and SetToolTip(1) end the comparison.
' Otherwise a click highlights one state in Aqua and sets the rest to Lime. PictureBox2 toggles
' the light panel, which resizes the form and runs Timer2.
Partial Public Class frmClocks
    Inherits System.Windows.Forms.Form

    ' Ticks spent showing a time comparison, which ends after 300.
    Dim CompareTicks As Integer

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim DSToffset As Integer
        Dim MyDateFormat As String

        If CompareActive = True Then
            CompareTicks = CompareTicks + 1
            If CompareTicks = 300 Then
                CompareTicks = 0
                CompareActive = False
                ResetTimeFind()
                SetToolTip(1)
            End If

            ' Leaving here keeps the labels from refreshing, so the compared times stay on screen.
            Exit Sub

        Else
            ' Resetting here means the next comparison counts its 300 ticks from zero.
            CompareTicks = 0
        End If

        ' The offset follows the local machine's zone, so it is 60 for every state or for none.
        If System.TimeZoneInfo.Local.IsDaylightSavingTime(Now()) Then
            DSToffset = 60
        Else
            DSToffset = 0
        End If

        ' Any other ClockFormat leaves MyDateFormat as Nothing.
        If ClockFormat = 0 Then MyDateFormat = "HH:mm"
        If ClockFormat = 1 Then MyDateFormat = "hh:mm tt"

        ' The result is day, hour and minute, two digits each: the 5th at 09:07 UTC gives
        ' "050907".
        lblUTC.Text = Format(Date.UtcNow.Day, "00") & Format(Date.UtcNow.Hour, "00") & Format(Date.UtcNow.Minute, "00")

        frmClocks2.ShowZoneTimes(MyDateFormat, DSToffset, lblWA, lblNT, lblSA, lblQLD, lblNSW, lblACT, lblVIC, lblTAS)

    End Sub

    Sub lblSA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWA.Click, lblSA.Click, lblTAS.Click, lblQLD.Click, lblNT.Click, lblVIC.Click, lblACT.Click, lblNSW.Click


        If CompareActive = True Then
            SetToolTip(1)
            ResetTimeFind()
            Exit Sub
        End If

        ' Only one label can be Aqua at a time; clicking the Aqua label turns it back to Lime.
        If CType(sender.ForeColor, Color) = Color.Lime Then

            lblWA.ForeColor = Color.Lime
            lblNT.ForeColor = Color.Lime
            lblSA.ForeColor = Color.Lime
            lblQLD.ForeColor = Color.Lime
            lblNSW.ForeColor = Color.Lime
            lblACT.ForeColor = Color.Lime
            lblVIC.ForeColor = Color.Lime
            lblTAS.ForeColor = Color.Lime
            sender.ForeColor = Color.Aqua

            Exit Sub
        End If

        sender.ForeColor = Color.Lime
    End Sub
    ''' <summary>
    ''' The light panel, the counterpart of PictureBox1's time-zone table: first and last light for
    ''' the region's cities, refreshed by Timer2. A second click closes it.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim _Lhandle As Long = Me.Handle
        Call StopFlicker(_Lhandle, False)
        If SunActive Then
            grpLight.Visible = False
            Timer2.Enabled = False
            Me.Height = FrmH
            SunActive = False
        Else
            ' 565 makes room for grpLight, and FrmH restores the height on close.
            Me.Height = 565
            grpLight.Visible = True
            LoadLight()
            Timer2.Enabled = True
            ListActive = False
            SunActive = True
        End If
        Call StopFlicker(_Lhandle, True)
    End Sub
End Class
