' Builds a paginated A4 PDF table of search waypoints from newline-separated text, saves it and
' opens it. WPTStoPDF first cuts each line down to its coordinate text and stores it in a 1-based
' array. It then lays out up to 30 rows per page: waypoint number and coordinates, plus leg,
' segment, true track and distance columns unless the area is bounded. Form state (Bounded,
' CoordType, AreaShape, NoOfLegs, lblArea, MyPath) picks the titles and columns. Text is measured
' with the form's Graphics to centre cells, and the total track miles or bounded area size goes on
' page 1 after every page is drawn.
Imports System.IO

Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

#Region "Information Box"

    ''' <summary>
    ''' Export to multiple pages if too long to fit on one sheet.
    ''' </summary>
    Public Sub WPTStoPDF(ByVal WptCoords As String)
        Dim c As Integer
        Dim Area As String
        ' Filled from index 1 to c, one entry per input line; slot 0 is never written.
        Dim _Waypoints() As String
        Dim WptLine As String
        Dim LatDeg, LonDeg As Object
        Dim LatDeg2, LonDeg2 As Object
        Dim pdfWriter As New clsPdfWriter
        Dim y As Single
        Dim CentreY As Single
        Dim j As Integer
        Dim yL As Single
        ' Screen Graphics used only to measure strings so cell text can be centred; it is disposed
        ' before the PDF is saved.
        Dim g As Graphics = CreateGraphics
        Dim pHorizontal As Integer
        Dim intStrLenght As Integer
        Dim drLength As Integer

        Dim strWriteCurrentName As String
        ' These sizes match the 10 and 12 point Arial passed to the PDF text calls, so measured
        ' widths approximate the widths of the drawn text.
        Dim drFontOnePara As System.Drawing.Font = New Drawing.Font("Arial", 10)
        Dim drFontTwoPara As System.Drawing.Font = New Drawing.Font("Arial", 12)

        Dim fmtnInformation As System.Drawing.Printing.Margins
        Dim fmtnPagePhysics As System.Drawing.Printing.PaperSize
        Dim HorizontalMargin As Integer
        Dim topMargin As Integer
        Dim bottomMargin As Integer
        Dim Width As Integer
        Dim Height As Integer
        Dim PageFooter As Integer
        Dim pdfOutputName As String
        Dim a As Integer
        Dim myProcess As System.Diagnostics.Process
        Dim myprocessInfo As System.Diagnostics.ProcessStartInfo
        Dim legNumbr As Integer
        Dim legVal As Integer
        Dim RequiredWPT As Integer
        Dim WorkingWidth As Integer
        Dim WorkingHeight As Integer
        Dim TotalPages As Integer
        Dim StartFrom As Integer
        Dim EndSubset As Integer


        Dim sr As New StringReader(WptCoords)
        'Read in waypoints and save to array
        While True
            WptLine = sr.ReadLine
            ' Reading stops at the first blank line or at the end of the text, because ReadLine's
            ' Nothing compares equal to an empty string in VB.
            If WptLine = "" Then Exit While
            c = c + 1
            ' Each ')' (bounded areas) or ':' (otherwise) found cuts the line down to the trimmed
            ' text after it, so the stored value starts at the coordinates. The loop limit stays
            ' at the original length, and Mid past the end of the shortened string just returns
            ' empty.
            For a = 1 To Len(WptLine)
                If Bounded = True Then
                    If Mid(WptLine, a, 1) = ")" Then
                        WptLine = Trim(Mid(WptLine, a + 1, Len(WptLine) - (a - 1)))
                    End If
                Else
                    If Mid(WptLine, a, 1) = ":" Then
                        WptLine = Trim(Mid(WptLine, a + 1, Len(WptLine) - (a - 1)))
                    End If
                End If

            Next
            ' Grows the array by one slot per line, keeping earlier entries.
            ReDim Preserve _Waypoints(c)
            _Waypoints(c) = WptLine
        End While
        fmtnInformation = prtDoc.DefaultPageSettings.Margins
        topMargin = fmtnInformation.Left
        PageFooter = fmtnInformation.Right
        HorizontalMargin = fmtnInformation.Top
        bottomMargin = fmtnInformation.Bottom

        fmtnPagePhysics = prtDoc.DefaultPageSettings.PaperSize
        WorkingHeight = fmtnPagePhysics.Width - topMargin - PageFooter
        WorkingWidth = fmtnPagePhysics.Height - HorizontalMargin - bottomMargin

        ' A4 portrait in PDF points, with y growing upwards, so y=Height-80 is near the top of the
        ' page and y=40 near the bottom.
        Width = 595
        Height = 842
        ' CInt(59.5) rounds to even, giving 60. The right-hand columns start at Width/2 = 297.5
        ' with boundaries every 60 points, and their text is centred at drLength times 5.5, 6.5,
        ' 7.5 and 8.5 (330, 390, 450, 510).
        drLength = CInt(Width / 2 / 5)

        ' a is the current page number from here on; legNumbr and legVal are not reset per page,
        ' so trackline leg labels continue across pages.
        a = 1
        legNumbr = 1
        legVal = 0

        ' Thirty rows per page: 65 waypoints give Ceiling(65/30) = 3 pages holding rows 1–30,
        ' 31–60 and 61–65. With no waypoints the Do loop still draws one page with no rows.
        TotalPages = Math.Ceiling(c / 30)
        StartFrom = 1

        EndSubset = c

        If EndSubset > 30 Then EndSubset = 30
        With pdfWriter
            .CommentFile = False
            .pdfTitle = "Search Area Waypoints"
            .pdfSubject = "Search Area Waypoints"
            .pdfCreator = "SAR Calculator"
            .pdfAuthor = "SAR Calculator"
            .pdfProducer = "IxvaVel Solutions"

            ' Set before drawing to TotalPages, the highest page index the drawing calls below
            ' use.
            .PageCount = TotalPages
            .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4
        End With

        Me.Cursor = Cursors.WaitCursor
        Do

            ' Counts the rows written on the current page.
            RequiredWPT = 0
            ' The first row baseline is at 692, and each row drops 20, so a full page of 30 rows
            ' ends at 92, above the footer rule at y=50.
            yL = Height - 150
            y = 50
            CentreY = Width / 3 + 50

            ' Rules at y=50 and y=792 frame the page; the labels at y=797 and y=40 sit just
            ' outside them.
            pdfWriter.LineHorizontal(a, Width - 50, 50, Width - 100, Drawing.Color.Black, 0)
            pdfWriter.LineHorizontal(a, Width - 50, Height - 50, Width - 100, Drawing.Color.Black, 0)

            pdfWriter.ShowingText(a, 50, Height - 45, "COORDS", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            pdfWriter.ShowingText(a, 50, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            pdfWriter.ShowingText(a, 60, Height - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
            pdfWriter.ShowingText(a, 35, 40, "Page: " & a & " of " & TotalPages, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)


            pdfWriter.ShowingText(a, y, Height - 80, "WAYPOINTS", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            ' Precedence runs lowest to highest: parallel, then sector (AreaShape 3), then
            ' trackline (CoordType 6), then bounded, since later assignments overwrite earlier
            ' ones.
            If AreaShape = 3 Then
                strWriteCurrentName = "Sector Search"
            Else
                strWriteCurrentName = "Parallel Search"
            End If
            If CoordType = 6 Then strWriteCurrentName = "Trackline Search"
            If Bounded = True Then strWriteCurrentName = "Bounded Area"
            pdfWriter.ShowingText(a, y, Height - 110, strWriteCurrentName, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            ' The header row text sits at 697, inside the first cell, which the first row pass
            ' draws.
            pdfWriter.ShowingText(a, y + 15, yL + 5, "WPT", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            pdfWriter.ShowingText(a, y + 90, yL + 5, "Coordinates", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            If Bounded = False Then

                pdfWriter.ShowingText(a, drLength * 5 + 20, yL + 5, "Leg", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                pdfWriter.ShowingText(a, drLength * 6 + 5, yL + 5, "Segment", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                pdfWriter.ShowingText(a, drLength * 7 + 5, yL + 5, "Track (T)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                pdfWriter.ShowingText(a, drLength * 8 + 5, yL + 5, "Dist (NM)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

            End If

            ' j is the global waypoint index, so row numbers continue across pages rather than
            ' restarting at 1.
            For j = StartFrom To EndSubset
                RequiredWPT = RequiredWPT + 1
                ' Each pass draws the top rule and side rules of the cell the previous text went
                ' into (the header cell on the first pass), then lowers yL and writes its own
                ' text. The grid therefore trails the text by one row, and the last cell is closed
                ' after the loop.
                pdfWriter.LineHorizontal(a, Width / 2.5, yL + 20, Width / 2.5 - y, Drawing.Color.Black, 0)
                pdfWriter.LineVertical(a, 50, yL + 20, 20, Drawing.Color.Black, 0)
                pdfWriter.LineVertical(a, Width / 6, yL + 20, 20, Drawing.Color.Black, 0)
                pdfWriter.LineVertical(a, Width / 2.5, yL + 20, 20, Drawing.Color.Black, 0)
                If Bounded = False Then
                    pdfWriter.LineHorizontal(a, (Width / 2) + (drLength * 4), yL + 20, drLength * 4, Drawing.Color.Black, 0)
                    pdfWriter.LineVertical(a, Width / 2, yL + 20, 20, Drawing.Color.Black, 0)
                    pdfWriter.LineVertical(a, (Width / 2) + drLength, yL + 20, 20, Drawing.Color.Black, 0)
                    pdfWriter.LineVertical(a, (Width / 2) + (drLength * 2), yL + 20, 20, Drawing.Color.Black, 0)
                    pdfWriter.LineVertical(a, (Width / 2) + (drLength * 3), yL + 20, 20, Drawing.Color.Black, 0)
                    pdfWriter.LineVertical(a, (Width / 2) + (drLength * 4), yL + 20, 20, Drawing.Color.Black, 0)
                End If
                yL = yL - 20


                If RequiredWPT < 33 Then
                    ' Counts rows since the last trackline leg label.
                    legVal = legVal + 1

                    pdfWriter.ShowingText(a, y + 20, yL + 5, CStr(j), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    strWriteCurrentName = _Waypoints(j)
                    intStrLenght = CInt(g.MeasureString(strWriteCurrentName, drFontOnePara).Width / 2)
                    ' Centres the coordinate text near x=186, inside the column bounded by the
                    ' rules at Width/6 and Width/2.5.
                    pHorizontal = CInt(drLength * 3.1 - intStrLenght)
                    pdfWriter.ShowingText(a, pHorizontal + 5, yL + 5, _Waypoints(j), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)


                    If CoordType = 6 Then

                        ' On page 1 the first trackline leg label goes on row 2 and restarts the
                        ' row counter.
                        If a = 1 And j = 2 Then
                            intStrLenght = CInt(g.MeasureString(CStr(legNumbr), drFontOnePara).Width / 2)
                            pHorizontal = CInt(drLength * 5.5 - intStrLenght)
                            pdfWriter.ShowingText(a, pHorizontal, yL + 5, CStr(legNumbr), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            legVal = 1
                            legNumbr = legNumbr + 1
                        End If

                        ' _Waypoints.Length - 1 equals c, so a new leg label appears once
                        ' c/NoOfLegs rows have passed since the last one. For example, with c=9
                        ' and NoOfLegs=3 the threshold is 4: legVal reaches 2 at row 2 and is
                        ' reset to 1, then reaches 4 at rows 5 and 8, so legs 1, 2 and 3 are
                        ' labelled on rows 2, 5 and 8. Equality can only hold when the division
                        ' gives a whole number.
                        If legVal = ((_Waypoints.Length - 1) / NoOfLegs) + 1 Then
                            intStrLenght = CInt(g.MeasureString(CStr(legNumbr), drFontOnePara).Width / 2)
                            pHorizontal = CInt(drLength * 5.5 - intStrLenght)
                            pdfWriter.ShowingText(a, pHorizontal, yL + 5, CStr(legNumbr), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            legNumbr = legNumbr + 1
                            legVal = 1
                        End If
                    End If

                    If Bounded = False Then
                        'Write Leg Number, every second waypoint
                        If (j Mod 2) = 0 Then
                            ' Even rows close a pair and get leg j/2 (row 2 is leg 1, row 4 is leg
                            ' 2), except for tracklines, which are labelled above. Odd rows after
                            ' the first still get the connecting segment from the previous
                            ' waypoint. Row 1 has no predecessor, so it gets no segment.
                            If CoordType <> 6 Then
                                intStrLenght = CInt(g.MeasureString(CStr(j / 2), drFontOnePara).Width / 2)
                                pHorizontal = CInt(drLength * 5.5 - intStrLenght)
                                pdfWriter.ShowingText(a, pHorizontal, yL + 5, CStr(j / 2), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            End If
                            'Write Segment
                            intStrLenght = CInt(g.MeasureString((j - 1) & "-" & j, drFontOnePara).Width / 2)
                            pHorizontal = CInt(drLength * 6.5 - intStrLenght)
                            pdfWriter.ShowingText(a, pHorizontal, yL + 5, (j - 1) & "-" & j, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            ' Coordinates are read by fixed position: characters 1–8 latitude, 9
                            ' its hemisphere, 12–20 longitude, 21 its hemisphere. S and W make the
                            ' value negative before it is converted to radians for the bearing and
                            ' distance calls.
                            LatDeg = ConvLatDegDec(Mid(_Waypoints(j - 1), 1, 8))
                            If Mid(_Waypoints(j - 1), 9, 1) = "S" Then LatDeg = LatDeg * (-1)
                            LatDeg = DegToRad(LatDeg)

                            LonDeg = ConvLonDegDec(Mid(_Waypoints(j - 1), 12, 9))
                            If Mid(_Waypoints(j - 1), 21, 1) = "W" Then LonDeg = LonDeg * (-1)
                            LonDeg = DegToRad(LonDeg)

                            LatDeg2 = ConvLatDegDec(Mid(_Waypoints(j), 1, 8))
                            If Mid(_Waypoints(j), 9, 1) = "S" Then LatDeg2 = LatDeg2 * (-1)
                            LatDeg2 = DegToRad(LatDeg2)

                            LonDeg2 = ConvLonDegDec(Mid(_Waypoints(j), 12, 9))
                            If Mid(_Waypoints(j), 21, 1) = "W" Then LonDeg2 = LonDeg2 * (-1)
                            LonDeg2 = DegToRad(LonDeg2)

                            ' The "000" format pads the bearing to three digits, so 45 prints as
                            ' 045.
                            strWriteCurrentName = Format(BrgPtToPt(LatDeg, LatDeg2, LonDeg, LonDeg2), "000")
                            intStrLenght = CInt(g.MeasureString(strWriteCurrentName, drFontOnePara).Width / 2)
                            pHorizontal = CInt(drLength * 7.5 - intStrLenght)
                            pdfWriter.ShowingText(a, pHorizontal, yL + 5, strWriteCurrentName, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                            ' The same distance text is printed and then added through Val to the
                            ' running track-mile total in Area.
                            strWriteCurrentName = DistRadtoNM(Distance(LatDeg, LatDeg2, LonDeg, LonDeg2))
                            intStrLenght = CInt(g.MeasureString(strWriteCurrentName, drFontOnePara).Width / 2)
                            pHorizontal = CInt(drLength * 8.5 - intStrLenght)
                            pdfWriter.ShowingText(a, pHorizontal, yL + 5, strWriteCurrentName, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                            Area = Area + Val(strWriteCurrentName)
                        ElseIf j = 1 Then
                        Else
                            'Write Segment
                            intStrLenght = CInt(g.MeasureString((j - 1) & "-" & j, drFontOnePara).Width / 2)
                            ' Same segment, track and distance computation as the even-row branch,
                            ' without a leg label.
                            pHorizontal = CInt(drLength * 6.5 - intStrLenght)
                            pdfWriter.ShowingText(a, pHorizontal, yL + 5, (j - 1) & "-" & j, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            LatDeg = ConvLatDegDec(Mid(_Waypoints(j - 1), 1, 8))
                            If Mid(_Waypoints(j - 1), 9, 1) = "S" Then LatDeg = LatDeg * (-1)
                            LatDeg = DegToRad(LatDeg)

                            LonDeg = ConvLonDegDec(Mid(_Waypoints(j - 1), 12, 9))
                            If Mid(_Waypoints(j - 1), 21, 1) = "W" Then LonDeg = LonDeg * (-1)
                            LonDeg = DegToRad(LonDeg)

                            LatDeg2 = ConvLatDegDec(Mid(_Waypoints(j), 1, 8))
                            If Mid(_Waypoints(j), 9, 1) = "S" Then LatDeg2 = LatDeg2 * (-1)
                            LatDeg2 = DegToRad(LatDeg2)

                            LonDeg2 = ConvLonDegDec(Mid(_Waypoints(j), 12, 9))
                            If Mid(_Waypoints(j), 21, 1) = "W" Then LonDeg2 = LonDeg2 * (-1)
                            LonDeg2 = DegToRad(LonDeg2)

                            strWriteCurrentName = Format(BrgPtToPt(LatDeg, LatDeg2, LonDeg, LonDeg2), "000")
                            intStrLenght = CInt(g.MeasureString(strWriteCurrentName, drFontOnePara).Width / 2)
                            pHorizontal = CInt(drLength * 7.5 - intStrLenght)
                            pdfWriter.ShowingText(a, pHorizontal, yL + 5, strWriteCurrentName, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                            strWriteCurrentName = DistRadtoNM(Distance(LatDeg, LatDeg2, LonDeg, LonDeg2))
                            intStrLenght = CInt(g.MeasureString(strWriteCurrentName, drFontOnePara).Width / 2)
                            pHorizontal = CInt(drLength * 8.5 - intStrLenght)
                            pdfWriter.ShowingText(a, pHorizontal, yL + 5, strWriteCurrentName, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                            Area = Area + Val(strWriteCurrentName)
                        End If
                    End If

                End If

            Next
            ' Draws the sides of the last cell written on this page, then the bottom rule at yL,
            ' closing both tables.
            pdfWriter.LineHorizontal(a, Width / 2.5, yL + 20, Width / 2.5 - y, Drawing.Color.Black, 0)
            pdfWriter.LineVertical(a, 50, yL + 20, 20, Drawing.Color.Black, 0)
            pdfWriter.LineVertical(a, Width / 6, yL + 20, 20, Drawing.Color.Black, 0)
            pdfWriter.LineVertical(a, Width / 2.5, yL + 20, 20, Drawing.Color.Black, 0)

            pdfWriter.LineHorizontal(a, Width / 2.5, yL, Width / 2.5 - y, Drawing.Color.Black, 0)


            If Bounded = False Then
                pdfWriter.LineHorizontal(a, (Width / 2) + (drLength * 4), yL + 20, drLength * 4, Drawing.Color.Black, 0)
                pdfWriter.LineVertical(a, Width / 2, yL + 20, 20, Drawing.Color.Black, 0)
                pdfWriter.LineVertical(a, (Width / 2) + drLength, yL + 20, 20, Drawing.Color.Black, 0)
                pdfWriter.LineVertical(a, (Width / 2) + (drLength * 2), yL + 20, 20, Drawing.Color.Black, 0)
                pdfWriter.LineVertical(a, (Width / 2) + (drLength * 3), yL + 20, 20, Drawing.Color.Black, 0)
                pdfWriter.LineVertical(a, (Width / 2) + (drLength * 4), yL + 20, 20, Drawing.Color.Black, 0)
                pdfWriter.LineHorizontal(a, (Width / 2) + (drLength * 4), yL, drLength * 4, Drawing.Color.Black, 0)
            End If

            ' Advances to the next page; for c=65, page 2 gets rows 31–60 and page 3 gets rows
            ' 61–65, the end being clamped to c.
            a = a + 1
            If TotalPages > 1 Then
                StartFrom = (a - 1) * 30 + 1
            End If
            EndSubset = StartFrom + 29
            If EndSubset > c Then EndSubset = c

        Loop While TotalPages >= a

        ' a is now one past the last page, so a-1 targets the final page and redraws its last cell
        ' and bottom rules at that page's final yL.
        pdfWriter.LineHorizontal(a - 1, Width / 2.5, yL, Width / 2.5 - y, Drawing.Color.Black, 0)
        pdfWriter.LineVertical(a - 1, 50, yL + 20, 20, Drawing.Color.Black, 0)
        pdfWriter.LineVertical(a - 1, Width / 6, yL + 20, 20, Drawing.Color.Black, 0)
        pdfWriter.LineVertical(a - 1, Width / 2.5, yL + 20, 20, Drawing.Color.Black, 0)

        If Bounded = False Then
            pdfWriter.LineHorizontal(a - 1, (Width / 2) + (drLength * 4), yL, drLength * 4, Drawing.Color.Black, 0)
            pdfWriter.LineVertical(a - 1, Width / 2, yL + 20, 20, Drawing.Color.Black, 0)
            pdfWriter.LineVertical(a - 1, (Width / 2) + drLength, yL + 20, 20, Drawing.Color.Black, 0)
            pdfWriter.LineVertical(a - 1, (Width / 2) + (drLength * 2), yL + 20, 20, Drawing.Color.Black, 0)
            pdfWriter.LineVertical(a - 1, (Width / 2) + (drLength * 3), yL + 20, 20, Drawing.Color.Black, 0)
            pdfWriter.LineVertical(a - 1, (Width / 2) + (drLength * 4), yL + 20, 20, Drawing.Color.Black, 0)

        End If

        ' The summary goes on page 1 beside the subtitle; this can happen after the loop because
        ' each drawing call names its page explicitly.
        If Bounded = True Then
            ' Bounded areas show the size already displayed on the form rather than a computed
            ' total.
            Area = lblArea.Text
            intStrLenght = CInt(g.MeasureString(Area, drFontTwoPara).Width / 2)
            pHorizontal = drLength * 6 - intStrLenght
            pdfWriter.ShowingText(1, pHorizontal, Height - 110, "Size : " & Area & " SQNM", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        Else
            ' The summed distances are formatted with thousands separators and no decimals, for
            ' example 1234.6 becomes "1,235".
            Area = Format(Val(Area), "#,###,###")
            ' Only the number's width is measured, not the label text around it, so the offset
            ' from x=360 centres the number alone.
            intStrLenght = CInt(g.MeasureString(Area, drFontTwoPara).Width / 2)
            pHorizontal = drLength * 6 - intStrLenght
            pdfWriter.ShowingText(1, pHorizontal, Height - 110, "Total Search Track Miles: " & Area & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Drawing.Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        End If

        ' The Graphics object and fonts are needed only for measuring and are released before the
        ' file is written.
        g.Dispose()
        drFontOnePara.Dispose()
        drFontTwoPara.Dispose()
        Me.Cursor = Cursors.Default

        'Generate pdf
        If Directory.Exists(MyPath & "\Templates") = False Then Directory.CreateDirectory(MyPath & "\Templates")
        pdfOutputName = MyPath & "\Templates"
        If Directory.Exists(pdfOutputName) = False Then Directory.CreateDirectory(pdfOutputName)
        ' The file name is fixed, so each export overwrites the previous one in the Templates
        ' folder.
        pdfOutputName = pdfOutputName + "\" & "Search Area Waypoints" + ".pdf"
        pdfWriter.WritePDF(pdfOutputName)
        myProcess = New System.Diagnostics.Process()
        myprocessInfo = New System.Diagnostics.ProcessStartInfo()
        ' Starts a process on the saved PDF so it opens for viewing.
        myprocessInfo.FileName = pdfOutputName
        myProcess.StartInfo = myprocessInfo
        myProcess.Start()
        myProcess.Dispose()
        pdfWriter = Nothing

    End Sub

#End Region


End Class
