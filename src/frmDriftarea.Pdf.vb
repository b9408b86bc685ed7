' Lays out a one-page A4 PDF worksheet for the oceanic drift plot, saves it and then opens it.
' PDFPlot reads values the form already holds: the target and radius labels, the LKP date-time and
' drift-hours text boxes, and the Latitude/Longitude, PlotBrg/PlotDist, SearchRadius, DriftLine
' and DatumLat/DatumLong arrays. Those values must be filled in before the method is called. Text
' and lines are placed in PDF points from the bottom-left corner, so each row moves down the page
' by subtracting from cY. Every run writes to the same file name in the Templates folder under
' modGeneral.MyPath and then starts that file.
Partial Public Class frmDriftarea
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its text is printed as it stands as the value of row 7, Search Radius.
    ''' </summary>
    Friend WithEvents lblRad As System.Windows.Forms.Label

    Public Sub PDFPlot()

        'A4 (595 x 842)
        Dim PDF As New clsPdfWriter
        Dim cX, cY As Single 'centre of box coords
        Dim LineY As Single
        Dim strText As String
        Dim blnResult As Boolean
        Dim intI, intA As Integer
        Dim vI, intH, intmax As Integer
        Dim strHdg As String
        Dim sngY, sngX As Single
        Dim strDirection As String
        Dim strFileName, strType As String
        Dim strLong, strLat As String
        Dim ptmStart, ptmStop As Single


        'Declare Variables - PDF File
        Dim intWidth As Integer = 595 'A4 Width
        Dim intHeight As Integer = 842 'A4 Height
        Dim MyPath As String
        Dim myProcess As Process
        Dim myProcessInfo As ProcessStartInfo

        Dim intX, intY As Integer
        Dim intC As Integer
        Dim strLine1 As String 'vertical
        Dim strLine2 As String 'vertical
        Dim strLine3 As String 'horizontal

        With PDF
            .CommentFile = False
            .pdfTitle = "Oceanic Drift Plot"
            .pdfSubject = "Worksheet 1"
            .pdfCreator = "SAR Calculator"
            .pdfAuthor = "SAR Calculator"
            .pdfProducer = "Example Labs"
            .PageCount = 1
            .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4

            Me.Cursor = Cursors.WaitCursor

            ' Anchor for the label column: 842 - 150 = 692 points up from the bottom edge, so row
            ' 8 at cY - 290 sits at 402.
            cY = intHeight - 150
            cX = 50

            'plot Frames
            .LineHorizontal(1, intWidth - 50, 50, intWidth - 100, Color.Black)
            .LineHorizontal(1, intWidth - 50, intHeight - 50, intWidth - 100, Color.Black) 'Main Header line

            ' STA chooses the header style: either the academy name at the top with "Worksheet 1"
            ' in the footer, or only "Worksheet 1" at the top.
            If STA = True Then

                'plot Header info
                .ShowingText(1, 50, intHeight - 45, "Coastal Rescue Academy", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black)
                .ShowingText(1, 50, 40, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black)

            Else

                'plot Header info
                .ShowingText(1, 50, intHeight - 45, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black)

            End If

            .ShowingText(1, 60, intHeight - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight)
            .ShowingText(1, 30, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight)

            .ShowingText(1, cX, intHeight - 100, "OCEANIC DRIFT PLOT {Drifted Datum}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter)

            .ShowingText(1, cX, cY, "Drifted Target Type: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black)
            .ShowingText(1, cX, cY - 30, "Data Valid for: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black)
            .ShowingText(1, cX, cY - 80, "1. Target (LKP): ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 110, "2. Sea Current Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 140, "3. Wind Current Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 170, "4. Leeway Drift Left Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 200, "5. Leeway Drift Right Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 230, "6. Search Area Datum Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 260, "7. Search Radius: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 290, "8. Search Area SQNM: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 320, "Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black)

            ' The value column starts at 595 / 2.5 = 238 points from the left edge, on the same
            ' rows as the labels.
            cX = intWidth / 2.5

            .ShowingText(1, cX, cY, lblTarget.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black)

            ' Val reads only the leading number of the text, so a date that starts with a nonzero
            ' digit, such as "12/03..." giving 12, takes the drifted-date branch, while blank text
            ' gives 0 and the fallback message.
            If Val(txtLKPDTG.Text) > 0 Then
                'load dtg a show drift dtg
                Dim dtg As Date = txtLKPDTG.Text
                ' Hours are turned into minutes so that fractions count: 6.5 hours adds 390
                ' minutes to the LKP time.
                dtg = DateAdd(DateInterval.Minute, Val(txtHrs.Text) * 60, dtg)
                .ShowingText(1, cX, cY - 30, Format(dtg, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black)
            Else
                .ShowingText(1, cX, cY - 30, txtHrs.Text & "hr Drift Position - (LKP DTG not available)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black)
            End If


            cX = intWidth / 2.5

            ' Position indices run one ahead of the bearing/distance indices, so Latitude(n) pairs
            ' with PlotBrg(n - 1); position 0 is the LKP that the note says all bearings are
            ' measured from.
            .ShowingText(1, cX, cY - 80, Latitude(0) & " " & Longitude(0), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 110, Latitude(1) & " " & Longitude(1) & "  (BD:" & PlotBrg(0) & "/" & PlotDist(0) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)

            ' Row 3 shows the wind current position only when chkWC is ticked; rows 4 to 6 always
            ' print their positions.
            If chkWC.Checked = True Then
                .ShowingText(1, cX, cY - 140, Me.Latitude(2) & " " & Me.Longitude(2) & "  (BD:" & Me.PlotBrg(1) & "/" & Me.PlotDist(1) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            Else
                .ShowingText(1, cX, cY - 140, "Not Applied", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            End If

            .ShowingText(1, cX, cY - 170, Me.Latitude(3) & " " & Me.Longitude(3) & "  (BD:" & Me.PlotBrg(2) & "/" & Me.PlotDist(2) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 200, Me.Latitude(4) & " " & Me.Longitude(4) & "  (BD:" & Me.PlotBrg(3) & "/" & Me.PlotDist(3) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 230, Me.Latitude(5) & " " & Me.Longitude(5) & "  (BD:" & Me.PlotBrg(4) & "/" & Me.PlotDist(4) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)

            .ShowingText(1, cX, cY - 260, lblRad.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            ' Circle area is pi times r squared: with SearchRadius(1) = 5 this gives 78.54, which
            ' "#,###" rounds to "79". A value under 0.5 prints as an empty number before "sqnm".
            .ShowingText(1, cX, cY - 290, Format(Math.Pow(Me.SearchRadius(1), 2) * Math.PI, "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)

            'pi * radius squared = Area of circle
            'AREA OF RECTANGLE EQUALS LENGTH X BREADTH

            cX = 50

            .ShowingText(1, cX, cY - 370, "DATUM BOUNDED AREA", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

            ' Format "000" pads the drift line bearing to three digits, so 45 becomes "045".
            Dim strkeepDatumOrient As String = Format(Val(Me.DriftLine(1)), "000")

            .ShowingText(1, cX, cY - 390, "Orientation: " & strkeepDatumOrient & " degrees", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            ' Square whose side is the search diameter: a radius of 5 gives 10 x 10 = 100 sqnm.
            .ShowingText(1, cX, cY - 410, "Area: " & Format(Me.SearchRadius(1) * 2 * (Me.SearchRadius(1) * 2), "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)
            .ShowingText(1, cX, cY - 430, "Coordinates;", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)

            ' Four corners, numbered 1 to 4 for BoxCoords. Each row is 20 points lower than the
            ' last, with text at 692 - 455 = 237, then 217, 197 and 177, and a rule 13 points
            ' above each at 250, 230, 210 and 190.
            For vI = 0 To 3

                'plot square Coordinates
                BoxCoords(DatumLat(1), DatumLong(1), Me.SearchRadius(1), Me.DriftLine(1), vI + 1)
                .ShowingText(1, cX + 10, cY - (455 + (vI * 20)), vI + 1 & ".  " & BoxCoords(DatumLat(1), DatumLong(1), Me.SearchRadius(1), Me.DriftLine(1), vI + 1), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black)

                .LineHorizontal(1, cX + 150, cY - (442 + (vI * 20)), 150, Color.Black, 1) 'coord square - Horz  1

            Next vI

            ' Closing rule at 692 - 522 = 170, 7 points below the last text row.
            .LineHorizontal(1, cX + 150, cY - 522, 150, Color.Black, 1) 'coord square - Horz  1b

            'coordinates square
            .LineVertical(1, cX, cY - 442, 80, Color.Black, 1) 'coord square - Vert - left 1
            .LineVertical(1, cX + 150, cY - 442, 80, Color.Black, 1) 'coord square - Vert - Right 1

            ' The wait cursor covers only the layout; it is reset before the file is written and
            ' opened.
            Me.Cursor = Cursors.Default

            ' The Templates folder is created if it is missing, so WritePDF has a folder to write
            ' into.
            If System.IO.Directory.Exists(modGeneral.MyPath & "\Templates") = False Then
                System.IO.Directory.CreateDirectory(modGeneral.MyPath & "\Templates")
            End If

            MyPath = modGeneral.MyPath & "\Templates"

            If System.IO.Directory.Exists(MyPath) = False Then
                System.IO.Directory.CreateDirectory(MyPath)
            End If

            ' A fixed file name, so each plot is written to the same path as the one before.
            MyPath = MyPath & "\Oceanic Datum Drift Plot.pdf"
            .WritePDF(MyPath)

            'Return file that is created.
            myProcess = New Process()
            ' Starting a process on the PDF path hands the file to the program registered for that
            ' file type, which shows the worksheet just written.
            myProcessInfo = New ProcessStartInfo()
            myProcessInfo.FileName = MyPath
            myProcess.StartInfo = myProcessInfo
            myProcess.Start()

        End With

    End Sub
End Class
