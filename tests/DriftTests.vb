Public Class DriftTests
    Inherits ProgramTest
    ' LKP 12 30.00S 150 00.00E at 00:00, search at 06:00, wind 090/20, current 180/1, a person in water.
    Friend Shared Function Drift(oceanic As Boolean) As frmNWM
        Dim n = NewPlan()
        If oceanic Then n.btnMaritime.PerformClick() Else n.btnCoastal.PerformClick()
        Assert.False(n.btnProcess.Enabled)          ' no target yet
        UI.Raise(n.lblTarget, "OnDoubleClick", EventArgs.Empty)
        UI.Type(n.txtLat, "12 30.00")
        n.cmbLat.SelectedIndex = 0
        UI.Type(n.txtLong, "150 00.00")
        n.cmbLong.SelectedIndex = 0
        UI.Type(n.txtLKPDTG, "12/14/2026 00:00")
        UI.Type(n.txtStartSearch, "12/14/2026 06:00")
        UI.Type(n.txtBrg, "090")
        UI.Type(n.txtKts, "20")
        UI.Type(n.txtBrg2, "180")
        UI.Type(n.txtKts2, "1")
        n.btnProcess.PerformClick()
        Return n
    End Function

    ''' <summary>Opens Maritime Drift at its New choice (File, New when a plan is already there).</summary>
    Private Shared Function NewPlan() As frmNWM
        F.frmMenu.btnNWM.PerformClick()
        If Not F.frmNWM.grpNew.Visible Then F.frmNWM.mnuNew.PerformClick()
        Return F.frmNWM
    End Function

    Friend Shared Sub PickPIW(dlg As Form)
        If TypeOf dlg Is frmDriftTargets Then
            CType(dlg, frmDriftTargets).lstTargets.Items(0).Selected = True
            CType(dlg, frmDriftTargets).btnOK.PerformClick()
        End If
    End Sub

    <Fact>
    Public Sub OceanicDatumDrift()
        Dim m = UI.Run(Sub()
                           Dim n = Drift(True)
                           Assert.Equal("Person in Water (PIW)", n.lblTarget.Text)
                           Assert.Equal({"0.011", "0.07", "30"}, LR.Take(3).ToArray())
                           ' current 1 kt x 6 h = 6 nm south; leeway (0.011 x 20 + 0.07) x 6 h = 1.74 nm downwind,
                           ' spread +-30 deg, so 1.74 cos 30 = 1.51 nm west = 1.54' of longitude at 12.55 S
                           Assert.Equal("12 36.00S  149 58.46E", n.lblDatum.Text)
                           ' radius 6 nm: pi 6^2 = 113, bounded 12 x 12 = 144
                           Assert.Equal("113 (144 Bounded)", n.lblArea.Text)
                           Assert.True(n.mnuPDFPlot.Enabled)
                           ' a search window to 12:00 with the current left blank: leeway alone
                           n.txtKts2.Text = ""
                           UI.Type(n.txtEndSearch, "12/14/2026 12:00")
                           n.btnProcess.PerformClick()
                           ' the start (6 nm) and end (7 nm) circles bound 203 sqnm together
                           Assert.Equal("203", n.lblArea.Text)
                       End Sub, AddressOf PickPIW)
        Assert.Empty(m)
    End Sub

    <Fact>
    Public Sub CoastalDatumDrift()
        UI.Run(Sub()
                   Dim n = Drift(False)
                   Assert.Equal("COASTAL DRIFT PLOT", n.lblDriftPlanType.Text)
                   ' the full 1.74 nm of leeway west: 1.78' of longitude
                   Assert.Equal("12 36.00S  149 58.22E", n.lblDatum.Text)
                   Assert.Equal("154 (196 Bounded)", n.lblArea.Text)
                   ' a search window from 05:30 to 06:00: the 5.5 h circle (radius 6) lies inside
                   ' the 6 h one (6 + 12.5% of 6.2 nm -> 7): pi 7^2 = 154
                   UI.Type(n.txtStartSearch, "12/14/2026 05:30")
                   UI.Type(n.txtEndSearch, "12/14/2026 06:00")
                   n.btnProcess.PerformClick()
                   Assert.Equal("Circle or Square", n.lblRad.Text)
                   Assert.Equal("154 (196 Bounded)", n.lblArea.Text)
                   ' no wind, so no leeway leg: the end datum is the current's own 6 nm south
                   UI.Type(n.txtKts, "0")
                   n.btnProcess.PerformClick()
                   Assert.Equal("12 36.00S  150 00.00E", n.lblDatum.Text)
                   ' an LKP time only part typed is asked for again, not read
                   n.txtLKPDTG.Text = "12/1"
                   n.btnProcess.PerformClick()
               End Sub, AddressOf PickPIW)
    End Sub

    <Fact>
    Public Sub DriftedCornerIsTheGreatCircleDestination()
        ' a corner of a drifted area 100 nm on 045 from 60 S 150 E, where Bearing\Distance puts it
        Dim corner = XYCoords(DegToRad(-60), DegToRad(150), DegToRad(45), 100)
        Dim expected = BrgDistToCoord(DegToRad(-60), DegToRad(150), DegToRad(45), DistNMtoRad(100))
        Assert.Equal(Mid(expected, 1, 9) & "  " & Mid(expected, 12, 10), ConvLatDecDeg(RadToDeg(corner.X)) & "  " & ConvLonDecDeg(RadToDeg(corner.Y)))
    End Sub

    <Fact>
    Public Sub CoursesFromTwoPointsCrossWhereTheyMeet()
        ' 045 from 0 N 0 E and 315 from 0 N 1 E, longitude east-positive: 0.5 N 0.5 E
        Dim p = Intersection(0, 0, 0, DegToRad(1), DegToRad(45), DegToRad(315)).Split(","c)
        Assert.Equal(0.5, RadToDeg(Val(p(0))), 3)
        Assert.Equal(0.5, RadToDeg(Val(p(1))), 3)
        ' 300 from the first point is 210 degrees round from the second (090), so -150 once wrapped
        p = Intersection(0, 0, 0, DegToRad(1), DegToRad(300), DegToRad(280)).Split(","c)
        Assert.Equal(0.254, RadToDeg(Val(p(0))), 3)
        Assert.Equal(-0.44, RadToDeg(Val(p(1))), 3)
    End Sub

    <Fact>
    Public Sub DriftPlanSavedOpenedAndPlotted()
        Dim file = Path.Combine(Path.GetTempPath(), "drift test.sca")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        UI.Run(Sub()
                   Drift(True).mnuSave.PerformClick()
               End Sub, Sub(dlg)
                            PickPIW(dlg)
                            If dlg.GetType().Name = "DialogForm" Then UI.FileName(dlg, file)
                        End Sub)
        Assert.True(IO.File.Exists(file))
        UI.Run(Sub()
                   Dim n = NewPlan()
                   n.btnCoastal.PerformClick()
                   Assert.Equal("", n.lblDatum.Text)
                   n.mnuOpen.PerformClick()
                   Assert.Equal("OCEANIC DRIFT PLOT", n.lblDriftPlanType.Text)
                   Assert.Equal("12 36.00S  149 58.46E", n.lblDatum.Text)
                   Assert.Equal("drift test", n.Text)
                   n.mnuPDFPlot.PerformClick()
               End Sub, Sub(dlg) If dlg.GetType().Name = "DialogForm" Then UI.FileName(dlg, file))
        PdfTests.AssertValidPdf(MyPath & "/Templates/Oceanic Datum Drift Plot.pdf")
    End Sub

    <Fact>
    Public Sub AverageWindFillsTheWind()
        UI.Run(Sub()
                   NewPlan().btnMaritime.PerformClick()
                   F.frmNWM.btnAvgWV.PerformClick()
                   Assert.Equal("090", F.frmNWM.txtBrg.Text)
                   Assert.Equal("10", F.frmNWM.txtKts.Text)     ' (10 + 10) x cos 10 / 2 = 9.85
               End Sub, Sub(dlg)
                            ' two observations, 080/10 and 100/10, typed into the grid's new row
                            Dim w = CType(dlg, frmAvgWind)
                            For Each brg In {"080", "100"}
                                Dim row = w.gridWind.NewRowIndex
                                For Each col In {1, 2}
                                    w.gridWind.CurrentCell = w.gridWind.Rows(row).Cells(col)
                                    w.gridWind.BeginEdit(True)
                                    w.gridWind.EditingControl.Text = If(col = 1, brg, "10")
                                    w.gridWind.EndEdit()
                                Next
                            Next
                            w.btnOK.PerformClick()
                        End Sub)
    End Sub

    <Fact>
    Public Sub BadLatitudeAndMissingStartAreRefused()
        Dim m = UI.Run(Sub()
                           Dim n = NewPlan()
                           n.btnMaritime.PerformClick()
                           UI.Type(n.txtLat, "12 70.00")
                           UI.Raise(n.lblTarget, "OnDoubleClick", EventArgs.Empty)
                           n.btnProcess.PerformClick()
                       End Sub, AddressOf PickPIW)
        Assert.Contains(m, Function(x) x.StartsWith("Latitude 12 70.00"))
        Assert.Contains("Please enter a Start Search Time.", m)
    End Sub
End Class

Public Class RouteDriftTests
    Inherits ProgramTest

    <Fact>
    Public Sub RouteDriftThroughTheRouteEditor()
        UI.Run(Sub()
                   Dim n = DriftTests.Drift(True)
                   n.btnRoute.PerformClick()
                   Assert.Equal("Drifted Route", n.lblDriftType.Text)
                   n.btnProcess.PerformClick()
                   Assert.Equal(2, n.PlotType)
                   ' the drifted route's area, between the two drifted datums
                   Assert.NotEqual("", n.lblArea.Text)
                   Assert.Equal("Trapezoid", n.lblRad.Text)
               End Sub, Sub(dlg)
                            DriftTests.PickPIW(dlg)
                            If TypeOf dlg Is frmRouteEditor Then
                                ' from the LKP 40 nm due south at 10 kts
                                Dim r = CType(dlg, frmRouteEditor)
                                r.gridRte.Rows(0).Cells(1).Value = "12 30.00S"
                                r.gridRte.Rows(0).Cells(2).Value = "150 00.00E"
                                r.gridRte.Rows(1).Cells(1).Value = "13 10.00S"
                                r.gridRte.Rows(1).Cells(2).Value = "150 00.00E"
                                r.gridRte.Rows(0).Cells(3).Value = "12/14/2026 00:00"
                                r.gridRte.Rows(0).Cells(4).Value = "10"
                                r.btnCalc.PerformClick()
                                ' on a system with year-first dates, a DTG typed as digits is grouped 4-2-2
                                Dim order = SARC_DTG
                                SARC_DTG = 3
                                Try
                                    UI.InCulture("ja-JP", Sub()
                                                              r.gridRte.CurrentCell = r.gridRte.Rows(1).Cells(3)
                                                              r.gridRte.CurrentCell.Value = "202612140400"
                                                              UI.Raise(r.gridRte, "OnCellEndEdit", New DataGridViewCellEventArgs(3, 1))
                                                          End Sub)
                                    Assert.Equal("2026/12/14 04:00", r.gridRte.Rows(1).Cells(3).Value)
                                Finally
                                    SARC_DTG = order
                                End Try
                                r.chkRte.Checked = True
                                r.btnApply.PerformClick()
                            End If
                        End Sub)
    End Sub
End Class
