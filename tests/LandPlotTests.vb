''' <summary>
''' Exercises the Land Plot form: a circular datum from fix errors, a route trapezoid built through
''' the Route Editor dialog, a route buffer, save, reopen, text and PDF output, and refusal of bad
''' input. NewPlot puts the form at its New choice, Datum fills and processes a standard datum on
''' it, and Route is a dialog handler that fills the Route Editor whenever that dialog appears.
''' Saved files go to the temp folder and the file dialogs are answered with those paths. Saving and
''' opening happen in separate runs, so reopened values come from the file.
''' </summary>
Public Class LandPlotTests
    Inherits ProgramTest
    ''' <summary>Opens Land Plot at its New choice (File, New when a plot is already there).</summary>
    Private Shared Function NewPlot() As frmSrchRad
        F.frmMenu.btnSrchRad.PerformClick()
        If Not F.frmSrchRad.grpNew.Visible Then F.frmSrchRad.mnuNew.PerformClick()
        Return F.frmSrchRad
    End Function

    ' A datum at 35 10.00S 149 05.00E, fix errors 3 and 4 nm, safety factor 1.6.
    Friend Shared Function Datum() As frmSrchRad
        Dim n = NewPlot()
        n.btnCircle.PerformClick()
        UI.Type(n.txtLat, "35 10.00")
        n.cmbLat.SelectedIndex = 0
        UI.Type(n.txtLong, "149 05.00")
        n.cmbLong.SelectedIndex = 0
        UI.Type(n.txtFEx, "3")
        UI.Type(n.txtFEy, "4")
        n.cmbSF.SelectedIndex = 1
        n.btnProcess.PerformClick()
        Return n
    End Function

    ' A route due south from the datum, 40 nm, 10 kts from 00:00.
    Friend Shared Sub Route(dlg As Form)
        ' Any other dialog is ignored, so this handler can be combined with others in a single
        ' callback.
        If Not TypeOf dlg Is frmRouteEditor Then Exit Sub
        Dim r = CType(dlg, frmRouteEditor)
        r.gridRte.Rows(0).Cells(1).Value = "35 10.00S"
        r.gridRte.Rows(0).Cells(2).Value = "149 05.00E"
        r.gridRte.Rows(1).Cells(1).Value = "35 50.00S"
        r.gridRte.Rows(1).Cells(2).Value = "149 05.00E"
        r.gridRte.Rows(0).Cells(3).Value = "12/14/2026 00:00"
        r.gridRte.Rows(0).Cells(4).Value = "10"
        ' Calc derives the track, distance and next DTG columns from the two positions, the start
        ' time and the speed.
        r.btnCalc.PerformClick()
        ' two positions: track 180, 40 nm, and at 10 kts the second DTG 4 hours on
        Assert.Equal("180", r.gridRte.Rows(0).Cells(5).Value)
        ' Compared through Val so only the leading number in the cell counts.
        Assert.Equal(40, Val(r.gridRte.Rows(0).Cells(6).Value))
        Assert.Equal("12/14/2026 04:00", r.gridRte.Rows(1).Cells(3).Value)
        r.chkRte.Checked = True
        r.btnApply.PerformClick()
    End Sub

    <Fact>
    Public Sub DatumPlotFromFixErrors()
        Dim m = UI.Run(Sub()
                           Dim n = Datum()
                           ' sqrt(3^2 + 4^2) = 5 x 1.6 = 8 nm; pi 8^2 = 201; bounded 16 x 16 = 256
                           Assert.Equal("8nm", n.lblRad.Text)
                           Assert.Equal("201 (256 Bounded)", n.lblArea.Text)
                           ' Clear empties the sheet without processing it again
                           n.btnClear.PerformClick()
                           Assert.Equal("", n.lblArea.Text)
                       End Sub)
        Assert.Empty(m)
    End Sub

    <Fact>
    Public Sub RouteTrapezoidThroughTheRouteEditor()
        Dim text = Path.Combine(Path.GetTempPath(), "trapezoid test.txt")
        UI.Run(Sub()
                   Dim n = Datum()
                   n.btnRte.PerformClick()
                   ' The tab caption confirms route mode before processing; the Route Editor this
                   ' mode brings up is answered by the Route handler.
                   Assert.Equal("Route Trapezoid", n.TabPage1.Text)
                   n.btnProcess.PerformClick()
                   ' near radius 8 nm; far radius sqrt((3 + 10% of 40)^2 + 4^2) = 8.06 x 1.6 -> 13 nm:
                   ' about 8 + 40 + 13 = 61 nm long and (16 + 26) / 2 = 21 nm wide
                   Dim dims = n.lblRad.Text.Split("x"c)
                   ' Ranges allow for the form's own rounding around the 61 by 21 estimate.
                   Assert.InRange(Val(dims(0)), 61, 62)
                   Assert.InRange(Val(dims(1)), 21, 22)
                   ' its centre on the route's meridian, nearer the wide far end
                   Assert.Matches("^35 3\d\.\d\dS  149 05\.00E$", n.lblDatum.Text)
                   ' Writes the text plot; the dialog handler gives its save dialog the temp path
                   ' that is read back after the run.
                   n.mnuTextFile.PerformClick()
               End Sub, Sub(dlg)
                            Route(dlg)
                            If dlg.GetType().Name = "DialogForm" Then UI.FileName(dlg, text)
                        End Sub)
        ' the route's own length, 40 nm
        Assert.Contains("Route Track Miles: 40.0 nm", IO.File.ReadAllText(text))
    End Sub

    <Fact>
    Public Sub RouteBufferSavedAndOpened()
        Dim file = Path.Combine(Path.GetTempPath(), "buffer test.scx")
        ' Deleting first means the later Open can only succeed on the file this run writes.
        If IO.File.Exists(file) Then IO.File.Delete(file)
        UI.Run(Sub()
                   Dim n = NewPlot()
                   n.btnBuffer.PerformClick()
                   ' Rows 0 and 1 are the two route points, cell 1 latitude and cell 2 longitude,
                   ' laid out as in the Route Editor grid.
                   n.gridRteBuffer.Rows(0).Cells(1).Value = "35 10.00S"
                   n.gridRteBuffer.Rows(0).Cells(2).Value = "149 05.00E"
                   n.gridRteBuffer.Rows(1).Cells(1).Value = "35 30.00S"
                   n.gridRteBuffer.Rows(1).Cells(2).Value = "149 05.00E"
                   ' A buffer of 5 on each side gives the 10 nm width checked below.
                   UI.Type(n.txtBuffer, "5")
                   UI.Type(n.txtBuffBefore, "2")
                   UI.Type(n.txtBuffAfter, "3")
                   n.btnProcess.PerformClick()
                   ' 20 nm of route, 2 before and 3 after: 25 x 10 nm = 250 sqnm
                   Assert.Equal("25nm  x  10nm", n.lblBuff1.Text)
                   Assert.Equal("250", n.lblBuff2.Text)
                   n.mnuSave.PerformClick()
               End Sub, Sub(dlg) If dlg.GetType().Name = "DialogForm" Then UI.FileName(dlg, file))
        UI.Run(Sub()
                   ' Opening over a processed datum plot shows that loading replaces what the form
                   ' already holds.
                   Dim n = Datum()
                   n.OpenToolStripMenuItem.PerformClick()
                   Assert.Equal("250", n.lblBuff2.Text)
                   Assert.Equal("buffer test", n.Text)
                   ' The PDF checked afterwards is the Route Buffer template file under MyPath,
                   ' not a file in the temp folder.
                   n.mnuPDF.PerformClick()
               End Sub, Sub(dlg) If dlg.GetType().Name = "DialogForm" Then UI.FileName(dlg, file))
        PdfTests.AssertValidPdf(MyPath & "/Templates/Route Buffer Plot.pdf")
    End Sub

    <Fact>
    Public Sub DatumPlotSavedAndOpened()
        Dim file = Path.Combine(Path.GetTempPath(), "datum test.scb"), text = Path.Combine(Path.GetTempPath(), "datum test.txt")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        ' Save runs on its own, so the next run can only see the datum through the saved file.
        UI.Run(Sub() Datum().mnuSave.PerformClick(), Sub(dlg) If dlg.GetType().Name = "DialogForm" Then UI.FileName(dlg, file))
        UI.Run(Sub()
                   Dim n = NewPlot()
                   ' Switching to buffer mode first shows that Open restores the datum plot's mode
                   ' and values.
                   n.btnBuffer.PerformClick()
                   n.OpenToolStripMenuItem.PerformClick()
                   Assert.Equal("8nm", n.lblRad.Text)
                   Assert.Equal("35 10.00S   149 05.00E", n.lblDatum.Text)
                   ' on a system with a decimal comma the text plot keeps the fixed errors' fraction
                   UI.Type(n.txtFEx, "1.5")
                   UI.InCulture("de-DE", Sub() n.mnuTextFile.PerformClick())
               End Sub, Sub(dlg) If dlg.GetType().Name = "DialogForm" Then UI.FileName(dlg, If(CType(dlg, Form).Text.Contains("Open"), file, text)))
        ' The typed x error of 1.5 plus the y error of 4 gives 5.5, written with the German
        ' decimal comma, so the fraction was kept rather than dropped.
        Assert.Contains("Combined Fixed Errors = 5,5nm", IO.File.ReadAllText(text))
    End Sub

    <Fact>
    Public Sub BadLatitudeAndDtgAreRefused()
        Dim m = UI.Run(Sub()
                           Dim n = NewPlot()
                           n.btnCircle.PerformClick()
                           ' The messages checked below come from typing alone, with no Process
                           ' click.
                           UI.Type(n.txtLat, "95 00.00")
                           UI.Type(n.txtLKPDTG, "13/45/2026 00:00")
                       End Sub)
        Assert.Contains(m, Function(x) x.StartsWith("Latitude 95 00.00"))
        Assert.Contains(m, Function(x) x.StartsWith("The DTG entered is not a valid."))
    End Sub
End Class
