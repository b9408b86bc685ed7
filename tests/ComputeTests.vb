''' <summary>
''' Walks the compute form tab by tab and compares the shown results with values worked out by hand
''' in the comments. Before pressing buttons on a tab, the test selects that tab as a user would.
''' The whole run must yield exactly one message, the form's own error text, which the last step
''' provokes on purpose, so every earlier calculation has to pass silently. The second class sets up
''' an intercept between a target and an escort on the same latitude, then checks grid conversion in
''' both directions and a fuel plan. Both intercept tests share one setup function, and the only
''' input that differs between calls is the wind check box.
''' </summary>
Public Class ComputeTests
    Inherits ProgramTest
    ''' <summary>Brings up the tab a control is on, as a user clicks the tab.</summary>
    Private Shared Sub Tab(ctl As Control)
        ' The control must sit on a TabPage somewhere above it, because the loop climbs parent by
        ' parent until it meets one.
        Dim p = ctl.Parent
        While Not TypeOf p Is TabPage
            p = p.Parent
        End While
        ' A TabPage's parent is its TabControl, so setting SelectedTab there matches a user
        ' clicking the tab header.
        CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
    End Sub

    <Fact>
    Public Sub ComputationsOnEachTab()
        Dim m = UI.Run(Sub()
                           F.frmMenu.btnCompute.PerformClick()
                           Dim c = F.frmCompute
                           ' DMS to decimal degrees: 12 30' 36" = 12 + 30.6 / 60 = 12.51
                           Tab(c.Button2)
                           c.Button2.PerformClick()
                           c.cmbFactor.SelectedItem = "Coordinates"
                           c.cmbConvF.SelectedItem = "Deg Min Sec"
                           c.cmbConvT.SelectedItem = "Deg Dec"
                           ' 36 seconds is 0.6 of a minute, which gives 30.6 minutes. The second
                           ' coordinate checks that a three-digit degree value, 150, converts the
                           ' same way.
                           c.txtCoord.Text = "12 30' 36"""
                           c.txtCoord2.Text = "150 30' 36"""
                           c.btnCalcUnit.PerformClick()
                           Assert.Equal("12.51", c.lblAnswer.Text)
                           Assert.Equal("150.51", c.lblAnswer2.Text)
                           ' and back, under one degree: 0.5125 = 0 30' 45"
                           c.cmbConvF.SelectedItem = "Deg Dec"
                           c.cmbConvT.SelectedItem = "Deg Min Sec"
                           ' 0.5125 x 60 = 30.75 minutes, and 0.75 x 60 = 45 seconds. A
                           ' whole-degree part of zero is shown as 0, not 00.
                           c.txtCoord.Text = "00.512500"
                           c.txtCoord2.Text = "150.512500"
                           c.btnCalcUnit.PerformClick()
                           Assert.Equal("0 30' 45""", c.lblAnswer.Text)
                           Assert.Equal("150 30' 45""", c.lblAnswer2.Text)
                           ' top of descent, descent profile: 3 deg at 150 kt (2.5 nm a minute)
                           Tab(c.btnTOD)
                           c.btnTOD.PerformClick()
                           ' The profile is chosen before the four values are typed, and the
                           ' calculation runs only on the button press.
                           c.cmbTOD.SelectedItem = "Descent Profile:"
                           UI.Type(c.txtTOD1, "10000")
                           UI.Type(c.txtTOD2, "1000")
                           UI.Type(c.txtTOD3, "150")
                           UI.Type(c.txtTOD4, "3")
                           c.btnCalcAlt.PerformClick()
                           ' 3 / 60 x 100 x 150 = 750 ft a minute; 9000 / 750 x 2.5 = 30 nm
                           Assert.Equal("750", c.lblTOD2.Text)
                           Assert.Equal("30", c.lblTOD.Text)
                           ' trapezoid: (2.4 + 3.4) / 2 x 2.5 = 7.25
                           Tab(c.cmbShape)
                           c.cmbShape.SelectedItem = "Trapezoid"
                           ' Setting SelectedItem in code does not raise DropDownClosed. The test
                           ' raises it itself so that the form's handler for a closed drop-down
                           ' runs as it would after a user's pick.
                           UI.Raise(c.cmbShape, "OnDropDownClosed", EventArgs.Empty)
                           c.txtSide1.Text = "2.4"
                           c.txtSide2.Text = "3.4"
                           c.txtSide3.Text = "2.5"
                           c.btnCalcArea.PerformClick()
                           ' The exact area is 7.25, but the label shows 7.3, so the area result
                           ' is rounded to one decimal place.
                           Assert.Equal("7.3", c.lblArea.Text)
                           ' turn: 120 kt at 30 deg bank, radius 0.365 nm, rate 5.26 deg/s
                           Tab(c.btnTurn)
                           c.btnTurn.PerformClick()
                           c.txtTurnTAS.Text = "120"
                           c.txtAOB.Text = "30"
                           c.btnCalcMisc.PerformClick()
                           ' Radius and rate are compared as numbers rounded to 3 and 2 decimals,
                           ' not as text, so the label's formatting does not affect the check.
                           Assert.Equal(0.365, Val(c.lblTurnRad.Text), 3)
                           Assert.Equal(5.26, Val(c.lblTurnRate.Text), 2)
                           ' coordinated creeping line: S 2, 120 kt, legs 10 nm: 2 x 120 / 12 = 20
                           c.btnCCL.PerformClick()
                           c.txtCCLspeed.Text = "120"
                           c.txtCCLleg.Text = "10"
                           c.txtCCLS.Text = "2"
                           c.btnCalcMisc.PerformClick()
                           Assert.Equal("20", c.lblCCLans.Text)
                           ' horizon from 1000 ft: 1.17 x sqrt(1000) = 37 nm
                           c.btnHorizon.PerformClick()
                           c.txtHzn.Text = "1000"
                           c.btnCalcMisc.PerformClick()
                           ' sqrt(1000) = 31.62, and x 1.17 = 36.997, which is shown as the whole
                           ' number 37.
                           Assert.Equal("37", c.lblHznNm.Text)
                           ' effective search hours: 4 h at 150 kt as 120-kt hours = 5
                           Tab(c.btnEffHrs)
                           c.btnEffHrs.PerformClick()
                           c.txtEffV.Text = "150"
                           c.txtEffHr.Text = "4"
                           c.txtEffEqiv.Text = "120"
                           c.btnCalcATVS.PerformClick()
                           ' 4 h x 150 kt = 600 nm, and 600 / 120 = 5 hours at the equivalent
                           ' speed.
                           Assert.Equal("5", c.lblEffSrchHrs.Text)
                           ' rate of creep: legs 20 nm, S 2, 120 kt: 60 / (10 + 1) x 2 - 2 = 8.9
                           c.btnCreep.PerformClick()
                           c.txtCreepL.Text = "20"
                           c.txtCreepS.Text = "2"
                           c.txtCreepV.Text = "120"
                           c.btnCalcATVS.PerformClick()
                           ' 60 / 11 = 5.4545, x 2 = 10.909, and minus 2 gives 8.909, shown as
                           ' 8.9.
                           Assert.Equal("8.9", c.lblCreep.Text)
                           ' basic ATVS: area from 2 h x 120 kt x 1.5 nm
                           c.btnATVS.PerformClick()
                           c.cmbATVS.SelectedIndex = 0
                           UI.Type(c.txtT, "2")
                           UI.Type(c.txtV, "120")
                           UI.Type(c.txtS, "1.5")
                           c.btnCalcATVS.PerformClick()
                           ' 2 x 120 x 1.5 = 360.
                           Assert.Equal("360", c.lblA.Text)
                           ' cleared, the same calculation chosen again runs again
                           c.ClearATVS()
                           c.cmbATVS.SelectedIndex = 0
                           UI.Type(c.txtT, "1")
                           UI.Type(c.txtV, "120")
                           UI.Type(c.txtS, "1")
                           c.btnCalcATVS.PerformClick()
                           Assert.Equal("120", c.lblA.Text)
                           ' an empty field: the code's own message
                           Tab(c.btnHorizon)
                           c.btnHorizon.PerformClick()
                           ' No height is typed, so this click produces the single error message
                           ' that the final assertion expects.
                           c.btnCalcMisc.PerformClick()
                       End Sub)
        ' The run as a whole must yield exactly this one message, so any message from an earlier
        ' step fails the test.
        Assert.Equal({"An error occured. Please check the input and try again."}, m)
    End Sub
End Class

Public Class InterceptGridFuelTests
    Inherits ProgramTest
    ' The target at 35 00S 150 00E heading 090 at 10 kts; the escort 60' of longitude (49.15 nm) west at 110 kts.
    Private Shared Function Intercept(wind As Boolean) As frmIntercept
        ' Each call sets every input the intercept uses, so the second call in a test only changes
        ' the wind box and calculates again on the same form.
        F.frmMenu.btnIntercept.PerformClick()
        Dim i = F.frmIntercept
        ' The escort at 149 E is 1 degree, or 60', of longitude west on the same latitude: 60 x
        ' cos 35 = 60 x 0.8192 = 49.15 nm.
        UI.Type(i.txtLat, "35 00.00")
        i.cmbLat.SelectedItem = "S"
        UI.Type(i.txtLon, "150 00.00")
        i.cmbLong.SelectedItem = "E"
        i.txtTargDTG.Text = "12/14/2026 00:00"
        i.txtTarT.Text = "090"
        i.txtTarV.Text = "10"
        UI.Type(i.txtLat2, "35 00.00")
        i.cmbLat2.SelectedItem = "S"
        UI.Type(i.txtLon2, "149 00.00")
        i.cmbLong2.SelectedItem = "E"
        i.txtEscDTG.Text = "12/14/2026 00:00"
        i.txtEscV.Text = "110"
        ' The wind text 270/20 is filled in on every call; only this check box differs between the
        ' two calls.
        i.chkWind.Checked = wind
        i.txtEscW.Text = "270/20"
        i.btnCalc.PerformClick()
        Return i
    End Function

    <Fact>
    Public Sub InterceptWithAndWithoutWind()
        UI.Run(Sub()
                   ' closing at 110 - 10 = 100 kts: 49.15 / 100 = 0.49 h; the target 4.9 nm on = 6.0' east
                   Dim i = Intercept(False)
                   ' 49.15 / 100 = 0.4915 h. Over that time the target moves 4.915 nm east, and
                   ' 4.915 / 0.8192 = 6.0' past 150 E.
                   Assert.Equal("35 00.00S  150 06.00E", i.lblGPI.Text)
                   ' 0.4915 h is 29.5 minutes, which shows as 00:29.
                   Assert.Equal("12/14/2026 00:29 UTC", i.lblTOI.Text)
                   ' The escort's distance is 49.15 + 4.9 = 54.06 nm, so only the 54. prefix is
                   ' checked.
                   Assert.StartsWith("090T  54.", i.lblEscort.Text)
                   ' a 20-kt tail wind: 130 kts over the ground, closing at 120: 0.41 h, 4.1 nm = 5.0'
                   i = Intercept(True)
                   Assert.Equal("35 00.00S  150 05.00E", i.lblGPI.Text)
                   ' 49.15 / 120 = 0.41 h, which is 24.6 minutes and shows as 00:24.
                   Assert.Equal("12/14/2026 00:24 UTC", i.lblTOI.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub InterceptSavedAndOpened()
        ' Both runs hand this same temp path to the file dialog, so the open step reads exactly
        ' what the save step wrote.
        Dim file = Path.Combine(Path.GetTempPath(), "intercept test.sci")
        UI.Run(Sub() Intercept(True).mnuSave.PerformClick(), Sub(dlg) UI.FileName(dlg, file))
        UI.Run(Sub()
                   Dim i = F.frmIntercept
                   ' The form is cleared first, so the values checked after Open can only have
                   ' come from the file.
                   i.btnClear.PerformClick()
                   i.mnuOpen.PerformClick()
                   Assert.Equal("149 00.00", i.txtLon2.Text)
                   Assert.Equal("270/20", i.txtEscW.Text)
                   ' Besides the text fields, the wind check box's state is also restored from the
                   ' file.
                   Assert.True(i.chkWind.Checked)
               End Sub, Sub(dlg) UI.FileName(dlg, file))
    End Sub

    <Fact>
    Public Sub GridConversionEachWayAndABadLatitude()
        Dim m = UI.Run(Sub()
                           F.frmMenu.btnGridConverter.PerformClick()
                           Dim g = F.frmGridConverter
                           ' Index 0 converts latitude and longitude to grid; index 1, used below,
                           ' converts grid back to latitude and longitude.
                           g.cmbType.SelectedIndex = 0
                           UI.Type(g.txtLat, "35 00.00")
                           g.cmbLat.SelectedItem = "S"
                           UI.Type(g.txtLong, "150 00.00")
                           g.cmbLong.SelectedItem = "E"
                           g.btnCalc.PerformClick()
                           ' WGS84 UTM of 35S 150E: zone 56H, E 226201.9, N 6122843.3
                           Assert.Equal("Zone: 56H,   E 226201   N 6122843", g.lblGrid.Text)
                           g.cmbType.SelectedIndex = 1
                           g.txtNorthings.Text = "6252289"
                           g.txtEastings.Text = "334901"
                           g.cmbZone.SelectedItem = 56
                           g.cmbHemi.SelectedItem = "S"
                           g.btnCalc.PerformClick()
                           ' 33.8568S 151.2153E
                           Assert.Equal("33 51.41S   151 12.92E", g.lblGrid.Text)
                           g.cmbType.SelectedIndex = 0
                           ' A latitude above 90 must produce a message that starts with the typed
                           ' value, which is checked after the run.
                           UI.Type(g.txtLat, "95 00.00")
                           g.btnCalc.PerformClick()
                       End Sub)
        Assert.Contains(m, Function(x) x.StartsWith("Latitude 95 00.00"))
    End Sub

    <Fact>
    Public Sub FuelPlanHoursAndArea()
        UI.Run(Sub()
                   F.frmMenu.btnFuel.PerformClick()
                   Dim u = F.frmFuel
                   u.txtEndurance.Text = "6"
                   u.cmbClass.SelectedIndex = 1
                   u.chkReserves.Checked = True
                   ' turbine: 30 min fixed; trip (6 - 0.5) / 1.1 = 5 h; reserves 1 h
                   Assert.Equal("1.0", u.txtReserves.Text)
                   u.txtDist.Text = "150"
                   u.txtSpeed.Text = "150"
                   u.btnDTS.PerformClick()
                   ' 150 nm at 150 kt takes 1.0 h.
                   Assert.Equal("1.0", u.txtTime.Text)
                   ' The computed transit time is copied into transit out, as a user would copy
                   ' it.
                   u.txtTransitOut.Text = u.txtTime.Text
                   u.txtTransitBack.Text = "1"
                   u.txtAllowances.Text = "0.5"
                   u.btnCalc.PerformClick()
                   ' 6 - 1 - 1 - 1 - 0.5 = 2.5 h; at 150 kts and 2 nm spacing: 750 sqnm
                   Assert.Equal("2.5", u.lblASH.Text)
                   u.txtSearchSpeed.Text = "150"
                   u.txtTrkSpace.Text = "2"
                   u.btnArea.PerformClick()
                   Assert.Equal("750", u.lblArea.Text)
               End Sub)
    End Sub
End Class
