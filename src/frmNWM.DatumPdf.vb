' Builds a one- or two-page PDF worksheet from drift results already stored in the form's fields,
' writes it to a Templates folder and opens it. The coordinate, bearing, datum, radius and
' drift-line arrays must be filled before PDFPlot runs; nothing here computes them. A loop draws
' one page per datum: the start datum alone, or, when SearchWindow is set, start and end pages
' that read the same arrays at shifted offsets. In window mode, the area bounded between the two
' datums comes from modFunctions and is printed on the second page.
#Region "Imports..."
Imports System.IO
Imports Search_Area_Calculator.clsPdfWriter
Imports System.IO.Directory
#End Region

Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkWC As System.Windows.Forms.CheckBox
    Friend WithEvents lblTarget As System.Windows.Forms.Label
    Friend WithEvents txtStartSearch As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtEndSearch As System.Windows.Forms.MaskedTextBox

#Region "Variable Decleration..."

    ''' <summary>
    ''' Formatted coordinate strings indexed by drift point: the first page reads entries 0 to 5 and
    ''' the second page reads 6 to 11.
    ''' </summary>
    Private Latitude(26), Longitude(26) As String
    ''' <summary>
    ''' Bearing and distance strings shown as "BD:brg/dist"; the first page reads 0 to 3 and the
    ''' second page reads 5 to 8.
    ''' </summary>
    Private PlotDist(22), PlotBrg(22) As String
    ''' <summary>
    ''' Index 1 is the start datum and index 2 the end datum. They fill the same argument slots that
    ''' take DegToRad output, so they are expected in radians.
    ''' </summary>
    Private DatumLat(6), DatumLong(6) As Double
    ''' <summary>
    ''' Indexed by page number (1 start, 2 end). Values are nautical miles, since area is printed in
    ''' sqnm and DistNMtoRad takes their difference.
    ''' </summary>
    Private SearchRadius(4) As Integer
    Private DatBrg As Integer
    ''' <summary>
    ''' Index 1 orients the corner boxes; index 2 is a bearing in degrees, converted with DegToRad
    ''' before projecting a point.
    ''' </summary>
    Private DriftLine(5) As Integer

    Private FileName As String
    ''' <summary>
    ''' False gives a single start-of-search page; True gives start and end pages plus the
    ''' bounded-area table.
    ''' </summary>
    Private SearchWindow As Boolean
#End Region

#Region "Create PDF..."

    ''' <summary>
    ''' Lays out every page through clsPdfWriter calls on fixed coordinates, then saves and launches
    ''' the file; the wait cursor is shown while drawing.
    ''' </summary>
    Public Sub PDFPlot()

        Dim DriftPoint As Integer
        Dim PlotNo2 As Integer
        Dim rsVal As String
        Dim PlotNo As Integer = 1
        Dim DLine As Integer
        Dim pdfDocument As New clsPdfWriter
        ' A4 dimensions, matching the paper size set below; every layout coordinate is measured
        ' from these.
        Dim PageWidth As Integer = 595
        Dim PageHeight As Integer = 842
        Dim SheetNo As String
        Dim PageCount As Integer = 1

        Dim X, Y, r, C As Integer
        Dim Result As String
        Dim Text_Length As Single
        Dim NWMDrift_Left As String
        Dim NWMDrift_Right As String

        Dim BoxText As String
        Dim DriftCell, topCell As Integer
        Dim DriftStr As String
        Dim DLCoords As String
        Dim LineRow As Integer
        Dim TextLine As String
        Dim PdfFile As String
        Dim myProcess As System.Diagnostics.Process
        Dim myProcessStartInfo As System.Diagnostics.ProcessStartInfo
        Dim strIn As StringReader
        Dim ItemNo As Integer
        Dim CoordStr As String
        Dim DecLat, DecLong As Double
        Dim Count1, Count2 As Integer
        Dim NoHeadings As Boolean

        ' The writer is told the page count up front, so it has to agree with the number of loop
        ' passes.
        If SearchWindow = True Then PageCount = 2

        With pdfDocument
            .CommentFile = False
            .pdfTitle = "Oceanic Drift Plot"
            .pdfSubject = "Worksheet 1"
            .pdfCreator = "SAR Calculator"
            .pdfAuthor = "SAR Calculator"
            .pdfProducer = "Example Developer"
            .PageCount = PageCount
            .PaperSize = pdfPaperSize.pdfA4
        End With
        Me.Cursor = Cursors.WaitCursor

        ' One pass per page. PlotNo picks both the target page and the SearchRadius entry.
        While True

            Y = PageHeight
            ' r is the first data row, 150 below the top edge (692); every table row below is a
            ' fixed offset from it.
            r = Y - 150

            X = 50

            With pdfDocument

                ' Two full-width rules frame the page, one near the bottom margin and one 50 below
                ' the top edge.
                .LineHorizontal(PlotNo, PageWidth - 50, 50, PageWidth - 100, Color.Black, 0)
                .LineHorizontal(PlotNo, PageWidth - 50, Y - 50, PageWidth - 100, Color.Black, 0)

                .ShowingText(PlotNo, 50, Y - 45, "Worksheet 1", pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                ' Today uses the current culture's default date format.
                .ShowingText(PlotNo, 30, 40, "Created: " & Today, pdfTrueTypeFonts.TT_Arial, 9, Color.Black, pdfTextAlign.pdfAlignRight, 0)
                .ShowingText(PlotNo, 60, Y - 45, "SAR Calculator", pdfTrueTypeFonts.TT_Arial, 9, Color.Black, pdfTextAlign.pdfAlignRight, 0)

                .ShowingText(PlotNo, X, Y - 100, "OCEANIC DRIFT PLOT {Drifted Datum}", pdfTrueTypeFonts.TT_Arial, 14, Color.Black, pdfTextAlign.pdfCenter, 0)

                .ShowingText(PlotNo, X, r, "Drifted Target Type: ", pdfTrueTypeFonts.TT_Arial, 12, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 30, "Data Valid for: ", pdfTrueTypeFonts.TT_Arial, 12, Color.Black, pdfTextAlign.pdfAlignLeft, 0)

                .ShowingText(PlotNo, X, r - 80, "1. Target (LKP): ", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 110, "2. Sea Current Position: ", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 140, "3. Wind Current Position: ", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 170, "4. Leeway Drift Left Position: ", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 200, "5. Leeway Drift Right Position: ", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 230, "6. Search Area Datum Position: ", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 260, "7. Search Radius: ", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 290, "8. Search Area SQNM: ", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)

                If SearchWindow = False Then
                    .ShowingText(PlotNo, X, r - 320, "Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)", pdfTrueTypeFonts.TT_Arial, 9, Color.Black, pdfTextAlign.pdfAlignLeft, 0)

                Else
                    ' The extra heading pushes the note down to r - 340 on both window-mode pages.
                    If PlotNo = 1 Then
                        .ShowingText(PlotNo, X, r - 320, "**Datum Plot for Start of Search**", pdfTrueTypeFonts.TT_Arial, 9, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PlotNo, X, r - 340, "Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)", pdfTrueTypeFonts.TT_Arial, 9, Color.Black, pdfTextAlign.pdfAlignLeft, 0)

                    Else
                        .ShowingText(PlotNo, X, r - 320, "**Datum Plot for End of Search**", pdfTrueTypeFonts.TT_Arial, 9, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PlotNo, X, r - 340, "Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)", pdfTrueTypeFonts.TT_Arial, 9, Color.Black, pdfTextAlign.pdfAlignLeft, 0)

                    End If
                End If


                '********** Table no 1 **********
                X = PageWidth / 2.5
                ' X is PageWidth / 2.5 = 238 here, the left edge of the value column beside the
                ' labels.
                .ShowingText(PlotNo, X, r, lblTarget.Text, pdfTrueTypeFonts.TT_Arial, 12, Color.Black, pdfTextAlign.pdfAlignLeft, 0)

                If SearchWindow = False Then
                    rsVal = txtStartSearch.Text & "UTC"
                Else
                    rsVal = txtStartSearch.Text & "UTC to " & txtEndSearch.Text & "UTC"
                End If
                .ShowingText(PlotNo, X, r - 30, rsVal, pdfTrueTypeFonts.TT_Arial, 12, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                '********** Table no 1 **********

                '********** Table no 2 **********
                X = PageWidth / 2.5
                ' DriftPoint and PlotNo2 start at 0, so the first page prints coordinate entries 0
                ' to 5 and bearing entries 0 to 3. The LKP row has no BD because it is the
                ' reference point.
                .ShowingText(PlotNo, X, r - 80, Latitude(DriftPoint) & " " & Longitude(DriftPoint), pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 110, Latitude(DriftPoint + 1) & " " & Longitude(DriftPoint + 1) & "  (BD:" & PlotBrg(PlotNo2) & "/" & PlotDist(PlotNo2) & ")", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)

                ' When wind current is off, only the text changes. Rows 4 and 5 still read offsets
                ' +3/+2 and +4/+3, so the wind slots are skipped rather than reused.
                If chkWC.Checked = True Then
                    .ShowingText(PlotNo, X, r - 140, Latitude(DriftPoint + 2) & " " & Longitude(DriftPoint + 2) & "  (BD:" & PlotBrg(PlotNo2 + 1) & "/" & PlotDist(PlotNo2 + 1) & ")", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                Else
                    .ShowingText(PlotNo, X, r - 140, "Not Applied", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                End If
                .ShowingText(PlotNo, X, r - 170, Latitude(DriftPoint + 3) & " " & Longitude(DriftPoint + 3) & "  (BD:" & PlotBrg(PlotNo2 + 2) & "/" & PlotDist(PlotNo2 + 2) & ")", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 200, Latitude(DriftPoint + 4) & " " & Longitude(DriftPoint + 4) & "  (BD:" & PlotBrg(PlotNo2 + 3) & "/" & PlotDist(PlotNo2 + 3) & ")", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 230, Latitude(DriftPoint + 5) & " " & Longitude(DriftPoint + 5) & "  (BD:" & PlotBrg(PlotNo2 + 4) & "/" & PlotDist(PlotNo2 + 4) & ")", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PlotNo, X, r - 260, Format(SearchRadius(PlotNo), "#,###"), pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                ' Circle area πr²; radius 10 gives 314.159 and prints as "314". The "#,###" format
                ' prints nothing for a radius of 0.
                .ShowingText(PlotNo, X, r - 290, Format((SearchRadius(PlotNo) ^ 2) * Math.PI, "#,###"), pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)

                '********** Table no 2 **********

                X = 50

                ' The corner table appears only in single-datum mode, which never reaches a second
                ' page.
                If SearchWindow = False Then
                    .ShowingText(PlotNo, X, r - 370, "DATUM BOUNDED AREA", pdfTrueTypeFonts.TT_Arial, 10, Color.Black, pdfTextAlign.pdfAlignLeft, 0)

                    '********** Data **********

                    SheetNo = Format(Val(DriftLine(1)), "000")
                    ' Square area with side twice the radius: radius 10 gives 400 sqnm, unlike the
                    ' circle area printed above.
                    .ShowingText(PlotNo, X, r - 390, "Area: " & Format(((SearchRadius(1) * 2) * (SearchRadius(1) * 2)), "#,###") & "sqnm", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)

                    ' Corners 1 to 4 are printed 20 apart, starting at r - 415, each preceded by a
                    ' rule 13 above its text.
                    For Count1 = 0 To 3

                        BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), Count1 + 1)
                        .ShowingText(PlotNo, X + 10, r - (415 + Count1 * 20), ((Count1 + 1) & ".  ") & BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), Count1 + 1), pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                        .LineHorizontal(1, 200, r - (402 + Count1 * 20), 150, Color.Black, 1)
                    Next

                    '********** Boxes **********

                    .LineHorizontal(1, 200, r - 482, 150, Color.Black, 1)
                    ' The two verticals at x = 50 and x = 200 drop 80, closing the four-row grid
                    ' whose bottom rule sits at r - 482.
                    .LineVertical(1, X, r - 402, 80, Color.Black, 1)
                    .LineVertical(1, 200, r - 402, 80, Color.Black, 1)
                End If

                ' Only window mode on page 1 loops again; every other case leaves after the
                ' current page.
                If Not (SearchWindow = True And PlotNo = 1) Then

                    Exit While
                End If
            End With

            ' Second-page offsets pick out the end-of-search coordinates and bearings.
            DriftPoint = 6
            PlotNo2 = 5
            PlotNo += 1
        End While

        ' The loop exited on page 2 without incrementing, so PlotNo is 2, X is 50 and r is still
        ' 692 here.
        If SearchWindow = True Then

            'Processing of Drifted Bounded Area:
            Select Case modFunctions.SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), SearchRadius(1), SearchRadius(2))

                ' Each overlap branch leaves DLCoords as multi-line text that the reader below
                ' prints line by line.
                Case 0

                    DLCoords = modFunctions.DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DatBrg, 3)

                Case 1


                    ' Corner lines carry no heading rows, so the printing loop is told to start
                    ' numbering at once.
                    NoHeadings = True
                    For Count1 = 1 To 4

                        DLCoords &= modFunctions.BoxCoords(DatumLat(2), DatumLong(2), SearchRadius(2), DriftLine(1), Count1) & vbCrLf
                    Next

                ' A point is projected from the start datum along DriftLine(2) by the difference
                ' of the two radii, then routed to the end datum using the end radius for both
                ' circles.
                Case 2
                    'Intermediate calculation:
                    CoordStr = modFunctions.BrgDistToCoord(DatumLat(1), DatumLong(1), modFunctions.DegToRad(DriftLine(2)), modFunctions.DistNMtoRad(SearchRadius(2) - SearchRadius(1)))

                    ' CoordStr is parsed by fixed character positions. South and west hemispheres
                    ' are made negative before conversion to radians.
                    DecLat = modFunctions.ConvLatDegDec(Mid(CoordStr, 1, 9))
                    If Mid(CoordStr, 9, 1) = "S" Then
                        DecLat *= -1
                    End If

                    DecLong = modFunctions.ConvLonDegDec(Mid(CoordStr, 12, Len(CoordStr) - 12))
                    If Mid(CoordStr, 21, 1) = "W" Then
                        DecLong *= -1
                    End If

                    DLCoords = modFunctions.DriftedRoute(modFunctions.DegToRad(DecLat), modFunctions.DegToRad(DecLong), DatumLat(2), DatumLong(2), SearchRadius(2), SearchRadius(2), DatBrg, 3)

            End Select

            With pdfDocument
                .ShowingText(PlotNo, X, r - 370, "Bounded Area: ", pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)

                ' By default the first two lines of DLCoords are headings and later lines are
                ' numbered. For example, the third line prints as "1.  " plus its text.
                strIn = New StringReader(DLCoords)

                r = r - 390
                LineRow = 0
                If NoHeadings Then
                    ' Starting LineRow at 2 skips the heading logic; the 45-point drop and
                    ' 10-point indent stand in for the space the headings would take.
                    LineRow = 2
                    r = r - 45
                    X = X + 10
                End If

                While True
                    DLCoords = strIn.ReadLine

                    ' ReadLine returns Nothing at the end of the text, which VB compares equal to
                    ' "". The first blank line therefore also ends the list.
                    If DLCoords = "" Then
                        Exit While

                    Else
                        LineRow += 1

                        If LineRow > 2 Then
                            DLCoords = ((LineRow - 2) & ".  ") & DLCoords
                        End If

                        .ShowingText(PlotNo, X, r, DLCoords, pdfTrueTypeFonts.TT_Arial, 11, Color.Black, pdfTextAlign.pdfAlignLeft, 0)
                        ' After the second heading a wider 25-point gap and a 10-point indent set
                        ' off the numbered rows.
                        If LineRow = 2 Then
                            r = r - 25
                            X = X + 10
                        Else
                            r = r - 20
                        End If
                    End If

                End While

                '********** Boxes **********
                r = 270
                ' The grid is drawn at fixed heights 270 down to 190, independent of r. The left
                ' vertical at X - 10 cancels the row indent.
                For Count1 = 0 To 4
                    .LineHorizontal(PlotNo, 200, r - (Count1 * 20), 150, Color.Black, 1)
                Next
                .LineVertical(PlotNo, X - 10, 270, 80, Color.Black, 1)
                .LineVertical(PlotNo, 200, 270, 80, Color.Black, 1)

            End With
        End If

        Me.Cursor = Cursors.Default
        ' Output goes under MyPath\Templates, and the folder is created if it is absent.
        If Not Exists(MyPath & "\Templates") Then CreateDirectory(MyPath & "\Templates")

        PdfFile = MyPath & "\Templates"
        If Not Exists(PdfFile) Then CreateDirectory(PdfFile)

        ' A fixed name means each run overwrites the previous worksheet.
        PdfFile &= "\Oceanic Datum Drift Plot.pdf"
        pdfDocument.WritePDF(PdfFile)

        myProcess = New System.Diagnostics.Process()
        myProcessStartInfo = New System.Diagnostics.ProcessStartInfo()
        ' Starting the PDF path itself opens it in whichever viewer is associated with the file
        ' type.
        myProcessStartInfo.FileName = PdfFile
        myProcess.StartInfo = myProcessStartInfo
        myProcess.Start()
        ' Disposing releases only this Process object; the launched viewer keeps running.
        myProcess.Dispose()
        pdfDocument = Nothing
    End Sub
#End Region
End Class
