' Prints the drift calculation worksheet. A single page-print routine reads the form's input
' controls and the position, bearing, radius and drift arrays, then draws either an oceanic drift
' plot (CalcType 1) or a coastal search plan (CalcType 2). An oceanic route (PlotType 2) takes two
' pages, one per route waypoint. Static counters carry the page number and array offsets from one
' call to the next. Every other combination prints a single page, and the counters are reset to
' zero on the last page so the next job starts again at page 1.
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class frmDriftarea
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Position text for each plotted point. Each oceanic page reads six consecutive entries
    ''' starting at offset k (0 on page 1, 6 on page 2). The last character of an entry is tested
    ''' for S or W to decide the sign.
    ''' </summary>
    Dim Latitude() As String
    Dim Longitude() As String
    ''' <summary>
    ''' Bearing and distance text for each point, measured from the page's first point. Each oceanic
    ''' page reads five entries starting at offset l (0, then 5). PlotBrg entries also go through
    ''' CInt, so they must hold numeric text.
    ''' </summary>
    Dim PlotDist() As String
    Dim PlotBrg() As String
    ''' <summary>
    ''' Datum coordinates for route waypoints 1 and 2. They are passed as they stand to BoxCoords,
    ''' DriftedRoute and Distance.
    ''' </summary>
    Dim DatumLat() As Double
    Dim DatumLong() As Double
    ''' <summary>
    ''' Search radius for waypoints 1 and 2, printed with an nm suffix. On oceanic pages the page
    ''' number j is the index, so SearchRadius(j) belongs to the page being drawn.
    ''' </summary>
    Dim SearchRadius() As Integer
    ''' <summary>
    ''' Index 1 is the drift bearing that orients the coastal boxes and rates. Index 2 is printed as
    ''' the bearing between the two datums.
    ''' </summary>
    Dim DriftLine() As Integer
    ''' <summary>
    ''' Drift distance for each waypoint. Dividing it by the drift hours gives the printed rate of
    ''' drift.
    ''' </summary>
    Dim DriftDist() As Single
    ''' <summary>
    ''' Date-time text for route waypoints 1 and 2, parsed with CDate. The gap between them, in
    ''' hours, is how much less time waypoint 2 spends drifting.
    ''' </summary>
    Public DRteDTG() As String

    ''' <summary>
    ''' Controls read directly while printing. txtHrs is parsed with Val, so blank text counts as 0.
    ''' chkWC decides whether the third point's position is printed. The cmbLat/cmbLong text is
    ''' appended after txtLat/txtLong.
    ''' </summary>
    Friend WithEvents cmbLong As System.Windows.Forms.ComboBox
    Friend WithEvents chkWC As System.Windows.Forms.CheckBox
    Friend WithEvents lblTarget As System.Windows.Forms.Label
    Friend WithEvents txtLKPDTG As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbLat As System.Windows.Forms.ComboBox
    Friend WithEvents txtLong As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtLat As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' All margins and the paper size come from this document's DefaultPageSettings, not from the
    ''' page settings carried in the event arguments.
    ''' </summary>
    Friend WithEvents PrtDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents txtHrs As System.Windows.Forms.TextBox

#Region "Print"

    ''' <summary>
    ''' Draws one page and sets e.HasMorePages. It relies on the Static counters to know which page
    ''' and which block of array entries it is on, so pages must be requested in order within one
    ''' job.
    ''' </summary>
    Private Sub PrtDoc_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        ' These keep their values between calls. j is the current page number, k is the offset
        ' into Latitude/Longitude, and l is the offset into PlotBrg/PlotDist. All three return to
        ' 0 when the last page is printed.
        Static j As Integer
        Static k As Integer
        Static l As Integer

        Dim Margin As Margins
        Dim LeftMargin As Integer
        Dim TopMargin As Integer
        Dim RightMargin As Integer
        Dim BottomMargin As Integer
        Dim PrintHeight As Integer
        Dim PrintWidth As Integer
        Dim MyFontHead, MyFontHead2, MyFontsub, MyFontSub2, mysmallfont, mysmallfont2, myfontbig As Font
        Dim Mandb2 As String
        Dim TxtWidth As Integer
        Dim TxtHeight As Integer
        Dim TempPrint As String = ""
        Dim k2 As Integer
        Dim FontHeight As Integer
        Dim Dateline As Single
        Dim Ypos, xpos, xpos2, TLong As Single
        Dim D1, D2 As DateTime
        Dim DTime As Date
        Dim DifH, HDrift, Dist2 As Single
        Dim M, N, O, P As Integer
        Dim Rx As String
        Dim Ry As String
        Dim AreaSize As Integer
        Dim l1 As Integer
        Dim m1 As Integer

        Margin = PrtDoc.DefaultPageSettings.Margins
        LeftMargin = Margin.Left
        RightMargin = Margin.Right
        TopMargin = Margin.Top
        BottomMargin = Margin.Bottom

        ' The printable area is the paper size less the margins. Example: 827 wide with margins of
        ' 100 each side gives a PrintWidth of 627.
        Dim objPaperSize As PaperSize = PrtDoc.DefaultPageSettings.PaperSize
        PrintWidth = objPaperSize.Width - LeftMargin - RightMargin
        PrintHeight = objPaperSize.Height - TopMargin - BottomMargin

        Dim Dim1(2) As Double
        Dim Dim2(2) As Double

        '-- Initialise print paper and font

        MyFontHead = New Font("Arial", 12, FontStyle.Underline)
        ' New fonts are created on every page and disposed at the end of this routine, so none
        ' outlive a single call.
        MyFontHead2 = New Font("Arial", 12, FontStyle.Regular)

        MyFontsub = New Font("Arial", 11, FontStyle.Underline)
        MyFontSub2 = New Font("Arial", 11, FontStyle.Regular)
        mysmallfont = New Font("Arial", 9, FontStyle.Regular)
        mysmallfont2 = New Font("Arial", 9, FontStyle.Bold)
        myfontbig = New Font("Arial", 14, FontStyle.Regular)
        '-- End initialise

        j = j + 1

        '-- Generate Header, footer & Footer text

        'Draw Header Line
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        ' The header rule sits 15 units below the top margin. The small header texts are lifted by
        ' their own measured height so they rest on this line.
        e.Graphics.DrawLine(Pens.Black, LeftMargin, TopMargin + 15, PrintWidth + RightMargin, TopMargin + 15)

        'Draw Footer Line
        e.Graphics.DrawLine(Pens.Black, LeftMargin, BottomMargin + PrintHeight, PrintWidth + RightMargin, BottomMargin + PrintHeight)

        'Draw SARCALC on RHS of header
        TxtWidth = CInt(e.Graphics.MeasureString("SAR Calculator", mysmallfont).Width)
        TxtHeight = CInt(e.Graphics.MeasureString("SAR Calculator", mysmallfont).Height)
        ' Right-aligned by subtracting the measured text width from the line's right end.
        e.Graphics.DrawString("SAR Calculator", mysmallfont, Brushes.Black, PrintWidth + RightMargin - TxtWidth, TopMargin + 15 - TxtHeight)

        ' When STA is True the academy name takes the left header and the worksheet label moves to
        ' the footer. Otherwise the worksheet label stays in the header.
        If STA = True Then
            e.Graphics.DrawString("Coastal Rescue Academy", mysmallfont2, Brushes.Black, LeftMargin, TopMargin + 15 - TxtHeight)
            e.Graphics.DrawString("Worksheet 1", mysmallfont, Brushes.Black, LeftMargin, BottomMargin + PrintHeight + 5)
        Else
            e.Graphics.DrawString("Worksheet 1", mysmallfont2, Brushes.Black, LeftMargin, TopMargin + 15 - TxtHeight)
        End If
        ' The creation date is always today's date, not any of the calculated times.
        e.Graphics.DrawString("Created: " & CStr(DateTime.Today), mysmallfont, Brushes.Black, LeftMargin, BottomMargin + PrintHeight + 5)
        '-- End

        Select Case CalcType

            ' The oceanic plot uses PlotType as the page count: 1 page for a datum, 2 for a route.
            ' Hence "Page j of PlotType".
            Case 1 'Print Driftarea

                '-- Footer - Page Number
                TxtWidth = CInt(e.Graphics.MeasureString("Page " & j & " of " & PlotType, mysmallfont).Width)
                TxtHeight = CInt(e.Graphics.MeasureString("Page " & j & " of " & PlotType, mysmallfont).Height)
                e.Graphics.DrawString("Page " & j & " of " & PlotType, mysmallfont, Brushes.Black, PrintWidth + RightMargin - TxtWidth, BottomMargin + PrintHeight + 5)

                'Print Headings

                '-- Title
                TxtWidth = CInt(e.Graphics.MeasureString("OCEANIC DRIFT PLOT {Drifted Datum}", myfontbig).Width / 2)
                TxtHeight = CInt(e.Graphics.MeasureString("OCEANIC DRIFT PLOT {Drifted Datum}", myfontbig).Height)
                Ypos = CInt(TopMargin + 20)
                xpos = CSng(PrintWidth / 2 + LeftMargin)
                If PlotType = 1 Then
                    e.Graphics.DrawString("OCEANIC DRIFT PLOT {Drifted Datum}", myfontbig, Brushes.Black, xpos - TxtWidth, Ypos + TxtHeight)
                Else
                    e.Graphics.DrawString("OCEANIC DRIFT PLOT {Drifted Route}", myfontbig, Brushes.Black, xpos - TxtWidth, Ypos + TxtHeight)
                End If

                ' Moves down two title heights plus 20. The label rows that follow use fixed
                ' offsets of 30 from this Ypos.
                Ypos = Ypos + (TxtHeight * 2) + 20
                xpos = CInt(LeftMargin)

                e.Graphics.DrawString("Drifted Target Type: ", MyFontHead2, Brushes.Black, xpos, Ypos)

                e.Graphics.DrawString("Data Valid for: ", MyFontHead2, Brushes.Black, xpos, Ypos + 30)

                If PlotType = 1 Then
                    e.Graphics.DrawString("1. Target (LKP): ", MyFontSub2, Brushes.Black, xpos, Ypos + 80)
                Else
                    e.Graphics.DrawString("1. Route WPT " & j & ":", MyFontSub2, Brushes.Black, xpos, Ypos + 80)
                End If
                e.Graphics.DrawString("2. Sea Current Position: ", MyFontSub2, Brushes.Black, xpos, Ypos + 110)
                e.Graphics.DrawString("3. Wind Current Position: ", MyFontSub2, Brushes.Black, xpos, Ypos + 140)
                e.Graphics.DrawString("4. Leeway Drift Left Position: ", MyFontSub2, Brushes.Black, xpos, Ypos + 170)
                e.Graphics.DrawString("5. Leeway Drift Right Position: ", MyFontSub2, Brushes.Black, xpos, Ypos + 200)
                e.Graphics.DrawString("6. Search Area Datum Position: ", MyFontSub2, Brushes.Black, xpos, Ypos + 230)
                e.Graphics.DrawString("7. Search Radius: ", MyFontSub2, Brushes.Black, xpos, Ypos + 260)
                e.Graphics.DrawString("8. Search Area: ", MyFontSub2, Brushes.Black, xpos, Ypos + 290)

                If PlotType = 1 Then
                    e.Graphics.DrawString("Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)", mysmallfont, Brushes.Black, xpos, Ypos + 330)
                Else
                    e.Graphics.DrawString("Note: All Bearings & Distances (BD) are referenced from the Route WPT " & j & " coordinates (1)", mysmallfont, Brushes.Black, xpos, Ypos + 330)
                End If

                TxtWidth = CInt(e.Graphics.MeasureString("Data Valid for: ", MyFontHead2).Width)
                xpos = (LeftMargin + TxtWidth) + 20
                xpos = PrintWidth / 2.5
                e.Graphics.DrawString(lblTarget.Text, MyFontHead2, Brushes.Black, xpos, Ypos)

                If PlotType = 1 Then
                    ' A non-empty LKP time is advanced by the drift hours converted to minutes.
                    ' Example: txtHrs "6.5" gives 390 minutes. An empty time falls back to a
                    ' text-only line.
                    If txtLKPDTG.Text > "" Then
                        DTime = CDate(txtLKPDTG.Text)
                        DTime = DateAdd(DateInterval.Minute, Val(txtHrs.Text) * 60, DTime)
                        e.Graphics.DrawString(Format(DTime, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)", MyFontHead2, Brushes.Black, xpos, Ypos + 30)
                    Else
                        e.Graphics.DrawString(txtHrs.Text & "hr Drift Position - (LKP DTG not available)", MyFontHead2, Brushes.Black, xpos, Ypos + 30)
                    End If
                End If

                'Find drift hours difference
                DifH = CSng(Val(txtHrs.Text))
                ' For a route, the valid time is the page's waypoint time plus its own drift
                ' hours. Example: 12 hours of drift, with waypoint 2 reached 4.5 hours after
                ' waypoint 1 (DateDiff of 270 minutes / 60). Page 2 then drifts 7.5 hours from
                ' DRteDTG(2), which ends at the same moment as page 1's DRteDTG(1) + 12 hours.
                If PlotType = 2 Then
                    'Find Datum Diff
                    D1 = CDate(DRteDTG(1))
                    D2 = CDate(DRteDTG(2))
                    Dateline = CSng(DateDiff(DateInterval.Minute, D1, D2) / 60)
                    DTime = CDate(DRteDTG(j))
                    DifH = CSng(Val(txtHrs.Text))
                    If j = 2 Then
                        DifH = DifH - Dateline
                    End If
                    DTime = DateAdd(DateInterval.Minute, DifH * 60, DTime)
                    e.Graphics.DrawString(Format(DTime, "dd MMM yyyy HHmm") & "UTC (" & Format(DifH, "###.#") & " hours of Drift)", MyFontHead2, Brushes.Black, xpos, Ypos + 30)
                End If

                'Print Info
                TxtWidth = CInt(e.Graphics.MeasureString("6. Search Area Datum Position: ", MyFontSub2).Width)
                ' The value column starts at 40 percent of the print width from the left margin.
                xpos = CSng(LeftMargin + PrintWidth / 2.5)

                'Drifted LKP float wpt
                e.Graphics.DrawString(Latitude(k) & " " & Longitude(k), MyFontSub2, Brushes.Black, xpos, Ypos + 80)
                e.Graphics.DrawString(Latitude(k + 1) & " " & Longitude(k + 1) & "  (BD:" & PlotBrg(l) & "/" & PlotDist(l) & ")", MyFontSub2, Brushes.Black, xpos, Ypos + 110)
                ' With the checkbox clear, "Not Applied" is printed instead. Entry k+2 and bearing
                ' l+1 are still skipped over, so the later indices do not shift.
                If chkWC.Checked = True Then
                    e.Graphics.DrawString(Latitude(k + 2) & " " & Longitude(k + 2) & "  (BD:" & PlotBrg(l + 1) & "/" & PlotDist(l + 1) & ")", MyFontSub2, Brushes.Black, xpos, Ypos + 140)
                Else
                    e.Graphics.DrawString("Not Applied", MyFontSub2, Brushes.Black, xpos, Ypos + 140)
                End If
                e.Graphics.DrawString(Latitude(k + 3) & " " & Longitude(k + 3) & "  (BD:" & PlotBrg(l + 2) & "/" & PlotDist(l + 2) & ")", MyFontSub2, Brushes.Black, xpos, Ypos + 170)
                e.Graphics.DrawString(Latitude(k + 4) & " " & Longitude(k + 4) & "  (BD:" & PlotBrg(l + 3) & "/" & PlotDist(l + 3) & ")", MyFontSub2, Brushes.Black, xpos, Ypos + 200)
                e.Graphics.DrawString(Latitude(k + 5) & " " & Longitude(k + 5) & "  (BD:" & PlotBrg(l + 4) & "/" & PlotDist(l + 4) & ")", MyFontSub2, Brushes.Black, xpos, Ypos + 230)

                '-- Print Datum Radius String
                e.Graphics.DrawString(CStr(SearchRadius(j)), MyFontSub2, Brushes.Black, xpos, Ypos + 260)


                'Print Area Size
                AreaSize = CInt(SearchRadius(j) ^ 2 * PI)
                e.Graphics.DrawString(CStr(AreaSize) & " sqnm", MyFontSub2, Brushes.Black, xpos, Ypos + 290)

                'External Plot - Creating 4 line  plot -

                'Draw Subheading
                e.Graphics.DrawLine(Pens.Black, CSng(LeftMargin), Ypos + 370, PrintWidth + RightMargin, Ypos + 370)

                If PlotType = 1 Then
                    e.Graphics.DrawString("DATUM BOUNDED AREA", MyFontSub2, Brushes.Black, LeftMargin, Ypos + 390)
                Else
                    e.Graphics.DrawString("DATUM " & j & " BOUNDED AREA", MyFontSub2, Brushes.Black, LeftMargin, Ypos + 390)
                End If
                ' The box is oriented along the bearing to the search area datum, which is the
                ' fifth bearing on the page.
                e.Graphics.DrawString("Orientation: " & PlotBrg(l + 4) & " degrees", MyFontSub2, Brushes.Black, LeftMargin, Ypos + 410)
                ' The bounded square has side 2r, so a radius of 10 gives "400". This is larger
                ' than the circle area printed above.
                e.Graphics.DrawString("Area (sqnm): " & Format(SearchRadius(j) * 2 * (SearchRadius(j) * 2), "#,###"), MyFontSub2, Brushes.Black, LeftMargin, Ypos + 430)
                e.Graphics.DrawString("Coordinates;", MyFontSub2, Brushes.Black, LeftMargin, Ypos + 450)


                ' Corners 1 to 4 are collected into one string separated by CRLF and drawn in a
                ' single DrawString call, so they appear as four lines. TempPrint starts empty on
                ' every call.
                For k2 = 1 To 4
                    TempPrint = TempPrint & BoxCoords(DatumLat(j), DatumLong(j), SearchRadius(j), CInt(PlotBrg(l + 4)), k2) & vbCrLf
                Next k2
                e.Graphics.DrawString(TempPrint, MyFontSub2, Brushes.Black, LeftMargin, Ypos + 470)

                'SAPOS
                If j = 2 Then

                    xpos = CSng(LeftMargin + PrintWidth / 2)
                    'Draw Subheading
                    e.Graphics.DrawString("COMBINED DATUM BOUNDED AREA", MyFontSub2, Brushes.Black, xpos, Ypos + 390)

                    'Datum to Datum BD
                    For M = 5 To 11 Step 6
                        ' Each datum's text is converted to decimal degrees and then to radians.
                        ' The sign comes from the last character: S negates the latitude and W
                        ' negates the longitude. FontHeight is reused here to hold the string
                        ' length.
                        Dim1(O) = DegToRad(ConvLatDegDec(Latitude(M)))
                        FontHeight = Len(Latitude(M))
                        If Mid(Latitude(M), FontHeight, 1) = "S" Then
                            Dim1(O) = Dim1(O) * -1
                        End If

                        Dim2(O) = DegToRad(ConvLonDegDec(Longitude(M)))
                        FontHeight = Len(Longitude(M))
                        If Mid(Longitude(M), FontHeight, 1) = "W" Then
                            Dim2(O) = Dim2(O) * -1
                        End If
                        ' O starts at 0 on each call, so datum 1 fills slot 0 and datum 2 fills
                        ' slot 1.
                        O = O + 1
                    Next M

                    '-- Both running lines come out smart & goes past the point of intersect.
                    Mandb2 = DriftedRoute(Dim1(0), Dim2(0), Dim1(1), Dim2(1), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)
                    ' Distance takes the arguments in a different order from DriftedRoute: lat1,
                    ' lat2, lon1, lon2. The radian result is converted to nautical miles.
                    Dist2 = DistRadtoNM(Distance(Dim1(0), Dim1(1), Dim2(0), Dim2(1)))

                    e.Graphics.DrawString("BD between Datums: " & CStr(DriftLine(2)) & " (T) " & CStr(Dist2) & "nm", MyFontSub2, Brushes.Black, xpos, Ypos + 410)
                    AreaSize = CInt((SearchRadius(1) + SearchRadius(2)) * (Dist2 + SearchRadius(1) + SearchRadius(2)))
                    e.Graphics.DrawString(Mandb2, MyFontSub2, Brushes.Black, xpos, Ypos + 430)
                End If

                'Start new page or exit print job
                If j = PlotType Then
                    e.HasMorePages = False
                    j = 0
                    k = 0
                    l = 0
                Else
                    e.HasMorePages = True
                    k = 6
                    l = 5
                End If


            ' The coastal plan always ends after a single page. A route's second waypoint goes in
            ' a third column rather than on a second page.
            Case 2 'Print DriftWithout DR Course

                'Print Heading
                Ypos = CInt(TopMargin + 20)
                xpos = CInt(PrintWidth / 2 + LeftMargin)
                xpos = LeftMargin
                TxtWidth = CInt(e.Graphics.MeasureString("COASTAL SEARCH PLAN", myfontbig).Width / 2)
                TxtHeight = CInt(e.Graphics.MeasureString("COASTAL SEARCH PLAN", myfontbig).Height)
                ' The title is left-aligned. Its vertical offset uses the height measured for
                ' "COASTAL SEARCH PLAN", not the height of the text actually drawn.
                If PlotType = 1 Then
                    e.Graphics.DrawString("COASTAL DRIFT PLOT {Drifted Datum}", myfontbig, Brushes.Black, xpos, Ypos + TxtHeight)
                Else
                    e.Graphics.DrawString("COASTAL DRIFT PLOT {Drifted Route}", myfontbig, Brushes.Black, xpos, Ypos + TxtHeight)
                End If


                Ypos = Ypos + (TxtHeight * 2) + 20

                'Print Heading Information to LH coloum
                xpos = CInt(LeftMargin)
                ' TLong is the x position of the value column, and xpos2 (1.5 times TLong) is the
                ' x position of the waypoint 2 column.
                TLong = CSng(PrintWidth / 2 + LeftMargin / 2)
                e.Graphics.DrawString("Drifted Target Type: ", MyFontHead2, Brushes.Black, xpos, Ypos)
                e.Graphics.DrawString(lblTarget.Text, MyFontHead2, Brushes.Black, TLong, Ypos)

                e.Graphics.DrawString("Target LKP: ", MyFontHead2, Brushes.Black, xpos, Ypos + 30)
                e.Graphics.DrawString(txtLat.Text & cmbLat.Text & "  " & txtLong.Text & cmbLong.Text, MyFontHead2, Brushes.Black, TLong, Ypos + 30)

                e.Graphics.DrawString("LKP DTG: ", MyFontHead2, Brushes.Black, xpos, Ypos + 60)
                ' Val reads only the leading digits, so the LKP time line is printed only when the
                ' text starts with a number above 0.
                If Val(txtLKPDTG.Text) > 0 Then
                    DTime = CDate(txtLKPDTG.Text)
                    e.Graphics.DrawString(txtLKPDTG.Text & " UTC", MyFontHead2, Brushes.Black, TLong, Ypos + 60)
                End If

                e.Graphics.DrawString("Data Valid for: ", MyFontHead2, Brushes.Black, xpos, Ypos + 90)
                If PlotType = 1 Then
                    If txtLKPDTG.Text > "" Then
                        DTime = CDate(txtLKPDTG.Text)
                        DTime = DateAdd(DateInterval.Minute, Val(txtHrs.Text) * 60, DTime)
                        e.Graphics.DrawString(Format(DTime, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)", MyFontHead2, Brushes.Black, TLong, Ypos + 90)
                    Else
                        e.Graphics.DrawString(txtHrs.Text & "hr Drift Position - (LKP DTG not available)", MyFontHead2, Brushes.Black, TLong, Ypos + 90)
                    End If
                End If

                'Find drift hours difference
                DifH = CSng(Val(txtHrs.Text))
                ' Valid time for a route is waypoint 1's time plus the full drift hours. HDrift,
                ' the drift hours left for waypoint 2, is worked out here. If either DRteDTG entry
                ' fails to convert, the exception is swallowed: the line is left blank and HDrift
                ' stays 0.
                If PlotType = 2 Then
                    Try
                        'Find Datum Diff
                        D1 = CDate(DRteDTG(1))
                        D2 = CDate(DRteDTG(2))
                        Dateline = CSng(DateDiff(DateInterval.Minute, D1, D2) / 60)
                        DTime = CDate(DRteDTG(1))
                        DifH = CSng(Val(txtHrs.Text))
                        HDrift = DifH - Dateline
                        DTime = DateAdd(DateInterval.Minute, DifH * 60, DTime)
                        e.Graphics.DrawString(Format(DTime, "dd MMM yyyy HHmm") & " UTC (" & Format(DifH, "###.#") & " hours of Drift)", MyFontHead2, Brushes.Black, TLong, Ypos + 90)
                    Catch err As Exception

                    End Try
                End If

                'draw 2nd col heading
                xpos2 = CSng(TLong * 1.5)
                e.Graphics.DrawString(UCase("Search Area Calculations"), MyFontHead, Brushes.Black, xpos, Ypos + 150)

                'Datum 2 heading
                If PlotType = 2 Then
                    e.Graphics.DrawString("{Route Waypoint 1}", MyFontSub2, Brushes.Black, TLong + 10, Ypos + 150)
                    e.Graphics.DrawString("(Route Waypoint 2)", MyFontSub2, Brushes.Black, xpos2 + 10, Ypos + 150)
                End If

                'draw WPT 2 Print heading 2 - Search are datum
                e.Graphics.DrawString("Search Area Datum: ", MyFontSub2, Brushes.Black, xpos, Ypos + 180)
                ' In this layout waypoint 1's datum is entry 2 and waypoint 2's datum is entry 5.
                e.Graphics.DrawString(Latitude(2) & "  " & Longitude(2), MyFontSub2, Brushes.Black, TLong, Ypos + 180)
                If PlotType = 2 Then
                    e.Graphics.DrawString(Latitude(5) & "  " & Longitude(5), MyFontSub2, Brushes.Black, xpos2, Ypos + 180)
                End If

                'Print Heading 3 - Search Radius
                e.Graphics.DrawString("Search Area Radius: ", MyFontSub2, Brushes.Black, xpos, Ypos + 210)
                e.Graphics.DrawString(CStr(SearchRadius(1)) & "nm", MyFontSub2, Brushes.Black, TLong, Ypos + 210)
                If PlotType = 2 Then
                    e.Graphics.DrawString(CStr(SearchRadius(2)) & "nm", MyFontSub2, Brushes.Black, xpos2, Ypos + 210)
                End If

                'Print Heading 4 - Search Area Size
                e.Graphics.DrawString("Search Area Size (SQNM): ", MyFontSub2, Brushes.Black, xpos, Ypos + 240)
                ' Circle area r²π formatted with thousands separators and no decimals. Example: a
                ' radius of 10 gives "314".
                e.Graphics.DrawString(Format(SearchRadius(1) ^ 2 * Math.PI, "#,###") & "sqnm", MyFontSub2, Brushes.Black, TLong, Ypos + 240)
                If PlotType = 2 Then
                    e.Graphics.DrawString(Format(SearchRadius(2) ^ 2 * Math.PI, "#,###") & "sqnm", MyFontSub2, Brushes.Black, xpos2, Ypos + 240)
                End If

                'Print Heading 5 - Target Drift
                e.Graphics.DrawString("Target Drift: ", MyFontSub2, Brushes.Black, xpos, Ypos + 270)
                ' Both columns show the DriftLine(1) bearing. Only the distance differs per
                ' waypoint.
                e.Graphics.DrawString(CStr(DriftLine(1)) & " deg  -  " & CStr(DriftDist(1)) & "nm", MyFontSub2, Brushes.Black, TLong, Ypos + 270)
                If PlotType = 2 Then
                    e.Graphics.DrawString(CStr(DriftLine(1)) & " deg  -  " & CStr(DriftDist(2)) & "nm", MyFontSub2, Brushes.Black, xpos2, Ypos + 270)
                End If

                'Print Heading 6 - Rate of Drift
                e.Graphics.DrawString("Rate of Drift: ", MyFontSub2, Brushes.Black, xpos, Ypos + 300)
                Rx = Format(DriftLine(1), "000")
                ' Rate equals distance divided by the drift hours from txtHrs. Example: 15 nm over
                ' 6 h gives "2.5".
                Ry = Format(DriftDist(1) / CSng(Val(txtHrs.Text)), "#0.##")
                e.Graphics.DrawString(Rx & " deg @ " & Ry & "kts", MyFontSub2, Brushes.Black, TLong, Ypos + 300)
                If PlotType = 2 Then
                    ' Waypoint 2's rate uses HDrift, its own shorter drift time. Example: 9 nm
                    ' over 7.5 h gives "1.2".
                    Ry = Format(DriftDist(2) / HDrift, "#0.##")
                    e.Graphics.DrawString(Rx & " deg  @  " & Ry & "kts", MyFontSub2, Brushes.Black, xpos2, Ypos + 300)
                End If

                '-- Datum Co-ords
                e.Graphics.DrawString("Bounded Area Coordinates; ", MyFontSub2, Brushes.Black, xpos, Ypos + 350)
                ' BoxCoords corners 1 to 4 are drawn one per row, 20 units apart, with the box
                ' oriented by the drift bearing.
                For M = 0 To 3
                    e.Graphics.DrawString(CStr(BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), M + 1)), MyFontSub2, Brushes.Black, TLong, Ypos + 350 + (M * 20))
                Next M

                If PlotType = 2 Then
                    For N = 0 To 3
                        e.Graphics.DrawString(CStr(BoxCoords(DatumLat(2), DatumLong(2), SearchRadius(2), DriftLine(1), N + 1)), MyFontSub2, Brushes.Black, xpos2, Ypos + 350 + (N * 20))
                    Next N

                    e.Graphics.DrawString("Combined Datum Area: ", MyFontSub2, Brushes.Black, xpos, Ypos + 460)
                    'Datum to Datum BD
                    'Reuse vars ie clc DatumLat(1) etc
                    Mandb2 = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)
                    Dist2 = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))

                    Rx = Format(DriftLine(2), "000")
                    e.Graphics.DrawString("Bearing & Distance between Datums: " & Rx & " (T) " & CStr(Dist2) & "nm", MyFontSub2, Brushes.Black, TLong, Ypos + 460)

                    AreaSize = CInt((SearchRadius(1) + SearchRadius(2)) * (Dist2 + SearchRadius(1) + SearchRadius(2)))
                    e.Graphics.DrawString(Mandb2, MyFontSub2, Brushes.Black, TLong, Ypos + 480)

                    'Footer
                    TxtWidth = CInt(e.Graphics.MeasureString("Page " & j & " of 1", mysmallfont).Width)
                    TxtHeight = CInt(e.Graphics.MeasureString("Page " & j & " of 1", mysmallfont).Height)
                    e.Graphics.DrawString("Page " & j & " of 1", mysmallfont, Brushes.Black, PrintWidth + RightMargin - TxtWidth, BottomMargin + PrintHeight + 5)


                End If
                ' Resets the Static counters so the next job starts again at page 1.
                e.HasMorePages = False
                j = 0
                k = 0
                l = 0

        End Select

        ' Releases the fonts created at the start of this call.
        MyFontHead.Dispose()
        MyFontHead2.Dispose()
        MyFontsub.Dispose()
        MyFontSub2.Dispose()
        mysmallfont.Dispose()
        mysmallfont2.Dispose()
        myfontbig.Dispose()

    End Sub

#End Region


End Class
