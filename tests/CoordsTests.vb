Imports System.Xml.Linq

Public Class CoordsTests
    Inherits ProgramTest
    ''' <summary>
    ''' Every test here saves to this one waypoint text file, and Waypoints reads it back after each
    ''' run.
    ''' </summary>
    Private Shared ReadOnly WpFile As String = Path.Combine(Path.GetTempPath(), "coords test.txt")

    Private Shared Function NewArea(kind As Integer) As frmCoords
        ' The New menu item is clicked only when the new-area panel is hidden. The index picks the
        ' area kind; the tests use 0 for a datum, 1 for typed corners, 2 for a route buffer and 3
        ' for a track line.
        F.frmMenu.btnCoords.PerformClick()
        Dim c = F.frmCoords
        If Not c.pnlNew.Visible Then c.mnuNew.PerformClick()
        c.cmbNewSearch.SelectedIndex = kind
        Return c
    End Function

    ' Datum 35 00.00S 150 00.00E, radius 5 nm.
    Private Shared Function Datum(pattern As RadioButton) As frmCoords
        Dim c = NewArea(0)
        UI.Type(c.txtRadLat, "35 00.00")
        ' Index 0 of each hemisphere box yields the S and E shown in the expected results.
        c.cmbRadLat.SelectedIndex = 0
        UI.Type(c.txtRadLong, "150 00.00")
        c.cmbRadLong.SelectedIndex = 0
        UI.Type(c.txtNewRadius, "5")
        ' Only the name of the radio button passed in is used; it is looked up among the radius
        ' panel's controls on the returned form.
        CType(c.pnlRadius.Controls(pattern.Name), RadioButton).Checked = True
        c.btnBuild.PerformClick()
        Return c
    End Function

    Private Shared Function SaveTo(file As String) As Action(Of Form)
        ' Any older file is deleted first, so the assertions read what this run wrote and not a
        ' leftover from an earlier run.
        If IO.File.Exists(file) Then IO.File.Delete(file)
        ' Only dialogs whose type is named DialogForm receive the file name.
        Return Sub(dlg) If dlg.GetType().Name = "DialogForm" Then UI.FileName(dlg, file)
    End Function

    Private Shared Function OnACommaSystem(act As Action, file As String) As List(Of String)
        ' The de-DE culture uses a comma as its decimal separator.
        Return UI.Run(Sub() UI.InCulture("de-DE", act), SaveTo(file))
    End Function

    Private Shared Function Waypoints() As String()
        ' Only lines starting with WPT are kept, so other lines in the file do not affect counts
        ' or indexes.
        Return IO.File.ReadAllLines(WpFile).Where(Function(l) l.StartsWith("WPT")).ToArray()
    End Function

    <Fact>
    Public Sub ParallelTrackAroundADatum()
        UI.Run(Sub()
                   Dim c = Datum(F.frmCoords.rbRadPar)
                   UI.Type(c.txtTS, "2")
                   c.mnuWptTxt.PerformClick()
               End Sub, SaveTo(WpFile))
        Dim w = Waypoints()
        ' a 10 x 10 nm box: 5 legs 2 nm apart, 1 nm in from each side, each 10 nm north-south;
        ' 4 nm east of 150 E at 35 S is 4 / cos 35 = 4.88'
        Assert.Equal(10, w.Length)
        ' 34 55.00S is the box's northern edge, 5 nm north of the datum. The first leg lies 1 nm
        ' in from the eastern edge, which is 4 nm east of the datum.
        Assert.Equal("WPT 1:    34 55.00S  150 04.88E", w(0))
        Assert.Equal("WPT 2:    35 05.00S  150 04.88E", w(1))
        ' The legs lie at +4, +2, 0, -2 and -4 nm east of the datum, so the sixth waypoint ends
        ' the middle leg on 150 E.
        Assert.EndsWith("35 05.00S  150 00.00E", w(5))
        ' The last waypoint ends the fifth leg, 4 nm west of the datum meridian, mirroring the
        ' first leg.
        Assert.EndsWith("35 05.00S  149 55.11E", w(9))
        ' on a system whose decimal separator is a comma: the mapping file's first waypoint, and the
        ' waypoint text in that system's own form
        Dim map = Path.Combine(Path.GetTempPath(), "coords test.scm")
        ' The creation notice must be the only message the run yields.
        Assert.Equal({"Your Mapping file has been created."}, OnACommaSystem(Sub() F.frmCoords.mnuGMaps.PerformClick(), map))
        ' Decimal degrees: 55 / 60 = 0.9166 for the latitude, and 4.88 / 60 = 0.0813 for the
        ' longitude. Commas appear inside the numbers, and the pattern allows further digits.
        Assert.Matches("^-34,9166\d*, 150,0813\d*$", IO.File.ReadAllLines(map)(6))
        OnACommaSystem(Sub() F.frmCoords.mnuWptTxt.PerformClick(), WpFile)
        ' In the waypoint text file the minutes follow the culture too, written as 55,00 and
        ' 04,88.
        Assert.Equal("WPT 1:    34 55,00S  150 04,88E", Waypoints()(0))
    End Sub

    <Fact>
    Public Sub SectorSearchWaypoints()
        UI.Run(Sub()
                   Dim c = Datum(F.frmCoords.rbRadSec)
                   UI.Type(c.txtTS, "1")
                   c.mnuWptTxt.PerformClick()
               End Sub, SaveTo(WpFile))
        Dim w = Waypoints()
        ' legs 2 x 1 nm apart at the 5 nm rim: 60 / 5 x 2 = 24 degrees, 180 / 24 -> 8 diameters
        Assert.Equal(16, w.Length)
        ' The first diameter runs north-south through the datum, from the rim 5 nm north to the
        ' rim 5 nm south.
        Assert.Equal("WPT 1:    34 55.00S  150 00.00E", w(0))
        Assert.Equal("WPT 2:    35 05.00S  150 00.00E", w(1))
    End Sub

    <Fact>
    Public Sub FourTypedCornersAndABadCorner()
        Dim m = UI.Run(Sub()
                           Dim c = NewArea(1)
                           ' The corners are the datum, then 10' north, then 12.21' east, then
                           ' back south. At 35 S, 12.21' x 0.8192 = 10.0 nm.
                           Dim corners = {"35 00.00S", "150 00.00E", "34 50.00S", "150 00.00E", "34 50.00S", "150 12.21E", "35 00.00S", "150 12.21E"}
                           For i = 0 To 3
                               ' Column 1 of the grid holds the latitude and column 2 the
                               ' longitude.
                               c.gridManual.Rows(i).Cells(1).Value = corners(2 * i)
                               c.gridManual.Rows(i).Cells(2).Value = corners(2 * i + 1)
                           Next
                           c.rbManBA.Checked = True
                           c.btnBuild.PerformClick()
                           ' 10 nm by 10 nm (12.21' of longitude at 35 S)
                           Assert.InRange(Val(c.lblArea.Text), 99, 101)
                           ' A second area with a single latitude cell filled in must be refused
                           ' with the completion message checked after the run.
                           Dim d = NewArea(1)
                           d.gridManual.Rows(0).Cells(1).Value = "35 00.00S"
                           d.rbManPar.Checked = True
                           d.btnBuild.PerformClick()
                       End Sub)
        Assert.Contains(m, Function(x) x.StartsWith("Please complete the search area coordinate fields"))
    End Sub

    <Fact>
    Public Sub RouteBufferArea()
        UI.Run(Sub()
                   Dim c = NewArea(2)
                   c.gridRteBuffer.Rows(0).Cells(1).Value = "35 00.00S"
                   c.gridRteBuffer.Rows(0).Cells(2).Value = "150 00.00E"
                   c.gridRteBuffer.Rows(1).Cells(1).Value = "35 20.00S"
                   c.gridRteBuffer.Rows(1).Cells(2).Value = "150 00.00E"
                   UI.Type(c.txtBuffer, "5")
                   UI.Type(c.txtBuffBefore, "2")
                   UI.Type(c.txtBuffAfter, "3")
                   c.rbRteBA.Checked = True
                   c.btnBuild.PerformClick()
                   ' 20 nm + 2 + 3 = 25 nm long, 2 x 5 = 10 nm wide
                   Assert.InRange(Val(c.lblArea.Text), 249, 251)
                   ' The test expects four corners, held in an array one element longer than that.
                   Assert.Equal(4, c.ManCoordsX.Length - 1)
               End Sub)
    End Sub

    ' A track line from 35 00S 150 00E due south 20 nm: three legs 2 nm apart, Standard style, built.
    Private Shared Function TrackLine() As frmCoords
        Dim c = NewArea(3)
        c.btnAdd.PerformClick()
        c.btnAdd.PerformClick()
        c.gridTrkLine.Rows(0).Cells(1).Value = "35 00.00S"
        c.gridTrkLine.Rows(0).Cells(2).Value = "150 00.00E"
        c.gridTrkLine.Rows(1).Cells(1).Value = "35 20.00S"
        c.gridTrkLine.Rows(1).Cells(2).Value = "150 00.00E"
        UI.Type(c.txtTLLegs, "3")
        UI.Type(c.txtTLSpace, "2")
        c.cmbTLTurn.SelectedIndex = 0
        c.cmbTL_Style.SelectedIndex = 0
        c.btnBuild.PerformClick()
        Return c
    End Function

    <Fact>
    Public Sub TrackLineLegsAndMiles()
        UI.Run(Sub()
                   Dim c = TrackLine()
                   ' three 20 nm legs and two 2 nm steps between them
                   Assert.Equal("64.0", c.lblTLMiles.Text)
                   ' Offset chosen afterwards centres the legs on the route
                   c.cmbTL_Style.SelectedIndex = 1
                   ' The waypoints are written after Offset is chosen, without building again, and
                   ' the file still holds 2 waypoints for each of the 3 legs.
                   c.mnuWptTxt.PerformClick()
                   ' a changed waypoint leaves the track line to be built again
                   Assert.True(c.lblBuilt.Visible)
                   c.gridTrkLine.Rows(1).Cells(1).Value = "35 30.00S"
                   ' Editing a grid cell clears the built flag, so the track line has to be built
                   ' again before it is used.
                   Assert.False(c.lblBuilt.Visible)
               End Sub, SaveTo(WpFile))
        Dim w = Waypoints()
        Assert.Equal(6, w.Length)
        ' With Offset, the legs sit at -2, 0 and +2 nm from the route. 2 / 0.8192 = 2.44', and 60
        ' - 2.44 = 57.56' west of 150 E.
        Assert.EndsWith("35 00.00S  149 57.56E", w(0))
    End Sub

    <Fact>
    Public Sub GpxRouteAndWaypointPdf()
        Dim gpx = Path.Combine(Path.GetTempPath(), "coords test.gpx")
        UI.Run(Sub()
                   Dim c = Datum(F.frmCoords.rbRadPar)
                   UI.Type(c.txtTS, "2")
                   c.mnuGPX.PerformClick()
                   c.mnuWptPDF.PerformClick()
               End Sub, SaveTo(gpx))
        Dim ns As XNamespace = "http://www.topografix.com/GPX/1/1"
        ' One route point is expected for each of the 10 waypoints that the same area gives in the
        ' text file.
        Dim points = XDocument.Load(gpx).Descendants(ns + "rtept").ToList()
        Assert.Equal(10, points.Count)
        ' -34.9167 is 34 55' S, with southern latitudes written as negative numbers.
        Assert.Equal(-34.9167, CDbl(points(0).Attribute("lat").Value), 3)
        ' The PDF is checked at a fixed path under the program's Templates folder, not at the file
        ' name given to the dialog.
        PdfTests.AssertValidPdf(MyPath & "/Templates/Search Area Waypoints.pdf")
    End Sub

    <Fact>
    Public Sub SavedAreaOpensTheSame()
        Dim file = Path.Combine(Path.GetTempPath(), "coords test.scc")
        UI.Run(Sub()
                   Dim c = Datum(F.frmCoords.rbRadPar)
                   UI.Type(c.txtTS, "2")
                   c.mnuSave.PerformClick()
               End Sub, SaveTo(file))
        UI.Run(Sub()
                   Dim c = NewArea(1)
                   c.btnCancel.PerformClick()
                   c.mnuOpen.PerformClick()
                   ' The radius, the spacing and the title (the file name without its extension)
                   ' all come back from the saved file.
                   Assert.Equal(5, c.SearchRadius)
                   Assert.Equal(2, c.TrkSpace)
                   Assert.Equal("coords test", c.Text)
                   c.mnuWptTxt.PerformClick()
               End Sub, Sub(dlg) If dlg.GetType().Name = "DialogForm" Then UI.FileName(dlg, If(CType(dlg, Form).Text.Contains("Open"), file, WpFile)))
        Assert.Equal("WPT 1:    34 55.00S  150 04.88E", Waypoints()(0))
        ' after File > New, a track line's Save asks for a file of its own
        Dim track = Path.Combine(Path.GetTempPath(), "coords track.scc")
        UI.Run(Sub() TrackLine().mnuSave.PerformClick(), SaveTo(track))
        ' The two files begin differently, 6 for the track line and 3 for the datum area, which
        ' shows the track line's save did not overwrite the earlier file.
        Assert.Equal("6", IO.File.ReadLines(track).First())
        Assert.Equal("3", IO.File.ReadLines(file).First())
    End Sub
End Class

Public Class SendToCoordsTests
    Inherits ProgramTest
    <Fact>
    Public Sub LandPlotDatumSentToCoords()
        UI.Run(Sub()
                   F.frmMenu.btnSrchRad.PerformClick()
                   Dim n = F.frmSrchRad
                   If Not n.grpNew.Visible Then n.mnuNew.PerformClick()
                   n.btnCircle.PerformClick()
                   UI.Type(n.txtLat, "35 00.00")
                   n.cmbLat.SelectedIndex = 0
                   UI.Type(n.txtLong, "150 00.00")
                   n.cmbLong.SelectedIndex = 0
                   UI.Type(n.txtFEx, "3")
                   UI.Type(n.txtFEy, "4")
                   n.cmbSF.SelectedIndex = 0
                   n.btnProcess.PerformClick()
                   ' The dialog handler ticks the parallel pattern in the export dialog and
                   ' confirms it, which moves the plotted datum to the coordinates form.
                   n.mnuCoords.PerformClick()
                   Dim c = F.frmCoords
                   Assert.True(c.Visible)
                   ' radius 5 x 1.1 -> 6 nm about the datum
                   Assert.Equal(6, c.SearchRadius)
                   ' DatumLat is held in radians, so it is converted to degrees before comparing;
                   ' south comes out negative.
                   Assert.Equal(-35.0, Math.Round(c.DatumLat * 180 / Math.PI, 4))
               End Sub, Sub(dlg)
                            If TypeOf dlg Is frmExportArea Then
                                CType(dlg, frmExportArea).rbPar.Checked = True
                                CType(dlg, frmExportArea).btnOK.PerformClick()
                            End If
                        End Sub)
    End Sub
End Class
