Public Class ClockTests
    Inherits ProgramTest
    Private Shared Sub Tick(c As frmClocks)
        UI.Raise(c.Timer1, "OnTick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub ClocksTickRegionsCompareAndLight()
        UI.Run(Sub()
                   ClockRegion = 0
                   ClockFormat = 0
                   F.frmMenu.btnClocks.PerformClick()
                   Dim c = F.frmClocks
                   Tick(c)
                   Dim utc = Date.UtcNow
                   Assert.Equal(Format(utc, "ddHHmm"), c.lblUTC.Text)
                   ' Western Australia keeps UTC + 8 all year
                   Assert.Equal(Format(utc.AddHours(8), "HH:mm"), c.lblWA.Text)
                   ' a zone label highlights and cancels
                   UI.Raise(c.lblWA, "OnClick", EventArgs.Empty)
                   Assert.Equal(Color.Aqua, c.lblWA.ForeColor)
                   ' the Indian Ocean region's captions; 12:00 in South Africa (UTC + 2) is 13:00 in Madagascar
                   ClockRegion = 5
                   c.SetLabels()
                   Assert.Equal("MADAGAS", c.grpNT.Text)
                   c.FindTime("12:00", "S.AFRICA")
                   Assert.Equal("13:00", c.lblNT.Text)
                   Assert.Equal("1000", c.lblUTC.Text)
                   Assert.Equal(Color.Red, c.lblWA.ForeColor)
                   ' the light panel lists the region's cities
                   c.ResetTimeFind()
                   UI.Raise(c.PictureBox2, "OnClick", EventArgs.Empty)
                   Assert.True(c.grpLight.Visible)
                   Assert.Equal("CAPE TOWN", c.lstDaylight.Items(0).Text)
                   c.Close()
                   ClockRegion = 0
               End Sub)
    End Sub

    <Fact>
    Public Sub StopWatchCountsBetweenStartAndStop()
        UI.Run(Sub()
                   Dim w = F.frmStopWatch
                   w.Show()
                   w.btnStart.PerformClick()
                   Threading.Thread.Sleep(1100)
                   w.btnStop.PerformClick()
                   Assert.Equal("00:00:01", w.lblTime.Text)
                   w.btnReset.PerformClick()
                   Assert.Equal("00:00:00", w.lblTime.Text)
                   w.Close()
               End Sub)
    End Sub
End Class
