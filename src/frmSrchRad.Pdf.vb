' Renders the form's current search plot as a one-page A4 PDF and picks one of three layouts by
' PlotType: a stage 3 datum plot (1), a route trapezoid between two datums (2) or a route buffer
' with four corner coordinates (3). PDFPlot fills a clsPdfWriter with text, rules and circles. It
' reads values from the form's controls and from form-level arrays such as DatumLat, SearchRadius,
' Lat and Lon, so those must already hold the results of the matching calculation. The finished
' file gets a fixed name under MyPath\Templates and is then handed to the shell to open. Option
' Strict Off lets numbers, dates and Object values such as SelectedItem pass where strings are
' expected.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class frmSrchRad
    Inherits System.Windows.Forms.Form

    'Writes the Plot which has been created to PDF.

    '*******************************************************
    '* WRITE TO PDF                                        *
    '*******************************************************
    Sub PDFPlot()
        Dim Loop1 As Integer
        Dim exN As Integer
        Dim eyN As Integer
        Dim exS As Integer
        Dim eyS As Integer
        Dim Bearing As Single
        Dim Bdrift As Single
        Dim Bint2 As Integer
        Dim Drift As String
        Dim TextB As String
        ' Despite its name, LastLeft is the running vertical position of the current row; each row
        ' is placed at LastLeft minus an offset.
        Dim LastLeft As Single
        ' LastRight is the x of the value column, and MyLeft (50) is the x of the label column.
        Dim LastRight As Single
        Dim BrgA As Integer, MaxRte As Single
        Dim Loop2 As Integer
        Dim Loop3 As Integer
        Dim MyLeft As Single

        Dim a As Point
        Dim m As Point
        Dim b As New clsPdfWriter
        Dim Total As Integer
        Dim PaperHeight As Integer
        Dim PaperWidth As Integer
        Dim vHour As Integer
        Dim vMin As Integer
        Dim Brg2 As Integer
        Dim Cnr1Lat As String
        Dim Cnr1Lon As String

        'Handle Paper size----------------------------------------------------------
        PaperWidth = 595
        ' 595 by 842 are A4's width and height in PDF points (1/72 inch), matching the pdfA4 paper
        ' size set below. Every position in this method is worked out from these two numbers.
        PaperHeight = 842

        With b
            .CommentFile = False
            'has writer sdded a comment ?
            .pdfTitle = "Stage 3 Plot"
            .pdfSubject = "Worksheet 4"
            .pdfCreator = "SAR Calculator"
            .pdfAuthor = "SAR Calculator"
            .pdfProducer = "IxvaVel Solutions"

            .PageCount = 1
            .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4

            ' The wait cursor covers only the layout; it is reset before the file is written and
            ' opened.
            Me.Cursor = Cursors.WaitCursor

            ' 842 - 150 = 692 is the first row's height. For the value column, 595 / 3 + 50 is
            ' floating division, so LastRight is about 248.3.
            LastLeft = PaperHeight - 150
            MyLeft = 50
            LastRight = PaperWidth / 3 + 50

            'Rectangle BORDER
            .LineHorizontal(1, PaperWidth - 50, 50, PaperWidth - 100, Color.Black)
            ' Each LineHorizontal call here pairs an end x with a length that brings the start
            ' back to x = 50 (545 - 495, and 87 - 37 and 145 - 95 for the underlines below) or to
            ' the circle centre (400 - 100). These two rules therefore span the page between
            ' 50-point margins, at y = 50 and y = 792.
            .LineHorizontal(1, PaperWidth - 50, PaperHeight - 50, PaperWidth - 100, Color.Black)

            'Print Title & Titles at the foot of the page
            .ShowingText(1, 50, PaperHeight - 45, "Worksheet 4", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
            ' Date.Today has a midnight time, so concatenating it gives only the date, in the
            ' current culture's short date format.
            .ShowingText(1, 50, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

            .ShowingText(1, 60, PaperHeight - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight)
            .ShowingText(1, 35, 40, "Page 1 of 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight)


            ' No Case Else exists, so a PlotType other than 1, 2 or 3 leaves only the border and
            ' footer on the page.
            Select Case PlotType
                Case 1

                    '*****************************************************************************
                    'THIS IS A DATUM PLOT ALSO
                    'Print Worksheet text to template

                    .ShowingText(1, MyLeft / 2 - 90, PaperHeight - 100, "STAGE 3 DATUM PLOT", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter)

                    .ShowingText(1, MyLeft, LastLeft, "Search Area Size (SQNM): ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    ' All values in this layout are copied as text from labels filled elsewhere on
                    ' the form, so they appear exactly as shown on screen.
                    .ShowingText(1, LastRight, LastLeft, lblArea.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 30, "LKP DTG: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    ' When CheckDate2 rejects the DTG text, the label is still printed but its
                    ' value is left blank.
                    If CheckDate2(txtLKPDTG.Text) Then
                        .ShowingText(1, LastRight, LastLeft - 30, txtLKPDTG.Text & " UTC", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    End If

                    .ShowingText(1, MyLeft, LastLeft - 80, "Factors", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    ' This rule is 37 points long, ending at x = 87, so it underlines the word
                    ' "Factors", which starts at MyLeft.
                    .LineHorizontal(1, 87, LastLeft - 82, 37, Color.Black)


                    .ShowingText(1, MyLeft, LastLeft - 100, "Combined Fixed Errors: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    ' Val reads the leading number, gives 0 for blank or non-numeric text and
                    ' always takes a period as the decimal point. TextB is a String, so the sum
                    ' becomes text in the system's own format and is read back with CDbl before
                    ' formatting. Example: 1.5 and 2 give 3.5, printed as "3.5nm".
                    TextB = Val(txtFEx.Text) + Val(txtFEy.Text)
                    .ShowingText(1, LastRight, LastLeft - 100, Format(CDbl(TextB), "##.##") & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 120, "Search Safety Factor applied: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .ShowingText(1, LastRight, LastLeft - 120, cmbSF.SelectedItem, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 160, "Search Datum Plot", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .LineHorizontal(1, 145, LastLeft - 162, 95, Color.Black)

                    .ShowingText(1, MyLeft, LastLeft - 180, "Datum Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .ShowingText(1, LastRight, LastLeft - 180, lblDatum.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 200, "Search Radius: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .ShowingText(1, LastRight, LastLeft - 200, lblRad.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    'PRINT Datum
                    a = New Point(300, 300)
                    ' The drawing has a fixed size: the circle is always radius 100 at (300, 300)
                    ' whatever lblRad holds. The real radius appears only as text beside the blue
                    ' line.
                    .DrawCircle(1, a, 100, Color.Black)

                    'PRINT RADIUS
                    .LineHorizontal(1, 400, LastLeft - 400, 100, Color.Blue)


                    'print VALUE
                    .ShowingText(1, 340, LastLeft - 395, lblRad.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    ' LastLeft - 400 is 292, so this dot sits at the same height as the blue
                    ' radius line, one point left of the circle's centre x. The "Datum" label goes
                    ' 15 points lower, at 277.
                    m = New Point(299, 292)
                    .DrawCircle(1, m, 1, Color.Black)
                    .ShowingText(1, 285, LastLeft - 415, "Datum", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    '******************************************************************************

                Case 2
                    '******************************************************************************
                    .ShowingText(1, MyLeft / 2 - 90, PaperHeight - 100, "ROUTE TRAPEZOID", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter)
                    ' Raising LastLeft to 722 puts the first row of this layout at 722 - 30 = 692,
                    ' the same height as the first row of the datum plot.
                    LastLeft = LastLeft + 30

                    'PRINT LKP
                    .ShowingText(1, MyLeft, LastLeft - 30, "LKP Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .ShowingText(1, LastRight, LastLeft - 30, txtLat.Text & cmbLat.SelectedItem & "  " & txtLong.Text & cmbLong.SelectedItem, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 60, "DTG at LKP: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    If CheckDate2(txtLKPDTG.Text) Then
                        .ShowingText(1, LastRight, LastLeft - 60, txtLKPDTG.Text & " UTC", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    End If

                    'Print Route Track Miles
                    MaxRte = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))) 'NM
                    .ShowingText(1, MyLeft, LastLeft - 90, "Number of Datum Plots: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    ' The count is the literal 2, matching the two datums that the loop below
                    ' prints.
                    .ShowingText(1, LastRight, LastLeft - 90, 2, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 120, "Route Track Miles: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    ' MaxRte is the distance between the two datum positions, converted from
                    ' radians to nautical miles. "#,##0.0" groups thousands and keeps one decimal,
                    ' so 1234.56 prints as "1,234.6 nm".
                    .ShowingText(1, LastRight, LastLeft - 120, Format(MaxRte, "#,##0.0") & " nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 170, "Factors", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .LineHorizontal(1, 87, LastLeft - 172, 37, Color.Black)

                    .ShowingText(1, MyLeft, LastLeft - 200, "Combined Fixed Errors: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    ' The drift error is numDre percent of the route length. For a 40 nm route
                    ' with numDre = 10 and fixed errors 1.5 and 2, the sum is 1.5 + 2 + 4 = 7.5,
                    ' printed as "7.5nm".
                    TextB = Val(txtFEx.Text) + Val(txtFEy.Text) + Val(MaxRte * (numDre.Value / 100))
                    .ShowingText(1, LastRight, LastLeft - 200, Format(CDbl(TextB), "##.##") & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 230, "Search Safety Factor applied: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .ShowingText(1, LastRight, LastLeft - 230, cmbSF.SelectedItem, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)


                    '******************************************First circle*******************************
                    .ShowingText(1, MyLeft, LastLeft - 280, "Search Datum Plot", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .LineHorizontal(1, 145, LastLeft - 282, 95, Color.Black)

                    ' Rows restart from 722 - 280 = 442, the height of the "Search Datum Plot"
                    ' heading.
                    LastLeft = LastLeft - 280
                    Loop2 = 0

                    For Loop1 = 1 To 2
                        ' A datum with a non-empty RteWpt entry shows that name in brackets after
                        ' its number.
                        If RteWpt(Loop1) <> "" Then
                            TextB = "Datum " & Loop1 & " (" & RteWpt(Loop1) & "): "
                        Else
                            TextB = "Datum " & Loop1 & ": "
                        End If

                        .ShowingText(1, MyLeft, LastLeft - 30, TextB, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                        .ShowingText(1, LastRight, LastLeft - 30, DRteLats(Loop1) & "  " & DrteLons(Loop1), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                        .ShowingText(1, MyLeft, LastLeft - 60, "Search Radius:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                        .ShowingText(1, LastRight, LastLeft - 60, SearchRadius(Loop1) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                        ' Each datum uses two rows, 30 and 60 below LastLeft, then moves down 80.
                        ' From 442 the datums print at 412/382 and 332/302, which leaves LastLeft
                        ' at 282.
                        LastLeft = LastLeft - 80
                    Next Loop1

                    'Route Trapezoid
                    .ShowingText(1, MyLeft, LastLeft - 30, "Route Trapezoid: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    ' BrgA is the bearing from datum 1 to datum 2. DriftedRoute returns multi-line
                    ' text, which the loop below prints one line per row.
                    BrgA = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                    TextB = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), BrgA, 3)
                    '******************************************************************

                    MaxRte = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))) 'NM
                    ' CInt rounds to the nearest integer, with halves going to the even number.
                    ' Radii of 5 and 5 on a 40 nm route give 10 × (40 + 10) = 500.
                    Total = CInt((SearchRadius(1) + SearchRadius(2)) * (MaxRte + SearchRadius(1) + SearchRadius(2)))

                    Dim strReader As New StringReader(TextB)
                    Dim oneLine As String
                    ' After this step the first line of the DriftedRoute text shares the height of
                    ' the "Route Trapezoid:" label, 252.
                    LastLeft = LastLeft - 30
                    Loop2 = 0
                    Do
                        oneLine = strReader.ReadLine()
                        ' ReadLine returns Nothing at the end of the text, and VB treats Nothing
                        ' as equal to "". Printing therefore stops at the end or at the first
                        ' blank line, whichever comes first.
                        If oneLine = "" Then Exit Do
                        Loop2 = Loop2 + 1
                        If Loop2 > 2 Then
                            oneLine = CStr(Loop2 - 2) & ".  " & oneLine
                        End If
                        .ShowingText(1, LastRight, LastLeft, oneLine, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                        ' After the second line the gap grows to 25 points, which sets the
                        ' numbered lines apart from the two above them.
                        If Loop2 = 2 Then
                            LastLeft = LastLeft - 25
                            MyLeft = MyLeft + 10
                        Else
                            LastLeft = LastLeft - 20
                        End If
                    Loop


                Case 3
                    'PRINT BUFFER LAYER 
                    '******************************************************
                    .ShowingText(1, MyLeft / 2 - 90, PaperHeight - 100, "ROUTE BUFFER", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter)

                    .ShowingText(1, MyLeft, LastLeft, "LKP DTG: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    If CheckDate2(txtLKPDTG2.Text) Then
                        .ShowingText(1, LastRight, LastLeft, txtLKPDTG2.Text & " UTC", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    End If

                    MaxRte = DistRadtoNM(Distance(Lat(1), Lat(2), Lon(1), Lon(2))) 'NM
                    ' The displayed route length is the end-to-end distance less both buffers: 60
                    ' nm with 5 before and 5 after shows as 50 nm.
                    MaxRte = MaxRte - (Val(txtBuffBefore.Text) + Val(txtBuffAfter.Text)) 'Already calculated screen


                    Brg2 = BrgPtToPt(Lat(1), Lat(2), Lon(1), Lon(2))

                    .ShowingText(1, MyLeft, LastLeft - 30, "Route Bearing / Distance:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    ' Format "000" pads the bearing to three digits, so 45 prints as "045 (T)".
                    .ShowingText(1, LastRight, LastLeft - 30, Format(Brg2, "000") & " (T) / " & Format(MaxRte, "#,###.#") & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 60, "Buffer Either Side:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .ShowingText(1, LastRight, LastLeft - 60, txtBuffer.Text & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 90, "Buffer Before:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    ' Val turns a blank box into 0, so an empty buffer prints as "0nm" instead of
                    ' failing.
                    .ShowingText(1, LastRight, LastLeft - 90, Format(Val(txtBuffBefore.Text), "#0.#") & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 120, "Buffer After:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .ShowingText(1, LastRight, LastLeft - 120, Format(Val(txtBuffAfter.Text), "#0.#") & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)


                    .ShowingText(1, MyLeft, LastLeft - 150, "Search Area Dimensions:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    ' These three figures are copied as text from labels computed elsewhere on the
                    ' form.
                    .ShowingText(1, LastRight, LastLeft - 150, lblBuff1.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 180, "Search Area SQNM:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .ShowingText(1, LastRight, LastLeft - 180, lblBuff2.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 210, "Centre of Search Area:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    .ShowingText(1, LastRight, LastLeft - 210, lblBuff3.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    .ShowingText(1, MyLeft, LastLeft - 250, "Bounded Search Area Coordinates;", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                    ' Unlike the Val calls above, CSng parses txtBuffer with the current culture
                    ' and throws if the text is blank or not a number, so this layout needs a
                    ' numeric buffer width. Corner 1 is offset from the route start by the buffer
                    ' distance, along Brg2 - 90 passed through RevBrg.
                    TextB = BrgDistToDeg(Lat(1), Lon(1), DegToRad(RevBrg(Brg2 - 90)), DistNMtoRad(CSng(txtBuffer.Text)))
                    ' BrgDistToDeg's result is split at a comma into latitude and longitude text.
                    ' With several commas the last one wins, and without any comma Cnr1Lat and
                    ' Cnr1Lon keep their earlier values.
                    For Loop2 = 1 To Len(TextB)
                        If Mid(TextB, Loop2, 1) = "," Then
                            Cnr1Lat = ConvLatDecDeg(Mid(TextB, 1, Loop2 - 1))
                            Cnr1Lon = ConvLonDecDeg(Mid(TextB, Loop2 + 1, Len(TextB) - Loop2))
                        End If
                    Next Loop2
                    ' Corner rows step 20 points apart, closer than the 30-point rows above.
                    .ShowingText(1, MyLeft, LastLeft - 270, "1) " & Cnr1Lat & "   " & Cnr1Lon, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    '2
                    TextB = BrgDistToDeg(Lat(1), Lon(1), DegToRad(RevBrg(Brg2 + 90)), DistNMtoRad(CSng(txtBuffer.Text)))
                    ' Corner 2 uses the same start point with Brg2 + 90 passed through RevBrg. It
                    ' reuses Cnr1Lat and Cnr1Lon, which are overwritten here.
                    For Loop2 = 1 To Len(TextB)
                        If Mid(TextB, Loop2, 1) = "," Then
                            Cnr1Lat = ConvLatDecDeg(Mid(TextB, 1, Loop2 - 1))
                            Cnr1Lon = ConvLonDecDeg(Mid(TextB, Loop2 + 1, Len(TextB) - Loop2))
                        End If
                    Next Loop2
                    .ShowingText(1, MyLeft, LastLeft - 290, "2) " & Cnr1Lat & "   " & Cnr1Lon, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    '3
                    TextB = BrgDistToDeg(Lat(2), Lon(2), DegToRad(Brg2 - 90), DistNMtoRad(CSng(txtBuffer.Text)))
                    ' Corners 3 and 4 are offset from the route end. They use Brg2 - 90 and Brg2 +
                    ' 90 directly, without RevBrg.
                    For Loop2 = 1 To Len(TextB)
                        If Mid(TextB, Loop2, 1) = "," Then
                            Cnr1Lat = ConvLatDecDeg(Mid(TextB, 1, Loop2 - 1))
                            Cnr1Lon = ConvLonDecDeg(Mid(TextB, Loop2 + 1, Len(TextB) - Loop2))
                        End If
                    Next Loop2
                    .ShowingText(1, MyLeft, LastLeft - 310, "3) " & Cnr1Lat & "   " & Cnr1Lon, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                    '4
                    TextB = BrgDistToDeg(Lat(2), Lon(2), DegToRad(Brg2 + 90), DistNMtoRad(CSng(txtBuffer.Text)))
                    For Loop2 = 1 To Len(TextB)
                        If Mid(TextB, Loop2, 1) = "," Then
                            Cnr1Lat = ConvLatDecDeg(Mid(TextB, 1, Loop2 - 1))
                            Cnr1Lon = ConvLonDecDeg(Mid(TextB, Loop2 + 1, Len(TextB) - Loop2))
                        End If
                    Next Loop2
                    .ShowingText(1, MyLeft, LastLeft - 330, "4) " & Cnr1Lat & "   " & Cnr1Lon, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

            End Select

            Me.Cursor = Cursors.Default
            ' Creating the folder before composing FName means WritePDF always has an existing
            ' Templates directory under MyPath.
            If Directory.Exists(MyPath & "\Templates") = False Then Directory.CreateDirectory(MyPath & "\Templates")


            Dim FName As String

            FName = MyPath & "\Templates"
            If Directory.Exists(FName) = False Then
                'Make file directory
                Directory.CreateDirectory(FName)
            End If
            ' Each plot type always uses the same file name, so a new export of a type reuses the
            ' previous file's path. For any other PlotType, FName stays the folder path itself.
            If PlotType = 1 Then FName = FName & "\Stage 3 Datum Plot.pdf"
            If PlotType = 2 Then FName = FName & "\Route Trapezoid Plot.pdf"
            If PlotType = 3 Then FName = FName & "\Route Buffer Plot.pdf"

            ' The whole document is built in memory by the calls above and only written to disk
            ' here.
            .WritePDF(FName)

            'Display template on screen

            Dim myProcess As New System.Diagnostics.Process()
            Dim myProcessStartInfo As New System.Diagnostics.ProcessStartInfo

            ' Starting a process on a .pdf path opens it through the shell's file association when
            ' UseShellExecute is in effect.
            myProcessStartInfo.FileName = FName
            myProcess.StartInfo = myProcessStartInfo
            myProcess.Start()
            ' Dispose releases only this Process object; the viewer it started keeps running.
            myProcess.Dispose()
        End With

    End Sub

End Class
