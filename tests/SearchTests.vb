''' <summary>
''' Drives the Track Space calculators and the air and vessel search worksheets through their forms
''' and checks the tables they fill. TrackSpaceA sets one air-search case on the Track Space form;
''' Apply carries the chosen sweep width, height text and a WS code into the Air Search form, whose
''' Calc fills the hours, coverage and compromise spacing lists. The maritime test does the same for
''' the vessel forms. The other tests save and reopen a worksheet, write its PDF, switch the
''' increment menu and try an empty area.
''' </summary>
Public Class SearchTests
    Inherits ProgramTest
    ' Sailboat 12m (target 17) from a fixed-wing aircraft at 180 kts, visibility 2, winds 15-25 kts, crew fatigued.
    Private Shared Sub TrackSpaceA(s As String)
        Dim tsc = F.frmTSC
        tsc.cmbTarget.SelectedIndex = 16
        tsc.cmbVis.SelectedIndex = 2
        tsc.cmbPlatform.SelectedIndex = 1
        tsc.cmbSpeed.SelectedIndex = 1
        tsc.cmbWeather.SelectedIndex = 1
        tsc.cmbFatigue.SelectedIndex = 0
        UI.Type(tsc.txtS, s)
    End Sub

    <Fact>
    Public Sub TrackSpaceAppliesToAirSearchAndFillsItsTables()
        UI.Run(Sub()
                   F.frmMenu.btnTSC.PerformClick()
                   TrackSpaceA("2")
                   Boat(17, 1, 2)
                   ' The expected width is rebuilt from the SweepWidth table and the condition
                   ' factors, so the check follows the table rather than a fixed number.
                   Dim w = Math.Round(SweepWidth(1) * 0.8 * 0.9, 2)     ' weather 0.8, fatigue 0.9, speed 1.0
                   Assert.Equal(Format(w, "0.0#"), F.frmTSC.lvSW.Items(1).SubItems(1).Text)
                   ' Column two is the width divided by the spacing of 2 typed into txtS.
                   Assert.Equal(Format(w / 2, "0.0#"), F.frmTSC.lvSW.Items(1).SubItems(2).Text)
                   F.frmTSC.lvSW.Items(1).Selected = True
                   F.frmTSC.btnApply.PerformClick()
                   Dim air = F.frmAirSearch
                   Assert.Equal(Format(w, "0.0#"), air.lblW.Text)
                   Assert.Equal("Optimum", air.lblHeight.Text)
                   ' WS 2 and Optimum are what the air form receives from this selection.
                   Assert.Equal(2, air.WS)
                   F.frmMenu.btnAirSearch.PerformClick()
                   UI.Type(air.txtArea, "1000")
                   UI.Type(air.txtAvHrs, "3")
                   air.btnCalc.PerformClick()
                   ' 1000 / (2 x 120) = 4.2 hours needed; 3 hours cover 720 at S 2; the whole area needs S 2.78
                   Assert.Equal("4.2", air.lblHrs.Text)
                   Assert.Equal("720", air.ListView2.Items(0).Text)
                   ' 1000 / (3 x 120) = 2.777, shown as 2.78.
                   Assert.Equal("2.78", air.ListView3.Items(0).SubItems(1).Text)
                   ' compromise rows 2.25, 2.5, 2.75, 3 (the last covers it all)
                   Assert.Equal(4, air.ListView4.Items.Count)
                   Dim row = air.ListView4.Items(1)
                   ' 3 h x 120 x 2.5 = 900, and 900 of 1000 is the 90% checked below.
                   Assert.Equal("900", row.Text)
                   Assert.Equal("2.5", row.SubItems(1).Text)
                   ' Spacing and POD columns are recomputed from the shown width with PODideal, so
                   ' the test does not fix their values.
                   Assert.Equal(Format(Val(air.lblW.Text) / 2.5, "0.##"), row.SubItems(2).Text)
                   Assert.Equal(PODideal(Val(air.lblW.Text) / 2.5), row.SubItems(3).Text)
                   Assert.Equal("90%", row.SubItems(4).Text)
                   ' At S 3, 3 x 360 = 1080, more than the 1000 area, so the last row reaches
                   ' 100%.
                   Assert.Equal("100%", air.ListView4.Items(3).SubItems(4).Text)
                   ' a new spacing from Track Space leaves the hours as typing the area does: 1000 / (0.5 x 120)
                   F.frmMenu.btnTSC.PerformClick()
                   UI.Type(F.frmTSC.txtS, "0.5")
                   F.frmTSC.btnApply.PerformClick()
                   Assert.Equal("16.7", air.lblHrs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub IncrementMenuChangesTheCompromiseList()
        UI.Run(Sub()
                   F.frmMenu.btnTSC.PerformClick()
                   TrackSpaceA("2")
                   F.frmTSC.btnApply.PerformClick()
                   Dim air = F.frmAirSearch
                   F.frmMenu.btnAirSearch.PerformClick()
                   UI.Type(air.txtArea, "1000")
                   UI.Type(air.txtAvHrs, "3")
                   ' No Calc click: choosing the increment alone rebuilds the compromise list,
                   ' here down to one row at S 3.
                   air.mnuInc4.PerformClick()
                   Assert.True(air.mnuInc4.Checked)
                   Assert.Equal({"3"}, air.ListView4.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub TrackSpaceMAppliesToMaritimeSearch()
        UI.Run(Sub()
                   F.frmMenu.btnTSCM.PerformClick()
                   Dim tsc = F.frmTSCM
                   ' merchant ships have no "Excellent" column: that choice falls back to "Good"
                   tsc.cmbVis.SelectedIndex = 5
                   tsc.cmbPlatform.SelectedIndex = 1
                   Assert.Equal("Good", tsc.cmbVis.Text)
                   Assert.Equal(5, tsc.cmbVis.Items.Count)
                   tsc.cmbTarget.SelectedIndex = 0
                   tsc.cmbVis.SelectedIndex = 2
                   tsc.cmbWeather.SelectedIndex = 1
                   tsc.cmbFatigue.SelectedIndex = 1
                   UI.Type(tsc.txtS, "0.5")
                   ' merchant ship, person in water, visibility 2: 0.6 nm; weather 0.5
                   Assert.Equal("0.3", tsc.lvSW.Items(0).SubItems(1).Text)
                   tsc.btnApply.PerformClick()
                   Dim vsl = F.frmVSLsearch
                   ' WS 8 is the vessel form's code for this selection, as 2 was for the air form.
                   Assert.Equal(8, vsl.WS)
                   Assert.Equal("Merchant Ship", vsl.lblHeight.Text)
                   F.frmMenu.btnVSLsearch.PerformClick()
                   UI.Type(vsl.txtArea, "100")
                   UI.Type(vsl.txtAvHrs, "10")
                   vsl.btnCalc.PerformClick()
                   ' 100 / (0.5 x 10) = 20 hours; 10 hours cover 50 at 10 kts; the whole area needs S 1
                   Assert.Equal("20", vsl.lblHrs.Text)
                   Assert.Equal("50", vsl.ListView2.Items(0).Text)
                   Assert.Equal("1", vsl.ListView3.Items(0).SubItems(1).Text)
                   ' 10 h x 10 kts x 0.75 = 75, the first compromise spacing.
                   Assert.Equal("75", vsl.ListView4.Items(0).Text)
                   Assert.Equal(".75", vsl.ListView4.Items(0).SubItems(1).Text)
                   ' S 1 from Track Space: 100 / (1 x 10) = 10 hours, all the available hours cover
                   F.frmMenu.btnTSCM.PerformClick()
                   UI.Type(F.frmTSCM.txtS, "1")
                   F.frmTSCM.btnApply.PerformClick()
                   Assert.Equal("10", vsl.lblHrs.Text)
                   ' ListView2 is emptied once the hours needed no longer exceed those available.
                   Assert.Equal(0, vsl.ListView2.Items.Count)
                   ' the hours converter at the worksheet's 10 kts: 4 h at 15 kts = 6 h
                   vsl.Button2.PerformClick()
                   UI.Type(F.frmConvertHrs.txtHrs, "4")
                   UI.Type(F.frmConvertHrs.txtSpeed, "15")
                   Assert.Equal("6.0", F.frmConvertHrs.lblResult.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AirSearchSavedThenOpenedAndWrittenAsPdf()
        Dim file = Path.Combine(Path.GetTempPath(), "air test.scd")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        UI.Run(Sub()
                   F.frmMenu.btnTSC.PerformClick()
                   TrackSpaceA("2")
                   F.frmTSC.btnApply.PerformClick()
                   Dim air = F.frmAirSearch
                   F.frmMenu.btnAirSearch.PerformClick()
                   UI.Type(air.txtArea, "1000")
                   UI.Type(air.txtAvHrs, "3")
                   ' Increment 2 gives four compromise rows, which the reopened worksheet must
                   ' show again.
                   air.mnuInc2.PerformClick()
                   air.mnuSave.PerformClick()
               End Sub, Sub(dlg) If dlg.GetType().Name = "DialogForm" Then UI.FileName(dlg, file))
        Assert.True(IO.File.Exists(file))
        ' w is read before New so the reopened sweep width can be compared with the saved one.
        Dim w As String = Nothing
        UI.Run(Sub()
                   Dim air = F.frmAirSearch
                   w = air.lblW.Text
                   ' New clears the worksheet, so the values checked after Open must come from the
                   ' file.
                   air.NewToolStripMenuItem.PerformClick()
                   Assert.Equal("", air.txtArea.Text)
               End Sub)
        UI.Run(Sub()
                   Dim air = F.frmAirSearch
                   air.mnuOpen.PerformClick()
                   Assert.Equal("1000", air.txtArea.Text)
                   Assert.Equal(w, air.lblW.Text)
                   Assert.Equal(4, air.ListView4.Items.Count)
                   ' The file name without its extension appears in braces in the title.
                   Assert.Equal("Aviation Search {air test}", air.Text)
                   air.mnuPDF.PerformClick()
               End Sub, Sub(dlg) If dlg.GetType().Name = "DialogForm" Then UI.FileName(dlg, file))
        ' The PDF is written to the Worksheet 2 template path, not to the temp folder.
        PdfTests.AssertValidPdf(MyPath & "/Templates/Worksheet 2.pdf")
    End Sub

    <Fact>
    Public Sub EmptyAreaLeavesTheTablesEmpty()
        UI.Run(Sub()
                   F.frmMenu.btnAirSearch.PerformClick()
                   Dim air = F.frmAirSearch
                   UI.Type(air.txtArea, "")
                   air.btnCalc.PerformClick()
                   ' With an empty area Calc adds no rows and Save stays disabled, so an empty
                   ' worksheet cannot be saved.
                   Assert.Equal(0, air.ListView1.Items.Count)
                   Assert.False(air.mnuSave.Enabled)
               End Sub)
    End Sub
End Class
