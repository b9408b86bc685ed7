' Builds a two-page A4 PDF drift worksheet from the form's shared coordinate, bearing and radius
' arrays, and resets the form for a new coastal plan. PDFRoutePlot draws page 1 for the first
' route waypoint, then shifts its array offsets and jumps back to the Newpage label to draw page 2
' from the second block of entries. Only page 2 then goes on to list a combined bounded area built
' by DriftedRoute, before the file is written under MyPath and opened. NewDriftCotPlan blanks
' those same shared arrays and the controls, so the PDF reads sensible data only after a plan has
' been filled in again. The two button handlers set CalcType and call the matching reset routine.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class frmDriftPlan
    Inherits System.Windows.Forms.Form

#Region " PDF Route Plot Sheet "

    ''' <summary>
    ''' Writes both pages inside one With block, using GoTo Newpage as its page loop rather than a
    ''' For loop.
    ''' </summary>
    Public Sub PDFRoutePlot()

        Dim PageNo As Integer
        Dim A4, f, zz, i, lIgnore As Integer
        Dim LMargin, cc, Y As Single
        Dim sLat, S As String
        Dim DTG1, DTG2, DTG3 As Date, DTGDif, drHrs As Single
        Dim X, X1 As Integer
        Dim HalfX As Integer
        Dim sWpt As String
        Dim Lat As Double, ARadius As Integer
        Dim LatD(), LongD() As Double
        Dim DefSize As Single
        Dim FileName, sName As String
        Dim sLng, sLngD As String
        Dim x2 As Integer
        Dim sTmp As String
        Dim LeewayLeft, sLeft As Single

        ' Start a new PDF document
        Dim pdf As New clsPdfWriter

        '-------------------------

        ReDim LatD(2)
        ReDim LongD(2)
        ' 595 by 842 points is the A4 page size; Y values count up from the bottom edge, so A4 -
        ' 45 is near the top and 40 near the bottom.
        X = 595 : A4 = 842

        '-------init all main headings
        With pdf
            .CommentFile = False
            .pdfTitle = "Oceanic Drift Plot"
            .pdfSubject = "Worksheet 1"
            .pdfCreator = "SAR Calculator"
            .pdfAuthor = "SAR Calculator"
            .pdfProducer = "Example Software"

            ' Used in the "Page n of 2" footer; the layout code itself always produces exactly two
            ' pages.
            .PageCount = 2 'Two pages required
            .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4

            Cursor = Cursors.WaitCursor

            ' zz indexes Latitude/Longitude and f indexes PlotBrg/PlotDist; page 1 uses entries
            ' 0-5 and 0-4, page 2 uses 6-11 and 5-9, which fit the 12 and 11 entries cleared in
            ' NewDriftCotPlan.
            zz = 0
            f = 0

' Everything from here to the PageNo = 1 test runs once per page, so Y and LMargin must be reset
' at its start.
Newpage:

            ' Y is 692 on both pages; LMargin is set back to 50 because the value column below
            ' moves it to X / 2.5.
            Y = (A4 - 150) : LMargin = 50

            PageNo += 1

            '------- Header Lines
            .LineHorizontal(PageNo, X - 50, LMargin, X - 100, Color.Black, 0)
            .LineHorizontal(PageNo, X - 50, A4 - 50, X - 100, Color.Black, 0)
            '-------Print Main Headings
            If STA Then
                .ShowingText(PageNo, LMargin, A4 - 45, "Harbour Rescue Academy", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PageNo, LMargin, 40, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
            Else
                .ShowingText(PageNo, LMargin, A4 - 45, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            End If

            .ShowingText(PageNo, LMargin + 10, A4 - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
            .ShowingText(PageNo, LMargin, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin - 15, 40, "Page: " & PageNo & " of " & .PageCount, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)

            '---------Start Problem box.
            .ShowingText(PageNo, LMargin, A4 - 100, "OCEANIC DRIFT PLOT {Drifted Route}",
                         clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)

            .ShowingText(PageNo, LMargin, Y, "Drifted Target Type: ",
                         clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin, Y - 30, "Data Valid for: ",
                         clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            .ShowingText(PageNo, LMargin, Y - 80, "1. Route WPT " & PageNo & ":", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin, Y - 110, "2. Sea Current Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin, Y - 140, "3. Wind Current Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin, Y - 170, "4. Leeway Drift Left Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin, Y - 200, "5. Leeway Drift Right Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin, Y - 230, "6. Search Area Datum Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin, Y - 260, "7. Search Radius: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin, Y - 290, "8. Search Area SQNM: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin, Y - 320, "Note: All Bearings & Distances (BD) are referenced from the Route WPT " & PageNo & " coordinates (1)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            '------Print Datum Info
            LMargin = X / 2.5
            ' The value column starts at 595 / 2.5 = 238 points, to the right of the labels drawn
            ' at 50.
            .ShowingText(PageNo, LMargin, Y, lblTarget.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            DTG1 = DRteDTG(1)
            DTG2 = DRteDTG(2)
            ' Hours between the two waypoint DTGs, which are held as text and converted to Date;
            ' for example 0600 and 0930 give 210 minutes, or 3.5 hours.
            DTGDif = DateDiff(DateInterval.Minute, DTG1, DTG2) / 60

            '------Determine DR DTG
            DTG3 = DRteDTG(PageNo)
            drHrs = Val(txtHrs.Text) ' DR hrs after LKP DTG.
            ' Page 2 drifts from the later waypoint time, so the gap is taken off: with 12 hours
            ' entered and a 3.5-hour gap, page 2 shows 8.5 hours from DTG2, which ends at the same
            ' time as page 1's DTG1 plus 12.
            If PageNo = 2 Then drHrs = drHrs - DTGDif
            DTG3 = DateAdd(DateInterval.Minute, drHrs * 60, DTG3)

            .ShowingText(PageNo, LMargin, Y - 30, Format(DTG3, "dd MMM yyyy HHmm") & " UTC (" & Format(drHrs, "###.#") & " hours of Drift)",
                         clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            '------Print Route Coords
            LMargin = X / 2.5

            '------Print Start Datum Coords
            .ShowingText(PageNo, LMargin, Y - 80, Latitude(zz) & " " & Longitude(zz), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' From the waypoint at zz, the next five coordinate entries are paired with
            ' PlotBrg/PlotDist at f to f + 4, which hold the bearing and distance from that
            ' waypoint.
            .ShowingText(PageNo, LMargin, Y - 110, Latitude(zz + 1) & " " & Longitude(zz + 1) & "  (BD:" & PlotBrg(f) & "/" & PlotDist(f) & ")",
                         clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' When the wind current is not applied, entries zz + 2 and f + 1 are not printed, but
            ' the offsets used for the later rows stay the same.
            If chkWC.Checked Then
                .ShowingText(PageNo, LMargin, Y - 140, Latitude(zz + 2) & " " & Longitude(zz + 2) & "  (BD:" & PlotBrg(f + 1) & "/" & PlotDist(f + 1) & ")",
                             clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            Else
                .ShowingText(PageNo, LMargin, Y - 140, "Not Applied", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            End If

            .ShowingText(PageNo, LMargin, Y - 170, Latitude(zz + 3) & " " & Longitude(zz + 3) & "  (BD:" & PlotBrg(f + 2) & "/" & PlotDist(f + 2) & ")",
                         clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin, Y - 200, Latitude(zz + 4) & " " & Longitude(zz + 4) & "  (BD:" & PlotBrg(f + 3) & "/" & PlotDist(f + 3) & ")",
                         clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            .ShowingText(PageNo, LMargin, Y - 230, Latitude(zz + 5) & " " & Longitude(zz + 5) & "  (BD:" & PlotBrg(f + 4) & "/" & PlotDist(f + 4) & ")",
                         clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            '*****Print SRadius
            .ShowingText(PageNo, LMargin, Y - 260, Format(SearchRadius(PageNo), "#,###"),
                         clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            '------Print Projected SQNM Coverage
            .ShowingText(PageNo, LMargin, Y - 290, Format(SearchRadius(PageNo) ^ 2 * PI, "#,###"),
                         clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            '-------------------------------

            LMargin = 50
            ' The bounded-area block starts 370 points below Y on both pages; page 2 also uses the
            ' right half for the combined area.
            .ShowingText(PageNo, LMargin, Y - 370, "DATUM " & PageNo & " BOUNDED AREA", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            ' The bearing to the datum (entry f + 4) gives the box orientation, padded to three
            ' digits, so "45" prints as "045".
            sLat = Format(Val(PlotBrg(f + 4)), "000")

            .ShowingText(PageNo, LMargin, Y - 390, "Orientation: " & sLat & " degrees", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' The box area is (2R)², so a radius of 10 gives 400 sqnm, against the circle area of
            ' about 314 printed above.
            .ShowingText(PageNo, LMargin, Y - 410, "Area: " & Format(SearchRadius(PageNo) * 2 * (SearchRadius(PageNo) * 2), "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(PageNo, LMargin, Y - 430, "Coordinates;", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            ' 595 / 2 is 297.5, which becomes 298 when converted to Integer with
            ' round-half-to-even.
            HalfX = X / 2

            For i = 0 To 3
                BoxCoords(DatumLat(PageNo), DatumLong(PageNo), SearchRadius(PageNo), DriftLine(1), i + 1)

                ' Corners are numbered 1 to 4 by passing i + 1, and the rows sit 20 points apart
                ' starting at Y - 455.
                .ShowingText(PageNo, LMargin + 10, Y - (455 + (i * 20)), i + 1 & ".  " & BoxCoords(DatumLat(PageNo), DatumLong(PageNo), SearchRadius(PageNo), DriftLine(1), i + 1),
                             clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' These lines at Y - 442 to Y - 502, plus the bottom one at Y - 522 and the two
                ' 80-point verticals, form a four-row box around the corner list.
                .LineHorizontal(PageNo, 200, Y - (442 + (i * 20)), 150, Color.Black, 1)

                ' On page 2 a matching grid is drawn at HalfX, under the combined-datum column.
                If PageNo = 2 Then .LineHorizontal(PageNo, HalfX + 150, Y - (442 + (i * 20)), 150, Color.Black, 1)
            Next i

            .LineHorizontal(PageNo, 200, Y - 522, 150, Color.Black, 1)

            .LineVertical(PageNo, LMargin, Y - 442, 80, Color.Black, 1)
            .LineVertical(PageNo, 200, Y - 442, 80, Color.Black, 1)

            If PageNo = 2 Then
                .LineHorizontal(PageNo, HalfX + 150, Y - 522, 150, Color.Black, 1)

                .LineVertical(PageNo, HalfX, Y - 442, 80, Color.Black, 1)
                .LineVertical(PageNo, HalfX + 150, Y - 442, 80, Color.Black, 1)
            End If

            ' After page 1 the offsets move to the second block of entries and control returns to
            ' Newpage; page 2 falls through to the combined section.
            If PageNo = 1 Then
                zz = 6 : f = 5
                GoTo Newpage
            End If
            '--------------COMBINED DATUM---------
            LMargin = (X / 2)
            '------Print Datum Coords
            .ShowingText(PageNo, LMargin, Y - 370, "COMBINED DATUM BOUNDED AREA", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            ' Entries 5 and 11 are the datum positions of pages 1 and 2; i starts at 5 and is set
            ' to 11 after the first pass, while zz is reused as the 0/1 slot index.
            i = 5
            For zz = 0 To 1
                LatD(zz) = DegToRad(ConvLatDegDec(Latitude(i)))
                X1 = Len(Latitude(i))
                ' A latitude ending in "S" or a longitude ending in "W" is made negative after
                ' conversion to radians, so south and west are negative.
                If Mid(Latitude(i), X1, 1) = "S" Then LatD(zz) = LatD(zz) * -1
                LongD(zz) = DegToRad(ConvLonDegDec(Longitude(i)))
                X1 = Len(Longitude(i))
                If Mid(Longitude(i), X1, 1) = "W" Then LongD(zz) = LongD(zz) * -1
                i = 11
            Next zz

            ' DriftedRoute returns multi-line text, which the loop below reads line by line.
            sName = DriftedRoute(LatD(0), LongD(0), LatD(1), LongD(1), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)

            ' DTGDif is reused here to hold the distance in nautical miles between the two datums.
            DTGDif = DistRadtoNM(Distance(LatD(0), LatD(1), LongD(0), LongD(1)))
            sLat = Format(Val(DriftLine(2)), "000")
            .ShowingText(PageNo, LMargin, Y - 390, "BD between Datums: " & sLat & "/" & DTGDif, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            '-----Projected SQNM Coverage
            ARadius = (SearchRadius(1) + SearchRadius(2)) * (DTGDif + SearchRadius(1) + SearchRadius(2))

            '-----Print Datum Coords
            Dim str As New StringReader(sName)

            ' 692 - 410 = 282, so the listing starts just below the "BD between Datums" line at Y
            ' - 390.
            Y -= 410
            x2 = 0

            Do
                sTmp = str.ReadLine()
                ' Stops at the first blank line; at the end of the string ReadLine returns
                ' Nothing, which also equals "" in a VB string comparison.
                If sTmp = "" Then Exit Do
                x2 += 1
                ' The first two lines are printed as they are, and lines from the third on are
                ' numbered 1., 2., and so on.
                If x2 > 2 Then sTmp = CStr(x2 - 2) & ".  " & sTmp

                .ShowingText(PageNo, LMargin, Y, sTmp, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' A 25-point gap and a 10-point indent follow the second line, so the numbered
                ' lines sit under the two heading lines.
                If x2 = 2 Then
                    Y -= 25 : LMargin += 10
                Else
                    Y -= 20
                End If
            Loop

Closer:

            Cursor = Cursors.Default

            If Not Directory.Exists(MyPath & "\Templates") Then
                Directory.CreateDirectory(MyPath & "\Templates")
            End If

            S = MyPath & "\Templates"

            If Not Directory.Exists(S) Then Directory.CreateDirectory(S)

            ' The same path is used on every run, so each worksheet is written to this one file
            ' name.
            S = S & "\Oceanic Route Drift Plot.pdf"

            .WritePDF(S)

            Dim Process As New Process()
            Dim StartInfo As New ProcessStartInfo()
            StartInfo.FileName = S
            ' Open in default PDF viewer.
            Process.StartInfo = StartInfo
            Process.Start()
            ' Dispose releases only this Process object, not the viewer it started.
            Process.Dispose()
        End With

    End Sub


#End Region

#Region " Initalize New Plan "

    ''' <summary>
    ''' Puts the form into coastal mode: blanks inputs and results, greys out fields, and clears the
    ''' shared arrays that PDFRoutePlot and the plot menus read.
    ''' </summary>
    Public Sub NewDriftCotPlan()

        '==========================================
        '========Reset all variables/parameters
        '===========================================

        Dim i, zz, f, y1, r As Integer, lColor As Color

        lblTarget.Text = ""
        lblArea.Text = ""
        lblDatum.Text = "" : lblRad.Text = ""

        txtLat.Text = ""
        txtLong.Text = ""
        txtLKPDTG.Text = "" : txtHrs.Text = ""
        txtBrg.Text = "" : txtBrg2.Text = ""
        txtKts.Text = "" : txtKts2.Text = ""

        ' Starting values for the inputs, with cmbSF on its first item and the FE fields set to 5
        ' and 1.
        numDe.Value = 12.5D
        cmbSF.SelectedIndex = 0
        txtFEx.Text = "5" : txtFEy.Text = "1"

        btnProcess.Enabled = False

        mnuWind.Enabled = False
        ' Only the calculator, wizard and New menus stay usable, so output can't be made before a
        ' plan has been processed.
        mnuLightCalc.Enabled = True : mnuTimeCalc.Enabled = True : mnuTxtPlot.Enabled = False : mnuPDFPlot.Enabled = False
        mnuSave.Enabled = False : mnuSaveAs.Enabled = False : mnuNew.Enabled = True
        mnuPrint.Enabled = False
        btnDriftPlot.Visible = False
        btnCoords.Visible = False

        mnuSARCMap.Enabled = False : mnuCoords.Enabled = False

        mnuWizard.Enabled = True : btnWizard.Visible = False

        '----CLEANUP ROUTE FORM---
        My.Forms.frmRouteEditor.Dispose()

        lblDriftType.Text = "Drifted Datum"
        btnRoute.ForeColor = Color.Black
        lblDre.Enabled = False : numDre.Enabled = False
        ' The SF and FE controls are greyed out and disabled in this mode.
        lblSF.ForeColor = Color.Gray : cmbSF.Enabled = False
        lblFEx.ForeColor = Color.Gray : txtFEx.Enabled = False
        lblFEy.ForeColor = Color.Gray : txtFEy.Enabled = False
        lblFE.ForeColor = Color.Gray

        lblDriftPlanType.Text = "COASTAL DRIFT PLOT"

        chkWC.Visible = False

        Text = "Drift Planning (WS 1}"
        ' Processed = False together with cleared file names marks the plan as new and unsaved.
        Processed = False : FileName = "" : SavedFile = "" : MyTitle = ""

        For i = 0 To 2 : LR(i) = "" : Next

        ' Route entries use indexes 1 and 2, matching DRteDTG(1) and DRteDTG(2) in PDFRoutePlot.
        For zz = 1 To 2
            DRteLats(zz) = "" : DrteLons(zz) = "" : DRteDTG(zz) = ""
        Next zz

        ' Clears indexes 0-10, covering every PlotBrg/PlotDist offset the PDF reads (up to f + 4 =
        ' 9).
        For zz = 0 To 10
            PlotDist(zz) = "" : PlotBrg(zz) = ""
        Next zz

        ' Clears indexes 0-11, covering both pages' coordinate blocks (0-5 and 6-11).
        For zz = 0 To 11
            Latitude(zz) = "" : Longitude(zz) = ""
        Next zz

        PlotType = 1 : DatumLat(1) = 0 : DatumLong(1) = 0 : DriftLine(1) = 0 : SearchRadius(1) = 0
        DriftDist(1) = 0 : DriftDist(2) = 0

        '-------Close WP Editor Form
        My.Forms.frmRouteEditor.Dispose()

        ' CalcType 2 is the coastal mode; the tab caption is changed to match.
        tabDrift.TabPages(0).Text = "Coastal Drift" : CalcType = 2

    End Sub
#End Region

    Private Sub btnMaritime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' CalcType 1 selects the maritime plan; grpNew is hidden once the choice is made.
        CalcType = 1 : NewDriftPlan() : grpNew.Visible = False
    End Sub

    Private Sub btnCoastal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Sets CalcType 2 before the reset, which sets it to 2 again at its end.
        CalcType = 2 : NewDriftCotPlan() : grpNew.Visible = False
    End Sub
End Class
