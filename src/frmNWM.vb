' Prints the drift worksheet one page per PrintPage call, reading values the form already holds:
' input text boxes, the datum, radius, bearing and drift arrays, and helper routines in
' modFunctions that format coordinates and build the bounded-area text. CalcType selects one of
' two layouts, an oceanic one and a coastal one, and PlotType and SearchWindow then set the page
' total, the titles and which columns or notes appear. State carries between calls in q, s and t.
' q is incremented on entry and compared with the page total, while s and t shift the array
' indexes that the next page reads. All three are reset to zero on the final page, so a later
' print job starts again from the first entries.
Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call works out the page total, derives the printable area from the document's default
    ''' page settings, draws the shared header and footer, then draws the CalcType layout and
    ''' decides through e.HasMorePages whether the handler runs again; the fonts created here are
    ''' disposed before it returns.
    ''' </summary>
    Private Sub PrtDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrtDoc.PrintPage
        Dim Margines, MargRight, MargTop, MargBtm, PrintWid, PrintHeit As Integer
        Dim NoPages As Integer 'Number of pages
        Dim XPos, XPos2, XPos3, YPos As Single
        Dim LKPDTG, StartDTG, EndDTG, WPT1DTG, WPT2DTG, LKPDTG2 As Date
        Dim NoOfHrs, NoOfHrs2 As Single
        Dim FntTitle1 As New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Underline)
        Dim FntHdr As New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Regular)
        Dim FntTitle2 As New System.Drawing.Font("Arial", 11, System.Drawing.FontStyle.Underline)
        Dim FntHdr2 As New System.Drawing.Font("Arial", 11, System.Drawing.FontStyle.Regular)
        Dim FontL1 As New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
        Dim FontL1B As New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        Dim FntTitle3 As New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Regular)
        Dim PrintedText, TimeText, ORText, DriftDir, DriftRt, CoordText As String
        Dim textheight, textwidth, AreaSq, cnt As Integer
        Dim ptlat, ptlong As Double

        'Number of pages to print
        Select Case CalcType
            ' Page totals by case: oceanic work with a search window prints twice the pages of a
            ' single-time plot, so PlotType 2 with SearchWindow gives 4 pages, while coastal work
            ' never exceeds 2 pages, and only for PlotType 2 with a search window.
            Case 1
                If SearchWindow Then
                    If PlotType = 1 Then NoPages = 2
                    If PlotType = 2 Then NoPages = 4
                Else
                    If PlotType = 1 Then NoPages = 1
                    If PlotType = 2 Then NoPages = 2
                End If
            Case 2
                If SearchWindow Then
                    If PlotType = 1 Then NoPages = 1
                    If PlotType = 2 Then NoPages = 2
                Else
                    If PlotType = 1 Then NoPages = 1
                    If PlotType = 2 Then NoPages = 1
                End If
        End Select

        'Set Margines & Calculate Paper Print Area-width & Height
        With PrtDoc.DefaultPageSettings.Margins
            ' Margins and paper size are in hundredths of an inch, so every position below is
            ' measured from the page's top-left corner in those units.
            Margines = .Left
            MargRight = .Right
            MargTop = .Top
            MargBtm = .Bottom
        End With
        With PrtDoc.DefaultPageSettings.PaperSize
            ' Worked example: paper 850 by 1100 with 100 on every side gives PrintWid 650 and
            ' PrintHeit 900, so the right edge used below, PrintWid + MargRight, lands at 750.
            PrintWid = .Width - Margines - MargRight
            PrintHeit = .Height - MargTop - MargBtm
        End With

        ' CDate raises an exception when the LKP or start text is not a readable date; the end
        ' text is parsed only when CheckDate3 accepts it, otherwise EndDTG keeps the Date default
        ' value.
        LKPDTG = CDate(txtLKPDTG.Text)
        StartDTG = CDate(txtStartSearch.Text)
        If modFunctions.CheckDate3(txtEndSearch.Text) Then EndDTG = CDate(txtEndSearch.Text)
        ' Hours are taken from whole minutes divided by 60, so an LKP at 10:00 and a start at
        ' 11:30 give 90 minutes and NoOfHrs 1.5.
        NoOfHrs = DateDiff(DateInterval.Minute, LKPDTG, StartDTG) / 60
        If SearchWindow Then
            ' With a search window the validity text shows both start and end times, otherwise
            ' only the start time.
            TimeText = txtStartSearch.Text & "UTC to " & txtEndSearch.Text & "UTC"
        Else
            TimeText = txtStartSearch.Text & "UTC"
        End If
        ' q is raised before anything is drawn, so the first page of a job sees q = 1; the page
        ' text, notes and array choices below all depend on that value.
        q += 1

        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

        'Header & Footer
        e.Graphics.DrawLine(Pens.Black, Margines, MargTop + 15, PrintWid + MargRight, MargTop + 15)
        ' The header rule sits 15 units under the top margin and the footer rule at MargBtm +
        ' PrintHeit; with the 100-unit margins of the example that is y = 1000, just above the
        ' bottom margin.
        e.Graphics.DrawLine(Pens.Black, Margines, MargBtm + PrintHeit, PrintWid + MargRight, MargBtm + PrintHeit)
        ' The header text is measured first so it can be right-aligned against the right margin
        ' and placed so that its bottom touches the header rule.
        textwidth = CInt(e.Graphics.MeasureString("SAR Calculator", FontL1).Width)
        textheight = CInt(e.Graphics.MeasureString("SAR Calculator", FontL1).Height)
        e.Graphics.DrawString("SAR Calculator", FontL1, Brushes.Black, PrintWid + MargRight - textwidth, MargTop + 15 - textheight)
        e.Graphics.DrawString("Worksheet 1", FontL1B, Brushes.Black, Margines, MargTop + 15 - textheight)
        e.Graphics.DrawString("Created: " & Date.Today, FontL1, Brushes.Black, Margines, MargBtm + PrintHeit + 5)

        Select Case CalcType
            Case 1
                ' The page footer is drawn for every oceanic page and right-aligned against the
                ' right margin in the same way as the header text.
                textwidth = CInt(e.Graphics.MeasureString("Page " & q & " of " & NoPages, FontL1).Width)
                textheight = CInt(e.Graphics.MeasureString("Page " & q & " of " & NoPages, FontL1).Height)
                e.Graphics.DrawString("Page " & q & " of " & NoPages, FontL1, Brushes.Black, PrintWid + MargRight - textwidth, MargBtm + PrintHeit + 5)

                'Title
                If PlotType = 1 Then
                    PrintedText = "OCEANIC DRIFT PLOT {Drifted Datum}"
                    If SearchWindow Then PrintedText = "OCEANIC DRIFT AREA {Drifted Datum}"
                Else
                    PrintedText = "OCEANIC DRIFT PLOT {Drifted Route}"
                    If SearchWindow Then PrintedText = "OCEANIC DRIFT AREA {Drifted Route}"
                End If
                ' textwidth holds half the measured width, so subtracting it from the middle of
                ' the printable area centres the title: with a middle of 425 and a title 300 wide,
                ' it starts at 275.
                textwidth = CInt(e.Graphics.MeasureString(PrintedText, FntTitle3).Width / 2)
                textheight = CInt(e.Graphics.MeasureString(PrintedText, FntTitle3).Height)
                YPos = MargTop + 20
                XPos = PrintWid / 2 + Margines
                e.Graphics.DrawString(PrintedText, FntTitle3, Brushes.Black, XPos - textwidth, YPos + textheight)
                ' The label block starts two title heights plus 20 below the title's top, and
                ' every later row is placed at a fixed offset from this YPos.
                YPos = YPos + textheight * 2 + 20
                XPos = Margines

                'Labels
                e.Graphics.DrawString("Drifted Target Type: ", FntHdr, Brushes.Black, XPos, YPos)
                e.Graphics.DrawString("Data Valid for: ", FntHdr, Brushes.Black, XPos, YPos + 30)
                If PlotType = 1 Then
                    e.Graphics.DrawString("1. Target (LKP): ", FntHdr2, Brushes.Black, XPos, YPos + 80)
                Else
                    ' The waypoint number alternates with the page, so pages 1 and 3 label
                    ' waypoint 1 and pages 2 and 4 label waypoint 2.
                    e.Graphics.DrawString("1. Route WPT " & ((q - 1) Mod 2 + 1) & ":", FntHdr2, Brushes.Black, XPos, YPos + 80)
                End If
                e.Graphics.DrawString("2. Sea Current Position: ", FntHdr2, Brushes.Black, XPos, YPos + 110)
                e.Graphics.DrawString("3. Wind Current Position: ", FntHdr2, Brushes.Black, XPos, YPos + 140)
                e.Graphics.DrawString("4. Leeway Drift Left Position: ", FntHdr2, Brushes.Black, XPos, YPos + 170)
                e.Graphics.DrawString("5. Leeway Drift Right Position: ", FntHdr2, Brushes.Black, XPos, YPos + 200)
                e.Graphics.DrawString("6. Search Area Datum Position: ", FntHdr2, Brushes.Black, XPos, YPos + 230)
                e.Graphics.DrawString("7. Search Radius: ", FntHdr2, Brushes.Black, XPos, YPos + 260)
                e.Graphics.DrawString("8. Search Area: ", FntHdr2, Brushes.Black, XPos, YPos + 290)
                ' Only one note prints per page. Which note depends on PlotType, SearchWindow and,
                ' with a search window, on whether this is the start-time page (q = 1) or the
                ' finish-time page (q = 2).
                If PlotType = 1 And Not SearchWindow Then e.Graphics.DrawString("Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)", FontL1, Brushes.Black, XPos, YPos + 330)
                If PlotType = 2 And Not SearchWindow Then e.Graphics.DrawString("Note: All Bearings & Distances (BD) are referenced from the Route WPT " & q & " coordinates (1)", FontL1, Brushes.Black, XPos, YPos + 330)
                If PlotType = 1 And SearchWindow Then
                    If q = 1 Then e.Graphics.DrawString("Note: Datum Plot at Search Start Time:- All Bearings & Distances (BD) are referenced from the LKP coordinates (1)", FontL1, Brushes.Black, XPos, YPos + 330)
                    If q = 2 Then e.Graphics.DrawString("Note: Datum Plot at Search Finish Time:- All Bearings & Distances (BD) are referenced from the LKP coordinates (1)", FontL1, Brushes.Black, XPos, YPos + 330)
                End If

                'Values
                textwidth = CInt(e.Graphics.MeasureString("Data Valid for: ", FntHdr).Width)
                XPos = Margines + textwidth + 20
                ' Values start at 40 percent of the printable width from the left margin, so a
                ' PrintWid of 650 and a margin of 100 place them at x = 360.
                XPos = Margines + PrintWid / 2.5
                e.Graphics.DrawString(lblTarget.Text, FntHdr, Brushes.Black, XPos, YPos)
                e.Graphics.DrawString(TimeText, FntHdr, Brushes.Black, XPos, YPos + 30)
                textwidth = CInt(e.Graphics.MeasureString("6. Search Area Datum Position: ", FntHdr2).Width)
                ' Each oceanic page reads six coordinate slots starting at s and five
                ' bearing/distance pairs starting at t; rows 2 to 6 use s+1..s+5 paired with
                ' t..t+4.
                e.Graphics.DrawString(Latitude(s) & " " & Longitude(s), FntHdr2, Brushes.Black, XPos, YPos + 80)
                e.Graphics.DrawString(Latitude(s + 1) & " " & Longitude(s + 1) & "  (BD:" & PlotBrg(t) & "/" & PlotDist(t) & ")", FntHdr2, Brushes.Black, XPos, YPos + 110)
                If chkWC.Checked Then
                    ' The wind current row prints coordinates only when chkWC is checked;
                    ' otherwise "Not Applied" is printed and that slot is left unprinted.
                    e.Graphics.DrawString(Latitude(s + 2) & " " & Longitude(s + 2) & "  (BD:" & PlotBrg(t + 1) & "/" & PlotDist(t + 1) & ")", FntHdr2, Brushes.Black, XPos, YPos + 140)
                Else
                    e.Graphics.DrawString("Not Applied", FntHdr2, Brushes.Black, XPos, YPos + 140)
                End If
                e.Graphics.DrawString(Latitude(s + 3) & " " & Longitude(s + 3) & "  (BD:" & PlotBrg(t + 2) & "/" & PlotDist(t + 2) & ")", FntHdr2, Brushes.Black, XPos, YPos + 170)
                e.Graphics.DrawString(Latitude(s + 4) & " " & Longitude(s + 4) & "  (BD:" & PlotBrg(t + 3) & "/" & PlotDist(t + 3) & ")", FntHdr2, Brushes.Black, XPos, YPos + 200)
                e.Graphics.DrawString(Latitude(s + 5) & " " & Longitude(s + 5) & "  (BD:" & PlotBrg(t + 4) & "/" & PlotDist(t + 4) & ")", FntHdr2, Brushes.Black, XPos, YPos + 230)
                ' The radius is printed as is and the area as a circle rounded by CInt, so a
                ' radius of 10 gives 314 sqnm.
                e.Graphics.DrawString(CStr(SearchRadius(q)), FntHdr2, Brushes.Black, XPos, YPos + 260)
                e.Graphics.DrawString(CInt(SearchRadius(q) ^ 2 * Math.PI) & " sqnm", FntHdr2, Brushes.Black, XPos, YPos + 290)
                e.Graphics.DrawLine(Pens.Black, Margines, YPos + 370, PrintWid + MargRight, YPos + 370)

                'Bounded Search Area
                If PlotType = 1 And Not SearchWindow Then
                    e.Graphics.DrawString("DATUM BOUNDED AREA", FntHdr2, Brushes.Black, Margines, YPos + 390)
                    ' The bounded area is the square that encloses the circle, side 2r, so a
                    ' radius of 10 gives 400 sqnm.
                    e.Graphics.DrawString("Area (sqnm): " & Format(SearchRadius(q) * 2 * (SearchRadius(q) * 2), "#,###"), FntHdr2, Brushes.Black, Margines, YPos + 410)
                    PrintedText = ""
                    ' BoxCoords is called with positions 1 to 4 and the results are joined into
                    ' one multi-line string, oriented on the bearing used for the search area
                    ' datum row.
                    For cnt = 1 To 4
                        PrintedText = PrintedText & modFunctions.BoxCoords(DatumLat(q), DatumLong(q), SearchRadius(q), CInt(PlotBrg(t + 4)), cnt) & vbCrLf
                    Next
                    e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, Margines, YPos + 430)
                End If
                If q = 2 Then
                    XPos = Margines + PrintWid / 2
                    If PlotType = 1 And SearchWindow Then
                        e.Graphics.DrawString("COMBINED DATUM BOUNDED AREA", FntHdr2, Brushes.Black, Margines, YPos + 390)
                        ' The combined area depends on the value SrchRad_Overlap returns for the
                        ' two datums and radii. A result of 0 builds DriftedRoute text across both
                        ' datums. A result of 1 prints a single box around the second datum. A
                        ' result of 2 builds the route from a point shifted off the first datum.
                        Select Case modFunctions.SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), SearchRadius(1), SearchRadius(2))
                            Case 0
                                PrintedText = modFunctions.DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)
                                e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, Margines, YPos + 410)
                            Case 1
                                PrintedText = ""
                                For cnt = 1 To 4
                                    PrintedText = PrintedText & modFunctions.BoxCoords(DatumLat(2), DatumLong(2), SearchRadius(2), DriftLine(1), cnt) & vbCrLf
                                Next
                                AreaSq = (SearchRadius(2) + SearchRadius(2)) * (SearchRadius(2) + SearchRadius(2))
                                e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, Margines, YPos + 410)
                            Case 2
                                ' The shifted point lies along bearing DriftLine(2), at the radius
                                ' difference from datum 1. The helper's text is sliced into
                                ' latitude from characters 1 to 9, with an S at position 9 making
                                ' it negative, and longitude from position 12, with a W at
                                ' position 21 making it negative. The result is converted back to
                                ' radians to match the DatumLat values.
                                CoordText = modFunctions.BrgDistToCoord(DatumLat(1), DatumLong(1), modFunctions.DegToRad(DriftLine(2)), modFunctions.DistNMtoRad(SearchRadius(2) - SearchRadius(1)))
                                ptlat = modFunctions.ConvLatDegDec(Mid(CoordText, 1, 9))
                                If Mid(CoordText, 9, 1) = "S" Then ptlat *= -1
                                ptlong = modFunctions.ConvLonDegDec(Mid(CoordText, 12, Len(CoordText) - 12))
                                If Mid(CoordText, 21, 1) = "W" Then ptlong *= -1
                                PrintedText = modFunctions.DriftedRoute(modFunctions.DegToRad(ptlat), modFunctions.DegToRad(ptlong), DatumLat(2), DatumLong(2), SearchRadius(2), SearchRadius(2), DriftLine(2), 3)
                                e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, Margines, YPos + 410)
                        End Select
                    ElseIf Not SearchWindow Then
                        e.Graphics.DrawString("COMBINED DATUM BOUNDED AREA", FntHdr2, Brushes.Black, Margines, YPos + 390)
                        ' Without a search window, page 2 combines the two route waypoint datums,
                        ' oriented on DriftLine(1).
                        PrintedText = modFunctions.DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(1), 3)
                        e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, Margines, YPos + 410)
                    End If
                End If
                If q = 4 Then
                    XPos = Margines + PrintWid / 2
                    e.Graphics.DrawString("COMBINED DATUM BOUNDED AREA", FntHdr2, Brushes.Black, Margines, YPos + 390)
                    ' The fourth page combines entries 5 and 6 of the datum arrays, using the
                    ' SearchRad_New radii and the DatBrg bearing instead of per-page values.
                    PrintedText = modFunctions.DriftedRoute(DatumLat(5), DatumLong(5), DatumLat(6), DatumLong(6), SearchRad_New(1), SearchRad_New(2), DatBrg, 3)
                    e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, Margines, YPos + 410)
                End If

                'Next Page
                If q = NoPages Then
                    ' On the last page, q, s and t return to zero so the next print job begins at
                    ' the first slot; HasMorePages = False ends the job.
                    e.HasMorePages = False
                    q = 0
                    s = 0
                    t = 0
                Else
                    e.HasMorePages = True
                    ' Moving s by 6 and t by 5 lets the next page read the next block of six
                    ' coordinates and five bearings: page 1 uses 0..5 and 0..4, page 2 uses 6..11
                    ' and 5..9.
                    s = s + 6
                    t = t + 5
                End If

            Case 2
                ' The coastal layout uses a label column at the left margin and value columns at
                ' XPos2 and, for the second datum, XPos3; it has no fixed footer, and the page
                ' number is drawn only in some branches below.
                YPos = MargTop + 20
                XPos = PrintWid / 2 + Margines
                XPos = Margines

                'Title
                If PlotType = 1 Then
                    PrintedText = "COASTAL DRIFT PLOT {Drifted Datum}"
                    If SearchWindow Then PrintedText = "COASTAL DRIFT AREA {Drifted Datum}"
                Else
                    PrintedText = "COASTAL DRIFT PLOT {Drifted Route}"
                    If SearchWindow Then PrintedText = "COASTAL DRIFT AREA {Drifted Route}"
                End If
                textwidth = CInt(e.Graphics.MeasureString(PrintedText, FntTitle3).Width / 2)
                textheight = CInt(e.Graphics.MeasureString(PrintedText, FntTitle3).Height)
                YPos = MargTop + 20
                XPos = PrintWid / 2 + Margines
                e.Graphics.DrawString(PrintedText, FntTitle3, Brushes.Black, XPos - textwidth, YPos + textheight)
                YPos = YPos + textheight * 2 + 20
                XPos = Margines
                ' With PrintWid 650 and a left margin of 100, XPos2 is 375 and XPos3, set later at
                ' 1.5 times that, is 562.5.
                XPos2 = PrintWid / 2 + Margines / 2

                e.Graphics.DrawString("Drifted Target Type: ", FntHdr, Brushes.Black, XPos, YPos)
                e.Graphics.DrawString(lblTarget.Text, FntHdr, Brushes.Black, XPos2, YPos)
                e.Graphics.DrawString("Target LKP: ", FntHdr, Brushes.Black, XPos, YPos + 30)
                e.Graphics.DrawString(txtLat.Text & cmbLat.Text & "  " & txtLong.Text & cmbLong.Text, FntHdr, Brushes.Black, XPos2, YPos + 30)
                e.Graphics.DrawString("LKP DTG: ", FntHdr, Brushes.Black, XPos, YPos + 60)
                ' Val reads only leading numeric characters, so the LKP time is printed only when
                ' the text begins with a positive number.
                If Val(txtLKPDTG.Text) > 0 Then
                    LKPDTG2 = CDate(txtLKPDTG.Text)
                    e.Graphics.DrawString(txtLKPDTG.Text & " UTC", FntHdr, Brushes.Black, XPos2, YPos + 60)
                End If
                e.Graphics.DrawString("Data Valid for: ", FntHdr, Brushes.Black, XPos, YPos + 90)
                LKPDTG = CDate(txtLKPDTG.Text)
                StartDTG = CDate(txtStartSearch.Text)
                If SearchWindow Then EndDTG = CDate(txtEndSearch.Text)
                NoOfHrs = DateDiff(DateInterval.Minute, LKPDTG, StartDTG) / 60
                e.Graphics.DrawString(TimeText, FntHdr, Brushes.Black, XPos2, YPos + 90)

                ' For a route with a search window, a centred note tells which time the page
                ' covers, and YPos moves down 30 so every later row clears it.
                If PlotType = 2 And SearchWindow Then
                    If q = 1 Then PrintedText = "**Note: Datum Calculation for Search Start Time**"
                    If q = 2 Then PrintedText = "**Note: Datum Calculation for Search Finish Time**"
                    textwidth = CInt(e.Graphics.MeasureString(PrintedText, FntHdr2).Width / 2)
                    textheight = CInt(e.Graphics.MeasureString(PrintedText, FntHdr2).Height)
                    If q = 1 Then e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, PrintWid / 2 + Margines - textwidth, YPos + 135)
                    If q = 2 Then e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, PrintWid / 2 + Margines - textwidth, YPos + 135)
                    YPos += 30
                End If

                'Hours of drift
                If PlotType = 2 Then
                    ' Route drift hours are measured from each waypoint's time, to the search
                    ' start on page 1 and to the search end on later pages.
                    WPT1DTG = CDate(DRteDTG(1))
                    WPT2DTG = CDate(DRteDTG(2))
                    If q = 1 Then
                        NoOfHrs = DateDiff(DateInterval.Minute, WPT1DTG, StartDTG) / 60
                        NoOfHrs2 = DateDiff(DateInterval.Minute, WPT2DTG, StartDTG) / 60
                    Else
                        NoOfHrs = DateDiff(DateInterval.Minute, WPT1DTG, EndDTG) / 60
                        NoOfHrs2 = DateDiff(DateInterval.Minute, WPT2DTG, EndDTG) / 60
                    End If
                End If
                ' A single datum with a search window also measures the hours from the LKP to the
                ' search end.
                If PlotType = 1 And SearchWindow Then NoOfHrs2 = DateDiff(DateInterval.Minute, LKPDTG, EndDTG) / 60

                XPos3 = XPos2 * 1.5
                e.Graphics.DrawString(UCase("Search Area Calculations"), FntTitle2, Brushes.Black, XPos, YPos + 150)
                If PlotType = 2 Then
                    e.Graphics.DrawString("{Route Waypoint 1}", FntHdr2, Brushes.Black, XPos2 + 10, YPos + 150)
                    e.Graphics.DrawString("(Route Waypoint 2)", FntHdr2, Brushes.Black, XPos3 + 10, YPos + 150)
                End If
                If PlotType = 1 And SearchWindow Then
                    e.Graphics.DrawString("{Datum at Search Start}", FntHdr2, Brushes.Black, XPos2, YPos + 150)
                    e.Graphics.DrawString("(Datum at End Search)", FntHdr2, Brushes.Black, XPos3, YPos + 150)
                End If

                'Datum
                e.Graphics.DrawString("Search Area Datum: ", FntHdr2, Brushes.Black, XPos, YPos + 180)
                ' Datum arrays hold radians, so they pass through RadToDeg before being formatted
                ' as latitude and longitude text; the first column reads slot s+1.
                PrintedText = modFunctions.ConvLatDecDeg(modFunctions.RadToDeg(DatumLat(s + 1))) & "  " & modFunctions.ConvLonDecDeg(modFunctions.RadToDeg(DatumLong(s + 1)))
                e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, XPos2, YPos + 180)
                ' The second column, slot s+2, appears only when there is a second datum: a route
                ' waypoint or the datum at the search end.
                If PlotType = 2 Or SearchWindow Then
                    PrintedText = modFunctions.ConvLatDecDeg(modFunctions.RadToDeg(DatumLat(s + 2))) & "  " & modFunctions.ConvLonDecDeg(modFunctions.RadToDeg(DatumLong(s + 2)))
                    e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, XPos3, YPos + 180)
                End If

                'Radius
                e.Graphics.DrawString("Search Area Radius: ", FntHdr2, Brushes.Black, XPos, YPos + 210)
                e.Graphics.DrawString(SearchRadius(s + 1) & "nm", FntHdr2, Brushes.Black, XPos2, YPos + 210)
                If PlotType = 2 Or SearchWindow Then e.Graphics.DrawString(SearchRadius(s + 2) & "nm", FntHdr2, Brushes.Black, XPos3, YPos + 210)

                'Area
                e.Graphics.DrawString("Search Area Size (SQNM): ", FntHdr2, Brushes.Black, XPos, YPos + 240)
                ' The circular area is formatted with thousands separators, so a radius of 25
                ' gives 1,963 sqnm.
                e.Graphics.DrawString(Format(SearchRadius(s + 1) ^ 2 * Math.PI, "#,###") & "sqnm", FntHdr2, Brushes.Black, XPos2, YPos + 240)
                If PlotType = 2 Or SearchWindow Then e.Graphics.DrawString(Format(SearchRadius(s + 2) ^ 2 * Math.PI, "#,###") & "sqnm", FntHdr2, Brushes.Black, XPos3, YPos + 240)

                'Drift
                e.Graphics.DrawString("Target Drift: ", FntHdr2, Brushes.Black, XPos, YPos + 270)
                e.Graphics.DrawString(DriftLine(s + 1) & " deg  -  " & DriftDist(s + 1) & "nm", FntHdr2, Brushes.Black, XPos2, YPos + 270)
                If PlotType = 2 Or SearchWindow Then
                    ' The second drift and rate values print only when that drift rate is above
                    ' zero.
                    If Val(DriftRate(s + 2)) > 0 Then e.Graphics.DrawString(DriftLine(s + 2) & " deg  -  " & DriftDist(s + 2) & "nm", FntHdr2, Brushes.Black, XPos3, YPos + 270)
                End If

                'Rate of Drift
                e.Graphics.DrawString("Rate of Drift: ", FntHdr2, Brushes.Black, XPos, YPos + 300)
                ' Format "000" pads the direction to three digits, so 45 becomes "045"; rates keep
                ' at most two decimals, so 1.456 prints as 1.46.
                DriftDir = Format(DriftLine(s + 1), "000")
                DriftRt = Format(DriftRate(s + 1), "#0.##")
                e.Graphics.DrawString(DriftRt & "kts", FntHdr2, Brushes.Black, XPos2, YPos + 300)
                If PlotType = 2 Or SearchWindow Then
                    DriftRt = Format(DriftRate(s + 2), "#0.##")
                    If Val(DriftRt) > 0 Then e.Graphics.DrawString(DriftRt & "kts", FntHdr2, Brushes.Black, XPos3, YPos + 300)
                End If

                'Bounded Search Area
                If q = NoPages Then e.Graphics.DrawString("Bounded Search Area; ", FntHdr2, Brushes.Black, XPos, YPos + 380)
                If PlotType = 1 And Not SearchWindow Then
                    e.Graphics.DrawString("Area (sqnm): " & Format(SearchRadius(q) * 2 * (SearchRadius(q) * 2), "#,###"), FntHdr2, Brushes.Black, XPos2, YPos + 380)
                    ' For a single datum at a single time, the box is built around the first datum
                    ' with its radius and oriented on DriftLine(1); positions 1 to 4 are drawn 20
                    ' units apart.
                    For cnt = 0 To 3
                        e.Graphics.DrawString(CStr(modFunctions.BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), cnt + 1)), FntHdr2, Brushes.Black, XPos2, YPos + 400 + cnt * 20)
                    Next
                End If
                If PlotType = 1 And SearchWindow Then
                    ' The same three overlap cases as the oceanic layout apply here, but the text
                    ' is drawn in the value column at XPos2.
                    Select Case modFunctions.SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), SearchRadius(1), SearchRadius(2))
                        Case 0
                            PrintedText = modFunctions.DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)
                            ORText = "Orientation: " & DriftLine(1) & " degrees (aligned with target drift)" & vbCrLf & PrintedText
                            e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, XPos2, YPos + 380)
                        Case 1
                            PrintedText = ""
                            For cnt = 1 To 4
                                PrintedText = PrintedText & modFunctions.BoxCoords(DatumLat(2), DatumLong(2), SearchRadius(2), DriftLine(1), cnt) & vbCrLf
                            Next
                            AreaSq = (SearchRadius(2) + SearchRadius(2)) * (SearchRadius(2) + SearchRadius(2))
                            ORText = "Orientation: " & DriftLine(1) & " degrees (aligned with target drift)" & vbCrLf & "Area (sqnm): " & AreaSq & vbCrLf & "Coordinates;" & vbCrLf & PrintedText
                            e.Graphics.DrawString("Area (sqnm): " & AreaSq & vbCrLf & PrintedText, FntHdr2, Brushes.Black, XPos2, YPos + 380)
                        Case 2
                            CoordText = modFunctions.BrgDistToCoord(DatumLat(1), DatumLong(1), modFunctions.DegToRad(DriftLine(2)), modFunctions.DistNMtoRad(SearchRadius(2) - SearchRadius(1)))
                            ptlat = modFunctions.ConvLatDegDec(Mid(CoordText, 1, 9))
                            If Mid(CoordText, 9, 1) = "S" Then ptlat *= -1
                            ptlong = modFunctions.ConvLonDegDec(Mid(CoordText, 12, Len(CoordText) - 12))
                            If Mid(CoordText, 21, 1) = "W" Then ptlong *= -1
                            PrintedText = modFunctions.DriftedRoute(modFunctions.DegToRad(ptlat), modFunctions.DegToRad(ptlong), DatumLat(2), DatumLong(2), SearchRadius(2), SearchRadius(2), DriftLine(2), 3)
                            ORText = "Orientation: " & DriftLine(1) & " degrees (aligned with target drift)" & vbCrLf & PrintedText
                            e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, XPos2, YPos + 380)
                    End Select
                    ' This branch always shows "of 1", which matches the single page set for this
                    ' combination.
                    textwidth = CInt(e.Graphics.MeasureString("Page " & q & " of 1", FontL1).Width)
                    textheight = CInt(e.Graphics.MeasureString("Page " & q & " of 1", FontL1).Height)
                    e.Graphics.DrawString("Page " & q & " of 1", FontL1, Brushes.Black, PrintWid + MargRight - textwidth, MargBtm + PrintHeit + 5)
                End If
                If PlotType = 2 Then
                    If SearchWindow Then
                        If q = 2 Then
                            ' The combined route area prints only on the finish-time page, using
                            ' entries 5 and 6, SearchRad_New and DatBrg.
                            PrintedText = modFunctions.DriftedRoute(DatumLat(5), DatumLong(5), DatumLat(6), DatumLong(6), SearchRad_New(1), SearchRad_New(2), DatBrg, 3)
                            e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, XPos2, YPos + 380)
                        End If
                    Else
                        ' Without a search window the two waypoint datums on this page are
                        ' combined directly, oriented on DriftLine(1).
                        PrintedText = modFunctions.DriftedRoute(DatumLat(s + 1), DatumLong(s + 1), DatumLat(s + 2), DatumLong(s + 2), SearchRadius(s + 1), SearchRadius(s + 2), DriftLine(1), 3)
                        e.Graphics.DrawString(PrintedText, FntHdr2, Brushes.Black, XPos2, YPos + 380)
                    End If
                    textwidth = CInt(e.Graphics.MeasureString("Page " & q & " of " & NoPages, FontL1).Width)
                    textheight = CInt(e.Graphics.MeasureString("Page " & q & " of " & NoPages, FontL1).Height)
                    e.Graphics.DrawString("Page " & q & " of " & NoPages, FontL1, Brushes.Black, PrintWid + MargRight - textwidth, MargBtm + PrintHeit + 5)
                End If

                'Next Page
                If q = NoPages Then
                    e.HasMorePages = False
                    q = 0
                    s = 0
                    t = 0
                Else
                    e.HasMorePages = True
                    ' The coastal layout prints at most two pages, so fixed offsets are enough:
                    ' page 2 reads datum slots 3 and 4.
                    s = 2
                    t = 4
                End If
        End Select

        ' Disposing the fonts frees their GDI handles, which would otherwise build up because new
        ' fonts are created on every page.
        FntTitle1.Dispose()
        FntHdr.Dispose()
        FntTitle2.Dispose()
        FntHdr2.Dispose()
        FontL1.Dispose()
        FontL1B.Dispose()
        FntTitle3.Dispose()

    End Sub
End Class
