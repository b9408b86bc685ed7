Partial Public Class frmDriftPlan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects the worksheet layout: 1 prints the oceanic drift plot and 2 the coastal search plan.
    ''' </summary>
    Public CalcType As Integer

    'TEMP Variables to hold input and output data coordinates
    ''' <summary>
    ''' Coordinate strings end in a hemisphere letter (N/S, E/W) and are stored in blocks of six
    ''' rows per datum.
    ''' </summary>
    Dim Longitude() As String
    Dim PlotDist() As String
    Dim PlotBrg() As String
    Dim DatumLat() As Double
    Dim DatumLong() As Double
    ''' <summary>
    ''' SearchRadius, DatumLat, DatumLong, DriftLine and DriftDist are read at index 1 for the first
    ''' datum and index 2 for the second.
    ''' </summary>
    Dim SearchRadius() As Integer
    Dim DriftLine() As Integer
    Dim DriftDist() As Single
    Public PlotType As Integer          '1 = DatumSelected    2 = Route Selected     0 = Point Selected
    Public DRteDTG() As String          'Drift Route Date-Time-Group
    '==============================================================================================================

    Friend WithEvents cmbLong As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLat As System.Windows.Forms.ComboBox
    Friend WithEvents txtLong As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtLat As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtHrs As System.Windows.Forms.TextBox
    Friend WithEvents lblTarget As System.Windows.Forms.Label
    Friend WithEvents chkWC As System.Windows.Forms.CheckBox
    Friend WithEvents PrtDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents txtLKPDTG As System.Windows.Forms.MaskedTextBox

    ''' <summary>
    ''' Draws one page of the drift worksheet for each call and tells the framework through
    ''' HasMorePages whether another page follows.
    ''' </summary>
    Private Sub PrtDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        '----------------------------------------------------------------------------
        'POSTS THE DRIFT PLAN INFORMATION TO THE WORKSHEET
        '----------------------------------------------------------------------------

        Static Page As Integer
        ' Page, Ldx and Bdx are Static, so they keep their values between PrintPage calls. The
        ' framework calls this handler once per page. Each block that ends the document resets
        ' them, so the next print starts again at page 1 with offset 0.
        Static Ldx As Integer
        Static Bdx As Integer
        Dim SChan As Integer
        Dim DATA_BRG As Integer                     'STORES COMPASS DIRECTION FROM DATUM
        Dim DATA_DIST As Single                     'STORES DISTANCE BETWEEN DATUMS (NM)
        Dim Cnt As Integer
        Dim DefArea As Integer

        Dim Title_Font As New Font("Arial", 12, FontStyle.Underline)
        Dim TopHead_Font As New Font("Arial", 12, FontStyle.Regular)
        Dim Head_Font As New Font("Arial", 11, FontStyle.Underline)
        Dim Sub_Font As New Font("Arial", 11, FontStyle.Regular)
        Dim Body_Font As New Font("Arial", 9, FontStyle.Regular)
        Dim Body_Font_B As New Font("Arial", 9, FontStyle.Bold)
        Dim MainTitle_Font As New Font("Arial", 14, FontStyle.Regular)
        Dim f2_params(2) As Double                  'FUNCTION PARAMETER
        Dim f3_params(2) As Double                  'RESULT
        Dim strDriftRoute As String

        ' The counter is 1 on the first call of a print job and 2 on a route's second page.
        Page = Page + 1             'NUMBER OF PRINTED PAGES

        'SET DRAWING VARIABLES FOR PHYSICAL PRINTABLE AREA
        Dim margins As System.Drawing.Printing.Margins = PrtDoc.DefaultPageSettings.Margins
        Dim Left As Integer = margins.Left
        Dim right As Integer = margins.Right
        Dim Top As Integer = margins.Top
        Dim Bottom As Integer = margins.Bottom
        Dim paperSize As System.Drawing.Printing.PaperSize = PrtDoc.DefaultPageSettings.PaperSize
        ' Margins and paper size are in hundredths of an inch. For example, Letter paper 850 wide
        ' with 100 margins on each side gives 650.
        Dim usableWidth As Integer = paperSize.Width - Left - right
        Dim usableHeight As Integer = paperSize.Height - Top - Bottom

        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        'DRAW A BORDER TO DEFINE THE PRINTABLE AREA
        e.Graphics.DrawLine(Pens.Black, Left, Top + 15, usableWidth + right, Top + 15)     'TOP LINE
        ' Bottom + usableHeight equals paper height minus the top margin, so this line sits one
        ' top-margin height above the paper's bottom edge.
        e.Graphics.DrawLine(Pens.Black, Left, Bottom + usableHeight, usableWidth + right, Bottom + usableHeight)   'BOTTOM LINE

        'ADD SAR CALCULATOR WATERMARK TO PRINTABLE AREA
        Dim Calc_Width As Integer = e.Graphics.MeasureString("SAR Calculator", Body_Font).Width
        Dim Calc_Height As Integer = e.Graphics.MeasureString("SAR Calculator", Body_Font).Height
        e.Graphics.DrawString("SAR Calculator", Body_Font, Brushes.Black, usableWidth + right - Calc_Width, Top + 15 - Calc_Height)

        'ADD CREATED DATE AT BOTTOM LEFT OF PAGE
        If STA Then
            e.Graphics.DrawString("Coastline Skills Institute", Body_Font_B, Brushes.Black, Left, Top + 15 - Calc_Height)
            e.Graphics.DrawString("Worksheet 1", Body_Font, Brushes.Black, Left, Bottom + usableHeight + 5 + Calc_Height)
        Else
            e.Graphics.DrawString("Worksheet 1", Body_Font_B, Brushes.Black, Left, Top + 15 - Calc_Height)
        End If
        e.Graphics.DrawString("Created: " & Date.Today, Body_Font, Brushes.Black, Left, Bottom + usableHeight + 5)

        Select Case CalcType
            Case 1  'DRIFT SEARCH PLAN
                'add "page x of n" to bottom of page
                Calc_Width = e.Graphics.MeasureString("Page " & Page & " of " & PlotType, Body_Font).Width
                Calc_Height = e.Graphics.MeasureString("Page " & Page & " of " & PlotType, Body_Font).Height
                e.Graphics.DrawString("Page " & Page & " of " & PlotType, Body_Font, Brushes.Black, usableWidth + right - Calc_Width, Bottom + usableHeight + 5)


                'HEADER {TITLE OF PAGE AND ALL DATA IN THE TOP LEFT OF PAGE}******************************************************************************************************************
                Dim Column As Single
                Dim Row As Single

                'ADD MAIN TITLE TO THE PAGE
                Calc_Width = e.Graphics.MeasureString("OCEANIC DRIFT PLOT {Drifted Datum}", MainTitle_Font).Width / 2
                Calc_Height = e.Graphics.MeasureString("OCEANIC DRIFT PLOT {Drifted Datum}", MainTitle_Font).Height

                Row = Top + 20
                Column = usableWidth / 2 + Left
                If PlotType = 1 Then
                    e.Graphics.DrawString("OCEANIC DRIFT PLOT {Drifted Datum}", MainTitle_Font, Brushes.Black, (Column - Calc_Width), (Row + Calc_Height))
                Else
                    e.Graphics.DrawString("OCEANIC DRIFT PLOT {Drifted Route}", MainTitle_Font, Brushes.Black, (Column - Calc_Width), (Row + Calc_Height))
                End If
                ' The header rows start below twice the title height plus a 20-unit gap.
                Row = Row + Calc_Height * 2 + 20


                Column = Left
                'LABEL DATA VALUES
                e.Graphics.DrawString("Drifted Target Type: ", TopHead_Font, Brushes.Black, Column, Row)
                e.Graphics.DrawString("Data Valid for: ", TopHead_Font, Brushes.Black, Column, Row + 30)
                If PlotType = 1 Then
                    e.Graphics.DrawString("1. Target (LKP): ", Sub_Font, Brushes.Black, Column, Row + 80)
                Else
                    e.Graphics.DrawString("1. Route WPT " & Page & ":", Sub_Font, Brushes.Black, Column, Row + 80)
                End If
                e.Graphics.DrawString("2. Sea Current Position: ", Sub_Font, Brushes.Black, Column, Row + 110)
                e.Graphics.DrawString("3. Wind Current Position: ", Sub_Font, Brushes.Black, Column, Row + 140)
                e.Graphics.DrawString("4. Leeway Drift Left Position: ", Sub_Font, Brushes.Black, Column, Row + 170)
                e.Graphics.DrawString("5. Leeway Drift Right Position: ", Sub_Font, Brushes.Black, Column, Row + 200)
                e.Graphics.DrawString("6. Search Area Datum Position: ", Sub_Font, Brushes.Black, Column, Row + 230)
                e.Graphics.DrawString("7. Search Radius: ", Sub_Font, Brushes.Black, Column, Row + 260)
                e.Graphics.DrawString("8. Search Area: ", Sub_Font, Brushes.Black, Column, Row + 290)
                If PlotType = 1 Then    'Point
                    e.Graphics.DrawString("Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)", Body_Font, Brushes.Black, Column, Row + 330)
                Else                    'Route WP 1
                    e.Graphics.DrawString("Note: All Bearings & Distances (BD) are referenced from the Route WPT " & Page & " coordinates (1)", Body_Font, Brushes.Black, Column, Row + 330)
                End If

                'DATA VALUES
                Calc_Width = e.Graphics.MeasureString("Data Valid for: ", TopHead_Font).Width
                Column = Left + Calc_Width + 20        'TWO SPACES FROM LABEL VALUES
                'FIND THE MIDWAY POINT

                Column = usableWidth / 2.5
                e.Graphics.DrawString(lblTarget.Text, TopHead_Font, Brushes.Black, Column, Row)      'TARGET TYPE

                If PlotType = 1 Then
                    'VALID FOR - DTG (LKP for target plot only)
                    If txtLKPDTG.Text > "" Then
                        Dim D As DateTime = CDate(txtLKPDTG.Text)
                        ' Hours are turned into minutes so that fractional hours survive. For
                        ' example, 1.5 h adds 90 minutes. Val reads non-numeric text as 0.
                        D = DateAdd(DateInterval.Minute, Val(txtHrs.Text) * 60, D)
                        e.Graphics.DrawString(Format(D, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)", TopHead_Font, Brushes.Black, Column, Row + 30)
                    Else
                        e.Graphics.DrawString(txtHrs.Text & "hr Drift Position - (LKP DTG not available)", TopHead_Font, Brushes.Black, Column, Row + 30)
                    End If
                End If

                'collect Extra information for drift plot
                Dim DRteDTG1 As DateTime
                Dim DRteDTG2 As DateTime
                Dim DRteDTGDiff As Single
                Dim DateTmp As DateTime
                Dim DriftHrs As Single

                DriftHrs = Val(txtHrs.Text)

                'route drift add additional information to Def bounded area
                If PlotType = 2 Then        'route
                    'calculate how many hours betweeen Drift Route DTGs
                    DRteDTG1 = DRteDTG(1)
                    DRteDTG2 = DRteDTG(2)
                    'calculate hours
                    DRteDTGDiff = DateDiff(DateInterval.Minute, DRteDTG1, DRteDTG2, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 60
                    ' DRteDTG is indexed by page, so waypoint 1's DTG is used on page 1 and
                    ' waypoint 2's on page 2. The text must convert to a DateTime.
                    DateTmp = DRteDTG(Page)      'CONVERT TO VARIANT SO CAN ADD HRS AND MINS
                    'FOR DRIFT OF THE DATUM{NO DRIFT OF ROUTE}, THE USER AN ENTERED A DRIFT TIME LARGER THEN ROUTE TIME.
                    'TO PRESENT THE TOTAL DRIFT HRS,DTG AND THE RESPECTIVE DATUM SEARCH AREA,
                    'THIS CODE WAS INSERTED TO CALCULATE THE TOTAL DRIFT HRS, DTG FOR THE RESPECTIVE DATUM BASE ON THE ROUTE WAY POINT(DRTEDTG)
                    DriftHrs = Val(txtHrs.Text)
                    ' Page 2 starts drifting from waypoint 2, so the leg time is taken off. With
                    ' 24 h of drift and waypoints 6 h apart, page 1 shows DTG1 + 24 h. Page 2
                    ' shows DTG2 + 18 h, which is the same end time.
                    If Page = 2 Then DriftHrs = DriftHrs - DRteDTGDiff      'DRIFT ROUTE DURATION
                    DateTmp = DateAdd(DateInterval.Minute, DriftHrs * 60, DateTmp)   'CONVERT TO HOURLY DTG
                    e.Graphics.DrawString(Format(DateTmp, "dd MMM yyyy HHmm") & "UTC (" & Format(DriftHrs, "###.#") & " hours of Drift)", TopHead_Font, Brushes.Black, Column, Row + 30)
                End If

                Calc_Width = e.Graphics.MeasureString("6. Search Area Datum Position: ", Sub_Font).Width
                Column = Left + usableWidth / 2.5
                'DATUM COORDINATES
                e.Graphics.DrawString(Latitude(Ldx) & " " & Longitude(Ldx), Sub_Font, Brushes.Black, Column, Row + 80)

                'SEA CURRENT COORDINATES DERIVED FROM FORCE 3 ({LDX + 1})
                e.Graphics.DrawString(Latitude(Ldx + 1) & " " & Longitude(Ldx + 1) & "  (BD:" & PlotBrg(Bdx) & "/" & PlotDist(Bdx) & ")", Sub_Font, Brushes.Black, Column, Row + 110)
                'WIND CURRENT COORDINATES DERIVED FROM FORCE 4 ({LDX + 2})
                If chkWC.Checked Then
                    e.Graphics.DrawString(Latitude(Ldx + 2) & " " & Longitude(Ldx + 2) & "  (BD:" & PlotBrg(Bdx + 1) & "/" & PlotDist(Bdx + 1) & ")", Sub_Font, Brushes.Black, Column, Row + 140)
                Else
                    e.Graphics.DrawString("Not Applied", Sub_Font, Brushes.Black, Column, Row + 140)
                End If
                'LEEWAY DRIFT LEFT COORDINATES
                e.Graphics.DrawString(Latitude(Ldx + 3) & " " & Longitude(Ldx + 3) & "  (BD:" & PlotBrg(Bdx + 2) & "/" & PlotDist(Bdx + 2) & ")", Sub_Font, Brushes.Black, Column, Row + 170)
                'LEEWAY DRIFT RIGHT COORDINATES
                e.Graphics.DrawString(Latitude(Ldx + 4) & " " & Longitude(Ldx + 4) & "  (BD:" & PlotBrg(Bdx + 3) & "/" & PlotDist(Bdx + 3) & ")", Sub_Font, Brushes.Black, Column, Row + 200)
                'DRIFT DATUM COORDINATES
                e.Graphics.DrawString(Latitude(Ldx + 5) & " " & Longitude(Ldx + 5) & "  (BD:" & PlotBrg(Bdx + 4) & "/" & PlotDist(Bdx + 4) & ")", Sub_Font, Brushes.Black, Column, Row + 230)
                'SEARCH RADIUS
                e.Graphics.DrawString(SearchRadius(Page), Sub_Font, Brushes.Black, Column, Row + 260)
                'SEARCH AREA
                e.Graphics.DrawString(CInt(SearchRadius(Page) ^ 2 * Math.PI) & " sqnm", Sub_Font, Brushes.Black, Column, Row + 290)

                'DEF BOUNDED AREA********************************************************************************************************************************************************************
                'THIS COORDINATES ARE THE  EDO CIRCLE COORDINATES

                'DRAW LINE
                e.Graphics.DrawLine(Pens.Black, Left, Row + 370, usableWidth + right, Row + 370)
                If PlotType = 1 Then
                    e.Graphics.DrawString("DATUM BOUNDED AREA", Sub_Font, Brushes.Black, Left, Row + 390)
                Else
                    e.Graphics.DrawString("DATUM " & Page & " BOUNDED AREA", Sub_Font, Brushes.Black, Left, Row + 390)
                End If

                e.Graphics.DrawString("Orientation: " & PlotBrg(Bdx + 4) & " degrees", Sub_Font, Brushes.Black, Left, Row + 410)
                ' The bounded area is a square with side 2r, so its area is 4r squared. For
                ' example, a 10 nm radius gives 400 sqnm.
                e.Graphics.DrawString("Area (sqnm): " & Format(SearchRadius(Page) * 2 * (SearchRadius(Page) * 2), "#,###"), Sub_Font, Brushes.Black, Left, Row + 430)
                e.Graphics.DrawString("Coordinates;", Sub_Font, Brushes.Black, Left, Row + 450)

                'POSITION OF DRIFT DATUM ON WORKSHEET

                'SEARCH OUT THE DRIFTED DATUM BOUNDED COORDINATES
                For i = 1 To 4
                    ' BoxCoords is called for corners 1 to 4 of the box around this page's datum.
                    ' The box is turned to the datum bearing PlotBrg(Bdx + 4), and the corners are
                    ' joined into one block of lines.
                    strDriftRoute = strDriftRoute & BoxCoords(DatumLat(Page), DatumLong(Page), SearchRadius(Page), PlotBrg(Bdx + 4), i) & vbCrLf
                Next
                e.Graphics.DrawString(strDriftRoute, Sub_Font, Brushes.Black, Left, Row + 470)

                ''''''''''''''''''''''''''''''''''''''''''''''''DEF BOUNDED AREA''''''''''''''''''''''''''''''''''''''''''''''''
                If Page = 2 Then
                    Column = Left + usableWidth / 2
                    e.Graphics.DrawString("COMBINED DATUM BOUNDED AREA", Sub_Font, Brushes.Black, Column, Row + 390)

                    ' Cnt walks the two drift datum rows. It is 5 for the first datum (row 0 + 5)
                    ' and 11 for the second (row 6 + 5).
                    Cnt = 5
                    'LOOP THROUGH TWO ROUTE DATUMS AND CONVERT LAT AND LONG TO RADIANS
                    For i = 0 To 1
                        'TRANSFER LATITUDE AND LONGTITUDE TO CONVERTION FUNCTION
                        f2_params(i) = DegToRad(ConvLatDegDec(Latitude(Cnt)))
                        ' The hemisphere letter is the last character of the coordinate string.
                        ' The conversion returns a magnitude, and the sign is applied here: S and
                        ' W make the value negative.
                        SChan = Len(Latitude(Cnt))              'GET LAST CHARACTER {DIRECTION}
                        If Mid(Latitude(Cnt), SChan, 1) = "S" Then f2_params(i) = f2_params(i) * -1

                        f3_params(i) = DegToRad(ConvLonDegDec(Longitude(Cnt)))
                        SChan = Len(Longitude(Cnt))            'GET LAST CHARACTER {DIRECTION}
                        If Mid(Longitude(Cnt), SChan, 1) = "W" Then f3_params(i) = f3_params(i) * -1
                        Cnt = 11
                    Next

                    'CALCULATE THE DISTANCE AND BEARING BETWEEN THE TWO DRIFTED DATUMS
                    strDriftRoute = DriftedRoute(f2_params(0), f3_params(0), f2_params(1), f3_params(1), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)

                    'FORMAT DISTANCE RADIANS TO NAUTICAL-MILES
                    DATA_DIST = DistRadtoNM(Distance(f2_params(0), f2_params(1), f3_params(0), f3_params(1)))

                    ' DriftLine(2) holds the true bearing from the first datum to the second. It
                    ' is also the bearing passed to DriftedRoute.
                    e.Graphics.DrawString("BD between Datums: " & DriftLine(2) & " (T) " & DATA_DIST & "nm", Sub_Font, Brushes.Black, Column, Row + 410)

                    'CALCULATE AREA OF DEF BOS
                    DefArea = (SearchRadius(1) + SearchRadius(2)) * (DATA_DIST + (SearchRadius(1) + SearchRadius(2)))
                    e.Graphics.DrawString(strDriftRoute, Sub_Font, Brushes.Black, Column, Row + 430)      'DRIFTED ROUTE
                End If

                ' The document ends when the page number reaches PlotType, so a route prints one
                ' page for each waypoint datum.
                If PlotType = Page Then
                    e.HasMorePages = False              'FINISH DOCUMENT {PRINTING}
                    Page = 0                            'Reset static variables for next print
                    Ldx = 0
                    Bdx = 0
                Else                                    'START NEXT PAGE
                    e.HasMorePages = True               'ADD NEW PAGE
                    ' Each datum fills six coordinate rows: the LKP or waypoint, sea current, wind
                    ' current, leeway left, leeway right and drift datum. Page 1 reads
                    ' Latitude(0..5) and page 2 reads Latitude(6..11).
                    Ldx = 6                             'Line 6 in Drift worksheet contains the first plotted datum.
                    ' Each datum also has five bearing/distance entries, one for each derived row.
                    ' Page 1 uses PlotBrg(0..4) and page 2 uses PlotBrg(5..9).
                    Bdx = 5                             'Variable used for relative offset within Drift worksheet
                End If

            Case 2  'COASTAL SEARCH PLAN

                'HEADER {TITLE OF PAGE AND ALL DATA IN THE TOP LEFT OF PAGE}*********************************************************************************************
                Dim Column As Single
                Dim Row As Single
                Row = Top + 20
                Dim Col_Mid As Single

                'ADD MAIN TITLE TO THE PAGE
                Column = usableWidth / 2 + Left
                Column = Left
                Calc_Width = e.Graphics.MeasureString("COASTAL SEARCH PLAN", MainTitle_Font).Width / 2
                Calc_Height = e.Graphics.MeasureString("COASTAL SEARCH PLAN", MainTitle_Font).Height
                If PlotType = 1 Then
                    e.Graphics.DrawString("COASTAL DRIFT PLOT {Drifted Datum}", MainTitle_Font, Brushes.Black, Column, Row + Calc_Height)
                Else
                    e.Graphics.DrawString("COASTAL DRIFT PLOT {Drifted Route}", MainTitle_Font, Brushes.Black, Column, Row + Calc_Height)
                End If
                Row = Row + Calc_Height * 2 + 20

                'PRINT DATA VALUES
                Column = Left
                ' Col_Mid is the value column and Col2_Mid is the second-waypoint column at 1.5
                ' times that position. For example, with a usable width of 650 and a left margin
                ' of 100, the columns fall at 375 and 562.5.
                Col_Mid = usableWidth / 2 + Left / 2
                'LABEL DATA VALUES
                e.Graphics.DrawString("Drifted Target Type: ", TopHead_Font, Brushes.Black, Column, Row)
                e.Graphics.DrawString(lblTarget.Text, TopHead_Font, Brushes.Black, Col_Mid, Row)      'TARGET TYPE
                e.Graphics.DrawString("Target LKP: ", TopHead_Font, Brushes.Black, Column, Row + 30)
                e.Graphics.DrawString(txtLat.Text & cmbLat.Text & "  " & txtLong.Text & cmbLong.Text, TopHead_Font, Brushes.Black, Col_Mid, Row + 30)
                e.Graphics.DrawString("LKP DTG: ", TopHead_Font, Brushes.Black, Column, Row + 60)
                ' Val reads only the leading numeric characters, so the DTG line is drawn only
                ' when the text starts with a non-zero number.
                If Val(txtLKPDTG.Text) > 0 Then
                    Dim DTG As DateTime = CDate(txtLKPDTG.Text)
                    e.Graphics.DrawString(txtLKPDTG.Text & " UTC", TopHead_Font, Brushes.Black, Col_Mid, Row + 60)
                End If
                e.Graphics.DrawString("Data Valid for: ", TopHead_Font, Brushes.Black, Column, Row + 90)
                If PlotType = 1 Then       'point
                    'VALID FOR - DTG (LKP for target plot only)
                    If txtLKPDTG.Text > "" Then
                        Dim D As DateTime = CDate(txtLKPDTG.Text)
                        D = DateAdd(DateInterval.Minute, Val(txtHrs.Text) * 60, D)
                        e.Graphics.DrawString(Format(D, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)", TopHead_Font, Brushes.Black, Col_Mid, Row + 90)
                    Else
                        e.Graphics.DrawString(txtHrs.Text & "hr Drift Position - (LKP DTG not available)", TopHead_Font, Brushes.Black, Col_Mid, Row + 90)
                    End If
                End If

                'collect Extra information for drift plot
                Dim DRteDTG1 As DateTime
                Dim DRteDTG2 As DateTime
                Dim DRteDTGDiff As Single
                Dim DateTmp As DateTime
                Dim DriftHrs As Single
                Dim DriftHrs2 As Single

                DriftHrs = Val(txtHrs.Text)

                'route drift add additional information to Def bounded area
                If PlotType = 2 Then
                    ' If reading or converting either route DTG throws, the valid-for line notes that
                    ' the route DTG is not available and DriftHrs2 uses the drift hours less any leg time found.
                    Try
                        'calculate how many hours betweeen Drift Route DTGs
                        DRteDTG1 = DRteDTG(1)
                        DRteDTG2 = DRteDTG(2)
                        'calculate hours
                        DRteDTGDiff = DateDiff(DateInterval.Minute, DRteDTG1, DRteDTG2, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 60
                        DateTmp = DRteDTG(1)      'CONVERT TO VARIANT SO CAN ADD HRS AND MINS
                        'FOR DRIFT OF THE DATUM{NO DRIFT OF ROUTE}, THE USER AN ENTERED A DRIFT TIME LARGER THEN ROUTE TIME.
                        'TO PRESENT THE TOTAL DRIFT HRS,DTG AND THE RESPECTIVE DATUM SEARCH AREA,
                        'THIS CODE WAS INSERTED TO CALCULATE THE TOTAL DRIFT HRS, DTG FOR THE RESPECTIVE DATUM BASE ON THE ROUTE WAY POINT(DRTEDTG)
                        DriftHrs = Val(txtHrs.Text)
                        ' DriftHrs2 is the drift time left after waypoint 2 and feeds its drift
                        ' rate. For example, 24 h minus a 6 h leg leaves 18 h.
                        DriftHrs2 = DriftHrs - DRteDTGDiff
                        ' The coastal sheet shows one valid time for both waypoints: waypoint 1's
                        ' DTG plus the full drift hours.
                        DateTmp = DateAdd(DateInterval.Minute, DriftHrs * 60, DateTmp)   'CONVERT TO HOURLY DTG
                        e.Graphics.DrawString(Format(DateTmp, "dd MMM yyyy HHmm") & " UTC (" & Format(DriftHrs, "###.#") & " hours of Drift)", TopHead_Font, Brushes.Black, Col_Mid, Row + 90)
                    Catch ex As Exception
                        DriftHrs2 = Val(txtHrs.Text) - DRteDTGDiff
                        e.Graphics.DrawString(txtHrs.Text & "hr Drift Position - (Route DTG not available)", TopHead_Font, Brushes.Black, Col_Mid, Row + 90)
                    End Try
                End If

                'SEARCH AREA CALCULATIONS
                Dim Col2_Mid As Single = Col_Mid * 1.5
                e.Graphics.DrawString(UCase("Search Area Calculations"), Head_Font, Brushes.Black, Column, Row + 150)
                If PlotType = 2 Then    'Route
                    e.Graphics.DrawString("{Route Waypoint 1}", Sub_Font, Brushes.Black, Col_Mid + 10, Row + 150)
                    e.Graphics.DrawString("(Route Waypoint 2)", Sub_Font, Brushes.Black, Col2_Mid + 10, Row + 150)
                End If

                'SEARCH AREA DATUM
                e.Graphics.DrawString("Search Area Datum: ", Sub_Font, Brushes.Black, Column, Row + 180)
                e.Graphics.DrawString(Latitude(2) & "  " & Longitude(2), Sub_Font, Brushes.Black, Col_Mid, Row + 180)
                If PlotType = 2 Then
                    e.Graphics.DrawString(Latitude(5) & "  " & Longitude(5), Sub_Font, Brushes.Black, Col2_Mid, Row + 180)

                End If

                'SEARCH AREA RADIUS
                e.Graphics.DrawString("Search Area Radius: ", Sub_Font, Brushes.Black, Column, Row + 210)
                e.Graphics.DrawString(SearchRadius(1) & "nm", Sub_Font, Brushes.Black, Col_Mid, Row + 210)
                If PlotType = 2 Then e.Graphics.DrawString(SearchRadius(2) & "nm", Sub_Font, Brushes.Black, Col2_Mid, Row + 210)

                'SEARCH AREA SIZE
                e.Graphics.DrawString("Search Area Size (SQNM): ", Sub_Font, Brushes.Black, Column, Row + 240)
                e.Graphics.DrawString(Format(SearchRadius(1) ^ 2 * Math.PI, "#,###") & "sqnm", Sub_Font, Brushes.Black, Col_Mid, Row + 240)
                If PlotType = 2 Then e.Graphics.DrawString(Format(SearchRadius(2) ^ 2 * Math.PI, "#,###") & "sqnm", Sub_Font, Brushes.Black, Col2_Mid, Row + 240)

                'SEARCH AREA MOVEMENT
                e.Graphics.DrawString("Target Drift: ", Sub_Font, Brushes.Black, Column, Row + 270)
                '------------------------------------------------------------------ USE first drift plot (Page 1) for the Single WPT Drift.
                e.Graphics.DrawString(DriftLine(1) & " deg  -  " & DriftDist(1) & "nm", Sub_Font, Brushes.Black, Col_Mid, Row + 270)
                ' Both waypoints print the first drift bearing. Only the distance differs between
                ' the two columns.
                If PlotType = 2 Then e.Graphics.DrawString(DriftLine(1) & " deg  -  " & DriftDist(2) & "nm", Sub_Font, Brushes.Black, Col2_Mid, Row + 270)
                '-----------------------
                e.Graphics.DrawString("Rate of Drift: ", Sub_Font, Brushes.Black, Column, Row + 300)

                ' The bearing is zero-padded to three digits, so 45 prints as 045.
                Dim strDriftDist As String = Format(DriftLine(1), "000")
                ' Knots are nautical miles divided by drift hours. For example, 12 nm over 24 h is
                ' 0.5 kts, shown to at most two decimals.
                Dim strDriftDist2 As String = Format(DriftDist(1) / DriftHrs, "#0.##")
                e.Graphics.DrawString(strDriftDist & " deg @ " & strDriftDist2 & "kts", Sub_Font, Brushes.Black, Col_Mid, Row + 300)   '--- USE first drift plot (Page 1) for the Single WPT Drift.
                If PlotType = 2 Then
                    ' Waypoint 2's rate uses its own remaining drift time. For example, 9 nm over
                    ' 18 h is 0.5 kts.
                    strDriftDist2 = Format(DriftDist(2) / DriftHrs2, "#0.##")
                    e.Graphics.DrawString(strDriftDist & " deg  @  " & strDriftDist2 & "kts", Sub_Font, Brushes.Black, Col2_Mid, Row + 300)
                End If

                'DEF BOUNDED AREA
                'COORDINATES FOR SEARCH AREA BOUNDRY
                e.Graphics.DrawString("Bounded Area Coordinates; ", Sub_Font, Brushes.Black, Column, Row + 350)
                '------------------------------------------------------------------
                For i = 0 To 3
                    ' BoxCoords corners are numbered 1 to 4, hence i + 1. Each corner goes on its
                    ' own line, 20 units below the last.
                    e.Graphics.DrawString(BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), i + 1), Sub_Font, Brushes.Black, Col_Mid, Row + 350 + i * 20)
                Next
                '------------------------------------------------------------------ Find the bounded area box points for the second datum.
                If PlotType = 2 Then    'FOR COASTAL ROUTES
                    'ADD DEF BOUNDED AREA INFO
                    For i = 0 To 3
                        ' The second box is also turned to DriftLine(1), so both boxes share the
                        ' first drift direction.
                        e.Graphics.DrawString(BoxCoords(DatumLat(2), DatumLong(2), SearchRadius(2), DriftLine(1), i + 1), Sub_Font, Brushes.Black, Col2_Mid, Row + 350 + i * 20)
                    Next

                    'COMBINED BOUNDED AREAS
                    'TAKEN FROM DRIFT PLOT SULTION
                    e.Graphics.DrawString("Combined Datum Area: ", Sub_Font, Brushes.Black, Column, Row + 460)
                    ' Unlike the oceanic page, the stored numeric datums are passed in directly
                    ' rather than re-parsed from the coordinate strings.
                    strDriftRoute = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)

                    'FORMAT DRIFT-BRG BETWEEN DATUMS, DISTANCE AND ROUTE DIRECTION
                    DATA_DIST = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))
                    strDriftDist = Format(DriftLine(2), "000")
                    e.Graphics.DrawString("Bearing & Distance between Datums: " & strDriftDist & " (T) " & DATA_DIST & "nm", Sub_Font, Brushes.Black, Col_Mid, Row + 460)

                    'CALCULATE AREA OF DEF BOS
                    DefArea = (SearchRadius(1) + SearchRadius(2)) * (DATA_DIST + (SearchRadius(1) + SearchRadius(2)))
                    e.Graphics.DrawString(strDriftRoute, Sub_Font, Brushes.Black, Col_Mid, Row + 480)

                    'PAGE NUMBERING FOR DRIFT PLOT{ Datum, Route}
                    '---------------------------------------
                    Calc_Width = e.Graphics.MeasureString("Page " & Page & " of 1", Body_Font).Width
                    Calc_Height = e.Graphics.MeasureString("Page " & Page & " of 1", Body_Font).Height
                    e.Graphics.DrawString("Page " & Page & " of 1", Body_Font, Brushes.Black, usableWidth + right - Calc_Width, Bottom + usableHeight + 5)
                End If


                ' Coastal printing always ends after one page, and the statics are reset for the
                ' next print.
                e.HasMorePages = False                  'FINISH DOCUMENT {PRINTING}
                Page = 0                                'Reset static variables for next print
                Ldx = 0
                Bdx = 0
        End Select
        Title_Font.Dispose() : TopHead_Font.Dispose() : Head_Font.Dispose() : Sub_Font.Dispose()
        Body_Font.Dispose() : Body_Font_B.Dispose() : MainTitle_Font.Dispose()

    End Sub

End Class
