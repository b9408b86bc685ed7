''' <summary>
''' Checks the program's magnetic variation against WMM test values and drives three calculator
''' forms against known answers. ToolTests calls MagVar directly with positions in radians.
''' BearingLightTimeTests opens each form from the main menu inside UI.Run, types with UI.Type and
''' clicks Calc. It then reads results from the forms' boxes and labels or from the FirstLight and
''' LastLight globals. Later steps in a test rely on the hemisphere and unit choices left by earlier
''' ones.
''' </summary>
Public Class ToolTests
    Inherits ProgramTest
    ' WMM 2025 test values: declination at sea level, 2025.0 and 2027.5
    <Theory>
    <InlineData(2025.0, 80, 0, 1.28)>
    <InlineData(2025.0, 0, 120, -0.16)>
    <InlineData(2025.0, -80, 240, 68.78)>
    <InlineData(2027.5, 80, 0, 2.59)>
    <InlineData(2027.5, 0, 120, -0.24)>
    <InlineData(2027.5, -80, 240, 68.49)>
    Public Sub MagVarMatchesWmm2025(year As Double, lat As Double, lon As Double, decl As Double)
        ' Turns a decimal year into a date: the fraction times 365.25 days after the year's start,
        ' so 2027.5 gives 182.625 days into 2027, at 15:00.
        Dim onDate = New Date(CInt(Math.Floor(year)), 1, 1).AddDays((year - Math.Floor(year)) * 365.25)
        ' MagVar takes radians and returns degrees, east positive as in the WMM table; 0.1 degree
        ' either side is allowed.
        Assert.InRange(MagVar(lat * Math.PI / 180, lon * Math.PI / 180, onDate), decl - 0.1, decl + 0.1)
    End Sub
End Class

''' <summary>
''' Each test runs inside UI.Run, which closes any modal dialog and returns the message box texts in
''' order.
''' </summary>
Public Class BearingLightTimeTests
    Inherits ProgramTest

    <Fact>
    Public Sub BearingAndDistanceEachWayInNmKmTrueAndMagnetic()
        UI.Run(Sub()
                   F.frmMenu.btnBD.PerformClick()
                   Dim b = F.frmBD
                   ' UI.Type runs each box's KeyUp and Leave handlers as typing would; the
                   ' hemisphere boxes keep their current choice.
                   Dim waypoints = Sub(lat As String, lon As String, lat2 As String, lon2 As String)
                                       UI.Type(b.txtLat, lat)
                                       UI.Type(b.txtLong, lon)
                                       UI.Type(b.txtLat2, lat2)
                                       UI.Type(b.txtLong2, lon2)
                                   End Sub
                   ' two waypoints a degree of latitude apart: 180 T, 60 nm
                   waypoints("35 00.00", "150 00.00", "36 00.00", "150 00.00")
                   b.btnCalc.PerformClick()
                   Assert.Equal("180", b.txtBrg.Text)
                   ' Val reads the leading number, however many decimals the box shows.
                   Assert.Equal(60, Val(b.txtDist.Text))
                   b.cmbDist.SelectedItem = "KM"
                   ' Changing the unit converts the shown distance without another Calc: 60 nm ×
                   ' 1.852 = 111.12 km.
                   Assert.Equal("111.12", b.txtDist.Text)
                   ' magnetic = true - variation at WPT 1
                   b.cmbBrg.SelectedItem = "M"
                   ' WPT 1 counts as 35 S, 150 E until the hemispheres are set to N and W below;
                   ' rounding matches the whole-degree box.
                   Dim mv = Math.Round(MagVar(DegToRad(-35), DegToRad(150)), 0)
                   Assert.Equal(Format(180 - mv, "000"), b.txtBrg.Text)
                   ' from WPT 1, 090 T and 111.12 km (60 nm): 60 / cos 35 = 73.25' east
                   b.cmbBrg.SelectedItem = "T"
                   b.txtBrg.Text = "090"
                   ' With bearing and distance given and WPT 2 blank, Calc solves for WPT 2, still
                   ' using 111.12 km since KM stays selected.
                   UI.Type(b.txtLat2, "")
                   UI.Type(b.txtLong2, "")
                   b.btnCalc.PerformClick()
                   ' Only the first seven characters are compared, so the hundredths of a minute
                   ' don't matter.
                   Assert.Equal("151 13.", Left(b.txtLong2.Text, 7))
                   Assert.Equal("E", b.cmbLong2.Text)
                   ' Sydney 33 52S 151 12E to Brisbane 27 28S 153 02E: great-circle initial bearing 014.3
                   waypoints("33 52.00", "151 12.00", "27 28.00", "153 02.00")
                   ' Cleared so that Calc derives bearing and distance from the two waypoints
                   ' instead of solving for WPT 2.
                   b.txtBrg.Text = ""
                   b.txtDist.Text = ""
                   b.btnCalc.PerformClick()
                   Assert.Equal("014", b.txtBrg.Text)
                   ' 355 M at Sydney wraps past 360 to true
                   b.cmbBrg.SelectedItem = "M"
                   b.txtBrg.Text = "355"
                   b.cmbBrg.SelectedItem = "T"
                   ' Switching M to T converts in place: true = magnetic + variation, here above
                   ' 360, so 360 comes off; -33.8667 and 151.2 are 33 52 S, 151 12 E.
                   Assert.Equal(Format(355 + Math.Round(MagVar(DegToRad(-33.8667), DegToRad(151.2)), 0) - 360, "000"), b.txtBrg.Text)
                   ' near New York the variation is westerly: 356 T comes out above 360 in magnetic and wraps,
                   ' each way and when calculated
                   For Each c In {b.cmbLat, b.cmbLat2}
                       c.SelectedItem = "N"
                   Next
                   For Each c In {b.cmbLong, b.cmbLong2}
                       c.SelectedItem = "W"
                   Next
                   ' About 60 nm north and 3.8 nm west (5' × cos 40.5), which gives roughly 356.4
                   ' T.
                   waypoints("40 00.00", "074 00.00", "41 00.00", "074 05.00")
                   b.txtBrg.Text = ""
                   b.txtDist.Text = ""
                   b.cmbBrg.SelectedItem = "M"
                   b.btnCalc.PerformClick()
                   ' MagVar is negative for westerly variation, so 356 minus it passes 360.
                   Dim magnetic = Format(356 - Math.Round(MagVar(DegToRad(40), DegToRad(-74)), 0) - 360, "000")
                   Assert.Equal(magnetic, b.txtBrg.Text)
                   b.cmbBrg.SelectedItem = "T"
                   Assert.Equal("356", b.txtBrg.Text)
                   b.cmbBrg.SelectedItem = "M"
                   Assert.Equal(magnetic, b.txtBrg.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub FirstLastLightAndTheBlankPosition()
        Dim m = UI.Run(Sub()
                           F.frmMenu.btnDaylight.PerformClick()
                           Dim d = F.frmDaylight
                           ' Calculate with the position still blank raises the one message
                           ' asserted after the run.
                           d.Calculate()
                           UI.Type(d.txtLat, "35 00.00")
                           d.cmbLat.SelectedItem = "S"
                           UI.Type(d.txtLong, "150 00.00")
                           d.cmbLong.SelectedItem = "E"
                           d.DT1.Value = New Date(2026, 6, 21)
                           d.btnCalc.PerformClick()
                           ' first light (sun 6 deg down) comes before first search light, which is
                           ' 45 minutes after sunrise; last search light 45 minutes before sunset, then last light
                           Assert.True(FirstLight(1) < FirstLight(2) And LastLight(2) < LastLight(1))
                           Assert.Equal(Format(FirstLight(1), "dd MMM HH:mm"), d.lblFirstLight.Text)
                           Assert.Equal(Format(LastLight(2), "dd MMM HH:mm"), d.lblLastSearch.Text)
                           ' winter at 35 S, 150 E: first light near 06:30 local, 20:30 UTC the day before
                           Assert.InRange(FirstLight(1).TimeOfDay.TotalHours, 19.5, 21.0)
                           ' Greenwich, 23 Sep 2026 (almanac: first light 05:14, last light 18:29 UTC)
                           UI.Type(d.txtLat, "51 28.60")
                           d.cmbLat.SelectedItem = "N"
                           ' The longitude box keeps E; at 000 00 the hemisphere makes no
                           ' difference.
                           UI.Type(d.txtLong, "000 00.00")
                           d.DT1.Value = New Date(2026, 9, 23)
                           d.btnCalc.PerformClick()
                           ' The form may differ from the almanac by a minute: 05:13 and 18:30
                           ' against 05:14 and 18:29.
                           Assert.Equal("23 Sep 05:13", d.lblFirstLight.Text)
                           Assert.Equal("23 Sep 18:30", d.lblLastLight.Text)
                       End Sub)
        ' Neither calculation raised a message box, so only the blank-position check appears.
        Assert.Equal({"Please check that all fields have a value."}, m)
    End Sub

    <Fact>
    Public Sub TimeDifferenceAcrossMidnight()
        UI.Run(Sub()
                   F.frmMenu.btnTimeCalculator.PerformClick()
                   Dim t = F.frmTimeCalculator
                   t.DT1.Value = New Date(2026, 12, 14)
                   ' Same day, yet 22:00 to 02:30 gives 4 h 30 min rather than 19.5 h, so the end
                   ' time counts as the next morning.
                   t.DT2.Value = New Date(2026, 12, 14)
                   t.cmbHr.Text = "22"
                   t.cmbMin.Text = "00"
                   t.cmbHr2.Text = "02"
                   t.cmbMin2.Text = "30"
                   t.btnCalc.PerformClick()
                   Assert.Contains("4 hours", t.lblAnswer.Text)
                   t.chkUnit.Checked = True
                   t.rbMinute.Checked = True
                   t.btnCalc.PerformClick()
                   ' One unit only: 4 × 60 + 30 = 270.
                   Assert.Equal("270 minutes", t.lblAnswer.Text)
                   ' four and a half hours into the new year are no whole year
                   t.DT1.Value = New Date(2026, 12, 31)
                   t.DT2.Value = New Date(2026, 12, 31)
                   t.rbYear.Checked = True
                   t.btnCalc.PerformClick()
                   Assert.Equal("No Results", t.lblAnswer.Text)
               End Sub)
    End Sub
End Class
