' Prints the waypoint table for the current search area through a print preview. The menu handler
' calls a conversion routine that leaves the waypoints as text in PrtCoords. It then cuts each
' line down to its coordinate part, stores the results in the 1-based PrtList array, and works out
' PrintPages at 30 rows per page before it opens the preview. The preview calls prtDoc_PrintPage
' once per page to draw the header, the footer and that page's 30-row slice of the table. For
' track searches each row also shows a true track and a distance, worked out from the coordinate
' strings of consecutive waypoints. The page number and the leg counters are Static locals of the
' page handler, so they carry from page to page and go back to zero only when the last page is
' drawn.
Imports System.IO
Imports System.Drawing.Font
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

#Region " Print Variables "

#End Region

    ''' <summary>
    ''' Builds PrtList and PrintPages and then opens the preview, which drives prtDoc_PrintPage.
    ''' Coordinate type 6 goes to PrtTL and returns before anything here is built. Any exception
    ''' while the list is built or the preview is shown ends in a generic message box and is not
    ''' passed on.
    ''' </summary>
    Private Sub mnuWptPrt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWptPrt.Click
        Dim LnIndex, r As Integer
        Dim readthis As String
        If CoordType = 6 Then
            PrtTL()
            Exit Sub
        End If
        RefreshCoords()
        ' Only track searches need a spacing, so a bounded area can still print with TrkSpace at
        ' 0.
        If (Not Bounded) And TrkSpace = 0 Then        'Trackspacing required
            MsgBox("Please enter the track spacing before proceeding", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If
        Try
            ' Each shape's routine is called with 4 before PrtCoords is read. An AreaShape outside
            ' 1 to 3 calls none of them, and whatever PrtCoords already holds is read.
            If AreaShape = 1 Then WPTStoTXT(4)  'Convert Box coords to TXT file
            If AreaShape = 2 Then WPTStoTXT(4)  'Convert parallelogram coords to TXT file
            If AreaShape = 3 Then SectorWPTStoFile(4)     'Convert Coords to TXT file
            Dim file As New StringReader(PrtCoords)     'Read whole TXT file

            ' The loop ends when ReadLine returns either an empty line or Nothing, because VB
            ' treats Nothing as equal to "". A blank line in the middle of the text therefore ends
            ' the list early.
            Do Until True = False
                readthis = file.ReadLine      'Get first line
                If readthis = "" Then Exit Do
                LnIndex = LnIndex + 1       'Up line index
                ' The scan runs to the line's original length even after readthis has been
                ' shortened. Each ")" (bounded) or ":" (track) that it finds replaces the line
                ' with the trimmed text after it, so "A) text" becomes "text".
                For r = 1 To Len(readthis)  'Cycle thru this line, char by char
                    If Bounded Then         'Extract waypoint
                        If Mid(readthis, r, 1) = ")" Then readthis = Trim(Mid(readthis, r + 1, Len(readthis) - (r - 1)))
                    Else
                        If Mid(readthis, r, 1) = ":" Then readthis = Trim(Mid(readthis, r + 1, Len(readthis) - (r - 1)))
                    End If
                Next
                ' PrtList grows by one slot per line and is filled from index 1, leaving index 0
                ' unused. The page handler relies on this when it takes the line count from
                ' UBound.
                ReDim Preserve PrtList(LnIndex)
                PrtList(LnIndex) = readthis
            Loop
            ' For track searches the final list line is the track-miles total, so it is left out of
            ' the row count; bounded areas have no such line. For example, 61 lines of a track
            ' search give 60 rows, which needs 2 pages.
            PrintPages = Math.Ceiling((LnIndex - If(Bounded, 0, 1)) / 30)   'Calculate the pages needed
            ' Assigning the document and showing the preview makes prtDoc_PrintPage run once per
            ' page. frmMenu's TopMost is cleared so it does not sit over the preview, and Finally
            ' sets it back whether or not an error occurs.
            prtPreview.Document = prtDoc        'Assign the pages to preview
            frmMenu.TopMost = False
            prtPreview.ShowDialog()             'Print
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding", MsgBoxStyle.Critical, "SAR Calculator")
        Finally
            frmMenu.TopMost = True
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page. g_pc counts the pages rendered so far, and LegCnt and WptInLeg carry the
    ''' type 6 leg numbering across pages. All three are Static, so they keep their values between
    ''' calls. Page k shows PrtList rows 30k-29 to 30k.
    ''' </summary>
    Private Sub prtDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtDoc.PrintPage
#Region " Variables "
        Static g_pc As Integer
        Static LegCnt As Integer
        Static WptInLeg As Integer

        'Fonts for main text
        Dim fntHead1 As New Font("Arial", 12, FontStyle.Underline)
        Dim fntHead2 As New Font("Arial", 12, FontStyle.Regular)
        Dim fntHead3 As New Font("Arial", 12, FontStyle.Underline)
        Dim fntNormal1 As New Font("Arial", 11, FontStyle.Regular)
        Dim fntNormal2 As New Font("Arial", 9, FontStyle.Regular)
        Dim fntBold2 As New Font("Arial", 9, FontStyle.Bold)

        'Fonts for waypoints
        Dim wptHead As New Font("Arial", 12, FontStyle.Regular)

        'Fonts for table
        Dim tblHead As Font = New Font("Arial", 10, FontStyle.Regular)

        'Variables
        Dim BldBrush As New SolidBrush(Color.Black)
        ' The form's screen Graphics is used only to measure some strings. Everything is drawn on
        ' e.Graphics.
        Dim g As Graphics = Me.CreateGraphics
        Dim sText As String
        Dim StrTop As Single
        Dim StrLeft As Integer
        Dim WordStart As Integer
        Dim WordEnd As Integer
        Dim i As Integer
        Dim LeftMargin As Single
        Dim TopMargin As Single
        Dim fntRegular As New Font("Arial", 10)
        Dim fntBold As New Font("Arial", 12)
        Dim rdr As New StringReader(PrtCoords)
        Dim CharCount As Integer
        Dim TextHeight As Integer
        Dim LineCount As Integer
        Dim WorkText As String
        Dim selCol As Integer
        Dim WptInc As Integer
        Dim WptCount As Integer
        Dim LgCount As Integer
        Dim LastWpt As Integer
        Dim ActWpts As Integer
        Dim WptsPerLeg As Double
        Dim m As System.Drawing.Printing.Margins
        Dim p As System.Drawing.Printing.PaperSize


        ' Margins and paper size come from the document's default page settings, so every page is
        ' laid out the same way.
        m = prtDoc.DefaultPageSettings.Margins              'Get page margins
        Lmargin = m.Left
        Rmargin = m.Right
        Tmargin = m.Top
        Bmargin = m.Bottom
        m = Nothing

        p = prtDoc.DefaultPageSettings.PaperSize            'Get paper size
        PrintWidth = p.Width - Lmargin - Rmargin
        PrintHeight = p.Height - Tmargin - Bmargin
        p = Nothing

        ' The printable width is split into 8 equal columns. Table text is centred on half-column
        ' positions such as selCol*4.5 or selCol*6.5.
        selCol = PrintWidth / 8                             'Size of a column

        ' UBound(PrtList) equals the number of lines read, because index 0 is unused. A track
        ' search keeps its track-miles total in the last slot, so it has one waypoint fewer and
        ' the total sits at LastWpt + 1. For example, UBound 61 gives 60 waypoints for a track
        ' search and 61 for a bounded area.
        LastWpt = UBound(PrtList) - 1
        If Bounded Then
            LastWpt = LastWpt + 1
        End If

#End Region

        ' g_pc becomes this page's number and stays counted up until the last page resets it.
        g_pc = g_pc + 1                         'What page are we on
        WptInc = 1                              'Increment
        ActWpts = LastWpt * g_pc             'The actual waypoint no.

        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

        ' The top rule sits 15 units below the top margin, and the titles are placed directly
        ' above it by subtracting their measured height. The bottom rule separates the footer.
        e.Graphics.DrawLine(Pens.Black, Lmargin, Tmargin + 15, PrintWidth + Rmargin, Tmargin + 15)
        e.Graphics.DrawLine(Pens.Black, Lmargin, Bmargin + PrintHeight, PrintWidth + Rmargin, Bmargin + PrintHeight)

        'SAR CALC THROUGHOUT DOCUMENT
        LineCount = e.Graphics.MeasureString("SAR Calculator", fntNormal2).Width
        TextHeight = e.Graphics.MeasureString("SAR Calculator", fntNormal2).Height
        ' The title is right-aligned by subtracting its measured width from PrintWidth + Rmargin,
        ' the same x used as the right end of every full-width line.
        e.Graphics.DrawString("SAR Calculator", fntNormal2, Brushes.Black, PrintWidth + Rmargin - LineCount, Tmargin + 15 - TextHeight)
        e.Graphics.DrawString("Coords", fntNormal2, Brushes.Black, Lmargin, Tmargin + 15 - TextHeight)

        'BOTTOM PAGE - DATE AND PAGE NUMBER
        LineCount = e.Graphics.MeasureString("Created: " & Today, fntNormal2).Width
        TextHeight = e.Graphics.MeasureString("Created: " & Today, fntNormal2).Height
        e.Graphics.DrawString("Created: " & Today, fntNormal2, Brushes.Black, Lmargin, Bmargin + PrintHeight + 5)
        ' The total page count is PrintPages, computed by the menu handler before the preview
        ' opened.
        LineCount = e.Graphics.MeasureString("Page: " & g_pc & " of " & PrintPages, fntNormal2).Width
        TextHeight = e.Graphics.MeasureString("Page: " & g_pc & " of " & PrintPages, fntNormal2).Height
        e.Graphics.DrawString("Page: " & g_pc & " of " & PrintPages, fntNormal2, Brushes.Black, PrintWidth + Rmargin - LineCount, Bmargin + PrintHeight + 5)

        'DESCRIPTION SECTION
        Dim BldTop As Single = Tmargin + 30
        ' BldTop is the running y position of the page body. The subtitle sits at +40, the table
        ' header box spans +70 to +95, and each table row moves BldTop down by 25.
        e.Graphics.DrawString("WAYPOINTS", wptHead, Brushes.Black, Lmargin, BldTop)

        If Bounded Then
            sText = "Bounded Area"
            e.Graphics.DrawString(sText, fntHead2, Brushes.Black, Lmargin, BldTop + 40)
            ' The area size (or, below, the total track miles) is printed only on the first page,
            ' centred on column position 6.5.
            If g_pc = 1 Then
                WorkText = lblArea.Text
                LineCount = CInt(e.Graphics.MeasureString("Size : " & WorkText & " SQNM", fntHead2).Width / 2)
                StrLeft = CInt((selCol * 6.5) - (LineCount / 2))
                e.Graphics.DrawString("Size : " & WorkText & " SQNM", fntHead2, Brushes.Black, StrLeft, BldTop + 40)
            End If
        Else
            If AreaShape = 3 Then
                sText = "Sector Search"
                e.Graphics.DrawString(sText, fntHead2, Brushes.Black, Lmargin, BldTop + 40)
                If g_pc = 1 Then
                    ' The total is the list's final entry, passed through Val so only its leading
                    ' number counts, then formatted with thousands separators.
                    WorkText = Format(Val(PrtList(LastWpt + 1)), "#,###,###")
                    LineCount = CInt(e.Graphics.MeasureString("Total Search Track Miles: " & WorkText & " nm", fntHead2).Width / 2)
                    StrLeft = CInt((selCol * 6.5) - (LineCount / 2))
                    e.Graphics.DrawString("Total Search Track Miles: " & WorkText & " nm", fntHead2, Brushes.Black, StrLeft, BldTop + 40)
                End If
            Else
                If CoordType = 6 Then
                    sText = "Trackline Search"
                    e.Graphics.DrawString(sText, fntHead2, Brushes.Black, Lmargin, BldTop + 40)
                    If g_pc = 1 Then
                        WorkText = Format(Val(PrtList(LastWpt + 1)), "#,###,###")
                        LineCount = CInt(e.Graphics.MeasureString("Total Search Track Miles: " & WorkText & " nm", fntHead2).Width / 2)
                        StrLeft = CInt((selCol * 6.5) - (LineCount / 2))
                        e.Graphics.DrawString("Total Search Track Miles: " & WorkText & " nm", fntHead2, Brushes.Black, StrLeft, BldTop + 40)
                    End If
                Else
                    sText = "Parallel Search"
                    e.Graphics.DrawString(sText, fntHead2, Brushes.Black, Lmargin, BldTop + 40)
                    If g_pc = 1 Then
                        WorkText = Format(Val(PrtList(LastWpt + 1)), "#,###,###")
                        LineCount = CInt(e.Graphics.MeasureString("Total Search Track Miles: " & WorkText & " nm", fntHead2).Width / 2)
                        StrLeft = CInt((selCol * 6.5) - (LineCount / 2))
                        e.Graphics.DrawString("Total Search Track Miles: " & WorkText & " nm", fntHead2, Brushes.Black, StrLeft, BldTop + 40)
                    End If
                End If
            End If
        End If

        WorkText = Format(Val(WorkText), "#,###,###")
        LineCount = CInt(g.MeasureString(WorkText, fntBold).Width / 2)
        StrLeft = (selCol * 6) - LineCount

        'WPT TItle and lines
        LineCount = CInt(e.Graphics.MeasureString("WPT", tblHead).Width / 2)
        e.Graphics.DrawString("WPT", tblHead, Brushes.Black, Lmargin + 30 - LineCount, BldTop + 75)
        LineCount = CInt(e.Graphics.MeasureString("Coordinates", tblHead).Width / 2)
        e.Graphics.DrawString("Coordinates", tblHead, Brushes.Black, Lmargin + (selCol * 2) - LineCount, BldTop + 75)

        e.Graphics.DrawLine(Pens.Black, Lmargin, BldTop + 70, CInt(selCol * 4.5), BldTop + 70)
        e.Graphics.DrawLine(Pens.Black, Lmargin, BldTop + 95, CInt(selCol * 4.5), BldTop + 95)
        e.Graphics.DrawLine(Pens.Black, Lmargin, BldTop + 70, Lmargin, BldTop + 95)
        e.Graphics.DrawLine(Pens.Black, selCol * 2, BldTop + 70, selCol * 2, BldTop + 95)
        e.Graphics.DrawLine(Pens.Black, CInt(selCol * 4.5), BldTop + 70, CInt(selCol * 4.5), BldTop + 95)

        ' Only track searches get the Leg, Segment, Track and Dist columns. A bounded table has
        ' just WPT and Coordinates.
        If Not Bounded Then
            'LEG
            LineCount = CInt(e.Graphics.MeasureString("Leg", tblHead).Width / 2)
            e.Graphics.DrawString("Leg", tblHead, Brushes.Black, Lmargin + (selCol * 4.5) - LineCount, BldTop + 75)

            LineCount = CInt(e.Graphics.MeasureString("Segment", tblHead).Width / 2)
            e.Graphics.DrawString("Segment", tblHead, Brushes.Black, Lmargin + (selCol * 5.5) - LineCount, BldTop + 75)

            LineCount = CInt(e.Graphics.MeasureString("Track (T)", tblHead).Width / 2)
            e.Graphics.DrawString("Track (T)", tblHead, Brushes.Black, Lmargin + (selCol * 6.5) - LineCount, BldTop + 75)
            LineCount = CInt(e.Graphics.MeasureString("Dist (NM)", tblHead).Width / 2)
            e.Graphics.DrawString("Dist (NM)", tblHead, Brushes.Black, Lmargin + (selCol * 7.5) - LineCount, BldTop + 75)
            e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 4), BldTop + 70, PrintWidth + Rmargin, BldTop + 70)
            e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 4), BldTop + 95, PrintWidth + Rmargin, BldTop + 95)
            e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 4), BldTop + 70, Lmargin + (selCol * 4), BldTop + 95)
            e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 5), BldTop + 70, Lmargin + (selCol * 5), BldTop + 95)
            e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 6), BldTop + 70, Lmargin + (selCol * 6), BldTop + 95)
            e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 7), BldTop + 70, Lmargin + (selCol * 7), BldTop + 95)
            e.Graphics.DrawLine(Pens.Black, PrintWidth + Rmargin, BldTop + 70, PrintWidth + Rmargin, BldTop + 95)
        End If
        LgCount = 0
        'TABLE
        For WptCount = ((g_pc * 30) - 29) To (g_pc * 30)
            ' Counts every row, carrying across pages because it is Static. Type 6 uses it to find
            ' where a new leg starts.
            WptInLeg = WptInLeg + 1
            ' Moves down one 25-unit row before drawing, so the first row lands just below the
            ' header box.
            BldTop = BldTop + 25

            ' Only the final page can run out of waypoints. Every earlier page fills all 30 rows.
            If WptCount > LastWpt Then Exit For

            'WPT
            LineCount = CInt(e.Graphics.MeasureString(CStr(WptCount), tblHead).Width / 2)
            e.Graphics.DrawString(CStr(WptCount), tblHead, Brushes.Black, Lmargin + 30 - LineCount, BldTop + 75)

            'COORDS []
            sText = PrtList(WptCount)
            ' The text is measured with fntRegular but drawn with tblHead. Both are Arial 10, so
            ' the centring still matches.
            LineCount = CInt(g.MeasureString(sText, fntRegular).Width / 2)
            e.Graphics.DrawString(sText, tblHead, Brushes.Black, Lmargin + (selCol * 2) - LineCount, BldTop + 75)
            e.Graphics.DrawLine(Pens.Black, Lmargin, BldTop + 70, CInt(selCol * 4.5), BldTop + 70)
            e.Graphics.DrawLine(Pens.Black, Lmargin, BldTop + 95, CInt(selCol * 4.5), BldTop + 95)
            e.Graphics.DrawLine(Pens.Black, Lmargin, BldTop + 70, Lmargin, BldTop + 95)
            e.Graphics.DrawLine(Pens.Black, selCol * 2, BldTop + 70, selCol * 2, BldTop + 95)
            e.Graphics.DrawLine(Pens.Black, CInt(selCol * 4.5), BldTop + 70, CInt(selCol * 4.5), BldTop + 95)

            If Not Bounded Then
                e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 4), BldTop + 70, PrintWidth + Rmargin, BldTop + 70)
                e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 4), BldTop + 95, PrintWidth + Rmargin, BldTop + 95)
                e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 4), BldTop + 70, Lmargin + (selCol * 4), BldTop + 95)
                e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 5), BldTop + 70, Lmargin + (selCol * 5), BldTop + 95)
                e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 6), BldTop + 70, Lmargin + (selCol * 6), BldTop + 95)
                e.Graphics.DrawLine(Pens.Black, Lmargin + (selCol * 7), BldTop + 70, Lmargin + (selCol * 7), BldTop + 95)
                e.Graphics.DrawLine(Pens.Black, PrintWidth + Rmargin, BldTop + 70, PrintWidth + Rmargin, BldTop + 95)

                ' For type 6, leg 1 is labelled on row 2 of page 1, which resets WptInLeg to 1.
                ' After that a new leg number is printed each time WptInLeg reaches
                ' waypoints-per-leg + 1. For example, UBound 61 with 3 legs gives 60/3 + 1 = 21,
                ' so legs 2 and 3 are labelled at rows 22 and 42.
                If CoordType = 6 Then
                    'SEGMENT
                    If (g_pc = 1) And (WptCount = 2) Then
                        LegCnt = LegCnt + 1
                        LineCount = CInt(g.MeasureString(CStr(LegCnt), fntRegular).Width / 2)
                        e.Graphics.DrawString(CStr(LegCnt), tblHead, Brushes.Black, Lmargin + (selCol * 4.5) - LineCount, BldTop + 75)
                        WptInLeg = 1
                    End If

                    WptsPerLeg = ((UBound(PrtList) - 1) / NoOfLegs) + 1
                    If WptInLeg = ((UBound(PrtList) - 1) / NoOfLegs) + 1 Then
                        LegCnt = LegCnt + 1
                        LineCount = CInt(g.MeasureString(CStr(LegCnt), fntRegular).Width / 2)
                        e.Graphics.DrawString(CStr(LegCnt), tblHead, Brushes.Black, Lmargin + (selCol * 4.5) - LineCount, BldTop + 75)
                        WptInLeg = 1
                    End If
                End If

                Dim Leg1, Leg2, Long1, Long2 As Object

                ' For other types each pair of waypoints forms one leg: an even row n shows leg
                ' n/2, so rows 1-2 are leg 1 and rows 3-4 are leg 2. Every row from 2 onward shows
                ' the segment from the previous waypoint.
                If (WptCount Mod 2) = 0 Then
                    If CoordType <> 6 Then
                        LineCount = CInt(g.MeasureString(CStr(WptCount / 2), fntRegular).Width / 2)
                        e.Graphics.DrawString(CStr(WptCount / 2), tblHead, Brushes.Black, Lmargin + (selCol * 4.5) - LineCount, BldTop + 75)
                    End If
                    LineCount = CInt(g.MeasureString(CStr(WptCount - 1) & "-" & CStr(WptCount), fntRegular).Width / 2)
                    e.Graphics.DrawString(CStr(WptCount - 1) & "-" & CStr(WptCount), tblHead, Brushes.Black, Lmargin + (selCol * 5.5) - LineCount, BldTop + 75)

                    'TRACK
                    Leg1 = ConvLatDegDec(Mid(PrtList(WptCount - 1), 1, 8))
                    If Mid(PrtList(WptCount - 1), 9, 1) = "S" Then Leg1 = Leg1 * -1
                    Leg1 = DegToRad(Leg1)
                    Long1 = ConvLonDegDec(Mid(PrtList(WptCount - 1), 12, 9))
                    If Mid(PrtList(WptCount - 1), 21, 1) = "W" Then Long1 = Long1 * -1
                    Long1 = DegToRad(Long1)
                    Leg2 = ConvLatDegDec(Mid(PrtList(WptCount), 1, 8))
                    If Mid(PrtList(WptCount), 9, 1) = "S" Then Leg2 = Leg2 * -1
                    Leg2 = DegToRad(Leg2)
                    Long2 = ConvLonDegDec(Mid(PrtList(WptCount), 12, 9))
                    If Mid(PrtList(WptCount), 21, 1) = "W" Then Long2 = Long2 * -1
                    Long2 = DegToRad(Long2)

                    ' The bearing is formatted "000" so it always shows at least three digits, so
                    ' a bearing of 45 prints as "045".
                    sText = Format(BrgPtToPt(CDbl(Leg1), CDbl(Leg2), CDbl(Long1), CDbl(Long2)), "000")
                    LineCount = CInt(g.MeasureString(sText, fntRegular).Width / 2)
                    e.Graphics.DrawString(sText, tblHead, Brushes.Black, Lmargin + (selCol * 6.5) - LineCount, BldTop + 75)

                    'DIST (NM)
                    sText = DistRadtoNM(Distance(CDbl(Leg1), CDbl(Leg2), CDbl(Long1), CDbl(Long2)))
                    LineCount = CInt(g.MeasureString(sText, fntRegular).Width / 2)
                    e.Graphics.DrawString(sText, tblHead, Brushes.Black, Lmargin + (selCol * 7.5) - LineCount, BldTop + 75)
                Else
                    ' Row 1 has no earlier waypoint, so it shows only its number and coordinates.
                    If WptCount = 1 Then Continue For
                    LineCount = CInt(g.MeasureString(CStr(WptCount - 1) & "-" & CStr(WptCount), fntRegular).Width / 2)
                    e.Graphics.DrawString(CStr(WptCount - 1) & "-" & CStr(WptCount), tblHead, Brushes.Black, Lmargin + (selCol * 5.5) - LineCount, BldTop + 75)

                    'TRACK
                    Leg1 = ConvLatDegDec(Mid(PrtList(WptCount - 1), 1, 8))
                    If Mid(PrtList(WptCount - 1), 9, 1) = "S" Then Leg1 = Leg1 * -1
                    Leg1 = DegToRad(Leg1)
                    Long1 = ConvLonDegDec(Mid(PrtList(WptCount - 1), 12, 9))
                    If Mid(PrtList(WptCount - 1), 21, 1) = "W" Then Long1 = Long1 * -1
                    Long1 = DegToRad(Long1)
                    Leg2 = ConvLatDegDec(Mid(PrtList(WptCount), 1, 8))
                    If Mid(PrtList(WptCount), 9, 1) = "S" Then Leg2 = Leg2 * -1
                    Leg2 = DegToRad(Leg2)
                    Long2 = ConvLonDegDec(Mid(PrtList(WptCount), 12, 9))
                    If Mid(PrtList(WptCount), 21, 1) = "W" Then Long2 = Long2 * -1
                    Long2 = DegToRad(Long2)

                    sText = Format(BrgPtToPt(CDbl(Leg1), CDbl(Leg2), CDbl(Long1), CDbl(Long2)), "000")
                    LineCount = CInt(g.MeasureString(sText, fntRegular).Width / 2)
                    e.Graphics.DrawString(sText, tblHead, Brushes.Black, Lmargin + (selCol * 6.5) - LineCount, BldTop + 75)

                    'DIST (NM)
                    sText = DistRadtoNM(Distance(CDbl(Leg1), CDbl(Leg2), CDbl(Long1), CDbl(Long2)))
                    LineCount = CInt(g.MeasureString(sText, fntRegular).Width / 2)
                    e.Graphics.DrawString(sText, tblHead, Brushes.Black, Lmargin + (selCol * 7.5) - LineCount, BldTop + 75)
                End If
            End If
            LgCount = LgCount + 1
        Next

        ' The statics are reset on the last page so the next rendering starts again at page 1.
        ' PrtList is kept, so printing from the preview renders the same tables again.
        If g_pc = PrintPages Then
            e.HasMorePages = False
            g_pc = 0
            LegCnt = 0
            WptInLeg = 0
        Else
            e.HasMorePages = True
        End If
        ' The fonts, the brush and the screen Graphics are created on every call, so each is
        ' disposed before the handler returns.
        fntHead1.Dispose() : fntHead2.Dispose() : fntHead3.Dispose() : fntNormal1.Dispose() : fntNormal2.Dispose() : fntBold2.Dispose()
        wptHead.Dispose() : tblHead.Dispose() : fntRegular.Dispose() : fntBold.Dispose() : BldBrush.Dispose() : g.Dispose()

    End Sub

End Class
