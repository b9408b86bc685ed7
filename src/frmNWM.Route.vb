' Turns a last known position, drift inputs and an optional two-point route into drifted search
' datums, search radii and map-plotting values for up to four legs. ProcessRoute reads the form's
' fields and converts hemisphere-tagged coordinate strings to signed radians. It moves each leg's
' start through great-circle displacements: a first drift vector, an optional wind/current step,
' then two leeway directions. The midpoint of the two leeway points becomes that leg's datum. Each
' leg writes six consecutive Latitude/Longitude slots and fills DatumLat, DatumLong, SearchRadius,
' DriftLine, DriftRate, PlotBrg and PlotDist at Leg-based indexes. A successful run enables
' saving, printing and plotting and marks the form dirty; a failed check or an exception clears
' the results and disables those outputs.
Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drift distance in nautical miles from each leg's start to its datum, stored at index Leg+1,
    ''' so slots 1 to 4 are used.
    ''' </summary>
    Private DriftDist(4) As Single
    ''' <summary>
    ''' Straight-run route points sit at indexes 1 and 2. The code treats an S at character 9 of a
    ''' latitude string, and a W at character 10 of a longitude string, as negative.
    ''' </summary>
    Public DRteLats(2) As String
    Public DrteLons(2) As String
    ''' <summary>
    ''' Set True only at the end of a successful ProcessRoute run.
    ''' </summary>
    Private BoolDirty As Boolean
    ''' <summary>
    ''' Save As is enabled after a run only when this holds a non-empty name.
    ''' </summary>
    Private SavedFile As String

    Friend WithEvents cmbLong As System.Windows.Forms.ComboBox
    Friend WithEvents mnuPDFPlot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTxtPlot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCoords As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSARCMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWizard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents numDre As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtFEx As System.Windows.Forms.TextBox
    Friend WithEvents txtFEy As System.Windows.Forms.TextBox
    Friend WithEvents btnCoords As System.Windows.Forms.Button
    Friend WithEvents btnDriftPlot As System.Windows.Forms.Button
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbSF As System.Windows.Forms.ComboBox
    Friend WithEvents numDe As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBrg2 As System.Windows.Forms.TextBox
    Friend WithEvents txtKts2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBrg As System.Windows.Forms.TextBox
    Friend WithEvents txtKts As System.Windows.Forms.TextBox
    Friend WithEvents cmbLat As System.Windows.Forms.ComboBox
    Friend WithEvents txtLong As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtLat As System.Windows.Forms.MaskedTextBox


    ''' <summary>
    ''' Legs run from 0 to StartRoute. In a four-leg search-window run, legs 0 and 2 start at route
    ''' point 1 and legs 1 and 3 at route point 2. Legs 2 and 3 are timed to the search end rather
    ''' than the search start.
    ''' </summary>
    Public Sub ProcessRoute()
        Dim LegTime1 As Single
        Dim LegTime2 As Single
        Dim TimeS As Single
        Dim Leg1 As Integer
        Dim Leg As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim n As Integer
        Dim TrueCourse As Double
        Dim Speed As Single
        Dim DLR As Integer
        Dim DLR2 As Integer
        Dim Dist As Single
        Dim DriftErr As Single
        Dim DLRDist As Single
        Dim DLRDist1 As Single
        Dim DLRDist2 As Single
        Dim RouteDist1 As Double
        Dim RouteDist2 As Single
        Dim RouteDist3 As Double
        Dim RouteDist4 As Single
        Dim XTepsDist As Single
        Dim DistDatum As Double
        Dim DWLon As Double
        Dim Datum(26) As Double
        Dim DatumLon(26) As Double
        Dim RouteStart As Boolean
        Dim xxxMisc As String
        ' Last leg index: PlotType 1 gives a single leg 0, PlotType 2 gives legs 0 and 1, and a
        ' search window raises it to 3.
        Dim StartRoute As Integer = PlotType - 1

        Try
            'Ensure all data fields have a value.
            If txtStartSearch.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo NoRoute
            End If
            If txtFEx.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo NoRoute
            End If
            If txtFEy.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo NoRoute
            End If
            ' Val reads only a leading number, so a DTG that is empty or does not start with a
            ' nonzero number is rejected.
            If Val(txtLKPDTG.Text) = 0 Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo NoRoute
            End If
            lblDatum.Text = ""
            lblRad.Text = ""

            Leg1 = 1
            Dim DW1 As Date
            Dim DW0 As Date
            Dim DW3 As Date
            Dim DW4 As Date
            Dim DW5 As Date
            'LegTime1 time from LKP to drift planning start time
            DW1 = txtLKPDTG.Text
            DW0 = txtStartSearch.Text
            ' Whole minutes divided by 60 give fractional hours. For example, LKP 0800 to start
            ' 1130 is 210 minutes, or 3.5 h. A start before the LKP gives a negative time.
            LegTime1 = (DateDiff(DateInterval.Minute, DW1, DW0, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)) / 60
            ' The masked text plus the hemisphere choice form the string whose S or W is tested by
            ' position in the leg loop.
            Latitude(0) = txtLat.Text & cmbLat.SelectedItem
            Longitude(0) = txtLong.Text & cmbLong.SelectedItem

            'For Straight Runs calculate leg time1 from the first route point
            'and LegTime2 as the time between the route points.
            If PlotType = 2 Then
                DW3 = DRteDTG(1)
                DW4 = DRteDTG(2)
                ' LegTime2 is the transit time between route points. It is later subtracted so the
                ' second point drifts for a shorter time.
                LegTime2 = DateDiff(DateInterval.Minute, DW3, DW4, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) / 60
                LegTime1 = (DateDiff(DateInterval.Minute, DW3, DW0, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)) / 60
                Latitude(0) = DRteLats(1)
                Longitude(0) = DrteLons(1)
                Latitude(6) = DRteLats(2)
                Longitude(6) = DrteLons(2)
                If SearchWindow = True Then
                    Latitude(12) = DRteLats(1)
                    Longitude(12) = DrteLons(1)
                    Latitude(18) = DRteLats(2)
                    Longitude(18) = DrteLons(2)
                    StartRoute = 3
                    DW5 = txtEndSearch.Text
                    ' TimeS holds the hours from route point 1 to the end of the search, used for
                    ' legs 2 and 3.
                    TimeS = (DateDiff(DateInterval.Minute, DW3, DW5, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)) / 60
                End If
            End If

            'Creates a drifted datum for each leg
            n = 0
            ' i is the base of a five-slot block in Datum/DatumLon. Legs 0 and 2 use 0 to 4 and
            ' legs 1 and 3 use 5 to 9, switched at the end of each leg.
            i = 0
            For Leg = 0 To StartRoute
                ' Latitude(Leg*6) is the leg start. It is converted to decimal degrees, then the
                ' hemisphere letter supplies the sign.
                Datum(i) = ConvLatDegDec(Latitude(Leg * 6 + k))
                If Mid(Latitude(Leg * 6 + k), 9, 1) = "S" Then Datum(i) = Datum(i) * -1
                ' On a bad value, clear the entry box if the value came from it (always on leg 0),
                ' then stop through NoRoute.
                If CheckLatitude(Datum(i), Latitude(Leg * 6 + k)) = False Then
                    If Latitude(Leg * 6 + k) = txtLat.Text & cmbLat.Text Then txtLat.Text = ""
                    If Leg = 0 Then txtLat.Text = ""
                    GoTo NoRoute
                End If
                DatumLon(i) = ConvLonDegDec(Longitude(Leg * 6 + k))
                If Mid(Longitude(Leg * 6 + k), 10, 1) = "W" Then DatumLon(i) = DatumLon(i) * -1
                If CheckLongitude(DatumLon(i), Longitude(Leg * 6 + k)) = False Then
                    If Longitude(Leg * 6 + k) = txtLong.Text & cmbLong.Text Then txtLong.Text = ""
                    If Leg = 0 Then txtLong.Text = ""
                    GoTo NoRoute
                End If

                ' n is the first of five result slots after the start: n is the drift vector, n+1
                ' wind/current, n+2 and n+3 the leeway points, and n+4 the datum. For example, leg
                ' 1 starts at 6 and fills 7 to 11.
                n = Leg * 6 + k + 1
                If n = 14 Then RouteStart = True

                ' Knots times hours gives nautical miles, and the factor π/10800 turns them into
                ' radians of arc. For example, 2 kts for 3.5 h is 7 NM, about 0.002036 rad. The
                ' course factor is π/180.
                Dist = 0.0002908882086657216 * Val(txtKts2.Text * LegTime1)
                TrueCourse = 0.017453292519943295 * Val(txtBrg2.Text)
                Datum(i) = (Datum(i) * Math.PI / 180)
                DatumLon(i) = (DatumLon(i) * Math.PI / 180)
                ' RouteDist1/RouteDist3 carry the current point's latitude and longitude in
                ' radians from one displacement to the next.
                RouteDist1 = Datum(i)
                RouteDist3 = DatumLon(i)
                If CheckLatitude(Datum(i), Latitude(Leg * 6 + k)) = False Then
                    Exit Sub
                End If
                If CheckLongitude(DatumLon(i), Longitude(Leg * 6 + k)) = False Then
                    Exit Sub
                End If
                ' Spherical destination formula: the new latitude comes from the start latitude,
                ' the arc distance and the course.
                DistDatum = Math.Asin(Math.Sin(RouteDist1) *
                Math.Cos(Dist) + Math.Cos(RouteDist1) *
                Math.Sin(Dist) * Math.Cos(TrueCourse))

                ' A zero cosine would divide by zero in the longitude term, so the start longitude
                ' is kept.
                If Math.Cos(DistDatum) = 0 Then
                    DWLon = RouteDist3
                Else
                    DWLon = RouteDist3 + Math.Asin(Math.Sin(TrueCourse) * Math.Sin(Dist) / Math.Cos(DistDatum)) +
                    Math.PI - Math.PI
                End If
                Latitude(n) = ConvLatDecDeg(DistDatum * 180 / Math.PI)
                Longitude(n) = ConvLonDecDeg(DWLon * 180 / Math.PI)
                Datum(i + 1) = DistDatum
                DatumLon(i + 1) = DWLon
                RouteDist1 = Datum(i + 1)
                RouteDist3 = DatumLon(i + 1)

                ' When wind/current is off, slot i+2 and slot n+1 copy the previous point. This
                ' keeps the slot layout fixed and starts leeway from the end of the drift vector.
                If chkWC.Checked = True Then
                    Dim BrgLeg As Single
                    Dim SpdLeg As Single
                    ' The wind/current direction depends on the bearing text and the current
                    ' latitude in degrees.
                    BrgLeg = (WindCurrentDir(txtBrg.Text, RadToDeg(Datum(i))))
                    SpdLeg = WindCurrentV(txtKts.Text)
                    Dist = 0.0002908882086657216 * (SpdLeg * Val(LegTime1))
                    TrueCourse = 0.017453292519943295 * BrgLeg
                    DistDatum = Math.Asin(Math.Sin(RouteDist1) *
                    Math.Cos(Dist) + Math.Cos(RouteDist1) *
                    Math.Sin(Dist) * Math.Cos(TrueCourse))

                    If Math.Cos(DistDatum) = 0 Then
                        DWLon = RouteDist3
                    Else
                        DWLon = RouteDist3 + Math.Asin(Math.Sin(TrueCourse) * Math.Sin(Dist) / Math.Cos(DistDatum)) +
                        Math.PI - Math.PI
                    End If
                    Datum(i + 2) = DistDatum
                    DatumLon(i + 2) = DWLon
                    RouteDist1 = Datum(i + 2)
                    RouteDist3 = DatumLon(i + 2)

                    Latitude(n + 1) = ConvLatDecDeg(DistDatum * 180 / Math.PI)
                    Longitude(n + 1) = ConvLonDecDeg(DWLon * 180 / Math.PI)
                Else
                    RouteDist1 = Datum(i + 1)
                    RouteDist3 = DatumLon(i + 1)
                    Datum(i + 2) = Datum(i + 1)
                    DatumLon(i + 2) = DatumLon(i + 1)
                    Latitude(n + 1) = Latitude(n)
                    Longitude(n + 1) = Longitude(n)
                End If

                ' The two leeway courses are offset by -LR(2) and +LR(2) from the same bearing
                ' input, giving the two divergence directions.
                DLR = LeewayDir(txtBrg.Text, LR(2) * -1)
                DLR2 = LeewayDir(txtBrg.Text, LR(2))

                ' Leeway speed is linear in the speed input. For example, 20 kts with LR(0)=0.03
                ' and LR(1)=0.1 gives 0.7 kts, or 2.45 NM over 3.5 h.
                Speed = (Val(txtKts.Text) * LR(0)) + LR(1)
                Dist = Val(LegTime1) * Speed
                Dist = 0.0002908882086657216 * Dist

                TrueCourse = 0.017453292519943295 * DLR

                DistDatum = Math.Asin(Math.Sin(RouteDist1) *
                      Math.Cos(Dist) + Math.Cos(RouteDist1) *
                      Math.Sin(Dist) * Math.Cos(TrueCourse))

                If Math.Cos(DistDatum) = 0 Then
                    DWLon = RouteDist3
                Else
                    DWLon = RouteDist3 + Math.Asin(Math.Sin(TrueCourse) * Math.Sin(Dist) / Math.Cos(DistDatum)) +
                    Math.PI - Math.PI
                End If
                Latitude(n + 2) = ConvLatDecDeg(DistDatum * 180 / Math.PI)
                Longitude(n + 2) = ConvLonDecDeg(DWLon * 180 / Math.PI)
                Datum(i + 3) = DistDatum
                DatumLon(i + 3) = DWLon
                ' RouteDist1/RouteDist3 are not updated after the first leeway point, so both
                ' leeway points start from the same place and diverge.
                TrueCourse = 0.017453292519943295 * DLR2

                DistDatum = Math.Asin(Math.Sin(RouteDist1) *
                                      Math.Cos(Dist) + Math.Cos(RouteDist1) *
                                      Math.Sin(Dist) * Math.Cos(TrueCourse))

                If Math.Cos(DistDatum) = 0 Then
                    DWLon = RouteDist3
                Else
                    DWLon = RouteDist3 + Math.Asin(Math.Sin(TrueCourse) * Math.Sin(Dist) / Math.Cos(DistDatum)) +
                    Math.PI - Math.PI
                End If

                Latitude(n + 3) = ConvLatDecDeg(DistDatum * 180 / Math.PI)
                Longitude(n + 3) = ConvLonDecDeg(DWLon * 180 / Math.PI)
                Datum(i + 4) = DistDatum
                DatumLon(i + 4) = DWLon
                ' The distance to each leeway point and the gap between them feed the drift error.
                ' For example, 10 and 12 NM at numDe 30% give 3 + 3.6; with a 4 NM gap, (6.6 + 4)
                ' / 2 = 5.3.
                Dist = Distance(Datum(i), Datum(i + 3), DatumLon(i), DatumLon(i + 3))
                DLRDist = DistRadtoNM(Dist)
                Dist = Distance(Datum(i), Datum(i + 4), DatumLon(i), DatumLon(i + 4))
                DLRDist2 = DistRadtoNM(Dist)
                ' Identical leeway points are given zero distance directly.
                If Datum(i + 3) = Datum(i + 4) And DatumLon(i + 3) = DatumLon(i + 4) Then
                    Dist = 0
                Else
                    Dist = Distance(Datum(i + 3), Datum(i + 4), DatumLon(i + 3), DatumLon(i + 4))
                End If
                XTepsDist = DistRadtoNM(Dist)
                DriftErr = ((DLRDist * Convert.ToSingle(numDe.Value) / 100) + (DLRDist2) * Convert.ToSingle(numDe.Value) / 100 + XTepsDist) / 2

                ' Legs 1 and 3 start at the second route point, so they also carry a route error.
                ' That error is the route length scaled by numDre percent and added to the x
                ' error.
                If Leg = 1 Then
                    'Add Route Errors into Error Ellipse 
                    Datum(10) = DegToRad(ConvLatDegDec(DRteLats(1)))
                    If Mid(DRteLats(1), 9, 1) = "S" Then Datum(10) = Datum(10) * -1
                    DatumLon(10) = DegToRad(ConvLonDegDec(DrteLons(1)))
                    If Mid(DrteLons(1), 10, 1) = "W" Then DatumLon(10) = DatumLon(10) * -1
                    Datum(11) = DegToRad(ConvLatDegDec(DRteLats(2)))
                    If Mid(DRteLats(2), 9, 1) = "S" Then Datum(11) = Datum(11) * -1
                    DatumLon(11) = DegToRad(ConvLonDegDec(DrteLons(2)))
                    If Mid(DrteLons(2), 10, 1) = "W" Then DatumLon(11) = DatumLon(11) * -1
                    ' Slots 10, 11, 24 and 25 lie outside the 0 to 9 leg blocks, so this scratch
                    ' use does not overwrite leg points.
                    DLRDist1 = DistRadtoNM(Distance(Datum(10), Datum(11), DatumLon(10), DatumLon(11))) * Convert.ToSingle(numDre.Value) / 100
                    ' For example, a 20 NM route at 10% adds 2 NM. With DriftErr 5.3, FEx 2 and
                    ' FEy 1 this gives √(28.09 + 16 + 1) ≈ 6.71.
                    RouteDist2 = (Math.Sqrt((DriftErr ^ 2) + ((Val(txtFEx.Text) + DLRDist1) ^ 2) + (Val(txtFEy.Text) ^ 2)))
                ElseIf Leg = 3 Then
                    Datum(24) = DegToRad(ConvLatDegDec(DRteLats(1)))
                    If Mid(DRteLats(1), 9, 1) = "S" Then Datum(24) = Datum(24) * -1
                    DatumLon(24) = DegToRad(ConvLonDegDec(DrteLons(1)))
                    If Mid(DrteLons(1), 10, 1) = "W" Then DatumLon(24) = DatumLon(24) * -1
                    Datum(25) = DegToRad(ConvLatDegDec(DRteLats(2)))
                    If Mid(DRteLats(2), 9, 1) = "S" Then Datum(25) = Datum(25) * -1
                    DatumLon(25) = DegToRad(ConvLonDegDec(DrteLons(2)))
                    If Mid(DrteLons(2), 10, 1) = "W" Then DatumLon(25) = DatumLon(25) * -1
                    DLRDist1 = DistRadtoNM(Distance(Datum(24), Datum(25), DatumLon(24), DatumLon(25))) * Convert.ToSingle(numDre.Value) / 100
                    RouteDist2 = (Math.Sqrt((DriftErr ^ 2) + ((Val(txtFEx.Text) + DLRDist1) ^ 2) + (Val(txtFEy.Text) ^ 2)))
                Else
                    ' Without route error, the same inputs give √(28.09 + 4 + 1) ≈ 5.75.
                    RouteDist2 = (Math.Sqrt((DriftErr ^ 2) + (Val(txtFEx.Text) ^ 2) + (Val(txtFEy.Text) ^ 2)))
                End If

                ' The safety factor scales the total error, and Ceiling rounds up to whole miles.
                ' For example, 5.75 × 1.1 ≈ 6.33 becomes a radius of 7.
                RouteDist4 = (RouteDist2 * Val(cmbSF.SelectedItem))
                SearchRadius(Leg + 1) = Math.Ceiling(RouteDist4)
                Dim SearchArea As Integer
                ' Assigning to an Integer rounds: 49π ≈ 153.94 becomes 154.
                SearchArea = (SearchRadius(Leg + 1) ^ 2 * Math.PI)

                If PlotType = 1 Then
                    lblRad.Text = "Circle or Square"
                    ' The bounded figure is the square of side twice the radius. For example, 14 ×
                    ' 14 = 196.
                    lblArea.Text = Format(SearchArea, "#,###") & " (" & Format(SearchRadius(Leg + 1) * 2 * (SearchRadius(Leg + 1) * 2), "#,###") & " Bounded)"
                End If

                Dim L1 As Double
                Dim L2 As Double
                ' Great-circle midpoint of the two leeway points (slots i+3 and i+4). It becomes
                ' the leg's datum in slot n+4.
                L1 = Math.Cos(Datum(i + 4)) * Math.Cos(DatumLon(i + 4) - DatumLon(i + 3))
                L2 = Math.Cos(Datum(i + 4)) * Math.Sin(DatumLon(i + 4) - DatumLon(i + 3))
                RouteDist1 = Math.Atan2(Math.Sin(Datum(i + 3)) + Math.Sin(Datum(i + 4)), Math.Sqrt((Math.Cos(Datum(i + 3)) + L1) * (Math.Cos(Datum(i + 3)) + L1) + L2 * L2))
                RouteDist3 = DatumLon(i + 3) + Math.Atan2(L2, Math.Cos(Datum(i + 3)) + L1)
                Latitude(n + 4) = ConvLatDecDeg(RouteDist1 * 180 / Math.PI)
                Longitude(n + 4) = ConvLonDecDeg(RouteDist3 * 180 / Math.PI)
                ' Leg*5+5 equals n+4 only on leg 0, which is the only leg when PlotType is 1.
                If PlotType = 1 Then lblDatum.Text = Latitude(Leg * 5 + 5) & "  " & Longitude(Leg * 5 + 5)


                ' Datums stay in radians. The drift line is the three-digit bearing from the leg
                ' start, and the drift rate is miles per hour of LegTime1.
                DatumLat(Leg + 1) = RouteDist1
                DatumLong(Leg + 1) = RouteDist3
                DriftLine(Leg + 1) = Format(BrgPtToPt(Datum(i), DatumLat(Leg + 1), DatumLon(i), DatumLong(Leg + 1)), "000")
                DriftDist(Leg + 1) = DistRadtoNM(Distance(Datum(i), DatumLat(Leg + 1), DatumLon(i), DatumLong(Leg + 1)))
                DriftRate(Leg + 1) = Format(DriftDist(Leg + 1) / Val(LegTime1), "##.##")
                'Calculate Brg to route points, used to create grid on map
                PlotBrg(Leg * 5 + 0) = Format(BrgPtToPt(Datum(i), Datum(i + 1), DatumLon(i), DatumLon(i + 1)), "000")
                PlotBrg(Leg * 5 + 1) = Format(BrgPtToPt(Datum(i), Datum(i + 2), DatumLon(i), DatumLon(i + 2)), "000")
                PlotBrg(Leg * 5 + 2) = Format(BrgPtToPt(Datum(i), Datum(i + 3), DatumLon(i), DatumLon(i + 3)), "000")
                PlotBrg(Leg * 5 + 3) = Format(BrgPtToPt(Datum(i), Datum(i + 4), DatumLon(i), DatumLon(i + 4)), "000")
                PlotBrg(Leg * 5 + 4) = Format(BrgPtToPt(Datum(i), RouteDist1, DatumLon(i), RouteDist3), "000")

                'Calculate Dist to route points, used to create grid on map
                PlotDist(Leg * 5 + 0) = Distance(Datum(i), Datum(i + 1), DatumLon(i), DatumLon(i + 1))
                PlotDist(Leg * 5 + 0) = DistRadtoNM(PlotDist(Leg * 5 + 0))
                PlotDist(Leg * 5 + 1) = Distance(Datum(i), Datum(i + 2), DatumLon(i), DatumLon(i + 2))
                PlotDist(Leg * 5 + 1) = DistRadtoNM(PlotDist(Leg * 5 + 1))
                PlotDist(Leg * 5 + 2) = Distance(Datum(i), Datum(i + 3), DatumLon(i), DatumLon(i + 3))
                PlotDist(Leg * 5 + 2) = DistRadtoNM(PlotDist(Leg * 5 + 2))
                PlotDist(Leg * 5 + 3) = Distance(Datum(i), Datum(i + 4), DatumLon(i), DatumLon(i + 4))
                PlotDist(Leg * 5 + 3) = DistRadtoNM(PlotDist(Leg * 5 + 3))
                PlotDist(Leg * 5 + 4) = Distance(Datum(i), RouteDist1, DatumLon(i), RouteDist3)
                PlotDist(Leg * 5 + 4) = DistRadtoNM(PlotDist(Leg * 5 + 4))

                'Straight Run leg times
                If PlotType = 2 Then
                    If Leg < 1 Then
                        ' Formatting LegTime2 then converting it back subtracts a value rounded to
                        ' a tenth of an hour.
                        LegTime1 = LegTime1 - Format(LegTime2, "###.#")
                        Leg1 = Leg1 + 2
                        i = 5
                    End If
                    If Leg = 1 Then
                        ' Leg 2 restarts at route point 1, so it takes the full time to the search
                        ' end and reuses block 0.
                        LegTime1 = TimeS
                        Leg1 = 0
                        i = 0
                    End If
                    If Leg > 1 Then
                        LegTime1 = LegTime1 - Format(LegTime2, "###.#")
                        Leg1 = Leg1 + 2
                        i = 5
                    End If

                End If
                n += 1

            Next Leg

            If PlotType = 2 Then
                ' Equal radii at both route datums give parallel sides, so the area is labelled a
                ' rectangle.
                If SearchRadius(1) = SearchRadius(2) Then
                    lblRad.Text = "Rectangle"
                Else
                    lblRad.Text = "Trapezoid"
                End If

                'Drifted Route area and datum
                If SearchWindow = True Then
                    lblArea.Text = RouteArea(4)
                    lblDatum.Text = RouteArea(5)
                Else
                    DatBrg = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                    lblArea.Text = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DatBrg, 4)
                    lblDatum.Text = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DatBrg, 5)
                End If

                'Grid for drift
                If SearchWindow = True Then
                    For j = 1 To 4
                        xxxMisc = xxxMisc & ConvLatDecDeg(RadToDeg(DatumLat(j))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(j))) & "  " &
                            SearchRadius(j) & vbNewLine
                    Next j
                    xxxMisc = xxxMisc & DriftDist(2)
                End If
            End If

            ' Outputs are enabled only after every leg has finished.
            mnuSave.Enabled = True
            ' A string comparison with "" is true for any non-empty name.
            If SavedFile > "" Then mnuSaveAs.Enabled = True
            mnuPrint.Enabled = True
            mnuTxtPlot.Enabled = True
            mnuPDFPlot.Enabled = True
            mnuWizard.Enabled = True
            mnuSARCMap.Enabled = True
            mnuCoords.Enabled = True
            If Wizard(1) = True Then btnWizard.Visible = True
            If FileName = "" Then
                Text = "Drift Planning (WS 1}"
            Else
                Text = MyTitle
            End If
            ' Processed and BoolDirty are set only on this success path.
            Processed = True
            BoolDirty = True
        Catch ex As Exception
            ' Any exception lands here, including a DTG text that cannot convert to a Date. It
            ' gets the same reset as NoRoute plus an error message.
            lblRad.Text = ""
            lblArea.Text = ""
            lblDatum.Text = ""
            mnuSave.Enabled = False
            mnuSaveAs.Enabled = False
            mnuPrint.Enabled = False
            mnuTxtPlot.Enabled = False
            mnuPDFPlot.Enabled = False
            btnDriftPlot.Visible = False
            btnCoords.Visible = False
            mnuSARCMap.Enabled = False
            mnuCoords.Enabled = False
            btnWizard.Visible = False
            Processed = False
            MsgBox("There was an error processing the drift plan." & vbNewLine &
            "Please check that all fields are completed and correct.", MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try
        ' Keeps both the success and Catch paths from falling into the NoRoute reset.
        Exit Sub

' Failed input checks jump here. Saving, printing and plotting stay disabled until a later run
' succeeds.
NoRoute:
        lblRad.Text = ""
        lblArea.Text = ""
        lblDatum.Text = ""
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        mnuPrint.Enabled = False
        mnuTxtPlot.Enabled = False
        mnuPDFPlot.Enabled = False
        btnDriftPlot.Visible = False
        btnCoords.Visible = False
        mnuSARCMap.Enabled = False
        mnuCoords.Enabled = False
        btnWizard.Visible = False
        Processed = False
    End Sub

End Class
