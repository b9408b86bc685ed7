''' <summary>
''' Runs the wizard end to end. A drift or land plot module starts it from mnuWizard, and each
''' module's btnWizard hands its results on through track spacing, the air search sheet where used,
''' and Coords, until the solution files are written. Progress is read from the Solution_One,
''' Solution_Two and Solution_Three globals, the checklist form's labels and WizardActive. Dialogs
''' on the way are answered by the handler Steps builds for UI.Run. Output files are deleted
''' beforehand and checked after Run returns.
''' </summary>
Public Class WizardTests
    Inherits ProgramTest
    ''' <summary>Answers each step's dialogs: the export type, aviation or maritime, Yes to closing the modules, No to saving, the target.</summary>
    Private Shared Function Steps(aviation As Boolean, Optional sector As Boolean = False) As Action(Of Form)
        ' UI.Run calls this for each modal dialog; the drift and land plot helpers see it first,
        ' and UI closes any dialog left unanswered.
        Return Sub(dlg)
                   DriftTests.PickPIW(dlg)
                   LandPlotTests.Route(dlg)
                   If TypeOf dlg Is frmExportArea Then
                       ' Both buttons are set, so the export type never rests on the dialog's
                       ' default.
                       CType(dlg, frmExportArea).rbPar.Checked = Not sector
                       CType(dlg, frmExportArea).rbSect.Checked = sector
                       CType(dlg, frmExportArea).btnOK.PerformClick()
                   ElseIf TypeOf dlg Is frmWizardInput Then
                       Dim w = CType(dlg, frmWizardInput)
                       If aviation Then w.rbAviation.Checked = True Else w.rbMaritime.Checked = True
                       w.btnOK.PerformClick()
                   ElseIf TypeOf dlg Is frmTargetInput Then
                       CType(dlg, frmTargetInput).txtDescription.Text = "Blue hull"
                       CType(dlg, frmTargetInput).btnOK.PerformClick()
                   ElseIf dlg.GetType().Name = "MessageBoxForm" AndAlso UI.Seen.Last().StartsWith("The Wizard will have to close") Then
                       UI.Click(dlg, "Yes")
                   End If
               End Sub
    End Function

    ''' <summary>
    ''' Fills the sheet with 400 and 1 hour, ticks the first compromise row and goes on, then checks
    ''' the row reached Solution_Three; Find searches nested containers, and (0) throws if a name is
    ''' missing.
    ''' </summary>
    Private Shared Sub Compromise(sheet As Form)
        Dim part = Function(name As String) sheet.Controls.Find(name, True)(0)
        UI.Type(part("txtArea"), "400")
        UI.Type(part("txtAvHrs"), "1")
        CType(part("btnCalc"), Button).PerformClick()
        Dim row = CType(part("ListView4"), ListView).Items(0)
        row.Checked = True
        Assert.True(part("btnWizard").Visible, "the way on shows once a row is ticked")
        CType(part("btnWizard"), Button).PerformClick()
        ' Commas are removed because Val stops at a thousands separator.
        Assert.Equal(Val(row.Text.Replace(",", "")), Val(Solution_Three(1)))
        Assert.Equal(row.SubItems(1).Text, Solution_Three(2))
    End Sub

    <Fact>
    Public Sub FromMaritimeDriftThroughAviationToTheSolutionPdf()
        UI.Run(Sub()
                   ' Deleted first, so the check after the run sees only a PDF this run wrote.
                   If IO.File.Exists(MyPath & "/Templates/SAR Solution.pdf") Then IO.File.Delete(MyPath & "/Templates/SAR Solution.pdf")
                   Dim n = DriftTests.Drift(True)
                   n.mnuWizard.PerformClick()
                   Assert.True(F.frmWizard.Visible, "the checklist shows")
                   Assert.True(WizardActive, "the wizard is active")
                   Assert.True(n.btnWizard.Visible, "the module offers the way on")
                   n.btnWizard.PerformClick()
                   ' no search end: the data are valid for the start time alone
                   Assert.Equal("12/14/2026 06:00UTC", Solution_One(18))
                   Dim tsc = F.frmTSC
                   Assert.True(tsc.Visible, "track spacing is next")
                   ' btnApply is hidden while the wizard runs; btnWizard goes on instead.
                   Assert.False(tsc.btnApply.Visible, "in wizard mode")
                   tsc.cmbTarget.SelectedIndex = 4
                   UI.Type(tsc.txtS, "1")
                   tsc.btnWizard.PerformClick()
                   Assert.Equal("PIW", Solution_Two(1))
                   Assert.Equal("Fixed Wing", Solution_Two(2))
                   Assert.True(F.frmAirSearch.ListView4.CheckBoxes, "the compromise rows can be ticked")
                   ' stepping back one stage shows the track space calculator again
                   UI.Raise(F.frmAirSearch.pictWizRtn, "OnClick", EventArgs.Empty)
                   Assert.True(tsc.Visible, "one stage back")
                   ' Forward again, so Compromise works on the sheet as reached a second time.
                   tsc.btnWizard.PerformClick()
                   Compromise(F.frmAirSearch)
                   Dim c = F.frmCoords
                   Assert.True(c.Visible, "Coords is next")
                   Assert.Equal(Color.Navy, F.frmWizard.lblLegs.ForeColor)
                   c.btnWizard.PerformClick()
                   Assert.Equal("Blue hull", c.SolutionInput(2))
                   Assert.Equal(Color.ForestGreen, F.frmWizard.lblSolution.ForeColor)
                   F.frmWizard.Close()
                   Assert.False(WizardActive, "closing the checklist ends the wizard")
               End Sub, Steps(True))
        ' Checked after Run returns, off the UI thread, once the wizard has written the file.
        PdfTests.AssertValidPdf(MyPath & "/Templates/SAR Solution.pdf")
    End Sub

    <Fact>
    Public Sub FromAWindowedOceanicDriftToItsWholeDriftedArea()
        UI.Run(Sub()
                   Dim n = DriftTests.Drift(True)
                   ' a 3 kt current: the 06:00 and 12:00 circles lie apart
                   UI.Type(n.txtKts2, "3")
                   UI.Type(n.txtEndSearch, "12/14/2026 12:00")
                   ' The drift is processed again with the new current and end time before the
                   ' wizard starts.
                   n.btnProcess.PerformClick()
                   n.mnuWizard.PerformClick()
                   n.btnWizard.PerformClick()
                   ' the oceanic start datum, 18 nm south of the LKP, goes on
                   Assert.Equal("12 48.00S", ConvLatDecDeg(RadToDeg(CDbl(Solution_One(1)))))
                   F.frmTSC.cmbTarget.SelectedIndex = 4
                   UI.Type(F.frmTSC.txtS, "1")
                   F.frmTSC.btnWizard.PerformClick()
                   ' an area larger than the drifted one: Coords takes the whole drifted area
                   Dim sheet = F.frmAirSearch
                   UI.Type(sheet.txtArea, "5000")
                   UI.Type(sheet.txtAvHrs, "10")
                   sheet.btnCalc.PerformClick()
                   sheet.ListView4.Items(0).Checked = True
                   sheet.btnWizard.PerformClick()
                   ' Solution_One(17) is the drifted area; Coords must show it within 5% either
                   ' way.
                   Dim area = CDbl(Solution_One(17))
                   Assert.InRange(Val(F.frmCoords.lblArea.Text.Replace(",", "")), area * 0.95, area * 1.05)
                   F.frmWizard.Close()
               End Sub, Steps(True))
    End Sub

    <Fact>
    Public Sub FromLandPlotThroughMaritimeSearchToASectorSolution()
        ' Both outputs go first, so the checks after the run read files this run wrote.
        Dim map = MyPath & "/SARC_Map/Temp/Wizard.scm", pdf = MyPath & "/Templates/SAR Solution.pdf"
        If IO.File.Exists(map) Then IO.File.Delete(map)
        If IO.File.Exists(pdf) Then IO.File.Delete(pdf)
        UI.Run(Sub()
                   Dim n = LandPlotTests.Datum()
                   n.mnuWizard.PerformClick()
                   n.btnWizard.PerformClick()
                   Dim tsc = F.frmTSCM
                   Assert.True(tsc.Visible, "the vessel track spacing is next")
                   tsc.cmbPlatform.SelectedIndex = 1
                   UI.Type(tsc.txtS, "0.5")
                   tsc.btnWizard.PerformClick()
                   Assert.Equal("Person in Water", Solution_Two(1))
                   ' a sector search goes straight on to Coords, then to the solution through the map
                   Assert.True(F.frmCoords.Visible, "Coords is next")
                   F.frmCoords.btnWizard.PerformClick()
                   F.frmWizard.Close()
               End Sub, Steps(False, True))
        Assert.Equal("Sector Search Waypoints", IO.File.ReadLines(map).First())
        PdfTests.AssertValidPdf(pdf)
    End Sub
End Class
