' Builds a multi-page A4 PDF task brief for the grid's current row, writes it to the Templates
' folder, ticks that row's cell 13, saves and opens the file. Create_PDF_Brief first pulls the
' task's waypoints out of a GPX string through Brief_Coords. From them it derives the entry point,
' the end of leg one, the exit point, the first track, the total distance and the sector angle. It
' then runs a page loop driven by BriefSection: a front page, one or more waypoint pages of 32
' rows, an optional map snapshot, and finally a debrief form drawn after the loop. Text widths are
' measured with the form's screen Graphics, and one clsPdfWriter instance collects every page
' before WritePDF saves it.
Imports System.IO

Partial Public Class frmAllocation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid's current row must exist, and its cells supply everything task-specific. Cells 0
    ''' and 1 give callsign and type, 2 the speed, 4 the height, 5 the area designator, 6 the task
    ''' type, 7 the leg range or position and 8 the ETA. Cell 9 gives the time on task, 10 the flag
    ''' that selects R_AllocGPX and 11 the notes, and cell 13 is ticked on success. Among form-level
    ''' values, this method itself assigns only SunDate and Loading; the rest, such as SrchType,
    ''' AllocGPX and SARC_Map_Path, are only read.
    ''' </summary>
    Public Sub Create_PDF_Brief()
        'Purpose:   This sub will create a search brief
        'Inputs:    Current Gridview Values
        'Outputs:   Search brief in PDF format saved to the templates folder
        Dim LineStr As String
        ' LgRead and Start are reused for several jobs in turn. They serve as character cursors
        ' while wrapping text, as the object counter, as the running row count and first row of a
        ' waypoint page, and as the sub-area number of a bounded area. Each block resets them
        ' before use.
        Dim LgRead, Start, LegCount As Integer
        ' Set when the task notes run past the line budget for the task type; it is reported in a
        ' message box only after the PDF has been written and opened.
        Dim BriefWarning As Boolean = False
        Dim LegOneEndStr, EntryPtStr, ExitPtStr As String
        Dim RowFinish, EPTrack As Integer
        Dim LegDist As Single
        ' Counts the text lines drawn on the front page by the summary, comms plan, objects and
        ' notes blocks; only the task-notes block compares it against a limit.
        Dim Outline As Integer
        Dim DataString As StringReader
        Dim CoordStr As String
        Dim CYELat, CYELon As Double
        ' Holds the RevBrg of the fourth waypoint's incoming bearing in whole degrees, and is then
        ' turned into the angle between that bearing and the first track.
        Dim LastTrack, RowStart As Integer
        Dim TotDist As Single
        Dim Wpts As Integer
        Dim ManlIncr As Integer
        Dim FreqStr As String
        Dim TextX, TextLength, TextY As Single
        Dim GpxFile, ImgPath As String
        Dim ImgHt As Single
        Dim ImgString As String
        Dim ImgScale, ImgWd As Single
        Dim TrackNum, Track As Integer
        Dim Letter, CharsPerLine As Integer
        Dim NewBearing As String
        Dim PageHeight As Integer
        Dim Grp, ItemString As String
        Dim PdfBrief As New clsPdfWriter
        Dim Gfx As Graphics = Me.CreateGraphics
        ' Only slots 1 to 3 are used. In the first waypoint pass they hold degrees: entry point,
        ' end of leg one and latest point. In the table pass, slots 1 and 2 hold radians and
        ' alternate as previous and current point.
        Dim EPLat(3), EPLon(3) As Double
        Dim SarcFont As New Font("Arial", 11)
        Dim SmallFont As New Font("Arial", 9)
        Dim TempStr As String
        Dim PageWidth As Integer
        Dim LegStr As String
        ' NumBriefs is the total page count printed in every footer and handed to the writer as
        ' PageCount.
        Dim TextPages, NumBriefs, Page, CharWidth As Integer
        Dim ETA As Date
        Dim TextSize As SizeF
        ' Drives the page loop: 1 is the front page, 2 a waypoint table page (repeated while rows
        ' remain), 3 the map snapshot, and 4 ends the loop.
        Dim BriefSection As Integer = 1
        Dim LeftSpacing As Integer
        Dim GPXString As StringReader
        Dim i, DegPos, BackIndx, Line, TextPage, GridRow, GridIndx, LogIndx As Integer
        Dim SrchObj As Array
        Dim StartDocument As System.Diagnostics.Process
        Dim StartInfo As System.Diagnostics.ProcessStartInfo
        Dim Filepath As String

        ' Bounded area, comms relay and OSC tasks skip the waypoint analysis entirely. Wpts stays
        ' 0 and the entry, exit and distance values stay empty or zero.
        If SrchType = "Bounded Area" Then
            LgRead = 1
        ElseIf gridAcftAlloc.CurrentRow.Cells(6).Value = "Comms Relay" Then
            LgRead = 1
        ElseIf gridAcftAlloc.CurrentRow.Cells(6).Value = "OSC" Then
            LgRead = 1
        Else
            ' Waypoints are read only when the row's task type equals the form's current SrchType.
            ' Otherwise none of the derived values below are computed.
            If gridAcftAlloc.CurrentRow.Cells(6).Value = SrchType Then
                TempStr = gridAcftAlloc.CurrentRow.Cells(7).Value
                ' Cell 7 holds two numbers separated by a colon, and each is doubled, so each leg
                ' spans two rows. For example, "3:5" gives RowStart 3*2-1 = 5 and RowFinish 5*2 =
                ' 10. Without a colon both stay 0.
                For i = 1 To Len(TempStr)
                    If Mid(TempStr, i, 1) = ":" Then
                        RowStart = Val(Mid(TempStr, 1, i - 1) * 2) - 1
                        RowFinish = Val(Mid(TempStr, i + 1, Len(TempStr) - i)) * 2
                    End If
                Next

                ' For a parallel leg search both bounds move on by 4, so "3:5" ends up as rows 9
                ' to 14.
                If SrchType = "Parallel Leg" Then
                    RowStart = RowStart + 4
                    RowFinish = RowFinish + 4
                End If
                'now setup a string reader for AllocGPX
                GPXString = New StringReader(AllocGPX)
                'if a trackline or sector search, read each waypt to calculate last waypt
                If SrchType = "Trackline" Or SrchType = "Sector Search" Then
                    TempStr = GPXString.ReadLine
                    RowFinish = 0
                    Do While True
                        RowFinish = RowFinish + 1
                        TempStr = GPXString.ReadLine
                        If TempStr = "" Then Exit Do
                    Loop
                    GPXString.Close()
                    RowStart = 5
                    RowFinish = RowFinish
                End If
                ' Cell 10 False uses AllocGPX. Otherwise R_AllocGPX is used with both bounds moved
                ' back by 4, so 9 to 14 becomes 5 to 10. The leg count printed later uses only the
                ' difference, so it does not change.
                If gridAcftAlloc.CurrentRow.Cells(10).Value = False Then
                    GpxFile = AllocGPX
                Else
                    GpxFile = R_AllocGPX
                    RowStart = RowStart - 4
                    RowFinish = RowFinish - 4
                End If

                'Read all the waypoints of the task
                CoordStr = Brief_Coords(RowStart, RowFinish, GpxFile)
                ' CoordStr holds one waypoint per line, latitude then longitude in decimal
                ' degrees, separated by a space or comma. It is kept because the waypoint table
                ' reads it a second time.
                DataString = New StringReader(CoordStr)
                TempStr = DataString.ReadLine
                Wpts = 0
                ' Runs until the first empty line or the end, since Nothing > "" is False; Wpts
                ' counts the points read. The first line fills slot 1, the second slot 2, and
                ' every line overwrites slot 3. With four lines, the slots end holding points 1, 2
                ' and 4.
                Do While TempStr > ""
                    If Wpts = 0 Then
                        ' The text before the first space or comma becomes the latitude and the
                        ' rest the longitude, converted implicitly to Double. A line with neither
                        ' separator leaves the slot unchanged.
                        For DegPos = 1 To Len(TempStr)
                            If Mid(TempStr, DegPos, 1) = " " Or Mid(TempStr, DegPos, 1) = "," Then
                                EPLat(1) = Mid(TempStr, 1, DegPos - 1)
                                EPLon(1) = Mid(TempStr, DegPos + 1, Len(TempStr) - DegPos)
                                Exit For
                            End If
                        Next
                    End If
                    If Wpts = 1 Then
                        For DegPos = 1 To Len(TempStr)
                            If Mid(TempStr, DegPos, 1) = " " Or Mid(TempStr, DegPos, 1) = "," Then
                                EPLat(2) = Mid(TempStr, 1, DegPos - 1)
                                EPLon(2) = Mid(TempStr, DegPos + 1, Len(TempStr) - DegPos)
                                Exit For
                            End If
                        Next
                    End If
                    'The latest waypt read, ending as the exit point
                    For DegPos = 1 To Len(TempStr)
                        If Mid(TempStr, DegPos, 1) = " " Or Mid(TempStr, DegPos, 1) = "," Then
                            EPLat(3) = Mid(TempStr, 1, DegPos - 1)
                            EPLon(3) = Mid(TempStr, DegPos + 1, Len(TempStr) - DegPos)
                            Exit For
                        End If
                    Next
                    'calculates total distance of the waypts (basically total search distance)
                    If Wpts > 0 Then TotDist = TotDist + DistRadtoNM(Distance(DegToRad(CYELat), DegToRad(EPLat(3)), DegToRad(CYELon), DegToRad(EPLon(3))))
                    'Get the last track on the sector search
                    If Wpts = 3 Then LastTrack = RevBrg(BrgPtToPt(DegToRad(CYELat), DegToRad(EPLat(3)), DegToRad(CYELon), DegToRad(EPLon(3))))
                    ' The current point becomes the previous point for the next line's distance
                    ' and bearing.
                    CYELat = EPLat(3)
                    CYELon = EPLon(3)
                    Wpts = Wpts + 1
                    TempStr = DataString.ReadLine
                Loop

                ' Formats each point as latitude, two spaces, then longitude, from the degree
                ' values in the slots; all three strings are empty for tasks that skipped the
                ' waypoint pass.
                EntryPtStr = ConvLatDecDeg(EPLat(1)) & "  " & ConvLonDecDeg(EPLon(1))
                LegOneEndStr = ConvLatDecDeg(EPLat(2)) & "  " & ConvLonDecDeg(EPLon(2))
                ExitPtStr = ConvLatDecDeg(EPLat(3)) & "  " & ConvLonDecDeg(EPLon(3))
                ' EPTrack is the bearing of the first leg, from point 1 to point 2, rounded into
                ' an Integer. LegDist is that leg's length in nautical miles.
                EPTrack = BrgPtToPt(DegToRad(EPLat(1)), DegToRad(EPLat(2)), DegToRad(EPLon(1)), DegToRad(EPLon(2)))
                LegDist = DistRadtoNM(Distance(DegToRad(EPLat(1)), DegToRad(EPLat(2)), DegToRad(EPLon(1)), DegToRad(EPLon(2))))
                ' Worked values: EPTrack 90 with LastTrack 30 gives 60, and EPTrack 30 with
                ' LastTrack 250 gives 220. With fewer than four points LastTrack is still 0, so
                ' the result equals EPTrack.
                If EPTrack > LastTrack Then
                    'LastTrack - EPTrack would make the "Angle Between Legs" value negative, so check here and adjust accordingly
                    LastTrack = EPTrack - LastTrack
                Else
                    LastTrack = LastTrack - EPTrack
                End If
                If LastTrack < 0 Then LastTrack = LastTrack + 360
            End If
            ' DataString exists only if waypoints were read, hence the Nothing check; the table
            ' section builds a fresh reader later.
            If DataString IsNot Nothing Then DataString.Close()
        End If

        ' A4 in PDF points is 595 by 842, and y grows upward, so TextY counts down from the top.
        ' LeftSpacing is 59.5 assigned to an Integer, which VB rounds to the even value 60; it is
        ' the column unit of the waypoint table.
        PageWidth = 595
        PageHeight = 842
        LeftSpacing = PageWidth / 2 / 5
        Page = 1
        Letter = 1
        ' The floor of 1 makes tasks without waypoints still count one table page. A comms relay
        ' with no map gives 1 + 2 = 3 pages: front, table and debrief.
        If Wpts = 0 Then Wpts = 1
        ' One page is counted per 32 waypoints (the table's rows), rounded up, plus the front page,
        ' the debrief and, when there is a snapshot, the map: 45 waypoints with a map give 2 + 3 = 5.
        ' PageCount is set from this before any page is drawn, and every footer reads "of NumBriefs".
        NumBriefs = Math.Ceiling(Wpts / 32) + If(File.Exists(SARC_Map_Path & "\Temp\Wizard.jpeg"), 3, 2)
        ' Widths come from the form's screen Graphics in its own units. Every wrapping test below,
        ' against PageWidth and against 695, compares those widths.
        TextSize = Gfx.MeasureString("W", SarcFont)
        CharsPerLine = Math.Floor(PageWidth / CInt(TextSize.Width))
        CharWidth = TextSize.Width

        Try
            With PdfBrief
                .CommentFile = False
                .pdfTitle = "Briefing"
                .pdfSubject = "Search Brief"
                .pdfCreator = "SAR Calculator"
                .pdfAuthor = "SAR Calculator"
                .pdfProducer = "Example Software"
                .PageCount = NumBriefs
                .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4

                ' The wait cursor is put back both after the PDF is built and in the Catch, so an
                ' error does not leave it spinning.
                Me.Cursor = Cursors.WaitCursor

                ' The front page starts 110 points below the top edge (y 732) with a 50-point left
                ' margin.
                TextY = PageHeight - 110
                TextX = 50
                TextLength = PageWidth / 3 + 50

                ' Every pass first draws the two rules at y 50 and 792 and the header and footer
                ' text on the current Page. The Select then draws that section and advances Page
                ' and BriefSection. The pass that leaves the loop, through a missing map or
                ' section 4, has already framed the page that the debrief form then uses. That is
                ' why the debrief draws no header of its own.
                Do
                    .LineHorizontal(Page, PageWidth - 50, 50, PageWidth - 100, Color.Black, 0)
                    .LineHorizontal(Page, PageWidth - 50, PageHeight - 50, PageWidth - 100, Color.Black, 0)

                    .ShowingText(Page, 50, PageHeight - 45, "Search Brief", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(Page, 50, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(Page, 60, PageHeight - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
                    .ShowingText(Page, 35, 40, "Page " & Page & " of " & NumBriefs, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
                    Select Case BriefSection
                        Case 1
                            'Front page
                            .ShowingText(1, TextX / 2 - 90, PageHeight - 80, "TASK BRIEFING", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
                            .ShowingText(1, TextX + 50, TextY, "Callsign / Type:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .ShowingText(1, TextX + 50, TextY - 20, "Published:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .ShowingText(1, TextX + 150, TextY, gridAcftAlloc.CurrentRow.Cells(0).Value & " / " & gridAcftAlloc.CurrentRow.Cells(1).Value, clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            ' The pattern gives day, hour and minute run together, then the
                            ' literal letters UTC, the month abbreviation and the year, all
                            ' uppercased. For example, 09:30 on the 5th gives 050930 UTC followed
                            ' by month and year.
                            .ShowingText(1, TextX + 150, TextY - 20, UCase(Format(Date.UtcNow, "ddHHmm UTC MMM yyyy")), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .LineHorizontal(1, PageWidth - 100, TextY - 40, PageWidth - 200, Color.Black, 0)
                            .ShowingText(1, TextX, TextY - 80, "Search Summary", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            ' The page count estimate is the measured width of the whole summary
                            ' divided by 595, rounded up. A result of 1 draws the text as one line
                            ' with no wrapping; a width of 900 gives 2 and goes through the
                            ' wrapping loop.
                            TempStr = GetSummary()
                            TextSize = Gfx.MeasureString(TempStr, SarcFont)
                            TextPages = Math.Ceiling(TextSize.Width / PageWidth)
                            ' These cursors index into the new TempStr, so they must restart
                            ' before each block; otherwise wrapping would resume partway through
                            ' the new string.
                            LgRead = 0
                            Start = 0
                            TextY = TextY - 95
                            If TextPages = 1 Then
                                .ShowingText(1, TextX, TextY, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                Outline = Outline + 1
                            Else
                                LgRead = 0
                                ' Draws up to 20 wrapped lines. Each inner pass takes the
                                ' character at LgRead; a CR or LF ends the line and is itself
                                ' dropped. Once the measured line reaches 695 units, the line ends
                                ' if the next source character is a space. If the last character
                                ' added is not a space, the loop steps back one character at a
                                ' time, trimming LineStr and moving LgRead back, until the line
                                ' ends in a space. The cut word then starts the next line. Past
                                ' the end of the text Mid returns "", so nothing more is added.
                                For i = 1 To 20
                                    Line = 1
                                    Do
                                        LgRead = LgRead + 1
                                        Start = Start + 1
                                        If Mid(TempStr, LgRead, 1) = vbCr Then Exit Do
                                        If Mid(TempStr, LgRead, 1) = vbLf Then Exit Do
                                        LineStr = LineStr + Mid(TempStr, LgRead, 1)
                                        TextSize = Gfx.MeasureString(LineStr, SarcFont)

                                        If TextSize.Width >= 695 Then
                                            If Mid(TempStr, LgRead + 1, 1) = " " Then Exit Do
                                            If Mid(LineStr, Start, 1) <> " " Then
                                                For BackIndx = 1 To Len(LineStr)
                                                    LgRead = LgRead - 1
                                                    Start = Start - 1
                                                    LineStr = Mid(LineStr, 1, Start)
                                                    If Mid(LineStr, Start, 1) = " " Then Exit Do
                                                Next
                                            Else
                                                Exit Do
                                            End If
                                        End If
                                        Line = Line + 1
                                    Loop Until Line > 695
                                    ' LTrim drops the space left at the start of a line by a word
                                    ' break, and each drawn line sits 15 points below the previous
                                    ' one. An empty result, such as the LF of a CR LF pair, draws
                                    ' nothing but still uses one of the passes.
                                    If LineStr > "" Then
                                        .ShowingText(1, TextX, TextY, LTrim(LineStr), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        LineStr = ""
                                        Start = 0
                                        TextY = TextY - 15
                                        Outline = Outline + 1
                                    End If
                                Next
                            End If
                            .ShowingText(1, TextX, TextY - 20, "Communications Plan", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            ' FreqStr is kept because the comms relay and OSC detail boxes print
                            ' it again further down.
                            FreqStr = GetCommsPlan(1)
                            .ShowingText(1, TextX, TextY - 35, "Frequency: " & FreqStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            ' The comms plan text wraps with the same algorithm, but the number of
                            ' output lines is TextPages rather than a fixed count. A width of 1300
                            ' allows 3 lines, so line breaks in the text can use up those passes
                            ' early.
                            TempStr = GetCommsPlan(2)
                            TextSize = Gfx.MeasureString(TempStr, SarcFont)
                            TextPages = Math.Ceiling(TextSize.Width / PageWidth)
                            TextY = TextY - 50
                            LineStr = ""
                            LgRead = 0
                            Start = 0
                            If TextPages = 1 Then
                                .ShowingText(1, TextX, TextY, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                Outline = Outline + 1
                            Else
                                For TextPage = 1 To TextPages
                                    Line = 1
                                    Do
                                        LgRead = LgRead + 1
                                        Start = Start + 1
                                        If Mid(TempStr, LgRead, 1) = vbCr Then Exit Do
                                        If Mid(TempStr, LgRead, 1) = vbLf Then Exit Do
                                        LineStr = LineStr + Mid(TempStr, LgRead, 1)
                                        TextSize = Gfx.MeasureString(LineStr, SarcFont)

                                        If TextSize.Width >= 695 Then
                                            If Mid(TempStr, LgRead + 1, 1) = " " Then Exit Do
                                            If Mid(LineStr, Start, 1) <> " " Then
                                                For BackIndx = 1 To Len(LineStr)
                                                    LgRead = LgRead - 1
                                                    Start = Start - 1
                                                    LineStr = Mid(LineStr, 1, Start)
                                                    If Mid(LineStr, Start, 1) = " " Then Exit Do
                                                Next
                                            Else
                                                Exit Do
                                            End If
                                        End If
                                        Line = Line + 1
                                    Loop Until Line > 695
                                    If LineStr > "" Then
                                        .ShowingText(1, TextX, TextY, LTrim(LineStr), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        LineStr = ""
                                        Start = 0
                                        TextY = TextY - 15
                                        Outline = Outline + 1
                                    End If
                                Next
                            End If

                            .ShowingText(1, TextX, TextY - 20, "Search Objects", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            TempStr = GetCommsPlan(1)
                            TextY = TextY - 35
                            'Get the string of objects into a string with break characters for wrapping
                            TempStr = ""
                            LineStr = ""
                            LgRead = 0
                            ' GetSrchObjects may return Nothing, in which case the section shows
                            ' only its heading. Otherwise the objects are sorted with the default
                            ' comparer and joined with ", ", so Raft and Dinghy become "Dinghy,
                            ' Raft". The result is wrapped into at most 10 lines.
                            SrchObj = GetSrchObjects()
                            If Not SrchObj Is Nothing Then
                                Array.Sort(SrchObj)
                                For Each TempObj As Object In SrchObj
                                    If LgRead = 0 Then
                                        TempStr = TempObj
                                    Else
                                        TempStr = TempStr & ", " & TempObj
                                    End If
                                    LgRead = LgRead + 1
                                Next
                                TextSize = Gfx.MeasureString(TempStr, SarcFont)
                                TextPages = Math.Ceiling(TextSize.Width / PageWidth)
                                LgRead = 0
                                Start = 0
                                If TextPages = 1 Then
                                    .ShowingText(1, TextX, TextY, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    Outline = Outline + 1
                                Else
                                    For i = 1 To 10
                                        Line = 1
                                        Do
                                            LgRead = LgRead + 1
                                            Start = Start + 1
                                            If Mid(TempStr, LgRead, 1) = vbCr Then Exit Do
                                            If Mid(TempStr, LgRead, 1) = vbLf Then Exit Do
                                            LineStr = LineStr + Mid(TempStr, LgRead, 1)
                                            TextSize = Gfx.MeasureString(LineStr, SarcFont)

                                            If TextSize.Width >= 695 Then
                                                If Mid(TempStr, LgRead + 1, 1) = " " Then Exit Do
                                                If Mid(LineStr, Start, 1) <> " " Then
                                                    For BackIndx = 1 To Len(LineStr)
                                                        LgRead = LgRead - 1
                                                        Start = Start - 1
                                                        LineStr = Mid(LineStr, 1, Start)
                                                        If Mid(LineStr, Start, 1) = " " Then Exit Do
                                                    Next
                                                Else
                                                    Exit Do
                                                End If
                                            End If
                                            Line = Line + 1
                                        Loop Until Line > 695
                                        If LineStr > "" Then
                                            .ShowingText(1, TextX, TextY, LTrim(LineStr), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                            LineStr = ""
                                            Start = 0
                                            TextY = TextY - 15
                                            Outline = Outline + 1
                                        End If
                                    Next
                                End If
                            End If

                            TextY = TextY - 20
                            .ShowingText(1, TextX, TextY, "Search Light", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .ShowingText(1, TextX, TextY - 15, "Search Area First Light:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .ShowingText(1, TextX, TextY - 30, "Search Area Last Light:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            ' A non-empty cell 8 sets SunDate through implicit conversion from the
                            ' cell value; an empty one falls back to today.
                            If gridAcftAlloc.CurrentRow.Cells(8).Value > "" Then
                                SunDate = gridAcftAlloc.CurrentRow.Cells(8).Value
                            Else
                                SunDate = Today
                            End If
                            ' SunDate is assigned first, and both calls run before FirstLight(1)
                            ' and LastLight(1) are printed; keep that order when moving these
                            ' lines.
                            Daylight(DatumLat, DatumLong)
                            SearchLight(DatumLat, DatumLong)
                            .ShowingText(1, TextX + 150, TextY - 15, UCase(Format(FirstLight(1), "ddHHmm UTC MMM yyyy")), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .ShowingText(1, TextX + 150, TextY - 30, UCase(Format(LastLight(1), "ddHHmm UTC MMM yyyy")), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                            TextY = TextY - 65
                            .ShowingText(1, TextX, TextY, "Task Details", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                            ' The waypoint task types get a box of five rows, 20 points apart,
                            ' between rules at TextY-10 and TextY-110, with labels 13 points below
                            ' each rule. The other types get two rows. TextY then drops past the
                            ' box: 135 points for the large box, 75 for the small ones.
                            Select Case gridAcftAlloc.CurrentRow.Cells(6).Value
                                Case "Parallel Leg", "Sector Search", "Trackline"
                                    .LineHorizontal(1, PageWidth - 50, TextY - 10, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(1, PageWidth - 50, TextY - 30, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(1, PageWidth - 50, TextY - 50, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(1, PageWidth - 50, TextY - 70, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(1, PageWidth - 50, TextY - 90, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(1, PageWidth - 50, TextY - 110, PageWidth - 100, Color.Black, 0)
                                    .LineVertical(1, TextX, TextY - 10, 100, Color.Black, 0)
                                    .LineVertical(1, PageWidth - 50, TextY - 10, 100, Color.Black, 0)
                                    .ShowingText(1, TextX + 5, TextY - 23, "Search Type: " & UCase(gridAcftAlloc.CurrentRow.Cells(6).Value), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(1, TextX + 200, TextY - 23, "Area Designator:   " & gridAcftAlloc.CurrentRow.Cells(5).Value, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    ' The cell 8 value is converted implicitly to a Date. A value
                                    ' that cannot convert raises an exception that ends in the
                                    ' Catch below.
                                    ETA = gridAcftAlloc.CurrentRow.Cells(8).Value
                                    .ShowingText(1, TextX + 380, TextY - 23, "ETA: " & UCase(Format(ETA, "ddHHmm UTC")), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    ' Aviation resources show height and TAS; others show speed in
                                    ' the TAS position and leave out height, moving the leg count
                                    ' up.
                                    If Alloc_Resource_Type = "Aviation" Then
                                        ' Format with "000" pads the track to three digits, so 5
                                        ' prints as 005.
                                        .ShowingText(1, TextX + 5, TextY - 43, "First Track:    " & Format(EPTrack, "000") & " degrees", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        .ShowingText(1, TextX + 200, TextY - 43, "Search Height:     " & gridAcftAlloc.CurrentRow.Cells(4).Value & " ft", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        .ShowingText(1, TextX + 380, TextY - 43, "Track Spacing:   " & Alloc_TrkSpace & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        .ShowingText(1, TextX + 5, TextY - 63, "Leg Distance: " & LegDist & " nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        .ShowingText(1, TextX + 200, TextY - 63, "Search TAS:        " & gridAcftAlloc.CurrentRow.Cells(2).Value & " kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        ' The leg count is half of the row span plus one: rows 9
                                        ' to 14 give (14 - 9 + 1) / 2 = 3. For a trackline of 12
                                        ' counted lines, RowStart 5 gives (12 - 5 + 1) / 2 = 4,
                                        ' and an odd span prints a fraction.
                                        .ShowingText(1, TextX + 380, TextY - 63, "Number of Legs:  " & (Val(RowFinish - RowStart) + 1) / 2, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    Else
                                        .ShowingText(1, TextX + 5, TextY - 43, "First Track:    " & Format(EPTrack, "000") & " degrees", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        .ShowingText(1, TextX + 200, TextY - 43, "Search Speed:    " & gridAcftAlloc.CurrentRow.Cells(2).Value & " kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        .ShowingText(1, TextX + 380, TextY - 43, "Track Spacing:   " & Alloc_TrkSpace & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        .ShowingText(1, TextX + 5, TextY - 63, "Leg Distance: " & LegDist & " nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        .ShowingText(1, TextX + 200, TextY - 63, "Number of Legs:  " & (Val(RowFinish - RowStart) + 1) / 2, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    End If
                                    .ShowingText(1, TextX + 5, TextY - 83, "Entry Point:   " & EntryPtStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(1, TextX + 200, TextY - 83, "End of Leg One:    " & LegOneEndStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(1, TextX + 5, TextY - 103, "Exit Point:     " & ExitPtStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    ' "##,##0.#" adds thousands separators and keeps at most one
                                    ' decimal, so 1234.56 prints as 1,234.6.
                                    .ShowingText(1, TextX + 200, TextY - 103, "Total Search Miles: " & Format(TotDist, "##,##0.#") & " nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    ' Only sector searches show the angle between legs, because
                                    ' LastTrack is meaningful only after four points.
                                    If SrchType = "Sector Search" Then
                                        .ShowingText(1, TextX + 378, TextY - 103, "Angle Between Legs: " & LastTrack, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    End If
                                    TextY = TextY - 135
                                Case "Bounded Area"
                                    .LineHorizontal(1, PageWidth - 50, TextY - 10, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(1, PageWidth - 50, TextY - 30, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(1, PageWidth - 50, TextY - 50, PageWidth - 100, Color.Black, 0)
                                    .LineVertical(1, TextX, TextY - 10, 40, Color.Black, 0)
                                    .LineVertical(1, PageWidth - 50, TextY - 10, 40, Color.Black, 0)
                                    .ShowingText(1, TextX + 5, TextY - 23, "Search Type: BOUNDED AREA", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(1, TextX + 200, TextY - 23, "Area Designator: " & gridAcftAlloc.CurrentRow.Cells(5).Value, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    ETA = gridAcftAlloc.CurrentRow.Cells(8).Value
                                    .ShowingText(1, TextX + 380, TextY - 23, "ETA: " & UCase(Format(ETA, "ddHHmm UTC")), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    ' Split_SQNM is shown with the same thousands and one-decimal
                                    ' format used for total distance.
                                    .ShowingText(1, TextX + 5, TextY - 43, "Size:  " & Format(Split_SQNM, "##,##0.#") & " SQNM", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    If Alloc_Resource_Type = "Aviation" Then
                                        .ShowingText(1, TextX + 200, TextY - 43, "Search Height: " & gridAcftAlloc.CurrentRow.Cells(4).Value & " ft", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        .ShowingText(1, TextX + 380, TextY - 43, "Search TAS: " & gridAcftAlloc.CurrentRow.Cells(2).Value & " kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    Else
                                        .ShowingText(1, TextX + 200, TextY - 43, "Search Speed: " & gridAcftAlloc.CurrentRow.Cells(2).Value & " kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    End If
                                    TextY = TextY - 75
                                Case "Comms Relay"
                                    .LineHorizontal(1, PageWidth - 50, TextY - 10, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(1, PageWidth - 50, TextY - 30, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(1, PageWidth - 50, TextY - 50, PageWidth - 100, Color.Black, 0)
                                    .LineVertical(1, TextX, TextY - 10, 40, Color.Black, 0)
                                    .LineVertical(1, PageWidth - 50, TextY - 10, 40, Color.Black, 0)
                                    .ShowingText(1, TextX + 5, TextY - 23, "Task: COMMUNICATIONS RELAY", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(1, TextX + 200, TextY - 23, "Area Designator: " & gridAcftAlloc.CurrentRow.Cells(5).Value, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    ETA = gridAcftAlloc.CurrentRow.Cells(8).Value
                                    .ShowingText(1, TextX + 380, TextY - 23, "ETA: " & UCase(Format(ETA, "ddHHmm UTC")), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    ' FreqStr is the value read by GetCommsPlan(1) for the
                                    ' communications plan section above.
                                    .ShowingText(1, TextX + 5, TextY - 43, "Frequency: " & FreqStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(1, TextX + 200, TextY - 43, "Altitude: " & gridAcftAlloc.CurrentRow.Cells(4).Value & " ft", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(1, TextX + 380, TextY - 43, "Time on Task: " & gridAcftAlloc.CurrentRow.Cells(9).Value & " min", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    TextY = TextY - 75
                                Case "OSC"
                                    .LineHorizontal(1, PageWidth - 50, TextY - 10, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(1, PageWidth - 50, TextY - 30, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(1, PageWidth - 50, TextY - 50, PageWidth - 100, Color.Black, 0)
                                    .LineVertical(1, TextX, TextY - 10, 40, Color.Black, 0)
                                    .LineVertical(1, PageWidth - 50, TextY - 10, 40, Color.Black, 0)
                                    .ShowingText(1, TextX + 5, TextY - 23, "Task: ON SCENE COORDINATOR", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(1, TextX + 200, TextY - 23, "Area Designator: " & gridAcftAlloc.CurrentRow.Cells(5).Value, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    ETA = gridAcftAlloc.CurrentRow.Cells(8).Value
                                    .ShowingText(1, TextX + 380, TextY - 23, "ETA: " & UCase(Format(ETA, "ddHHmm UTC")), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(1, TextX + 5, TextY - 43, "Frequency: " & FreqStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(1, TextX + 200, TextY - 43, "Time on Task: " & gridAcftAlloc.CurrentRow.Cells(9).Value & " min", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    TextY = TextY - 75
                            End Select
                            .ShowingText(1, TextX, TextY, "Task Notes:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            TextY = TextY - 15
                            'Get the string of Task notes into a string with break characters for wrapping
                            TempStr = gridAcftAlloc.CurrentRow.Cells(11).Value
                            LineStr = ""
                            TextSize = Gfx.MeasureString(TempStr, SarcFont)
                            TextPages = Math.Ceiling(TextSize.Width / PageWidth)
                            LgRead = 0
                            Start = 0
                            If TextPages = 1 Then
                                .ShowingText(1, TextX, TextY, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                Outline = Outline + 1
                            Else
                                ' Each drawn notes line also checks Outline against a budget per
                                ' task type; over budget, the notes stop and BriefWarning is set.
                                ' Types with a shorter details box get the larger budgets. For a
                                ' parallel leg with 6 lines already used by summary, plan and
                                ' objects, notes lines are drawn until Outline reaches 18, which
                                ' is 12 lines. The single-line case above does no such check.
                                For i = 1 To 20
                                    Line = 1
                                    Do
                                        LgRead = LgRead + 1
                                        Start = Start + 1
                                        If Mid(TempStr, LgRead, 1) = vbCr Then Exit Do
                                        If Mid(TempStr, LgRead, 1) = vbLf Then Exit Do
                                        LineStr = LineStr + Mid(TempStr, LgRead, 1)
                                        TextSize = Gfx.MeasureString(LineStr, SarcFont)
                                        If TextSize.Width >= 695 Then
                                            If Mid(TempStr, LgRead + 1, 1) = " " Then Exit Do
                                            If Mid(LineStr, Start, 1) <> " " Then
                                                For BackIndx = 1 To Len(LineStr)
                                                    LgRead = LgRead - 1
                                                    Start = Start - 1
                                                    LineStr = Mid(LineStr, 1, Start)
                                                    If Mid(LineStr, Start, 1) = " " Then Exit Do
                                                Next
                                            Else
                                                Exit Do
                                            End If
                                        End If
                                        Line = Line + 1
                                    Loop Until Line > 695
                                    If LineStr > "" Then
                                        .ShowingText(1, TextX, TextY, LTrim(LineStr), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        LineStr = ""
                                        Start = 0
                                        TextY = TextY - 15
                                        Outline = Outline + 1
                                        If gridAcftAlloc.CurrentRow.Cells(6).Value = "Parallel Leg" Then
                                            If Outline > 17 Then
                                                BriefWarning = True
                                                Exit For
                                            End If
                                        End If
                                        If gridAcftAlloc.CurrentRow.Cells(6).Value = "Sector Search" Then
                                            If Outline > 19 Then
                                                BriefWarning = True
                                                Exit For
                                            End If
                                        End If
                                        If gridAcftAlloc.CurrentRow.Cells(6).Value = "Trackline" Then
                                            If Outline > 18 Then
                                                BriefWarning = True
                                                Exit For
                                            End If
                                        End If
                                        If gridAcftAlloc.CurrentRow.Cells(6).Value = "Bounded Area" Then
                                            If Outline > 23 Then
                                                BriefWarning = True
                                                Exit For
                                            End If
                                        End If
                                        If gridAcftAlloc.CurrentRow.Cells(6).Value = "Comms Relay" Then
                                            If Outline > 22 Then
                                                BriefWarning = True
                                                Exit For
                                            End If
                                        End If
                                        If gridAcftAlloc.CurrentRow.Cells(6).Value = "OSC" Then
                                            If Outline > 22 Then
                                                BriefWarning = True
                                                Exit For
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                            ' Moves on to the first table page. Start 1 is the first row and
                            ' LgRead 0 the rows done so far. The waypoint types get a fresh reader
                            ' over CoordStr so the table reads again from the first waypoint.
                            Page = Page + 1
                            BriefSection = 2
                            Start = 1
                            LgRead = 0
                            If gridAcftAlloc.CurrentRow.Cells(6).Value = "Parallel Leg" Or gridAcftAlloc.CurrentRow.Cells(6).Value = "Sector Search" Or gridAcftAlloc.CurrentRow.Cells(6).Value = "Trackline" Then
                                DataString = New StringReader(CoordStr)
                            End If
                        Case 2
                            ' Each table page restarts 120 points below the top, with the title 50
                            ' points above that and the column headings 5 above.
                            TextY = PageHeight - 120
                            TextX = 50
                            TextLength = PageWidth / 3 + 50

                            TempStr = "WAYPOINTS"
                            ' Pages after the first table page, which is page 2, get the continued
                            ' title.
                            If Page > 2 Then TempStr = "WAYPOINTS (continued)"
                            .ShowingText(Page, TextX, TextY + 50, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .ShowingText(Page, TextX, TextY + 30, gridAcftAlloc.CurrentRow.Cells(6).Value, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .ShowingText(Page, TextX + 15, TextY + 5, "WPT", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .ShowingText(Page, TextX + 90, TextY + 5, "Coordinates", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                            Select Case gridAcftAlloc.CurrentRow.Cells(6).Value
                                Case "Parallel Leg", "Sector Search", "Trackline"
                                    ' With LeftSpacing 60, the right-hand column centres are at
                                    ' 330, 390, 450 and 510 (multipliers 5.5 to 8.5), and the
                                    ' coordinates are centred at 192 (3.2).
                                    .ShowingText(Page, LeftSpacing * 5 + 20, TextY + 5, "Leg", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(Page, LeftSpacing * 6 + 5, TextY + 5, "Segment", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(Page, LeftSpacing * 7 + 5, TextY + 5, "Track (T)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .ShowingText(Page, LeftSpacing * 8 + 5, TextY + 5, "Dist (NM)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    .LineHorizontal(Page, PageWidth / 2.5, TextY + 20, PageWidth / 2.5 - TextX, Color.Black, 0)
                                    .LineVertical(Page, 50, TextY + 20, 20, Color.Black, 0)
                                    .LineVertical(Page, PageWidth / 6, TextY + 20, 20, Color.Black, 0)
                                    .LineVertical(Page, PageWidth / 2.5, TextY + 20, 20, Color.Black, 0)
                                    .LineHorizontal(Page, PageWidth / 2 + LeftSpacing * 4, TextY + 20, LeftSpacing * 4, Color.Black, 0)
                                    .LineVertical(Page, PageWidth / 2, TextY + 20, 20, Color.Black, 0)
                                    .LineVertical(Page, PageWidth / 2 + LeftSpacing, TextY + 20, 20, Color.Black, 0)
                                    .LineVertical(Page, PageWidth / 2 + LeftSpacing * 2, TextY + 20, 20, Color.Black, 0)
                                    .LineVertical(Page, PageWidth / 2 + LeftSpacing * 3, TextY + 20, 20, Color.Black, 0)
                                    .LineVertical(Page, PageWidth / 2 + LeftSpacing * 4, TextY + 20, 20, Color.Black, 0)
                                    TextY = TextY - 20
                                    ' 32 rows per page, the same figure NumBriefs divides by.
                                    ' LgRead counts rows across all pages. It is incremented
                                    ' before the bound check, so on the last page it ends one past
                                    ' Wpts unless that page was exactly full.
                                    For i = Start To Start + 31
                                        LgRead = LgRead + 1
                                        LegCount = LegCount + 1
                                        If i > Wpts Then Exit For
                                        .LineHorizontal(Page, PageWidth / 2.5, TextY + 20, PageWidth / 2.5 - TextX, Color.Black, 0)
                                        .LineVertical(Page, 50, TextY + 20, 20, Color.Black, 0)
                                        .LineVertical(Page, PageWidth / 6, TextY + 20, 20, Color.Black, 0)
                                        .LineVertical(Page, PageWidth / 2.5, TextY + 20, 20, Color.Black, 0)
                                        .LineHorizontal(Page, PageWidth / 2 + LeftSpacing * 4, TextY + 20, LeftSpacing * 4, Color.Black, 0)
                                        .LineVertical(Page, PageWidth / 2, TextY + 20, 20, Color.Black, 0)
                                        .LineVertical(Page, PageWidth / 2 + LeftSpacing, TextY + 20, 20, Color.Black, 0)
                                        .LineVertical(Page, PageWidth / 2 + LeftSpacing * 2, TextY + 20, 20, Color.Black, 0)
                                        .LineVertical(Page, PageWidth / 2 + LeftSpacing * 3, TextY + 20, 20, Color.Black, 0)
                                        .LineVertical(Page, PageWidth / 2 + LeftSpacing * 4, TextY + 20, 20, Color.Black, 0)
                                        ' Only the very first row of the table reads and prints a
                                        ' point here; it becomes the starting point of segment
                                        ' 1-2.
                                        If LgRead = 1 Then
                                            TempStr = DataString.ReadLine
                                            For DegPos = 1 To Len(TempStr)
                                                If Mid(TempStr, DegPos, 1) = " " Or Mid(TempStr, DegPos, 1) = "," Then
                                                    EPLat(1) = DegToRad(Mid(TempStr, 1, DegPos - 1))
                                                    EPLon(1) = DegToRad(Mid(TempStr, DegPos + 1, Len(TempStr) - DegPos))
                                                    .ShowingText(Page, TextX + 20, TextY + 5, i, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                                    TempStr = ConvLatDecDeg(RadToDeg(EPLat(1))) & "  " & ConvLonDecDeg(RadToDeg(EPLon(1)))
                                                    TextSize = Gfx.MeasureString(TempStr, SarcFont)
                                                    .ShowingText(Page, CInt(LeftSpacing * 3.2 - TextSize.Width / 2), TextY + 5, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                        ' Trackline rows get number labels instead of leg numbers.
                                        ' Row 2 on page 2 prints 1 and resets LegCount to 1, and
                                        ' every further row adds one. A new label prints when
                                        ' LegCount equals Wpts / TrkLine_LegWpts + 1. With 20
                                        ' points and TrkLine_LegWpts 4 that is 6, so labels fall
                                        ' on rows 2, 7, 12 and 17.
                                        If SrchType = "Trackline" Then
                                            If Page = 2 And i = 2 Then
                                                TextSize.Width = Gfx.MeasureString(Letter, SarcFont).Width / 2
                                                .ShowingText(Page, CInt(LeftSpacing * 5.5 - TextSize.Width), TextY + 5, Letter, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                                LegCount = 1
                                                Letter = Letter + 1
                                            End If
                                            ' The division is floating point, so the test can only
                                            ' match when Wpts divides evenly by TrkLine_LegWpts;
                                            ' LegCount is not reset between pages.
                                            If LegCount = Wpts / TrkLine_LegWpts + 1 Then
                                                TextSize.Width = Gfx.MeasureString(Letter, SarcFont).Width / 2
                                                .ShowingText(Page, CInt(LeftSpacing * 5.5 - TextSize.Width), TextY + 5, Letter, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                                Letter = Letter + 1
                                                LegCount = 1
                                            End If
                                        End If

                                        ' Even rows close a segment. They read the next point into
                                        ' slot 2, label the leg as i/2 (row 4 is leg 2) and the
                                        ' segment as "3-4", and print the bearing and distance
                                        ' from slot 1 to slot 2. Odd rows do the reverse with the
                                        ' slots swapped, so each row gives the segment ending at
                                        ' its own waypoint.
                                        If i Mod 2 = 0 Then
                                            If Not SrchType = "Trackline" Then
                                                TextSize.Width = Gfx.MeasureString(i / 2, SarcFont).Width / 2
                                                .ShowingText(Page, CInt(LeftSpacing * 5.5 - TextSize.Width), TextY + 5, i / 2, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                            End If
                                            TextSize = Gfx.MeasureString(i - 1 & "-" & i, SarcFont)
                                            .ShowingText(Page, CInt(LeftSpacing * 6.5 - TextSize.Width / 2), TextY + 5, i - 1 & "-" & i, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                            TempStr = DataString.ReadLine
                                            For DegPos = 1 To Len(TempStr)
                                                If Mid(TempStr, DegPos, 1) = " " Or Mid(TempStr, DegPos, 1) = "," Then
                                                    EPLat(2) = DegToRad(Mid(TempStr, 1, DegPos - 1))
                                                    EPLon(2) = DegToRad(Mid(TempStr, DegPos + 1, Len(TempStr) - DegPos))
                                                    CYELat = EPLat(2)
                                                    CYELon = EPLon(2)
                                                    Exit For
                                                End If
                                            Next
                                            ' The bearing is formatted as three whole digits, so
                                            ' 7.4 prints as 007.
                                            NewBearing = Format(BrgPtToPt(EPLat(1), EPLat(2), EPLon(1), EPLon(2)), "000")
                                            TextSize.Width = Gfx.MeasureString(EPTrack, SarcFont).Width / 2
                                            .ShowingText(Page, CInt(LeftSpacing * 7.5 - TextSize.Width), TextY + 5, NewBearing, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                            LegDist = DistRadtoNM(Distance(EPLat(1), EPLat(2), EPLon(1), EPLon(2)))
                                            TextSize = Gfx.MeasureString(LegDist, SarcFont)
                                            .ShowingText(Page, CInt(LeftSpacing * 8.5 - TextSize.Width / 2), TextY + 5, LegDist, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        ElseIf i = 1 Then
                                            TextY = TextY - 20
                                            Continue For
                                        Else
                                            TextSize = Gfx.MeasureString(i - 1 & "-" & i, SarcFont)
                                            .ShowingText(Page, CInt(LeftSpacing * 6.5 - TextSize.Width / 2), TextY + 5, i - 1 & "-" & i, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                            TempStr = DataString.ReadLine
                                            For DegPos = 1 To Len(TempStr)
                                                If Mid(TempStr, DegPos, 1) = " " Or Mid(TempStr, DegPos, 1) = "," Then
                                                    EPLat(1) = DegToRad(Mid(TempStr, 1, DegPos - 1))
                                                    EPLon(1) = DegToRad(Mid(TempStr, DegPos + 1, Len(TempStr) - DegPos))
                                                    CYELat = EPLat(1)
                                                    CYELon = EPLon(1)
                                                    Exit For
                                                End If
                                            Next
                                            NewBearing = Format(BrgPtToPt(EPLat(2), EPLat(1), EPLon(2), EPLon(1)), "000")
                                            TextSize = Gfx.MeasureString(EPTrack, SarcFont)
                                            .ShowingText(Page, CInt(LeftSpacing * 7.5 - TextSize.Width / 2), TextY + 5, NewBearing, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                            LegDist = DistRadtoNM(Distance(EPLat(2), EPLat(1), EPLon(2), EPLon(1)))
                                            TextSize = Gfx.MeasureString(LegDist, SarcFont)
                                            .ShowingText(Page, CInt(LeftSpacing * 8.5 - TextSize.Width / 2), TextY + 5, LegDist, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        End If
                                        ' Common to rows 2 onward: the row number and the point
                                        ' just read, which CYELat and CYELon hold in radians.
                                        .ShowingText(Page, TextX + 20, TextY + 5, i, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        TempStr = ConvLatDecDeg(RadToDeg(CYELat)) & "  " & ConvLonDecDeg(RadToDeg(CYELon))
                                        TextSize = Gfx.MeasureString(TempStr, SarcFont)
                                        .ShowingText(Page, CInt(LeftSpacing * 3.2 - TextSize.Width / 2), TextY + 5, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        TextY = TextY - 20
                                    Next
                                    .LineHorizontal(Page, PageWidth / 2.5, TextY + 20, PageWidth / 2.5 - TextX, Color.Black, 0)
                                    .LineHorizontal(Page, PageWidth / 2 + LeftSpacing * 4, TextY + 20, LeftSpacing * 4, Color.Black, 0)
                                    ' With 40 points, page 2 draws rows 1 to 32, and LgRead 32 is
                                    ' less than 40, so the next pass starts at row 33. Page 3
                                    ' draws rows 33 to 40 and stops at row 41 with LgRead 41,
                                    ' which moves on to the map section and closes the reader.
                                    If LgRead < Wpts Then
                                        BriefSection = 2
                                        Start = LgRead + 1
                                    Else
                                        BriefSection = 3
                                        DataString.Close()
                                    End If
                                Case "Bounded Area"
                                    ' A bounded area has no waypoint list. The sub-area number is
                                    ' the part of cell 7 before the colon, so "3:..." gives 3;
                                    ' without a colon LgRead keeps the 0 set when the front page
                                    ' ended. Assign_SubAreas runs before Sub_Area_Coords is
                                    ' queried for corners 1 to 4. The reader over AllocGPX is only
                                    ' closed again.
                                    DataString = New StringReader(AllocGPX)
                                    TempStr = gridAcftAlloc.CurrentRow.Cells(7).Value
                                    For DegPos = 1 To Len(TempStr)
                                        If Mid(TempStr, DegPos, 1) = ":" Then
                                            LgRead = Mid(TempStr, 1, DegPos - 1)
                                            Exit For
                                        End If
                                    Next
                                    Assign_SubAreas()
                                    .LineHorizontal(Page, PageWidth / 2.5, TextY + 20, PageWidth / 2.5 - TextX, Color.Black, 0)
                                    .LineVertical(Page, 50, TextY + 20, 20, Color.Black, 0)
                                    .LineVertical(Page, PageWidth / 6, TextY + 20, 20, Color.Black, 0)
                                    .LineVertical(Page, PageWidth / 2.5, TextY + 20, 20, Color.Black, 0)
                                    TextY = TextY - 20
                                    For i = 1 To 4
                                        .LineHorizontal(Page, PageWidth / 2.5, TextY + 20, PageWidth / 2.5 - TextX, Color.Black, 0)
                                        .LineVertical(Page, 50, TextY + 20, 20, Color.Black, 0)
                                        .LineVertical(Page, PageWidth / 6, TextY + 20, 20, Color.Black, 0)
                                        .LineVertical(Page, PageWidth / 2.5, TextY + 20, 20, Color.Black, 0)
                                        TempStr = Sub_Area_Coords(LgRead, i)
                                        For DegPos = 1 To Len(TempStr)
                                            If Mid(TempStr, DegPos, 1) = " " Or Mid(TempStr, DegPos, 1) = "," Then
                                                EPLat(1) = DegToRad(Mid(TempStr, 1, DegPos - 1))
                                                EPLon(1) = DegToRad(Mid(TempStr, DegPos + 1, Len(TempStr) - DegPos))
                                                Exit For
                                            End If
                                        Next
                                        .ShowingText(Page, TextX + 20, TextY + 5, i, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        TempStr = ConvLatDecDeg(RadToDeg(EPLat(1))) & "  " & ConvLonDecDeg(RadToDeg(EPLon(1)))
                                        TextSize = Gfx.MeasureString(TempStr, SarcFont)
                                        .ShowingText(Page, CInt(LeftSpacing * 3.2 - TextSize.Width / 2), TextY + 5, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                        TextY = TextY - 20
                                    Next
                                    .LineHorizontal(Page, PageWidth / 2.5, TextY + 20, PageWidth / 2.5 - TextX, Color.Black, 0)
                                    BriefSection = 3
                                    DataString.Close()
                                ' Comms relay and OSC show one row whose position column is the
                                ' raw text of cell 7, followed by a scheduled report log on the
                                ' same page.
                                Case "Comms Relay", "OSC"
                                    .LineHorizontal(Page, PageWidth / 2.5, TextY + 20, PageWidth / 2.5 - TextX, Color.Black, 0)
                                    .LineVertical(Page, 50, TextY + 20, 40, Color.Black, 0)
                                    .LineVertical(Page, PageWidth / 6, TextY + 20, 40, Color.Black, 0)
                                    .LineVertical(Page, PageWidth / 2.5, TextY + 20, 40, Color.Black, 0)
                                    TextY = TextY - 20
                                    .LineHorizontal(Page, PageWidth / 2.5, TextY + 20, PageWidth / 2.5 - TextX, Color.Black, 0)
                                    .ShowingText(Page, TextX + 20, TextY + 5, 1, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    TempStr = gridAcftAlloc.CurrentRow.Cells(7).Value
                                    TextSize = Gfx.MeasureString(TempStr, SarcFont)
                                    .ShowingText(Page, CInt(LeftSpacing * 3.2 - TextSize.Width / 2), TextY + 5, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    TextY = TextY - 20
                                    .LineHorizontal(Page, PageWidth / 2.5, TextY + 20, PageWidth / 2.5 - TextX, Color.Black, 0)
                                    .ShowingText(Page, TextX, TextY - 20, "SCHEDULED REPORT LOG", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    TextY = TextY - 30
                                    .LineHorizontal(Page, PageWidth - 50, TextY, PageWidth - 100, Color.Black, 0)
                                    .LineHorizontal(Page, PageWidth - 50, TextY - 20, PageWidth - 100, Color.Black, 0)
                                    .LineVertical(Page, PageWidth - 50, TextY, 40, Color.Black, 0)
                                    .LineVertical(Page, TextX, TextY, 40, Color.Black, 0)
                                    ' LeftSpacing becomes (595 - 100) / 10 = 49.5, which rounds to
                                    ' 50, so the log dividers sit at 150, 200 and 500. The debrief
                                    ' resets it to 60 before using it.
                                    LeftSpacing = (PageWidth - 100) / 10
                                    .LineVertical(Page, LeftSpacing * 3, TextY - 20, 20, Color.Black, 0)
                                    .LineVertical(Page, LeftSpacing * 3, TextY, 20, Color.Black, 0)
                                    .LineVertical(Page, LeftSpacing * 4, TextY, 20, Color.Black, 0)
                                    .LineVertical(Page, LeftSpacing * 10, TextY, 20, Color.Black, 0)
                                    .LineHorizontal(Page, PageWidth - 50, TextY - 40, PageWidth - 100, Color.Black, 0)
                                    TempStr = "Callsign"
                                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                                    .ShowingText(Page, CInt(LeftSpacing * 1.9 - TextSize.Width / 2), TextY - 15, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    TempStr = "On Task"
                                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                                    .ShowingText(Page, CInt(LeftSpacing * 3.7 - TextSize.Width / 2), TextY - 15, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    TempStr = "Scheds"
                                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                                    .ShowingText(Page, CInt(LeftSpacing * 7.2 - TextSize.Width / 2), TextY - 15, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    TempStr = "Off Task"
                                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                                    .ShowingText(Page, CInt(LeftSpacing * 10.65 - TextSize.Width / 2), TextY - 15, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                    ' One log row is added for every other grid row whose callsign
                                    ' and task type cells are both filled; the current row is
                                    ' skipped. Each row adds a 20-point band with dividers at 150
                                    ' to 500, and the page is not split however many rows there
                                    ' are.
                                    For GridRow = 0 To gridAcftAlloc.RowCount - 1
                                        If GridRow = gridAcftAlloc.CurrentRow.Index Then
                                        Else
                                            If gridAcftAlloc.Rows(GridRow).Cells(0).Value > "" And gridAcftAlloc.Rows(GridRow).Cells(6).Value > "" Then
                                                TempStr = gridAcftAlloc.Rows(GridRow).Cells(0).Value
                                                TextSize = Gfx.MeasureString(TempStr, SmallFont)
                                                .ShowingText(Page, CInt(LeftSpacing * 1.9 - TextSize.Width / 2), TextY - 35, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                                                For GridIndx = 3 To 10
                                                    .LineVertical(Page, LeftSpacing * GridIndx, TextY - 20, 20, Color.Black, 0)
                                                Next
                                                TextY = TextY - 20
                                                .LineVertical(Page, TextX, TextY + 20, 40, Color.Black, 0)
                                                .LineVertical(Page, PageWidth - 50, TextY + 20, 40, Color.Black, 0)
                                                .LineHorizontal(Page, PageWidth - 50, TextY - 20, PageWidth - 100, Color.Black, 0)
                                            End If
                                        End If
                                    Next
                                    BriefSection = 3
                            End Select
                            ' Advances after each table page, so a repeated section 2 draws onto
                            ' the next page.
                            Page = Page + 1
                        Case 3
                            ' Without the snapshot file the loop ends at once, and the debrief
                            ' goes on the page this pass has already framed. NumBriefs made the
                            ' same file check, so the footer totals match.
                            If Not File.Exists(SARC_Map_Path & "\Temp\Wizard.jpeg") Then
                                BriefSection = 4
                                Exit Do
                            End If
                            ImgString = SARC_Map_Path & "\Temp\Wizard.jpeg"
                            ' The image is registered under the key MudMap before DrawImg refers
                            ' to that key on the page.
                            .colImages.Add("MudMap", ImgString)
                            ' The bitmap is opened only to read its size and is disposed right
                            ' after. A Bitmap loaded from a file keeps the file locked while
                            ' it exists.
                            ' Read through File, whose paths take the backslashes on every platform.
                            Dim ActImage As New Bitmap(New MemoryStream(File.ReadAllBytes(ImgString)))
                            ' Only the height is limited, to 842 - 150 = 692 points, and the width
                            ' is scaled by the same factor. A 1384 by 1000 image gets scale 0.5
                            ' and is drawn 692 high and 500 wide; smaller images keep their pixel
                            ' size as points.
                            If ActImage.Height > PageHeight - 150 Then
                                ImgScale = (PageHeight - 150) / ActImage.Height
                                ImgHt = ActImage.Height * ImgScale
                                ImgWd = ActImage.Width * ImgScale
                            Else
                                ImgHt = ActImage.Height
                                ImgWd = ActImage.Width
                            End If
                            ActImage.Dispose()
                            ManlIncr = TextY
                            ' The image is centred horizontally and its bottom edge placed 75
                            ' points up the page.
                            TextX = (PageWidth - ImgWd) / 2
                            TextY = 75
                            .DrawImg(Page, "MudMap", TextX, TextY, ImgWd, ImgHt, False)
                            TempStr = "Search Plan Snapshot"
                            TextSize = Gfx.MeasureString(TempStr, SarcFont)
                            ' The caption is rotated 90 degrees just left of the image and centred
                            ' vertically, starting at 421 minus half its measured width.
                            .ShowingText(Page, TextX - 5, CInt(PageHeight / 2) - TextSize.Width / 2, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 90)
                            Page = Page + 1
                            BriefSection = 4
                        Case 4
                            Exit Do
                    End Select
                Loop

                'Debrief form
                TextY = PageHeight - 120
                TextX = 50
                TextLength = PageWidth / 3 + 50
                ' LeftSpacing must be reset here because the report log may have changed it to 50,
                ' while the sightings dividers below assume 60.
                LeftSpacing = PageWidth / 2 / 5

                TempStr = "SAR TASK DEBRIEF FORM"
                ' Drawn on the page framed by the last loop pass: the debrief follows the table
                ' page, or the map page when one exists.
                .ShowingText(Page, TextX, TextY + 50, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
                TempStr = "Instructions: Complete and return this Debrief form to the tasking authority as soon as possible after search."
                .ShowingText(Page, TextX, TextY + 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .LineHorizontal(Page, PageWidth - 50, TextY + 10, PageWidth - 100, Color.Black, 0)

                TempStr = "Search Platform"
                .ShowingText(Page, TextX, TextY - 10, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
                TempStr = "Callsign / Type:"
                .ShowingText(Page, TextX + 25, TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                TempStr = gridAcftAlloc.CurrentRow.Cells(0).Value & " / " & gridAcftAlloc.CurrentRow.Cells(1).Value
                .ShowingText(Page, TextX + 105, TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(Page, TextX - 20, TextY - 30, "Task DTG (UTC): " & gridAcftAlloc.CurrentRow.Cells(8).Value, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
                .LineHorizontal(Page, PageWidth - 50, TextY - 40, PageWidth - 100, Color.Black, 0)

                TextY = TextY - 60
                TempStr = "Task Details"
                .ShowingText(Page, TextX, TextY, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                TempStr = "(comment on search issues, difficulties and how well or poorly the search was conducted.)"
                .ShowingText(Page, TextX + 65, TextY, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' Four ruled writing lines, 20 points apart, under each free-text heading.
                For LogIndx = 1 To 4
                    .LineHorizontal(Page, PageWidth - 75, TextY - LogIndx * 20, PageWidth - 150, Color.Black, 0)
                Next

                TextY = TextY - 100
                TempStr = "Task Completion"
                .ShowingText(Page, TextX, TextY, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                TempStr = "(comment on uncompleted tasks and include reasons for not completing any legs)"
                .ShowingText(Page, TextX + 85, TextY, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                For LogIndx = 1 To 4
                    .LineHorizontal(Page, PageWidth - 75, TextY - LogIndx * 20, PageWidth - 150, Color.Black, 0)
                Next

                TextY = TextY - 100
                TempStr = "Task Area Weather"
                .ShowingText(Page, TextX, TextY, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(Page, TextX + 25, TextY - 20, "Wind:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(Page, TextX + 25, TextY - 35, "Cloud:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(Page, TextX + 25, TextY - 50, "Visibility:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(Page, TextX + 25, TextY - 65, "Remarks:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                .ShowingText(Page, CInt(PageWidth / 2), TextY - 20, "Sea Conditions:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(Page, CInt(PageWidth / 2), TextY - 35, "Swell:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' The weather section has four rules at 24, 39, 54 and 69 points below its
                ' heading, shared by the left and right labels.
                For LogIndx = 0 To 3
                    .LineHorizontal(Page, PageWidth - 75, TextY - (24 + LogIndx * 15), PageWidth - 150, Color.Black, 0)
                Next

                TextY = TextY - 90
                TempStr = "Sightings"
                .ShowingText(Page, TextX, TextY - 5, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(Page, TextX + 45, TextY - 20, "Objects (Vessels, flotsam, shark, oil slicks etc.)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(Page, CInt(LeftSpacing * 5.7), TextY - 20, "Position (Lat/Lon)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(Page, CInt(LeftSpacing * 7.7), TextY - 20, "Time UTC", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' Six rules 20 points apart, with rows numbered 1 to 5 from the second rule. The
                ' dividers at LeftSpacing 5.3 and 7.4 (x 318 and 444) split the object, position
                ' and time columns.
                For LogIndx = 1 To 6
                    If LogIndx > 1 Then .ShowingText(Page, TextX + 27, TextY - (5 + LogIndx * 20), LogIndx - 1 & ".", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .LineHorizontal(Page, PageWidth - 75, TextY - (10 + LogIndx * 20), PageWidth - 150, Color.Black, 0)
                Next
                .LineVertical(Page, CInt(LeftSpacing * 5.3), TextY - 10, 120, Color.Black, 0)
                .LineVertical(Page, CInt(LeftSpacing * 7.4), TextY - 10, 120, Color.Black, 0)

                TextY = TextY - 150
                ' LeftSpacing becomes (595 - 175) / 6 = 70, the column step of the administration
                ' grid; labels are centred at LeftSpacing * k + 70.
                LeftSpacing = (PageWidth - 175) / 6
                TempStr = "Administration"
                .ShowingText(Page, TextX, TextY - 5, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                If Alloc_Resource_Type = "Aviation" Then
                    TempStr = "ENGS ON"
                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                    .ShowingText(Page, (LeftSpacing * 1) + 70 - (TextSize.Width / 2), TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    TempStr = "DEPART (AD)"
                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                    .ShowingText(Page, (LeftSpacing * 2) + 70 - (TextSize.Width / 2), TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    TempStr = "ON-SEARCH"
                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                    .ShowingText(Page, (LeftSpacing * 3) + 70 - (TextSize.Width / 2), TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    TempStr = "OFF-SEARCH"
                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                    .ShowingText(Page, (LeftSpacing * 4) + 70 - (TextSize.Width / 2), TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    TempStr = "ARRIVE (AD)"
                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                    .ShowingText(Page, (LeftSpacing * 5) + 70 - (TextSize.Width / 2), TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    TempStr = "ENGS OFF"
                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                    .ShowingText(Page, (LeftSpacing * 6) + 70 - (TextSize.Width / 2), TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .LineVertical(Page, PageWidth - 75, TextY - 15, 100, Color.Black, 0)
                    ' Six rules 20 points apart, with rows numbered 1 to 4 from the third rule.
                    ' The dividers fall at CInt(70 * (k + 0.5)) + 60, that is 95, 165, 235, 305,
                    ' 375 and 445, between the label centres 140, 210, 280, 350, 420 and 490.
                    For LogIndx = 0 To 5
                        If LogIndx < 6 Then .LineHorizontal(Page, PageWidth - 75, TextY - (15 + LogIndx * 20), PageWidth - 150, Color.Black, 0)
                        If LogIndx > 1 Then .ShowingText(Page, TextX + 30, TextY - (10 + LogIndx * 20), LogIndx - 1 & ".", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .LineVertical(Page, CInt(LeftSpacing * (LogIndx + 0.5)) + 60, TextY - 15, 100, Color.Black, 0)
                    Next
                    .LineVertical(Page, TextX + 25, TextY - 15, 100, Color.Black, 0)
                Else
                    ' Non-aviation resources get four wider columns. Labels are centred at 175,
                    ' 280, 385 and 490, and the dividers are at 95, 218, 322 and 428 after CInt
                    ' rounds .5 to the even value.
                    TempStr = "VOYAGE START"
                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                    .ShowingText(Page, CInt((LeftSpacing * 1.5) + 70) - (TextSize.Width / 2), TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    TempStr = "ON-SEARCH"
                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                    .ShowingText(Page, (LeftSpacing * 3) + 70 - (TextSize.Width / 2), TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    TempStr = "OFF-SEARCH"
                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                    .ShowingText(Page, CInt((LeftSpacing * 4.5) + 70) - (TextSize.Width / 2), TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    TempStr = "VOYAGE END"
                    TextSize = Gfx.MeasureString(TempStr, SmallFont)
                    .ShowingText(Page, (LeftSpacing * 6) + 70 - (TextSize.Width / 2), TextY - 30, TempStr, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .LineVertical(Page, PageWidth - 75, TextY - 15, 60, Color.Black, 0)
                    .LineVertical(Page, CInt(LeftSpacing * 0.5) + 60, TextY - 15, 60, Color.Black, 0)
                    .LineVertical(Page, CInt(LeftSpacing * 2.25) + 60, TextY - 15, 60, Color.Black, 0)
                    .LineVertical(Page, CInt(LeftSpacing * 3.75) + 60, TextY - 15, 60, Color.Black, 0)
                    .LineVertical(Page, CInt(LeftSpacing * 5.25) + 60, TextY - 15, 60, Color.Black, 0)
                    .LineVertical(Page, TextX + 25, TextY - 15, 60, Color.Black, 0)
                    For LogIndx = 0 To 3
                        .LineHorizontal(Page, PageWidth - 75, TextY - (15 + LogIndx * 20), PageWidth - 150, Color.Black, 0)
                        If LogIndx > 1 Then .ShowingText(Page, TextX + 30, TextY - (10 + LogIndx * 20), LogIndx - 1 & ".", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    Next
                End If
                ' The total time line sits 140 points below the administration heading for both
                ' layouts.
                .ShowingText(Page, TextX + 50, TextY - 140, "Total Time:       Hours ............... Min ...............", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                Me.Cursor = Cursors.Default

                ' The brief goes into the Templates folder under MyPath, created when missing. The
                ' file name is built directly from the callsign in cell 0.
                If Not Directory.Exists(MyPath & "\Templates") Then Directory.CreateDirectory(MyPath & "\Templates")
                Filepath = MyPath & "\Templates"
                If Not Directory.Exists(Filepath) Then Directory.CreateDirectory(Filepath)
                Filepath = Filepath & "\" & gridAcftAlloc.CurrentRow.Cells(0).Value & " Search Brief.pdf"
                .WritePDF(Filepath)
                Loading = True
                ' Cell 13 is ticked once the file is written, with Loading raised just for this
                ' write; Save then stores it. Opening the file comes after.
                CType(gridAcftAlloc.CurrentRow.Cells(13), DataGridViewCheckBoxCell).Value = True
                Loading = False
                Save()
                ' The PDF path is handed to a new Process to open it. Disposing the Process object
                ' afterwards frees only the local handle, not the program that shows the file.
                StartDocument = New System.Diagnostics.Process
                StartInfo = New System.Diagnostics.ProcessStartInfo
                StartInfo.FileName = Filepath
                StartDocument.StartInfo = StartInfo
                StartDocument.Start()
                StartDocument.Dispose()
            End With
            ' Shown only after the file is written and opened, and only when no exception
            ' occurred.
            If BriefWarning Then MsgBox("The brief document could not fit all of the notes entered. Please review the Search Summary, Comms Plan and Task Notes and try again." & vbNewLine & "(to avoid an error please close the PDF Brief before re-publishing)", MsgBoxStyle.Information, "SAR Calculator")
        Catch ex As Exception
            ' Any exception anywhere in the Try lands here and is not rethrown. This includes a
            ' bad cell value, a failed PDF write and a failed file open. When the failure comes
            ' before WritePDF finishes, cell 13 is not ticked and Save is not called.
            Me.Cursor = Cursors.Default
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding and that the file isn't already open.", MsgBoxStyle.Critical, "SAR Calculator")
        Finally
            ' Runs in every outcome to release the screen Graphics and both fonts used for
            ' measuring.
            Gfx.Dispose() : SarcFont.Dispose() : SmallFont.Dispose()
        End Try

    End Sub

End Class
