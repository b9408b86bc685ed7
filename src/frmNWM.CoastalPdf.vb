' Builds a one- or two-page A4 PDF worksheet for a coastal drift search, saves it in the Templates
' folder under MyPath, and then opens it. The content comes from the form's text boxes and from
' shared arrays such as DatumLat, DatumLong, SearchRadius, DriftLine, DriftDist, DriftRate and
' DRteDTG, which must already be filled before this runs. Each pass of the page loop draws the
' same header, the LKP details and a two-column table. The left column reads array slot wp and the
' right column reads slot wp2. Both indexes move up by 2 per page, so page 1 reads slots 1 and 2
' and page 2 reads slots 3 and 4. A bounded-area list from DriftedRoute or BoxCoords closes each
' page.
Imports System.IO

Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs txtLKPDTG and txtStartSearch to hold text that CDate can parse, because both are
    ''' converted on every page. With SearchWindow set, txtEndSearch must also be parseable. With
    ''' PlotType 2, DRteDTG(1) and DRteDTG(2) must be parseable as well.
    ''' </summary>
    Public Sub PDFCotPlot()
        'Write the coastal drift plot worksheet pages into a pdf file

        Dim dtEndSrch As Date
        Dim str As String 'String Line Variable
        Dim TotalPages, PageNum As Integer
        Dim intLC, wp, wp2 As Integer
        Dim xPos1, xPos2, xPos3, yPos As Single
        Dim LKPDTG, dblSrchTime, D1DTG, D2DTG As Date
        Dim dtTime1 As Date
        Dim dblDiff1, dblDiff2 As Single
        Dim strRate As String
        Dim PDFDoc As New clsPdfWriter 'Assign PdfWriter Class object
        Dim strDrift As String
        Dim PageWidth As Integer = 595
        Dim PageHeight As Integer = 842
        Dim strValid As String
        Dim intArea As Integer
        Dim pProcess As System.Diagnostics.Process
        Dim psInfo As System.Diagnostics.ProcessStartInfo
        Dim sFilePath As String
        Dim iCount As Integer
        Dim srRoute As StringReader
        Dim i As Integer
        Dim Pt2Str As String
        Dim dblLKPLat, dblLKPLong As Double
        Dim strLine2 As String
        Dim srRoute2 As StringReader
        Dim strLine3 As String
        Dim srRoute3 As StringReader

        ' Only a route plot (PlotType 2) with a search window gets two pages, one for the search
        ' start and one for the finish. Every other case gets one page. A PlotType other than 1 or
        ' 2 leaves TotalPages at 0, but the post-test loop below still draws one page.
        If SearchWindow Then
            If PlotType = 1 Then TotalPages = 1
            If PlotType = 2 Then TotalPages = 2
        Else
            If PlotType = 1 Then TotalPages = 1
            If PlotType = 2 Then TotalPages = 1
        End If

        ' PageCount is set here from TotalPages and is read back for the "Page x of y" footer on
        ' each page.
        With PDFDoc
            .CommentFile = False
            .pdfTitle = "Coastal Drift Plot"
            .pdfSubject = "Worksheet 1"
            .pdfCreator = "SAR Calculator"
            .pdfAuthor = "SAR Calculator"
            .pdfProducer = "IxvaVel Solutions"
            .PageCount = TotalPages
            .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4

            ' The wait cursor covers the whole build and is restored only after the page loop
            ' finishes.
            Me.Cursor = Cursors.WaitCursor

            ' wp picks the left-column slot and wp2 the right-column slot in the shared arrays.
            ' wp2 always stays one ahead of wp.
            wp = 1
            wp2 = 2

            ' The loop tests its condition at the end, so at least one page is always drawn.
            ' PageNum starts at 0 and is 1 on the first pass.
            Do
                PageNum = PageNum + 1
                ' y grows upward from the bottom edge, which is why the footer sits at y 40 and
                ' the title at 842 - 100 = 742. The text block starts at 842 - 130 = 712 and is
                ' reset on each page, so shifts made on page 1 do not carry over.
                yPos = PageHeight - 130
                xPos1 = 50
                xPos2 = PageWidth / 3 + 50

                ' In these rules the x argument minus the length argument is 50 (545 - 495), which
                ' matches the left margin xPos1. The same holds for the underlines further down,
                ' for example 185 - 135 = 50. This rule is at y 50 and the next one at 842 - 50 =
                ' 792.
                .LineHorizontal(PageNum, PageWidth - 50, 50, PageWidth - 100, Color.Black, 0)
                .LineHorizontal(PageNum, PageWidth - 50, PageHeight - 50, PageWidth - 100, Color.Black, 0)

                .ShowingText(PageNum, 50, PageHeight - 45, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' Today is joined to the string with VB's default conversion, so the date prints
                ' in the machine's short-date format.
                .ShowingText(PageNum, 50, 40, "Created: " & Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PageNum, 60, PageHeight - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
                .ShowingText(PageNum, 35, 40, "Page: " & PageNum & " of " & .PageCount, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)

                ' Value column position: 595 / 3 + 20 gives about 218.3 points. This replaces the
                ' earlier +50 value before anything is drawn with it.
                xPos2 = PageWidth / 3 + 20

                ' The title says AREA when a search window is set and PLOT otherwise. It says
                ' Drifted Datum for PlotType 1 and Drifted Route for any other PlotType.
                If PlotType = 1 Then
                    If SearchWindow Then
                        .ShowingText(PageNum, xPos1, PageHeight - 100, "COASTAL DRIFT AREA {Drifted Datum}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
                    Else
                        .ShowingText(PageNum, xPos1, PageHeight - 100, "COASTAL DRIFT PLOT {Drifted Datum}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
                    End If
                Else
                    If SearchWindow Then
                        .ShowingText(PageNum, xPos1, PageHeight - 100, "COASTAL DRIFT AREA {Drifted Route}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
                    Else
                        .ShowingText(PageNum, xPos1, PageHeight - 100, "COASTAL DRIFT PLOT {Drifted Route}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
                    End If
                End If

                .ShowingText(PageNum, xPos1, yPos, "Drifted Target Type: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PageNum, xPos2, yPos, lblTarget.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                .ShowingText(PageNum, xPos1, yPos - 20, "LKP: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PageNum, xPos2, yPos - 20, txtLat.Text & cmbLat.Text & "  " & txtLong.Text & cmbLong.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                .ShowingText(PageNum, xPos1, yPos - 40, "LKP DTG: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' A string comparison with > "" is true for any non-empty text, so the LKP time is
                ' printed only when the field has content.
                If txtLKPDTG.Text > "" Then
                    dtTime1 = CDate(txtLKPDTG.Text)
                    .ShowingText(PageNum, xPos2, yPos - 40, txtLKPDTG.Text & " UTC", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                End If

                .ShowingText(PageNum, xPos1, yPos - 60, "Data Valid for: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' Without a window one time is shown. With a window a range is shown, and the end
                ' time is parsed for use by the PlotType 1 calculation further down. "UTC" is
                ' appended with no space before it.
                If Not SearchWindow Then
                    strValid = txtStartSearch.Text & "UTC"
                Else
                    strValid = txtStartSearch.Text & "UTC to " & txtEndSearch.Text & "UTC"
                    dtEndSrch = CDate(txtEndSearch.Text)
                End If
                .ShowingText(PageNum, xPos2, yPos - 60, strValid, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                ' On a two-page route report this note tells which time the page covers. The
                ' 30-point shift moves every later row on this page down to make room for the
                ' note.
                If PlotType = 2 And SearchWindow Then
                    If PageNum = 1 Then str = "**Note: Datum Calculation for Search Start Time**"
                    If PageNum = 2 Then str = "**Note: Datum Calculation for Search Finish Time**"
                    .ShowingText(PageNum, xPos1, yPos - 90, str, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
                    yPos -= 30
                End If

                ' This parse runs whether or not the LKP field passed the check above, so an empty
                ' or non-date value throws InvalidCastException here.
                LKPDTG = CDate(txtLKPDTG.Text)
                dblSrchTime = CDate(txtStartSearch.Text)
                dblDiff1 = DateDiff(DateInterval.Minute, LKPDTG, dblSrchTime) / 60

                If PlotType = 2 Then
                    D1DTG = CDate(DRteDTG(1))
                    D2DTG = CDate(DRteDTG(2))
                    dblDiff1 = DateDiff(DateInterval.Minute, D1DTG, dblSrchTime) / 60
                    dblDiff2 = DateDiff(DateInterval.Minute, D2DTG, dblSrchTime) / 60
                End If

                If PlotType = 1 And SearchWindow Then dblDiff2 = DateDiff(DateInterval.Minute, LKPDTG, dtEndSrch) / 60

                ' Third column: 595 / 1.5 gives about 396.7 points.
                xPos3 = PageWidth / 1.5

                .ShowingText(PageNum, xPos1, yPos - 100, "Search Area Calculations", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .LineHorizontal(PageNum, 185, yPos - 102, 135, Color.Black, 0)

                ' Column headings appear only when two columns exist: start and end datum for a
                ' datum plot with a window, or the two waypoints for a route.
                If PlotType = 1 And SearchWindow Then
                    .ShowingText(PageNum, xPos2, yPos - 100, "{Datum at Start Search}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageNum, xPos3, yPos - 100, "(Datum at End Search)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                End If

                If PlotType = 2 Then
                    .ShowingText(PageNum, xPos2 + 10, yPos - 100, "{Route Waypoint 1}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageNum, xPos3 + 10, yPos - 100, "(Route Waypoint 2)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                End If

                .ShowingText(PageNum, xPos1, yPos - 120, "Search Area Datum: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' Datum positions are stored in radians and converted to degrees before
                ' formatting. In the right column wp + 1 is the same slot as wp2.
                .ShowingText(PageNum, xPos2, yPos - 120, ConvLatDecDeg(RadToDeg(DatumLat(wp))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(wp))), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' The right column is hidden only for a datum plot without a search window.
                If PlotType = 2 Or SearchWindow Then
                    .ShowingText(PageNum, xPos3, yPos - 120, ConvLatDecDeg(RadToDeg(DatumLat(wp + 1))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(wp + 1))), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                End If

                .ShowingText(PageNum, xPos1, yPos - 140, "Search Area Radius: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PageNum, xPos2, yPos - 140, SearchRadius(wp) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                If PlotType = 2 Or SearchWindow Then
                    .ShowingText(PageNum, xPos3, yPos - 140, SearchRadius(wp2) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                End If

                .ShowingText(PageNum, xPos1, yPos - 160, "Search Area Size: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' Size is the circle area pi times r squared, rounded and grouped. For example, r
                ' = 12.5 gives 490.87, printed as "491".
                .ShowingText(PageNum, xPos2, yPos - 160, Format(SearchRadius(wp) ^ 2 * Math.PI, "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                If PlotType = 2 Or SearchWindow Then
                    .ShowingText(PageNum, xPos3, yPos - 160, Format(SearchRadius(wp2) ^ 2 * Math.PI, "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                End If

                ' Val reads the leading number and "000" pads it to three digits. For example, 45
                ' prints as "045".
                strDrift = Format(Val(DriftLine(wp)), "000")
                .ShowingText(PageNum, xPos1, yPos - 190, "Target Drift: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PageNum, xPos2, yPos - 190, strDrift & " deg  -  " & DriftDist(wp) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                If PlotType = 2 Or SearchWindow Then
                    ' This test reads DriftRate at the fixed index 2 on every page, while the
                    ' drift values themselves are read at wp2.
                    If Val(DriftRate(2)) > 0 Then
                        .ShowingText(PageNum, xPos3, yPos - 190, Format(Val(DriftLine(wp2)), "000") & " deg  -  " & DriftDist(wp2) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If
                End If

                ' "#0.##" keeps at most two decimals and drops trailing zeros. For example, 1.5
                ' prints as "1.5", 2 as "2" and 0.256 as "0.26".
                strRate = Format(DriftRate(1), "#0.##")
                .ShowingText(PageNum, xPos1, yPos - 210, "Rate of Drift: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(PageNum, xPos2, yPos - 210, strRate & "kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                If PlotType = 2 Or SearchWindow Then
                    strRate = Format(DriftRate(2), "#0.##")
                    If Val(DriftRate(2)) > 0 Then
                        .ShowingText(PageNum, xPos3, yPos - 210, strRate & "kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If
                End If

                ' A single-datum plot without a window shows a square box of side 2r instead of a
                ' list. For example, r = 10 gives an area of 20 * 20 = 400.
                If PlotType = 1 And Not SearchWindow Then
                    .ShowingText(PageNum, xPos1, yPos - 250, "Datum Bounded Area", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .LineHorizontal(PageNum, 155, yPos - 253, 105, Color.Black, 0)
                    .ShowingText(PageNum, xPos2, yPos - 250, "Area (sqnm): " & Format(SearchRadius(wp) * 2 * (SearchRadius(wp) * 2), "#,###"), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    ' Corner indexes 1 to 4 are passed to BoxCoords, one printed row each, 20
                    ' points apart.
                    For iCount = 0 To 3
                        BoxCoords(DatumLat(wp), DatumLong(wp), SearchRadius(wp), DriftLine(wp), iCount + 1)
                        .ShowingText(PageNum, xPos2, yPos - (270 + iCount * 20), CStr(BoxCoords(DatumLat(wp), DatumLong(wp), SearchRadius(wp), DriftLine(wp), iCount + 1)), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    Next
                End If

                If PlotType = 1 And SearchWindow Then
                    ' The code returned by SrchRad_Overlap picks how the bounded area is built.
                    ' Code 0 uses DriftedRoute across both circles. Code 1 uses the four BoxCoords
                    ' corners around the end datum only. Code 2 uses DriftedRoute from a shifted
                    ' start point.
                    Select Case SrchRad_Overlap(DatumLat(wp), DatumLat(wp2), DatumLong(wp), DatumLong(wp2), SearchRadius(wp), SearchRadius(wp2))
                        Case 0
                            str = DriftedRoute(DatumLat(wp), DatumLong(wp), DatumLat(wp2), DatumLong(wp2), SearchRadius(wp), SearchRadius(wp2), DatBrg, 3)
                        Case 1
                            For i = 1 To 4
                                str = str & BoxCoords(DatumLat(wp2), DatumLong(wp2), SearchRadius(wp2), DatBrg, i) & vbCrLf
                            Next
                            intArea = (SearchRadius(wp2) + SearchRadius(wp2)) * (SearchRadius(wp2) + SearchRadius(wp2))
                        Case 2
                            ' The new point lies from the start datum along the end page's drift
                            ' bearing, at a distance equal to the end radius minus the start
                            ' radius. BrgDistToCoord returns that point as fixed-layout text.
                            Pt2Str = BrgDistToCoord(DatumLat(wp), DatumLong(wp), DegToRad(DriftLine(wp2)), DistNMtoRad(SearchRadius(wp2) - SearchRadius(wp)))
                            ' Mid is 1-based. Latitude is read from characters 1 to 9, and
                            ' character 9 is checked for S. Longitude is read from character 12 up
                            ' to the second-to-last character. For a 21-character result that is
                            ' characters 12 to 20, and character 21 is checked for W. South and
                            ' west values become negative.
                            dblLKPLat = ConvLatDegDec(Mid(Pt2Str, 1, 9))
                            If Mid(Pt2Str, 9, 1) = "S" Then dblLKPLat *= -1
                            dblLKPLong = ConvLonDegDec(Mid(Pt2Str, 12, Len(Pt2Str) - 12))
                            If Mid(Pt2Str, 21, 1) = "W" Then dblLKPLong *= -1
                            ' Both ends use the end radius here. The first two radius arguments
                            ' differ from the ones used in case 0.
                            str = DriftedRoute(DegToRad(dblLKPLat), DegToRad(dblLKPLong), DatumLat(wp2), DatumLong(wp2), SearchRadius(wp2), SearchRadius(wp2), DatBrg, 3)
                    End Select

                    .ShowingText(PageNum, xPos1, yPos - 250, "Bounded Area", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .LineHorizontal(PageNum, 120, yPos - 253, 70, Color.Black, 0)

                    srRoute = New StringReader(str)
                    ' Moving yPos down by 250 puts the first list line level with the "Bounded
                    ' Area" heading.
                    yPos -= 250
                    intLC = 0
                    Do While True
                        str = srRoute.ReadLine()
                        If str = "" Then Exit Do
                        intLC = intLC + 1
                        If intLC > 2 Then str = (intLC - 2) & ".  " & str
                        .ShowingText(PageNum, xPos2, yPos, str, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        If intLC = 2 Then
                            yPos -= 25
                            xPos1 += 10
                        Else
                            yPos -= 20
                        End If
                    Loop
                End If

                If PlotType = 2 Then
                    If SearchWindow Then
                        ' On a two-page route report, page 1 shows no bounded area. Page 2 builds
                        ' it from the fixed slots 5 and 6 and the two SearchRad_New radii,
                        ' whatever the current wp values are.
                        If PageNum = 2 Then
                            .ShowingText(PageNum, xPos1, yPos - 250, "Bounded Area", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .LineHorizontal(PageNum, 120, yPos - 253, 70, Color.Black, 0)
                            str = DriftedRoute(DatumLat(5), DatumLong(5), DatumLat(6), DatumLong(6), SearchRad_New(1), SearchRad_New(2), DatBrg, 3)

                            srRoute2 = New StringReader(str)
                            yPos -= 250
                            intLC = 0
                            Do While True
                                strLine2 = srRoute2.ReadLine()
                                If strLine2 = "" Then Exit Do
                                intLC = intLC + 1
                                If intLC > 2 Then strLine2 = (intLC - 2) & ".  " & strLine2
                                .ShowingText(PageNum, xPos2, yPos, strLine2, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                If intLC = 2 Then
                                    yPos -= 25
                                    xPos1 += 10
                                Else
                                    yPos -= 20
                                End If
                            Loop
                        End If
                    Else
                        ' A route without a search window has one page, so wp and wp2 are still 1
                        ' and 2 here.
                        .ShowingText(PageNum, xPos1, yPos - 250, "Bounded Area", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .LineHorizontal(PageNum, 120, yPos - 253, 70, Color.Black, 0)
                        str = DriftedRoute(DatumLat(wp), DatumLong(wp), DatumLat(wp2), DatumLong(wp2), SearchRadius(wp), SearchRadius(wp2), DatBrg, 3)

                        srRoute3 = New StringReader(str)
                        yPos -= 250
                        intLC = 0
                        Do While True
                            strLine3 = srRoute3.ReadLine()
                            If strLine3 = "" Then Exit Do
                            intLC = intLC + 1
                            If intLC > 2 Then strLine3 = (intLC - 2) & ".  " & strLine3
                            .ShowingText(PageNum, xPos2, yPos, strLine3, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            If intLC = 2 Then
                                yPos -= 25
                                xPos1 += 10
                            Else
                                yPos -= 20
                            End If
                        Loop
                    End If
                End If

                ' Advancing both indexes by 2 points the second page at slots 3 and 4 of the
                ' per-page arrays.
                wp = wp + 2
                wp2 = wp2 + 2
            Loop While PageNum < TotalPages

            Me.Cursor = Cursors.Default

            ' The Templates folder is created when absent, so WritePDF has a folder to write into.
            If Not Directory.Exists(MyPath & "\Templates") Then Directory.CreateDirectory(MyPath & "\Templates")
            sFilePath = MyPath & "\Templates"
            If Not Directory.Exists(sFilePath) Then Directory.CreateDirectory(sFilePath)
            ' The file name depends only on PlotType, so every report of the same kind is written
            ' to the same path.
            If PlotType = 1 Then
                sFilePath &= "\Coastal Datum Drift Plot.pdf"
            Else
                sFilePath &= "\Coastal Route Drift Plot.pdf"
            End If

            .WritePDF(sFilePath)

            ' The written PDF is handed to a new process so the user sees it at once. Disposing
            ' the Process object releases only this handle, not the launched program.
            pProcess = New System.Diagnostics.Process
            psInfo = New System.Diagnostics.ProcessStartInfo
            psInfo.FileName = sFilePath
            pProcess.StartInfo = psInfo
            pProcess.Start()
            pProcess.Dispose()
        End With

    End Sub

End Class
