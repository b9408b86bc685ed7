' Builds a one-page A4 PDF worksheet summarising the form's drift calculation, saves it under a
' Templates folder and opens it for viewing. PDFPlot sets document properties on a clsPDFWriter,
' then draws the header, a left column of labels and a right column of values read from form
' controls and from shared arrays (Latitude, Longitude, PlotBrg, PlotDist, SearchRadius,
' DriftLine, DatumLat, DatumLong). Those arrays must already hold the results of a drift
' calculation before PDFPlot is called, because it only formats them. A boxed table of the four
' corners of the datum-bounded square comes last, then the file is written and launched.
Imports System.IO
Partial Public Class frmDriftPlan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its text is printed verbatim as the value of the "7. Search Radius" row.
    ''' </summary>
    Friend WithEvents lblRad As Label

#Region "Variable Declarations"
    Dim FileName As String
#End Region
#Region "PDF Drift Plot"
    Public Sub PDFPlot()
        ' All positions are in page points with y measured up from the bottom edge, so larger y
        ' values sit higher on the page.
        Dim PDF As New clsPDFWriter, FormHeight, FormWidth As Integer, PageTop, LineHspace As Single
        Dim ForecastDTG As DateTime
        With PDF
            .CommentFile = False
            .pdfTitle = "Oceanic Drift Plot" 'Document Title
            .pdfSubject = "Worksheet 1"
            .pdfCreator = "SAR Calculator" 'PDF Creator
            .pdfAuthor = "SAR Calculator"
            .pdfProducer = "Northwind Software"
            .PageCount = 1
            .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4
        End With
        Cursor = Cursors.WaitCursor
        ' A4 in points is 595 by 842, and both values must match the PaperSize chosen above or
        ' margins and centring drift.
        FormWidth = 595 '595 = A4 595x842
        FormHeight = 842
        ' PageTop is 842 - 150 = 692, and every body row is placed by subtracting a fixed offset
        ' from it.
        PageTop = FormHeight - 150   'Top of Page above footer
        LineHspace = 50

        'Document Header
        With PDF
            .LineHorizontal(1, FormWidth - 50, 50, FormWidth - 100, Color.Black, 0)   'Top Horizontal Line on page
            .LineHorizontal(1, FormWidth - 50, FormHeight - 50, FormWidth - 100, Color.Black, 0)   'Bottom Horizontal Line on page
            ' When STA is set, the academy name takes the top-left slot and "Worksheet 1" moves to
            ' the footer line at y = 40; otherwise "Worksheet 1" alone heads the page.
            If STA = True Then
                .ShowingText(1, 50, FormHeight - 45, "Coastal Rescue Academy", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(1, 50, 40, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            Else
                .ShowingText(1, 50, FormHeight - 45, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            End If
            .ShowingText(1, 60, FormHeight - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
            .ShowingText(1, 30, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
            .ShowingText(1, LineHspace, FormHeight - 100, "OCEANIC DRIFT PLOT {Drifted Datum}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)

            'Header Information
            .ShowingText(1, LineHspace, PageTop, "Drifted Target Type: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 30, "Data Valid for: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 80, "1. Target (LKP): ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 110, "2. Sea Current Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 140, "3. Wind Current Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 170, "4. Leeway Drift Left Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 200, "5. Leeway Drift Right Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 230, "6. Search Area Datum Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 260, "7. Search Radius: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 290, "8. Search Area SQNM: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 320, "Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            ' Moves to the value column at x = 595 / 2.5 = 238, so each value lines up with the
            ' label drawn at the same y offset.
            LineHspace = FormWidth / 2.5
            .ShowingText(1, LineHspace, PageTop, lblTarget.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' Val requires the text to begin with a non-zero number and IsDate requires it to
            ' parse as a date; only then is a forecast time computed.
            If Val(txtLKPDTG.Text) > 0 AndAlso IsDate(txtLKPDTG.Text) Then
                ForecastDTG = txtLKPDTG.Text
                ' Hours are converted to minutes so fractional hours survive, e.g. 12.5 hours adds
                ' 750 minutes, and an LKP of 01 Jan 0600 becomes "01 Jan … 1830 UTC".
                ForecastDTG = DateAdd(DateInterval.Minute, Val(txtHrs.Text) * 60, ForecastDTG)
                .ShowingText(1, LineHspace, PageTop - 30, Format(ForecastDTG, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            Else
                .ShowingText(1, LineHspace, PageTop - 30, txtHrs.Text & "hr Drift Position - (LKP DTG not available)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            End If
            LineHspace = FormWidth / 2.5
            .ShowingText(1, LineHspace, PageTop - 80, Latitude(0) & " " & Longitude(0), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' Array indices are offset by one: position n uses Latitude(n) but PlotBrg(n-1) and
            ' PlotDist(n-1), because the LKP at index 0 has no bearing or distance from itself.
            .ShowingText(1, LineHspace, PageTop - 110, Latitude(1) & " " & Longitude(1) & "  (BD:" & PlotBrg(0) & "/" & PlotDist(0) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' The wind current row shows coordinates only when chkWC is checked; the leeway and
            ' datum rows below print indices 3 to 5 in both cases.
            If chkWC.Checked = True Then
                .ShowingText(1, LineHspace, PageTop - 140, Latitude(2) & " " & Longitude(2) & "  (BD:" & PlotBrg(1) & "/" & PlotDist(1) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            Else
                .ShowingText(1, LineHspace, PageTop - 140, "Not Applied", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            End If
            .ShowingText(1, LineHspace, PageTop - 170, Latitude(3) & " " & Longitude(3) & "  (BD:" & PlotBrg(2) & "/" & PlotDist(2) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 200, Latitude(4) & " " & Longitude(4) & "  (BD:" & PlotBrg(3) & "/" & PlotDist(3) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 230, Latitude(5) & " " & Longitude(5) & "  (BD:" & PlotBrg(4) & "/" & PlotDist(4) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 260, lblRad.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' Search area is the circle πr² with r = SearchRadius(1), e.g. r = 10 gives 314.159…,
            ' shown as "314sqnm" after "#,###" rounds away the fraction.
            .ShowingText(1, LineHspace, PageTop - 290, Format(SearchRadius(1) ^ 2 * Math.PI, "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            'Print Target Coordinates
            LineHspace = 50
            Dim OrientDeg As String
            .ShowingText(1, LineHspace, PageTop - 370, "DATUM BOUNDED AREA", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            'Print Line Orient here
            OrientDeg = Format(Val(DriftLine(1)), "000")
            .ShowingText(1, LineHspace, PageTop - 390, "Orientation: " & OrientDeg & " degrees", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' The bounded area is a square of side 2r, so r = 10 gives 20 × 20 = 400 sqnm, larger
            ' than the 314 sqnm circle it encloses.
            .ShowingText(1, LineHspace, PageTop - 410, "Area: " & Format(SearchRadius(1) * 2 * (SearchRadius(1) * 2), "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, LineHspace, PageTop - 430, "Coordinates;", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' Corner numbers passed to BoxCoords run 1 to 4, and each text row sits 20 points
            ' lower: 455, 475, 495 and 515 below PageTop.
            For Corner As Integer = 0 To 3
                BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), Corner + 1)
                .ShowingText(1, LineHspace + 10, PageTop - (455 + (Corner * 20)), Corner + 1 & ".  " & BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), Corner + 1), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' Each pass draws the rule above its row at 442 + 20·Corner; the extra rule at 522
                ' after the loop closes the bottom of the fourth row.
                .LineHorizontal(1, LineHspace + 150, PageTop - (442 + (Corner * 20)), LineHspace + 100, Color.Black, 1)
            Next
            .LineHorizontal(1, LineHspace + 150, PageTop - 522, LineHspace + 100, Color.Black, 1)
            ' The two vertical rules at x = 50 and x = 200 start at the table's top rule, forming
            ' the box sides around the corner rows.
            .LineVertical(1, LineHspace, PageTop - 442, LineHspace + 30, Color.Black, 1)
            .LineVertical(1, LineHspace + 150, PageTop - 442, LineHspace + 30, Color.Black, 1)
        End With
        Cursor = Cursors.Default
        'Write PDF document to hard drive
        If Not Directory.Exists(MyPath & "\Templates") Then
            Directory.CreateDirectory(MyPath & "\Templates")
        End If
        Dim TargetDir As String = MyPath & "\Templates"
        If Not Directory.Exists(TargetDir) Then
            Directory.CreateDirectory(TargetDir)
        End If
        ' The file name is fixed, so every run writes to the same path and the newest plot
        ' replaces the previous file.
        TargetDir = TargetDir & "\Oceanic Datum Drift Plot.pdf"
        PDF.WritePDF(TargetDir)
        'Display PDF document
        Dim Viewer As New Process
        ' Only FileName is set, so the PDF path itself is what the started process opens, and that
        ' decides which viewer shows the document.
        Dim ViewerInfo As New ProcessStartInfo
        ViewerInfo.FileName = TargetDir
        Viewer.StartInfo = ViewerInfo
        Viewer.Start()
    End Sub
#End Region
End Class
