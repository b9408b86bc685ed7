Imports System.Drawing.Printing
Partial Public Class frmDriftarea
    Inherits Form

    ''' <summary>
    ''' Builds a two-page A4 worksheet, one page per route waypoint. It reads the module-level
    ''' Latitude, PlotBrg, SearchRadius, DatumLat and DRteDTG arrays, and adds the combined datum
    ''' area to the last page. It then opens the written file.
    ''' </summary>
    Public Sub PDFRoutePlot()
        Dim MyPDF As New clsPdfWriter
        Dim Page As Integer
        Dim LineTop, LineCent As Single
        Dim LineTxt As String
        Dim BoxW As Integer
        Dim BoxH As Single
        Dim x As String
        Dim RADif, FTime As Single
        Dim DTime, STime As Date
        Dim lngY As Integer
        Dim intF As Integer
        Dim intC As Integer
        Dim xp As Integer
        Dim Lats(), Lons() As Double
        Dim PageHeight, PageWidth As Integer
        Dim Datum As String
        Dim FileName As String

        ReDim Lats(2)
        ReDim Lons(2)

        ' *** Initialise the PDF Charting Code for an A4 Page ***
        PageHeight = 842
        PageWidth = 595 'We using A4 JIC Mate's 

        ' *** Setup the Class Variables ***
        With MyPDF
            .CommentFile = False
            .pdfTitle = "Oceanic Drift Plot"
            .pdfSubject = "Worksheet 1"
            .pdfCreator = "SAR Calculator"
            .pdfAuthor = "SAR Calculator"
            .pdfProducer = "Northgate Software"

            ' *** Always Make sure you initialise PageCount BEFORE you start plotting ***
            .PageCount = (2) 'We Are Plotting Two Oceanic Cot plans!!!!!!
            .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4

            Me.Cursor = Cursors.WaitCursor
            intC = 0 'Latitude Counter
            intF = 0 'Plot Counter
            Do
                ' PDF y runs upward from the bottom, so 842 - 150 = 692 is the first text row.
                ' Labels sit at x 50 and values at 595 / 2.5 = 238.
                LineTop = PageHeight - 150
                LineCent = 50
                Page += 1

                ' *** Top Right Hand Border for the Page ***
                .LineHorizontal(Page, PageWidth - 50, 50, PageWidth - 100, Color.Black, 0)
                .LineHorizontal(Page, PageWidth - 50, PageHeight - 50, PageWidth - 100, Color.Black, 0)


                If STA = True Then
                    ' *** Add the Training Header ***
                    .ShowingText(Page, 50, PageHeight - 45, "Harbour Rescue School", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(Page, 50, 40, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
                Else
                    ' *** Add Worksheet 1 ***
                    .ShowingText(Page, 50, PageHeight - 45, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                End If
                ' *** Add SAR Calculator ***
                .ShowingText(Page, 60, PageHeight - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)

                ' *** Add Current Date ***
                .ShowingText(Page, 50, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Page Numbers to Bottom Right Hand Corner of the Page ***
                .ShowingText(Page, 35, 40, "Page: " & Page & " of " & .PageCount, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)


                ' *** Add the Title ***
                .ShowingText(Page, LineCent, PageHeight - 100, "OCEANIC DRIFT PLOT {Drifted Route}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)

                ' *** Add the Top Header Text ***

                ' *** Add Drifted Target Type Text ***
                .ShowingText(Page, LineCent, LineTop, "Drifted Target Type: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Data Valid for Text ***
                .ShowingText(Page, LineCent, LineTop - 30, "Data Valid for: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Route WPT Text ***
                .ShowingText(Page, LineCent, LineTop - 80, "1. Route WPT " & Page & ":", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Sea Current Position Text ***
                .ShowingText(Page, LineCent, LineTop - 110, "2. Sea Current Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Wind Current Position Text ***
                .ShowingText(Page, LineCent, LineTop - 140, "3. Wind Current Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Leeway Drift Left Position Text ***
                .ShowingText(Page, LineCent, LineTop - 170, "4. Leeway Drift Left Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Leeway Drift Right Position Text ***
                .ShowingText(Page, LineCent, LineTop - 200, "5. Leeway Drift Right Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Search Area Datum Position Text ***
                .ShowingText(Page, LineCent, LineTop - 230, "6. Search Area Datum Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Search Radius Text ***
                .ShowingText(Page, LineCent, LineTop - 260, "7. Search Radius: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                .ShowingText(Page, LineCent, LineTop - 290, "8. Search Area SQNM: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add the Note Text ***
                .ShowingText(Page, LineCent, LineTop - 320, "Note: All Bearings & Distances (BD) are referenced from the Route WPT " & Page & " coordinates (1)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' ******************************

                ' *** Add the Target Type ***
                LineCent = PageWidth / 2.5
                .ShowingText(Page, LineCent, LineTop, lblTarget.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' DRteDTG entries are converted to Date here, so both must hold parseable date
                ' text. After NewDriftCotPlan they are empty and the conversion fails.
                DTime = DRteDTG(1)
                STime = DRteDTG(2)

                ' *** Calculate the Plot Time so we can calculate the next position ***
                RADif = (DateDiff(DateInterval.Minute, DTime, STime) / 60)

                ' *** Add the Valid Time ***
                DTime = DRteDTG(Page)
                ' Val returns 0 for empty or non-numeric text, so a blank hours box gives 0 hours
                ' of drift rather than an error.
                FTime = Val(txtHrs.Text)
                ' Page 2 drifts from waypoint 2's time, so it subtracts the hours between the two
                ' waypoints. Both pages then show the same valid time. For example, 24 hours
                ' entered with waypoints 6 hours apart gives page 1 as DTG1 + 24 h and page 2 as
                ' DTG2 + 18 h, which is the same moment.
                If Page = 2 Then
                    FTime = FTime - RADif
                End If
                DTime = DateAdd(DateInterval.Minute, FTime * 60, DTime)

                .ShowingText(Page, LineCent, LineTop - 30, Format(DTime, "dd MMM yyyy HHmm") & " UTC (" & Format(FTime, "###.#") & " hours of Drift)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)


                ' *** Add Route WPT Position ***
                LineCent = PageWidth / 2.5
                .ShowingText(Page, LineCent, LineTop - 80, Latitude(intC) & " " & Longitude(intC), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' Bearing indices run one behind position indices because the waypoint itself has
                ' no bearing or distance.
                .ShowingText(Page, LineCent, LineTop - 110, Latitude(intC + 1) & " " & Longitude(intC + 1) & "  (BD:" & PlotBrg(intF) & "/" & PlotDist(intF) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' Index intC + 2 and bearing intF + 1 stay reserved for the wind current even when
                ' it is not applied. The later rows always use fixed offsets.
                If chkWC.Checked = True Then
                    .ShowingText(Page, LineCent, LineTop - 140, Latitude(intC + 2) & " " & Longitude(intC + 2) & "  (BD:" & PlotBrg(intF + 1) & "/" & PlotDist(intF + 1) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                Else
                    .ShowingText(Page, LineCent, LineTop - 140, "Not Applied", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                End If

                .ShowingText(Page, LineCent, LineTop - 170, Latitude(intC + 3) & " " & Longitude(intC + 3) & "  (BD:" & PlotBrg(intF + 2) & "/" & PlotDist(intF + 2) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                .ShowingText(Page, LineCent, LineTop - 200, Latitude(intC + 4) & " " & Longitude(intC + 4) & "  (BD:" & PlotBrg(intF + 3) & "/" & PlotDist(intF + 3) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Search Area Datum Position ***
                .ShowingText(Page, LineCent, LineTop - 230, Latitude(intC + 5) & " " & Longitude(intC + 5) & "  (BD:" & PlotBrg(intF + 4) & "/" & PlotDist(intF + 4) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Search Radius ***
                .ShowingText(Page, LineCent, LineTop - 260, Format(SearchRadius(Page), "#,###"), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add Area ***
                .ShowingText(Page, LineCent, LineTop - 290, Format(SearchRadius(Page) ^ 2 * Math.PI, "#,###"), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Print the Coordinates onto the page ***

                LineCent = 50
                .ShowingText(Page, LineCent, LineTop - 370, "DATUM " & Page & " BOUNDED AREA", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Calculate the Orientation of the Area ***
                x = Format(Val(PlotBrg(intF + 4)), "000")
                .ShowingText(Page, LineCent, LineTop - 390, "Orientation: " & x & " degrees", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Calculate the Area in SQNM ***
                .ShowingText(Page, LineCent, LineTop - 410, "Area: " & Format(SearchRadius(Page) * 2 * SearchRadius(Page) * 2, "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' *** Add the Coordinates Text ***
                .ShowingText(Page, LineCent, LineTop - 430, "Coordinates;", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' xp is an Integer, so 595 / 2 = 297.5 rounds to even and gives 298, the left edge
                ' of the second box.
                xp = PageWidth / 2
                For lngY = 0 To 3

                    BoxCoords(DatumLat(Page), DatumLong(Page), SearchRadius(Page), DriftLine(1), lngY + 1)
                    .ShowingText(Page, LineCent + 10, LineTop - (455 + (lngY * 20)), lngY + 1 & ".  " & BoxCoords(DatumLat(Page), DatumLong(Page), SearchRadius(Page), DriftLine(1), lngY + 1), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    ' *** Draws the line for the first box ***
                    .LineHorizontal(Page, 200, LineTop - (442 + (lngY * 20)), 150, Color.Black, 1)

                    ' *** Draws the line(s) for the second Box ***
                    If Page = 2 Then
                        .LineHorizontal(Page, xp + 150, LineTop - (442 + (lngY * 20)), 150, Color.Black, 1)
                    End If
                Next
                ' *** Draws the bottom line for the first box ***
                .LineHorizontal(Page, 200, LineTop - 522, 150, Color.Black, 1)
                ' *** Draws the left line for the first box ***
                .LineVertical(Page, LineCent, LineTop - 442, 80, Color.Black, 1)
                ' *** Draws the right line for the first box ***
                .LineVertical(Page, 200, LineTop - 442, 80, Color.Black, 1)

                ' The second box holds the combined datum corners, which exist only on the last
                ' page.
                If Page = 2 Then
                    'Draws the bottom line for the second box
                    .LineHorizontal(Page, xp + 150, LineTop - 522, 150, Color.Black, 1)
                    ' *** Draws the left line for the second box ***
                    .LineVertical(Page, xp, LineTop - 442, 80, Color.Black, 1)
                    ' *** Draws the right line for the second box ***
                    .LineVertical(Page, xp + 150, LineTop - 442, 80, Color.Black, 1)
                End If

                ' *** We have the Route Plot, now calculate the combined Datum ***
                If Page = 1 Then
                    ' Page 2 reads the second block of positions and bearings. Latitude/Longitude
                    ' hold six entries per waypoint (0-5, then 6-11): waypoint, sea current, wind
                    ' current, leeway left, leeway right and datum. PlotBrg/PlotDist hold five per
                    ' waypoint (0-4, then 5-9).
                    intC = 6
                    intF = 5
                Else
                    ' Leaving here keeps Page = 2 and LineTop = 692, so the combined datum text
                    ' after the loop lands on page 2 beside the first box.
                    Exit Do
                End If
            Loop

            LineCent = PageWidth / 2
            .ShowingText(Page, LineCent, LineTop - 370, "COMBINED DATUM BOUNDED AREA", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)


            ' *** Calculate the combined Area Position ***
            BoxW = 5
            ' Index 5 and index 11 are the datum positions of waypoints 1 and 2. They fill
            ' Lats/Lons(0) and (1) in radians for the combined area.
            For intC = 0 To 1
                Lats(intC) = DegToRad(ConvLatDegDec(Latitude(BoxW)))
                ' intF holds a string length from here on, not a plot counter.
                intF = Len(Latitude(BoxW))
                ' The sign comes only from the final hemisphere letter: "S" makes the latitude
                ' negative and "W" makes the longitude negative.
                If Mid(Latitude(BoxW), intF, 1) = "S" Then Lats(intC) = Lats(intC) * -1
                Lons(intC) = DegToRad(ConvLonDegDec(Longitude(BoxW)))
                intF = Len(Longitude(BoxW))
                If Mid(Longitude(BoxW), intF, 1) = "W" Then Lons(intC) = Lons(intC) * -1

                BoxW = 11
            Next


            ' *** Calc the Combined Datum Coordinates ***

            Datum = DriftedRoute(Lats(0), Lons(0), Lats(1), Lons(1), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)

            ' *** Calc Distance and Bearing ***
            BoxH = DistRadtoNM(Distance(Lats(0), Lats(1), Lons(0), Lons(1)))
            ' DriftLine(2) is printed as the bearing between datums, padded the same way as the
            ' orientation.
            x = Format(Val(DriftLine(2)), "000")

            ' *** Add the Brg and Dst between Datums ***
            .ShowingText(Page, LineCent, LineTop - 390, "BD between Datums: " & x & "/" & BoxH, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)


            ' *** Add the Area Size ***
            lngY = (SearchRadius(1) + SearchRadius(2)) * (BoxH + SearchRadius(1) + SearchRadius(2))

            ' *** Print the Coordinates onto the page ***
            Dim LineContents As New System.IO.StringReader(Datum)
            ' 692 - 410 = 282 puts the first Datum line level with "Area:" in the left column. The
            ' next steps of 20, 25 and then 20 put the numbered lines at LineTop - 455, -475 and
            ' so on, matching the page's own corner rows.
            LineTop -= 410
            lngY = 0
            Do
                LineTxt = LineContents.ReadLine
                ' ReadLine returns Nothing at the end of the text, and VB treats Nothing as equal
                ' to "". This one test therefore stops both at the end and at the first blank
                ' line.
                If LineTxt = "" Then
                    Exit Do

                End If
                lngY += 1
                ' The first two lines of Datum print as headings without numbers. Numbering starts
                ' at 1 from the third line.
                If lngY > 2 Then
                    LineTxt = lngY - 2 & ".  " & LineTxt
                End If
                .ShowingText(Page, LineCent, LineTop, LineTxt, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' After the headings, the extra 5 points and the 10-point indent line the numbered
                ' list up with the per-page corners, which are also drawn at LineCent + 10.
                If lngY = 2 Then
                    LineTop -= 25
                    LineCent += 10
                Else
                    LineTop -= 20
                End If
            Loop

            ' *** Restore the Mouse Cursor ***
            Me.Cursor = Cursors.Default
            If IO.Directory.Exists(MyPath & "\Templates") = False Then
                IO.Directory.CreateDirectory(MyPath & "\Templates")
            End If

            FileName = MyPath & "\Templates"

            If IO.Directory.Exists(FileName) = False Then
                IO.Directory.CreateDirectory(FileName)
            End If

            ' Every run writes to this same file name.
            FileName &= "\Oceanic Route Drift Plot.pdf"

            .WritePDF(FileName)

            Dim proc As New Process
            Dim startInfo As New ProcessStartInfo

            startInfo.FileName = FileName

            proc.StartInfo = startInfo
            ' The PDF path is started as a document, so Windows opens it with whatever program is
            ' associated with .pdf. With no association, Start throws.
            proc.Start()
            proc.Dispose()


        End With
    End Sub

    ''' <summary>
    ''' Resets the form for a coastal drift plan. It clears inputs, results and the route arrays,
    ''' and sets CalcType to 2.
    ''' </summary>
    Public Sub NewDriftCotPlan()
        Dim cnt1, cnt2 As Integer

        lblTarget.Text = ""
        lblArea.Text = ""
        lblDatum.Text = ""
        lblRad.Text = ""
        txtLat.Text = ""
        txtLong.Text = ""
        txtLKPDTG.Text = ""
        txtHrs.Text = ""
        txtBrg.Text = ""
        txtBrg2.Text = ""
        txtKts.Text = ""
        txtKts2.Text = ""
        numDe.Value = 12.5
        cmbSF.SelectedIndex = 0
        txtFEx.Text = "5"
        txtFEy.Text = "1"
        btnProcess.Enabled = False ' *** Grey Out the Process Button ***
        mnuWind.Enabled = False ' *** Grey Out the Wind Calculator ***
        mnuLightCalc.Enabled = True ' *** Enable the Light Calculator ***
        mnuTimeCalc.Enabled = True ' *** Enable the Time Calculator ***
        mnuTxtPlot.Enabled = False  ' *** Grey Out the Plot Option ***
        ' PDFRoutePlot reads the arrays emptied below, so its menu stays off while they are empty.
        mnuPDFPlot.Enabled = False      ' *** Disable the PDF Route Plot **
        mnuSave.Enabled = False     ' *** Disable the Save Button ***
        mnuSaveAs.Enabled = False   ' *** Disable the Save As Button ***
        mnuNew.Enabled = True       ' *** Enable the New Button ***
        mnuPrint.Enabled = False    ' *** Disable the Print button ***
        btnDriftPlot.Visible = False ' *** Set the Plot Button Invisible ***
        btnCoords.Visible = False    ' *** Set the Coords Button to invisible ***
        mnuSARCMap.Enabled = False  ' *** Disable the Route Map Visible Option ***
        mnuCoords.Enabled = False   ' *** Disable the Route Coordinates Option ***
        mnuWizard.Enabled = True
        btnWizard.Visible = False
        frmRouteEditor.Dispose()    ' *** Clean up the Route Editor ***
        lblDriftType.Text = "Drifted Datum"
        btnRoute.ForeColor = Color.Black  ' *** Button Colour back to Black ***
        lblDre.Enabled = False      ' *** Grey out the lbl Drift Rate ***
        numDre.Enabled = False      ' *** Grey out the num Drift Rate ***
        lblSF.ForeColor = Color.Gray   ' *** Grey out the labels ***
        cmbSF.Enabled = False
        lblFEx.ForeColor = Color.Gray
        txtFEx.Enabled = False
        lblFEy.ForeColor = Color.Gray   ' *** Grey out the Labels ***
        txtFEy.Enabled = False
        lblFE.ForeColor = Color.Gray
        lblDriftPlanType.Text = "COASTAL DRIFT PLOT"
        chkWC.Visible = False
        Me.Text = "Drift Planning (WS 1}"
        Processed = False
        FileName = ""
        SavedFile = ""
        MyTitle = ""

        For cnt1 = 0 To 2
            LR(cnt1) = ""
        Next
        For cnt2 = 1 To 2
            DRteLats(cnt2) = ""
            DrteLons(cnt2) = ""
            DRteDTG(cnt2) = ""
        Next
        ' These counts match the plot layout: PlotBrg/PlotDist 0-10 and Latitude/Longitude 0-11
        ' cover both waypoint blocks.
        For cnt1 = 0 To 10
            PlotDist(cnt1) = ""
            PlotBrg(cnt1) = ""
        Next
        For cnt2 = 0 To 11
            Latitude(cnt2) = ""
            Longitude(cnt2) = ""
        Next
        PlotType = 1
        DatumLat(1) = 0
        DatumLong(1) = 0
        DriftLine(1) = 0
        SearchRadius(1) = 0
        DriftDist(1) = 0
        DriftDist(2) = 0
        frmRouteEditor.Dispose()    ' *** Clean up the Route Editor ***
        tabDrift.TabPages.Item(0).Text = "Coastal Drift" ' *** Set the Tab Page Text ***
        CalcType = 2
    End Sub

    ''' <summary>
    ''' CalcType is set before the reset. The coastal reset also sets it to 2 itself.
    ''' </summary>
    Private Sub btnMaritime_Click(sender As Object, e As EventArgs)
        CalcType = 1
        NewDriftPlan()
        grpNew.Visible = False
    End Sub

    Private Sub btnCoastal_Click(sender As Object, e As EventArgs)
        CalcType = 2
        NewDriftCotPlan()
        grpNew.Visible = False
    End Sub

End Class
