' Computes a two-datum drift plan for a search object from its last known position. There is one
' pass for the search start time and one for the search end time. Each pass moves the start point
' by the drift entered in txtBrg2/txtKts2, then optionally by wind/current, then by two leeway
' offsets, and takes the midpoint of the two leeway positions as that time's datum. Each pass
' writes the shared form arrays Latitude/Longitude, DatumLat/DatumLong, SearchRadius,
' DriftLine/DriftDist/DriftRate and PlotBrg/PlotDist. After both passes, the overlap of the two
' datum circles sets the search area shape, the area text and the reported datum, and on success
' the save, print and plot menus are enabled.
Imports System.Math

Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

    ''' <summary>
    ''' Reads every input from the form's controls and returns nothing; its results are the shared
    ''' arrays and the labels lblRad, lblArea and lblDatum.
    ''' </summary>
    Public Sub OceanicMultiDatum()
        Dim bEvening As Boolean, Tblnkpt As Integer, T As Integer
        Dim Q As Integer, NumDegLat(12) As Double, NumDegLong(12) As Double
        Dim N As Integer
        Dim Tdat, Tsrch, TSrchE As Date
        Dim RAvgDist As Single
        Dim TotalDist(2) As Single, DriftDepth(2) As Single
        Dim TwoNMDist As Single, AvgDist1 As Single, AvgDist2 As Single
        Dim AvgDist3 As Single, DriftDepthH As Single
        Dim SearchFactor As Single, TotalErr As Single
        Dim V As Integer, SearchAr As Integer
        Dim Brg01 As Integer, Brg09 As Integer
        Dim Tpoint As Double, leewaySpd As Single, WCSpeed As Single
        Dim TS As Double, TL As Double, Ta As Double, TLong As Double
        Dim RotPlan As Single
        Dim Num1 As Double, Num2 As Double
        Dim Datum As Integer

        ' Each required field is checked before any parsing: an empty start or end time, an empty
        ' FEx or FEy, or a last-known time whose Val is 0 jumps to ErrorHandler.
        If txtStartSearch.Text = "" Then
            MsgBox("Please check that all fields have a value.", _
                MsgBoxStyle.Exclamation, "SAR Calculator")
            GoTo ErrorHandler
        End If
        If txtEndSearch.Text = "" Then
            MsgBox("Please check that all fields have a value.", _
                MsgBoxStyle.Exclamation, "SAR Calculator")
            GoTo ErrorHandler
        End If
        If txtFEx.Text = "" Then
            MsgBox("Please check that all fields have a value.", _
                MsgBoxStyle.Exclamation, "SAR Calculator")
            GoTo ErrorHandler
        End If
        If txtFEy.Text = "" Then
            MsgBox("Please check that all fields have a value.", _
                MsgBoxStyle.Exclamation, "SAR Calculator")
            GoTo ErrorHandler
        End If
        If Val(txtLKPDTG.Text) = 0 Then
            MsgBox("Please check that all fields have a value.", _
                MsgBoxStyle.Exclamation, "SAR Calculator")
            GoTo ErrorHandler
        End If
        lblDatum.Text = ""
        lblRad.Text = ""

        Tblnkpt = 1

        'Start of time calculations.  All times are reported as hours after the 
        '"time of last known position". 
        Tdat = CDate(txtLKPDTG.Text)
        Tsrch = CDate(txtStartSearch.Text)
        TSrchE = CDate(txtEndSearch.Text)
        'Travel time from "last known position" to start of search
        DriftDepth(1) = DateDiff(DateInterval.Minute, Tdat, Tsrch, _
            FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 60
        'Travel time from "last known position" to end of search
        DriftDepth(2) = DateDiff(DateInterval.Minute, Tdat, TSrchE, _
            FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 60
        ' TotalDist(0) and TotalDist(1) repeat DriftDepth(1) and DriftDepth(2), but they are
        ' indexed by the loop counter N, so pass 0 drifts for the hours to search start and pass 1
        ' for the hours to search end; a last known time of 06:00 and a start of 09:30 gives 210
        ' minutes, or 3.5 hours.
        TotalDist(0) = DateDiff(DateInterval.Minute, Tdat, Tsrch, _
            FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 60
        TotalDist(1) = DateDiff(DateInterval.Minute, Tdat, TSrchE, _
            FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 60

        'Place vessel's starting latitude and longitude into Latitude(0) and Longitude(0).
        Latitude(0) = txtLat.Text & cmbLat.SelectedItem
        Longitude(0) = txtLong.Text & cmbLong.SelectedItem
        ' Slot 6 repeats the start so that the second pass, which writes slots 7 to 11, has its
        ' start just before its points, just as slot 0 precedes slots 1 to 5 for the first pass.
        Latitude(6) = txtLat.Text & cmbLat.SelectedItem
        Longitude(6) = txtLong.Text & cmbLong.SelectedItem

        T = 1 'T is the subscript for Latitude(T) and Longitude(T) arrays
        Q = 0 'Q is the subscript for Datum arrays NumDegLat(Q) and NumDegLong(Q)
        V = 1
        ' Pass 0 fills NumDegLat(0..4) and Latitude(1..5), and pass 1 fills NumDegLat(5..9) and
        ' Latitude(7..11). NumDegLat slots run start, drifted, wind/current, leeway 01, leeway 09,
        ' while the string arrays run drifted, wind/current, 01, 09, datum.
        For N = 0 To 1
            ' The start is re-read from Latitude(0) on each pass, so NumDegLat(5) gets a fresh
            ' degree value, not the radian value already in NumDegLat(0); the ninth character "S"
            ' makes it negative, and below, the tenth character "W" does the same for longitude.
            NumDegLat(Q) = ConvLatDegDec(Latitude(0))
            If Mid(Latitude(0), 9, 1) = "S" Then
                NumDegLat(Q) = NumDegLat(Q) * -1
            End If
            ' An invalid latitude clears txtLat and aborts through ErrorHandler; the N = 0 test
            ' clears it on the first pass even if the stored string differs from txtLat plus
            ' cmbLat.Text.
            If CheckLatitude(NumDegLat(Q), Latitude(0)) = False Then
                If Latitude(0) = txtLat.Text & cmbLat.Text Then
                    txtLat.Text = ""
                End If
                If N = 0 Then
                    txtLat.Text = ""
                End If
                GoTo ErrorHandler
            End If
            NumDegLong(Q) = ConvLonDegDec(Longitude(0))
            If Mid(Longitude(0), 10, 1) = "W" Then
                NumDegLong(Q) = NumDegLong(Q) * -1
            End If
            If CheckLongitude(NumDegLong(Q), Longitude(0)) = False Then
                If Longitude(0) = txtLong.Text & cmbLong.Text Then
                    txtLong.Text = ""
                End If
                If N = 0 Then
                    txtLong.Text = ""
                End If
                GoTo ErrorHandler
            End If
            ' Estimate the drifted position using:
            '	• Course:  "Bearing of drift" value
            '	• Distance:  travel time multiplied by the drift rate (radians)
            TwoNMDist = 0.0002908882086657216 * Val(txtKts2.Text) * TotalDist(N)
            ' For 2 knots over 3.5 hours the distance above is 7 × 0.0002908882086657216, about
            ' 0.002036 radians; a bearing of 090 gives Tpoint = π/2.
            Tpoint = 0.017453292519943295 * Val(txtBrg2.Text)  '0.017453292519943295 is pi/180.

            'Convert vessel's starting position to radians.
            NumDegLat(Q) = NumDegLat(Q) * Pi / 180
            NumDegLong(Q) = NumDegLong(Q) * Pi / 180
            ' TL and TLong carry the current origin into each destination formula; after every leg
            ' they move to the newest point, so the legs chain start, drifted, wind/current, then
            ' leeway.
            TL = NumDegLat(Q) : TLong = NumDegLong(Q)

            If CheckLatitude(NumDegLat(Q), Latitude(0)) = False Then
                Exit Sub
            End If
            If CheckLongitude(NumDegLong(Q), Longitude(0)) = False Then
                Exit Sub
            End If

            ' Spherical destination point: the new latitude is asin(sin lat·cos d + cos lat·sin
            ' d·cos bearing), and the longitude step is asin(sin bearing·sin d / cos newLat),
            ' which stays within ±90 degrees; adding Pi and then subtracting it leaves Ta
            ' unchanged.
            TS = Math.Asin(Math.Sin(TL) * Math.Cos(TwoNMDist) _
                + Math.Cos(TL) * Math.Sin(TwoNMDist) * Math.Cos(Tpoint))

            ' At a pole cos(TS) is zero and the division would fail, so the longitude is kept.
            If Math.Cos(TS) = 0.0 Then
                Ta = TLong
            Else
                Ta = TLong + Math.Asin(Math.Sin(Tpoint) * Math.Sin(TwoNMDist) / Math.Cos(TS)) + Pi - Pi
            End If
            Latitude(T) = ConvLatDecDeg(TS * 180 / Pi)
            Longitude(T) = ConvLonDecDeg(Ta * 180 / Pi)
            ' The drifted point is kept twice: as a display string in Latitude(T) and in radians
            ' in NumDegLat(Q + 1) for the later legs and distance sums.
            NumDegLat(Q + 1) = TS : NumDegLong(Q + 1) = Ta

            TL = NumDegLat(Q + 1) : TLong = NumDegLong(Q + 1)
            'Put waypoint to find coordinate for wind/current set on the 
            '01 and 09 leeway position calculations
            If chkWC.Checked = True Then
                'stores wind/current set
                RotPlan = WindCurrentDir(txtBrg.Text, RadToDeg(NumDegLat(Q)))
                'stores wind/current speed
                WCSpeed = WindCurrentV(txtKts.Text)
                'stores wind/current drift distance in radians
                TwoNMDist = 0.0002908882086657216 * (WCSpeed * Val(TotalDist(N)))
                'converts wind/current set into radians
                Tpoint = 0.017453292519943295 * RotPlan
                'calculates wind/current position drift
                TS = Math.Asin(Math.Sin(TL) * Math.Cos(TwoNMDist) + Math.Cos(TL) * Math.Sin(TwoNMDist) * _
                    Math.Cos(Tpoint))
                If Math.Cos(TS) = 0.0 Then
                    Ta = TLong
                Else
                    Ta = TLong + Math.Asin(Math.Sin(Tpoint) * Math.Sin(TwoNMDist) / Math.Cos(TS)) + Pi - Pi
                End If
                'Store wind/current waypoint in WP array
                NumDegLat(Q + 2) = TS : NumDegLong(Q + 2) = Ta
                ' Both branches leave TL and TLong at point Q + 2, so the leeway legs start from
                ' the wind/current point when it is used and from the drifted point otherwise.
                TL = NumDegLat(Q + 2) : TLong = NumDegLong(Q + 2)
                Latitude(T + 1) = ConvLatDecDeg(TS * 180 / Pi)
                Longitude(T + 1) = ConvLonDecDeg(Ta * 180 / Pi)

            Else
                TL = NumDegLat(Q + 1) : TLong = NumDegLong(Q + 1)
                ' Without wind/current, slot Q + 2 copies the drifted point, so bearings and
                ' distances to that slot are still filled and that leg has zero length.
                NumDegLat(Q + 2) = NumDegLat(Q + 1)
                NumDegLong(Q + 2) = NumDegLong(Q + 1)
                Latitude(T + 1) = Latitude(T)
                Longitude(T + 1) = Longitude(T)
            End If

            'Leeway directions for the 01 and 09 positions
            Brg01 = LeewayDir(txtBrg.Text, LR(2) * -1)
            ' The two leeway bearings differ only in the sign of LR(2) passed to LeewayDir, and
            ' both share one speed.
            Brg09 = LeewayDir(txtBrg.Text, LR(2))
            ' Leeway speed is linear in the txtKts value: with LR(0) = 0.03, LR(1) = 0.1 and 20
            ' knots it is 0.7 knots.
            leewaySpd = Val(txtKts.Text) * LR(0) + LR(1)

            TwoNMDist = Val(TotalDist(N)) * leewaySpd
            TwoNMDist = 0.0002908882086657216 * TwoNMDist

            '01  
            'Converts leeway set to radians
            Tpoint = 0.017453292519943295 * Brg01
            'calculates leeway position drift
            TS = Math.Asin(Math.Sin(TL) * Math.Cos(TwoNMDist) + Math.Cos(TL) * Math.Sin(TwoNMDist) * _
                Math.Cos(Tpoint))
            If Math.Cos(TS) = 0.0 Then
                Ta = TLong
            Else
                Ta = TLong + Math.Asin(Math.Sin(Tpoint) * Math.Sin(TwoNMDist) / Math.Cos(TS)) + Pi - Pi
            End If
            'Store first leeway waypoint in WP array
            Latitude(T + 2) = ConvLatDecDeg(TS * 180 / Pi)
            Longitude(T + 2) = ConvLonDecDeg(Ta * 180 / Pi)
            ' Slot Q + 3 is the 01 leeway position and slot Q + 4, below, is the 09 position.
            NumDegLat(Q + 3) = TS : NumDegLong(Q + 3) = Ta

            '09
            Tpoint = 0.017453292519943295 * Brg09
            TS = Math.Asin(Math.Sin(TL) * Math.Cos(TwoNMDist) + Math.Cos(TL) * Math.Sin(TwoNMDist) * _
                Math.Cos(Tpoint))
            If Math.Cos(TS) = 0.0 Then
                Ta = TLong
            Else
                Ta = TLong + Math.Asin(Math.Sin(Tpoint) * Math.Sin(TwoNMDist) / Math.Cos(TS)) + Pi - Pi
            End If
            'Store second leeway waypoint in WP array
            Latitude(T + 3) = ConvLatDecDeg(TS * 180 / Pi)
            Longitude(T + 3) = ConvLonDecDeg(Ta * 180 / Pi)
            NumDegLat(Q + 4) = TS : NumDegLong(Q + 4) = Ta

            'Drift distances from the start to each leeway position and between them
            TwoNMDist = Distance(NumDegLat(Q), NumDegLat(Q + 3), NumDegLong(Q), NumDegLong(Q + 3))
            AvgDist1 = DistRadtoNM(TwoNMDist)
            TwoNMDist = Distance(NumDegLat(Q), NumDegLat(Q + 4), NumDegLong(Q), NumDegLong(Q + 4))
            AvgDist2 = DistRadtoNM(TwoNMDist)
            ' When the two leeway points coincide, the separation is set to zero directly instead
            ' of being passed to Distance.
            If NumDegLat(Q + 3) = NumDegLat(Q + 4) And NumDegLong(Q + 3) = NumDegLong(Q + 4) Then
                TwoNMDist = 0
            Else
                TwoNMDist = Distance(NumDegLat(Q + 3), NumDegLat(Q + 4), NumDegLong(Q + 3), NumDegLong(Q + 4))
            End If
            AvgDist3 = DistRadtoNM(TwoNMDist)
            ' numDe is a percentage applied to the two start-to-leeway distances; that sum plus
            ' the leeway separation is halved, so 10 nm, 10 nm, 4 nm and numDe = 10 give (1 + 1 +
            ' 4) / 2 = 3 nm.
            RAvgDist = (AvgDist1 * CSng(numDe.Value) / 100 + AvgDist2 * CSng(numDe.Value) / 100 + AvgDist3) / 2
            'Total probable error and search radius
            TotalErr = Math.Sqrt(RAvgDist ^ 2 + Val(txtFEx.Text) ^ 2 + Val(txtFEy.Text) ^ 2)
            ' The drift error combines with FEx and FEy as a root sum of squares and is then
            ' scaled by cmbSF: 3, 1 and 1 give √11 ≈ 3.32, and a factor of 1.6 gives 5.31.
            SearchFactor = TotalErr * Val(cmbSF.SelectedItem)
            ' Rounding up gives whole miles, so 5.31 becomes 6 and SearchAr is CInt(36 × π) = 113;
            ' SearchAr is overwritten on each pass, so after the loop it holds the end-of-search
            ' value.
            SearchRadius(N + 1) = CInt(Math.Ceiling(SearchFactor))
            SearchAr = CInt(SearchRadius(N + 1) ^ 2 * Pi)

            'Datum is the midpoint of the two leeway positions
            Num1 = Math.Cos(NumDegLat(Q + 4)) * Math.Cos(NumDegLong(Q + 4) - NumDegLong(Q + 3))
            Num2 = Math.Cos(NumDegLat(Q + 4)) * Math.Sin(NumDegLong(Q + 4) - NumDegLong(Q + 3))
            ' Great-circle midpoint of the 01 and 09 positions: Num1 and Num2 are the horizontal
            ' components of the 09 point relative to the 01 point's meridian, combined by Atan2
            ' for both latitude and longitude.
            TL = Math.Atan2(Math.Sin(NumDegLat(Q + 3)) + Math.Sin(NumDegLat(Q + 4)), _
                Math.Sqrt((Math.Cos(NumDegLat(Q + 3)) + Num1) * (Math.Cos(NumDegLat(Q + 3)) + Num1) + Num2 * Num2))
            TLong = NumDegLong(Q + 3) + Math.Atan2(Num2, Math.Cos(NumDegLat(Q + 3)) + Num1)
            Latitude(T + 4) = ConvLatDecDeg(TL * 180 / Pi)
            Longitude(T + 4) = ConvLonDecDeg(TLong * 180 / Pi)
            ' Index 1 holds the start-of-search datum and index 2 the end-of-search datum, in
            ' radians; TL and TLong keep the datum for the fifth plot entry below.
            DatumLat(N + 1) = TL
            DatumLong(N + 1) = TLong

            DriftLine(N + 1) = Format(BrgPtToPt(NumDegLat(Q), DatumLat(N + 1), NumDegLong(Q), DatumLong(N + 1)), "000")
            DriftDist(N + 1) = DistRadtoNM(Distance(NumDegLat(Q), DatumLat(N + 1), NumDegLong(Q), DatumLong(N + 1)))
            ' The drift distance is divided by DriftDepth(V), where V is 1 on the first pass and 2
            ' on the second, so 7 nm over 3.5 hours gives a rate of 2.
            DriftRate(N + 1) = Format((DriftDist(N + 1) / Val(DriftDepth(V))), "##.##")

            'Bearings and distances from the start to each plotted point
            PlotBrg(N * 5 + 0) = Format(BrgPtToPt(NumDegLat(Q), NumDegLat(Q + 1), NumDegLong(Q), NumDegLong(Q + 1)), "000")
            ' Entries N × 5 + 0 to + 4 hold bearings from the start to the drifted, wind/current,
            ' 01, 09 and datum points, so pass 0 fills 0 to 4 and pass 1 fills 5 to 9.
            PlotBrg(N * 5 + 1) = Format(BrgPtToPt(NumDegLat(Q), NumDegLat(Q + 2), NumDegLong(Q), NumDegLong(Q + 2)), "000")
            PlotBrg(N * 5 + 2) = Format(BrgPtToPt(NumDegLat(Q), NumDegLat(Q + 3), NumDegLong(Q), NumDegLong(Q + 3)), "000")
            PlotBrg(N * 5 + 3) = Format(BrgPtToPt(NumDegLat(Q), NumDegLat(Q + 4), NumDegLong(Q), NumDegLong(Q + 4)), "000")
            PlotBrg(N * 5 + 4) = Format(BrgPtToPt(NumDegLat(Q), TL, NumDegLong(Q), TLong), "000")
            PlotDist(N * 5 + 0) = Distance(NumDegLat(Q), NumDegLat(Q + 1), NumDegLong(Q), NumDegLong(Q + 1))
            ' PlotDist uses the same five slots; each is first set in radians by Distance and then
            ' replaced by nautical miles.
            PlotDist(N * 5 + 0) = DistRadtoNM(PlotDist(N * 5 + 0))
            PlotDist(N * 5 + 1) = Distance(NumDegLat(Q), NumDegLat(Q + 2), NumDegLong(Q), NumDegLong(Q + 2))
            PlotDist(N * 5 + 1) = DistRadtoNM(PlotDist(N * 5 + 1))
            PlotDist(N * 5 + 2) = Distance(NumDegLat(Q), NumDegLat(Q + 3), NumDegLong(Q), NumDegLong(Q + 3))
            PlotDist(N * 5 + 2) = DistRadtoNM(PlotDist(N * 5 + 2))
            PlotDist(N * 5 + 3) = Distance(NumDegLat(Q), NumDegLat(Q + 4), NumDegLong(Q), NumDegLong(Q + 4))
            PlotDist(N * 5 + 3) = DistRadtoNM(PlotDist(N * 5 + 3))
            PlotDist(N * 5 + 4) = Distance(NumDegLat(Q), TL, NumDegLong(Q), TLong)
            PlotDist(N * 5 + 4) = DistRadtoNM(PlotDist(N * 5 + 4))

            Tblnkpt = Tblnkpt + 2
            ' T = 7 and Q = 5 put the second pass's points just after the copied start in slot 6
            ' and just after NumDegLat(0..4).
            T = 7
            Q = 5

            ' bEvening is never set in this method, so it stays False, and after pass 0 V becomes
            ' 2.
            If N = 0 And bEvening = False Then
                V = 2
            End If
            If N = 2 And bEvening = True Then
                V = 2
            End If
        Next N


        'FINAL CALCULATIONS
        DatBrg = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
        ' DatBrg, the bearing from the start datum to the end datum, is passed to DriftedRoute;
        ' SrchRad_Overlap compares both datums and radii and returns 0, 1 or 2 as labelled in the
        ' cases.
        Select Case SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), SearchRadius(1), SearchRadius(2))
            Case 0 'No Overlap
                ' With no overlap, equal radii give a rectangle and unequal radii a trapezoid
                ' between the two datums, and the reported datum is their midpoint.
                If SearchRadius(1) = SearchRadius(2) Then
                    lblRad.Text = "Rectangle"
                Else
                    lblRad.Text = "Trapezoid"
                End If
                lblArea.Text = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DatBrg, 4)
                lblDatum.Text = MidPt(DatumLat(2), DatumLat(1), DatumLong(2), DatumLong(1))
            Case 1 'One datum encapsulates the other
                lblRad.Text = "Circle or Square"
                ' The area is πR² of the end-of-search circle, followed by the bounding square of
                ' side 2R: R = 6 gives 113 and 144.
                lblArea.Text = Format(SearchAr, "#,###") & " (" & Format((SearchRadius(2) * 2) * (SearchRadius(2) * 2), "#,###") & " Bounded)"
                lblDatum.Text = ConvLatDecDeg(RadToDeg(DatumLat(2))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(2)))
            Case 2 'Two seperate areas
                Dim tmpLatLong As String, tmpLat As Double, tmpLong As Double

                ' A point is projected from the start datum along DriftLine(2), the bearing from
                ' the start to the end datum, by R2 − R1 nm, and a rectangle with both radii R2
                ' runs from there to the end datum; DriftLine(2) is a "000" string converted
                ' implicitly for DegToRad.
                tmpLatLong = BrgDistToCoord(DatumLat(1), DatumLong(1), DegToRad(DriftLine(2)), DistNMtoRad(SearchRadius(2) - SearchRadius(1)))
                ' The returned string is read by position: characters 1 to 9 are the latitude with
                ' its hemisphere at 9, and the longitude starts at 12 with its hemisphere at 21.
                tmpLat = ConvLatDegDec(Mid(tmpLatLong, 1, 9))
                If Mid(tmpLatLong, 9, 1) = "S" Then
                    tmpLat = tmpLat * -1
                End If
                tmpLong = ConvLonDegDec(Mid(tmpLatLong, 12, Len(tmpLatLong) - 12))
                If Mid(tmpLatLong, 21, 1) = "W" Then
                    tmpLong = tmpLong * -1
                End If
                lblRad.Text = "Rectangle"
                lblArea.Text = DriftedRoute(DegToRad(tmpLat), DegToRad(tmpLong), _
                                            DatumLat(2), DatumLong(2), _
                                            SearchRadius(2), SearchRadius(2), _
                                            DatBrg, 4)
                lblDatum.Text = MidPt(DatumLat(2), DegToRad(tmpLat), DatumLong(2), DegToRad(tmpLong))
        End Select

        mnuSave.Enabled = True
        ' SavedFile > "" holds for any non-empty name, so Save As is enabled only once a file name
        ' exists.
        If SavedFile > "" Then
            mnuSaveAs.Enabled = True
        End If
        mnuPrint.Enabled = True
        mnuTxtPlot.Enabled = True
        mnuPDFPlot.Enabled = True
        mnuWizard.Enabled = True
        mnuSARCMap.Enabled = True
        mnuCoords.Enabled = True
        If Wizard(1) = True Then
            btnWizard.Visible = True
        End If
        If FileName = "" Then
            Me.Text = "Drift Planning (WS 1}"
        Else
            Me.Text = MyTitle
        End If
        ' Processed and BoolDirty are set only on this success path; ErrorHandler resets Processed
        ' but leaves BoolDirty as it was.
        Processed = True
        BoolDirty = True

        ' Exit Sub keeps the success path from falling into ErrorHandler, which is reached only by
        ' GoTo.
        Exit Sub
ErrorHandler:
        lblRad.Text = ""
        lblArea.Text = ""
        lblDatum.Text = ""
        ' The failure path disables the output menus and hides the plot, coordinate and wizard
        ' buttons, so none of them can act on partial results.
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
