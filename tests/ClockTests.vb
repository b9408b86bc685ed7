Public Class ClockTests
    Inherits ProgramTest
    Private Shared Sub Tick(c As frmClocks)
        UI.Raise(c.Timer1, "OnTick", EventArgs.Empty)
    End Sub

    ''' <summary>Runs act as on a computer set to the given time zone.</summary>
    Private Shared Sub InZone(zone As String, act As Action)
        Dim was = Environment.GetEnvironmentVariable("TZ")
        Environment.SetEnvironmentVariable("TZ", zone)
        TimeZoneInfo.ClearCachedData()
        Try
            act()
        Finally
            Environment.SetEnvironmentVariable("TZ", was)
            TimeZoneInfo.ClearCachedData()
        End Try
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
                   ' the comparison box: 09:30 typed for W.A (UTC + 8) and Enter give 01:30 UTC
                   UI.Raise(c.lblWA, "OnDoubleClick", EventArgs.Empty)
                   c.txtTime.Text = "0930"
                   UI.Raise(c.txtTime, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   Assert.Equal("0130", c.lblUTC.Text)
                   Assert.False(c.txtTime.Visible)
                   ' the time finder takes Enter too: 12:00 in W.A is 04:00 UTC
                   c.ResetTimeFind()
                   UI.Raise(c.pictCompare, "OnClick", EventArgs.Empty)
                   F.frmTimeFind.cmbZone.SelectedItem = "W.A"
                   F.frmTimeFind.txtTime.Text = "1200"
                   UI.Raise(F.frmTimeFind.txtTime, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   Assert.Equal("0400", c.lblUTC.Text)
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
                   ' Pacific Is (2): Niue (UTC - 11) sees first light 11 hours before its UTC time of day
                   ClockRegion = 4
                   c.LoadLight()
                   Dim alofi = c.lstDaylight.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "ALOFI").SubItems(1).Text
                   Dim firstUtc = Date.ParseExact(alofi.Substring(0, 4), "HHmm", Nothing)
                   Assert.Equal(firstUtc.AddHours(-11).ToString("HH:mm"), alofi.Substring(alofi.IndexOf("{") + 1, 5))
                   Dim row = Function(city As String) c.lstDaylight.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = city)
                   ' Samoa keeps UTC + 13 all year, also while this computer is on daylight saving
                   Dim dst = If(TimeZoneInfo.FindSystemTimeZoneById("Australia/Sydney").IsDaylightSavingTime(Date.UtcNow), "Australia/Sydney", "Europe/London")
                   InZone(dst, Sub()
                                   c.LoadLight()
                                   Assert.Equal("UTC + 13", row("APIA").SubItems(4).Text)
                                   c.SetToolTip(1)     ' the comparison above ends
                                   Tick(c)
                                   Assert.Equal(Format(Date.UtcNow.AddHours(13), "HH:mm"), c.lblNSW.Text)
                               End Sub)
                   ' on a computer west of UTC as well, Niue has daylight left between its first and last light
                   InZone("Pacific/Niue", Sub()
                                              c.LoadLight()
                                              Dim local = Function(i As Integer) TimeSpan.Parse(row("ALOFI").SubItems(i).Text.Split("{"c)(1).Substring(0, 5))
                                              Dim now = Date.UtcNow.AddHours(-11).TimeOfDay
                                              Assert.Equal(now > local(1) And now < local(2), row("ALOFI").SubItems(3).Text <> "0:00")
                                          End Sub)
                   c.Close()
                   ClockRegion = 0
               End Sub)
    End Sub

    <Fact>
    Public Sub VerticalClocksShowTheTimeAndCompare()
        UI.Run(Sub()
                   ClockRegion = 0
                   F.frmMenu.btnClocks.PerformClick()
                   F.frmClocks.btnHorizontal.PerformClick()
                   Dim v = F.frmClocks2
                   ' each time label is tall enough for its font (Mono draws nothing in a shorter one)
                   For Each lbl In {v.lblUTC, v.lblWA, v.lblNT, v.lblSA, v.lblQLD, v.lblNSW, v.lblACT, v.lblVIC, v.lblTAS}
                       Assert.True(lbl.Height >= lbl.Font.Height, lbl.Name)
                   Next
                   v.grpWA_DoubleClick(v.grpWA, EventArgs.Empty)
                   v.txtTime.Text = "0930"
                   UI.Raise(v.txtTime, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   Assert.Equal("0130", v.lblUTC.Text)
                   ' Escape closes the box without comparing
                   v.grpWA_DoubleClick(v.grpWA, EventArgs.Empty)
                   UI.Raise(v.txtTime, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                   Assert.False(v.txtTime.Visible)
                   v.Close()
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
