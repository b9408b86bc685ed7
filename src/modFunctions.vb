''' <summary>
''' Conversion and geometry helpers for search planning on a spherical earth: they turn
''' degree-minute text such as "12 30.00S" into signed decimal degrees and back, degrees into
''' radians, and angular distance into nautical miles. Most positions travel through the code in
''' radians; the destination helpers return either a PointF or "lat,lon" text, which the pattern
''' builders split at the comma and read back with Val. SearchLegs, ManualSearchLegs,
''' TrapezoidPSearchLegs and SectorWPT chain these helpers into waypoint lists, and a FileType code
''' picks each list's layout. DriftedRoute builds a drifted search area from two datums, and
''' Compromise calls it repeatedly to shrink that area. The module keeps no state of its own but
''' reads Hemi, Merid, TTstring and frmNWM.PlotType.
''' </summary>
Module modFunctions

    ''' <summary>
    ''' Reads "DD MM.MM" text. For every space found, the first two characters are taken as degrees
    ''' and the five after that space as minutes, so the last space wins and text with no space
    ''' gives 0. For "12 30.00S" the minutes "30.00" add 0.5, giving 12.5. Only those characters are
    ''' read, so a trailing hemisphere letter does not change the result.
    ''' </summary>
    Function ConvLatDegDec(ByVal Lat As String) As Double
        Dim LatTemp As Double, LatDec As Double
        ' Converts an angle in degrees-minutes to decimal degrees
        For K = 1 To Len(Lat)
            If Mid(Lat, K, 1) = " " Then
                LatDec = Mid(Lat, K + 1, 5)
                LatTemp = (Mid(Lat, 1, 2)) + Val(LatDec / 60)
            End If
        Next K
        Return LatTemp
    End Function

    ''' <summary>
    ''' Same reading as ConvLatDegDec, but with three degree characters for "DDD MM.MM": "127
    ''' 45.00E" gives 127 + 45/60 = 127.75.
    ''' </summary>
    Function ConvLonDegDec(ByVal Lon As String) As Double
        Dim LonTemp As Double, LonDec As Double
        ' Converts an angle in degrees-minutes to decimal degrees
        For K = 1 To Len(Lon)
            If Mid(Lon, K, 1) = " " Then
                LonDec = Mid(Lon, K + 1, 5)
                LonTemp = (Mid(Lon, 1, 3)) + Val(LonDec / 60)
            End If
        Next K
        Return LonTemp
    End Function

    ''' <summary>
    ''' Turns signed decimal degrees into "DD MM.MMH" text, where H is N for zero or positive input
    ''' and S for negative. The whole degrees and the fraction are cut from Str(Lat) at its decimal
    ''' point, the fraction is multiplied by 60 to give minutes, and both parts are zero-padded:
    ''' 12.5 gives "12 30.00N" and -5 gives "05 00.00S".
    ''' </summary>
    Function ConvLatDecDeg(ByVal Lat As Double) As String
        Dim D, X, Y As Integer, DecPts, NwLat, HemiNS As String, DecPt As Integer
        If Lat < 0 Then                     ' Determine whether North or South Hemi lat
            Lat = Lat * -1
            HemiNS = "S"
        Else
            HemiNS = "N"
        End If
        ' Anything under 0.0001 after the sign flip, zero included, returns "00 00.00" plus the
        ' hemisphere letter at once.
        If Val(Lat) < 0.0001 Then
            NwLat = ("00 00.00" & HemiNS)
            Return NwLat
        End If
        ' Len of a Double gives its storage size of 8, so only the first eight characters of
        ' Str(Lat) are scanned. Str puts a leading space before a positive number, which is why "
        ' 12.5" has its point at position 4. A whole number has no point, so the empty Mid past
        ' the end marks the split: " 5" gives DecPt 3.
        For D = 1 To Len(Lat)            ' lcoate decimal pt in string
            If Mid(Str(Lat), D, 1) = "." Or Mid(Str(Lat), D, 1) = "" Then
                DecPt = D
                Exit For
            End If
        Next D
        ' Takes everything before the point, including Str's leading space, which Val then drops.
        NwLat = Mid(Str(Lat), 1, DecPt - 1)       ' Get only whole number before decimal point
        NwLat = Format(Val(NwLat), "00")    ' Add leading zeros if the number is less than 10
        ' Mid from DecPt keeps the point, so Val(".5") gives 0.5 and the minutes are 30. With no
        ' point, Mid returns empty text and the minutes are 0.
        DecPts = Str(Val(Mid(Str(Lat), DecPt)) * 60)
        DecPts = Format(Val(DecPts), "00.00")   ' Formats as latitude lon value to include leading zeros and 2 decimal places
        ' Minutes that round to 60.00 carry into the degrees: 12.99999 gives 59.9994 minutes,
        ' formatted as "60.00", so the result becomes "13 00.00N".
        If Val(DecPts) = 60 Then
            NwLat = Format((Val(NwLat) + 1), "00")
            DecPts = "00.00"
        End If
        NwLat = NwLat & " " & DecPts & HemiNS
        Return (NwLat)
    End Function

    ''' <summary>
    ''' Same process as ConvLatDecDeg for longitude as "DDD MM.MMH", with W for negative input and E
    ''' otherwise. There is no shortcut for tiny values: 0 gives "000 00.00E".
    ''' </summary>
    Function ConvLonDecDeg(ByVal Lon As Double) As String
        Dim D, X, Y As Integer, DecPts, NwLon As String, DecPt As Integer, HemiWE As String
        If Lon < 0 Then                     ' Determine whether East or West Hemi lon
            Lon = Lon * -1
            HemiWE = "W"
        Else
            HemiWE = "E"
        End If
        ' Values past 180 in either direction are folded to the other side of 180: 190 becomes
        ' 170W, and -200 becomes 200W and then 160E.
        If HemiWE = "E" And Lon > 180 Then
            Lon = 360 - Lon
            HemiWE = "W"
        End If
        If HemiWE = "W" And Lon > 180 Then
            Lon = 360 - Lon
            HemiWE = "E"
        End If
        ' As in ConvLatDecDeg, Len of the Double is 8 and the point is found in Str(Lon), which
        ' carries a leading space for positive values.
        For D = 1 To Len(Lon)               ' lcoate decimal pt in string
            If Mid(Str(Lon), D, 1) = "." Or Mid(Str(Lon), D, 1) = "" Then
                DecPt = D
                Exit For
            End If
        Next D
        NwLon = Mid(Str(Lon), 1, DecPt - 1)      ' Get only whole number before decimal point
        NwLon = Format(Val(NwLon), "000")   ' Add leading zeros if the number is less than 10
        ' The fraction after the point times 60 gives the minutes: 127.75 gives 0.75 × 60 = 45, so
        ' the result is "127 45.00E".
        DecPts = Str(Val(Mid(Str(Lon), DecPt)) * 60)
        DecPts = Format(Val(DecPts), "00.00")    ' Formats as latitude lon value to include leading zeros and 2 decimal places
        ' Minutes that round up to 60.00 carry into the degrees, as in ConvLatDecDeg.
        If Val(DecPts) = 60 Then
            NwLon = Format((Val(NwLon) + 1), "000")
            DecPts = "00.00"
        End If
        NwLon = NwLon & " " & DecPts & HemiWE
        Return (NwLon)
    End Function

    ''' <summary>
    ''' 180 degrees gives π, about 3.1416. Negative angles and angles above 360 pass through
    ''' unwrapped.
    ''' </summary>
    Function DegToRad(ByVal Coord As Double) As Double
        ' Conver Degrees to Radians
        Return (Coord * Math.PI / 180)
    End Function

    Function RadToDeg(ByVal Coord As Double) As Double
        ' Convert Radians to Degrees
        Return Coord * 180 / Math.PI
    End Function

    ''' <summary>
    ''' 3437.7467707849396 is 10800/π, the nautical miles in one radian at 60 NM per degree. Format
    ''' keeps at most two decimals and the text is converted back to Single, so 0.01 rad (34.377…
    ''' NM) is returned as 34.38.
    ''' </summary>
    Function DistRadtoNM(ByVal Dist As Single) As Single
        ' Convert distance in Radians to Nautical Miles
        Return Format(3437.7467707849396 * Dist, "0.0#")
    End Function

    ''' <summary>
    ''' Same factor and the same two-decimal rounding as DistRadtoNM.
    ''' </summary>
    Function BD_DistRadtoNM(ByVal Dist As Single) As Single
        ' Convert distance in Radians to Nautical Miles
        Return Format(3437.7467707849396 * Dist, "0.0#")
    End Function

    ''' <summary>
    ''' 0.0002908882086657216 is π/10800, the inverse of the factor in DistRadtoNM: 60 NM gives
    ''' about 0.01745 rad, which is one degree.
    ''' </summary>
    Function DistNMtoRad(ByVal Dist As Single) As Single
        ' Convert distance in Nautical Miles to Radians
        Return 0.0002908882086657216 * Dist
    End Function

    ''' <summary>
    ''' All four arguments are radians, in the order Lat1, Lat2, Lon1, Lon2. Atan2 gives the bearing
    ''' from -180 to 180 degrees, and storing it in an Integer rounds it to a whole degree.
    ''' </summary>
    Function BrgPtToPt(ByVal Lat1 As Double, ByVal Lat2 As Double, ByVal Lon1 As Double, ByVal Lon2 As Double) As Integer
        ' Returns the bearing to the second point from the first
        ' Uses formula for "Initial Bearing" or Forward Azimuth
        Dim Brg As Integer
        Brg = Math.Atan2(Math.Sin(Lon2 - Lon1) * Math.Cos(Lat2), Math.Cos(Lat1) _
                         * Math.Sin(Lat2) - Math.Sin(Lat1) * Math.Cos(Lat2) _
                         * Math.Cos(Lon2 - Lon1)) * 180 / Math.PI
        ' Adding 360 and then taking it off once above 360 maps -90 to 270 and 90 (450) back to
        ' 90. A due-north result of 0 becomes 360 and stays there, because only values over 360
        ' are reduced.
        Brg = 360 + Brg
        If Brg > 360 Then Brg = Brg - 360      ' Normalise Brg to value between 0 and 360 deg
        Return Brg
    End Function

    ''' <summary>
    ''' The mean of two bearings taken the short way round, so 350 and 10 give 0 rather than 180.
    ''' </summary>
    Function MeanBrg(ByVal Brg1 As Single, ByVal Brg2 As Single) As Single
        ' The sum is raised by 360 when the bearings are more than 180 apart, then halved and
        ' reduced with Mod: 200 and 10 are 190 apart, so (200 + 10 + 360) / 2 = 285. 90 and 180
        ' are only 90 apart and give 135.
        Return ((Brg1 + Brg2 + If(Math.Abs(Brg1 - Brg2) > 180, 360, 0)) / 2) Mod 360
    End Function

    ''' <summary>
    ''' Same Atan2 bearing as BrgPtToPt, rounded to a whole degree, but 360 is always added and
    ''' never taken off, so the result runs from 180 to 540: due east gives 450.
    ''' </summary>
    Function Brg_TL_Bend(ByVal Lat1 As Double, ByVal Lat2 As Double, ByVal Lon1 As Double, ByVal Lon2 As Double) As Integer
        ' Returns the bearing to the second point from the first
        ' Uses formula for "Initial Bearing" or Forward Azimuth
        Dim Brg As Integer
        Brg = Math.Atan2(Math.Sin(Lon2 - Lon1) * Math.Cos(Lat2), Math.Cos(Lat1) _
                         * Math.Sin(Lat2) - Math.Sin(Lat1) * Math.Cos(Lat2) _
                         * Math.Cos(Lon2 - Lon1)) * 180 / Math.PI
        Brg = 360 + Brg
        Return Brg
    End Function

    ''' <summary>
    ''' Spherical law of cosines on radian inputs, returning the central angle in radians as a
    ''' Single; DistRadtoNM turns it into nautical miles. The argument order is Lat1, Lat2, Lon1,
    ''' Lon2.
    ''' </summary>
    Function Distance(ByVal Lat1 As Double, ByVal Lat2 As Double, ByVal Lon1 As Double, ByVal Lon2 As Double) As Single
        ' Return distance in Radians between two points
        Return Math.Acos(Math.Sin(Lat1) * Math.Sin(Lat2) + Math.Cos(Lat1) * Math.Cos(Lat2) * Math.Cos(Lon1 - Lon2))
    End Function

    ''' <summary>
    ''' Bearings up to 180 gain 180 and larger ones lose 180: 0 gives 180, 180 gives 360, 181 gives
    ''' 1 and 360 gives 180.
    ''' </summary>
    Function RevBrg(ByVal brg As Integer) As Integer
        ' Return a reciprocal bearing of 180 degrees
        If brg < 181 Then Return brg + 180
        Return brg - 180
    End Function

    ''' <summary>
    ''' Adds the creep angle and wraps once: 350 + 20 = 370 gives 10, and 10 - 30 = -20 gives 340.
    ''' Exactly 0 and exactly 360 are left as they are. The Integer sum is returned as a Single.
    ''' </summary>
    Function CreepBrg(ByVal Brg As Integer, ByVal Angle As Integer) As Single
        ' Creep a the provided bearing by the creep angle
        CreepBrg = Brg + Angle
        If CreepBrg < 0 Then CreepBrg = CreepBrg + 360
        If CreepBrg > 360 Then CreepBrg = CreepBrg - 360
        Return CreepBrg
    End Function

    ''' <summary>
    ''' Destination point on a sphere. Latitude, longitude and bearing are in radians, and Dist is
    ''' an angular distance in radians. The result is "lat,lon" text built with Str, which always
    ''' writes a point as the decimal separator and a leading space before positive values. The
    ''' search-leg routines split it at the comma and read each half back with Val, which also
    ''' expects a point.
    ''' </summary>
    Function BrgDistToSrchLegWpt(ByVal Lat As Double, ByVal Lon As Double, ByVal Brg As Double, ByVal Dist As Single) As String
        ' Used to find the endpoints of the search legs for current plot

        Dim LegLat As Double, LegLon As Double

        ' Find the latitude of the new point
        LegLat = Math.Asin(Math.Sin(Lat) * Math.Cos(Dist) + Math.Cos(Lat) _
                           * Math.Sin(Dist) * Math.Cos(Brg))

        ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
        If Math.Cos(LegLat) = 0 Then
            ' Exactly at a pole the longitude term would divide by zero, so the start longitude is
            ' kept.
            LegLon = Lon
        Else
            ' The new longitude is the start longitude plus Asin of the east-west part over the
            ' cosine of the new latitude; the sum is not wrapped back into -π to π.
            LegLon = Lon + Math.Asin(Math.Sin(Brg) * Math.Sin(Dist) / Math.Cos(LegLat)) + Math.PI - Math.PI
        End If

        Return Str(LegLat) & "," & Str(LegLon)

    End Function

    ''' <summary>
    ''' Same destination calculation as BrgDistToSrchLegWpt, but the point goes through RadToDeg and
    ''' the degree-minute formatters. The result is text such as "12 30.00S  127 45.00E", with two
    ''' spaces between latitude and longitude.
    ''' </summary>
    Function BrgDistToCoord(ByVal Lat As Double, ByVal Lon As Double, ByVal Brg As Double, ByVal Dist As Single) As String
        ' Used to find Corner coordinates for current plot
        Dim LegLat As Double, LegLon As Double
        ' Find the latitude of the new point
        LegLat = Math.Asin(Math.Sin(Lat) * Math.Cos(Dist) + Math.Cos(Lat) _
                           * Math.Sin(Dist) * Math.Cos(Brg))

        ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
        If Math.Cos(LegLat) = 0 Then
            LegLon = Lon
        Else
            LegLon = Lon + Math.Asin(Math.Sin(Brg) * Math.Sin(Dist) / Math.Cos(LegLat)) + Math.PI - Math.PI
        End If
        Return ConvLatDecDeg(RadToDeg(LegLat)) & "  " & ConvLonDecDeg(RadToDeg(LegLon))
    End Function

    ''' <summary>
    ''' Same destination calculation, returned as decimal degrees joined by ", ". SectorWPT splits
    ''' this text at the comma and converts each half back to radians.
    ''' </summary>
    Function BrgDistToDeg(ByVal Lat As Double, ByVal Lon As Double, ByVal Brg As Double, ByVal Dist As Single) As String
        ' Used to find Corner coordinates for current plot
        Dim LegLat As Double, LegLon As Double
        ' Find the latitude of the new point
        LegLat = Math.Asin(Math.Sin(Lat) * Math.Cos(Dist) + Math.Cos(Lat) * _
                           Math.Sin(Dist) * Math.Cos(Brg))

        ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
        If Math.Cos(LegLat) = 0 Then
            LegLon = Lon
        Else
            LegLon = Lon + Math.Asin(Math.Sin(Brg) * Math.Sin(Dist) / Math.Cos(LegLat)) + Math.PI - Math.PI
        End If
        Return RadToDeg(LegLat) & ", " & RadToDeg(LegLon)
    End Function

    ''' <summary>
    ''' Great-circle midpoint of two radian positions, taken in the order Lat1, Lat2, Lon1, Lon2. Bx
    ''' and By place the second point in a frame turned to the first point's meridian. Atan2 of
    ''' their sums with the first point gives the middle latitude and the longitude offset from
    ''' Lon1. The result is degree-minute text, as from BrgDistToCoord.
    ''' </summary>
    Function MidPt(ByVal Lat1 As Double, ByVal Lat2 As Double, ByVal Lon1 As Double, ByVal Lon2 As Double) As String
        ' Uses formula for Midpoint on circle's Great Arc
        ' Can be used to find middle point of 3 points lieing over the same Great Arc
        Dim Bx, By As Double, Lat3, Lon3 As Double
        Bx = Math.Cos(Lat2) * Math.Cos(Lon2 - Lon1)
        By = Math.Cos(Lat2) * Math.Sin(Lon2 - Lon1)
        Lat3 = Math.Atan2(Math.Sin(Lat1) + Math.Sin(Lat2), Math.Sqrt((Math.Cos(Lat1) + Bx) * (Math.Cos(Lat1) + Bx) + By * By))
        Lon3 = Lon1 + Math.Atan2(By, Math.Cos(Lat1) + Bx)
        Return ConvLatDecDeg(RadToDeg(Lat3)) & "  " & ConvLonDecDeg(RadToDeg(Lon3))
    End Function

    ''' <summary>
    ''' Positions are radians and radii are nautical miles. Each later test overrides the earlier
    ''' ones, so the result is 0 when the centres are farther apart than the two radii together, 2
    ''' when they are that far or closer, and 1 when the first circle lies wholly inside the second.
    ''' With radii 10 and 20: centres 40 apart give 0, 25 apart give 2, and 5 apart give 1, because
    ''' 5 + 10 ≤ 20. Only the first circle inside the second is tested, not the reverse.
    ''' </summary>
    Function SrchRad_Overlap(ByVal Lat As Double, ByVal Lat2 As Double, ByVal Lon As Double, ByVal Lon2 As Double, _
                             ByVal SrchRad As Single, ByVal SrchRad2 As Single) As Integer
        ' Examines two search area circles when intersecting each other and calculates whether or not they are
        ' Equal circles and their relationship
        Dim Dist As Single
        Dim Compare As Integer

        ' Distance gives radians; DistRadtoNM turns them into nautical miles rounded to two
        ' decimals, the unit of the radii they are compared with.
        Dist = DistRadtoNM(Distance(Lat, Lat2, Lon, Lon2))

        If Dist > SrchRad + SrchRad2 Then
            Compare = 0            ' No overlap
        End If
        If Dist < SrchRad + SrchRad2 Then
            Compare = 2             ' Overlap
        End If
        If Dist <= SrchRad + SrchRad2 Then
            Compare = 2             ' Overlap
        End If
        If Dist + SrchRad <= SrchRad2 Then
            Compare = 1              ' One within the other
        End If

        Return Compare

    End Function

    ''' <summary>
    ''' Takes the same inputs as SrchRad_Overlap: positions in radians, radii in nautical miles. The
    ''' result is also in nautical miles.
    ''' </summary>
    Function SrchRad_Overlap_Dist(ByVal Lat As Double, ByVal Lat2 As Double, ByVal Lon As Double, ByVal Lon2 As Double, _
                             ByVal SrchRad As Single, ByVal SrchRad2 As Single) As Single
        ' Examines two search area circles when intersecting each other and calculates whether or not they are
        ' Equal circles and their relationship
        Dim Dist As Single
        Dim Compare As Single

        Dist = DistRadtoNM(Distance(Lat, Lat2, Lon, Lon2))

        If Dist > SrchRad + SrchRad2 Then
            Compare = 0            ' No overlap
        End If
        If Dist < SrchRad + SrchRad2 Then
            Compare = (Dist / 2)             ' Overlap
        End If
        If Dist <= SrchRad + SrchRad2 Then
            Compare = (Dist / 2)             ' Overlap
        End If
        If Dist + SrchRad <= SrchRad2 Then
            Compare = 0              ' One within the other
        End If

        ' Equal to (SrchRad - SrchRad2 + Dist) / 2. It is the distance from the first centre,
        ' along the line to the second, to the middle of the band between the second circle's near
        ' edge and the first circle's far edge. With radii 10 and 20 and centres 25 apart, that
        ' band runs from 5 to 10 NM, and (10 + 20 + 25) / 2 - 20 = 7.5.
        Compare = ((SrchRad + SrchRad2 + Dist) / 2) - SrchRad2

        Return Compare

    End Function

    ''' <summary>
    ''' lat is in decimal degrees and Latitude is the same value as "DD MM.MM" text. The fourth
    ''' character is the tens digit of the minutes, so a digit above 5, as in "12 75.00N", means 60
    ''' or more minutes and fails. A failure shows a message box before False is returned.
    ''' </summary>
    Function CheckLatitude(ByVal lat As Double, ByVal Latitude As String) As Boolean
        Dim Checked As Boolean
        If lat < -90 Or lat > 90 Or Val(Mid(Latitude, 4, 1)) > 5 Then
            Checked = False
            MsgBox("Latitude " & Latitude & " is not valid. Only values from 0 - 90 are valid", vbCritical, "SAR Calculator")
        Else
            Checked = True
        End If
        Return Checked
    End Function

    Function CheckLongitude(ByVal lon As Double, ByVal Longitude As String) As Boolean
        ' Same test for longitude: the fifth character of "DDD MM.MM" is the tens digit of the
        ' minutes, and the allowed range is -180 to 180.
        If lon < -180 Or lon > 180 Or Val(Mid(Longitude, 5, 1)) > 5 Then
            MsgBox("Longitude " & Longitude & " is not valid. Only values from 0 - 180 are valid", vbCritical, "SAR Calculator")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks latitude text typed into a control. Val skips spaces, so text it reads as zero, such
    ''' as an empty box or "00 00.00N", makes Exit Function return the default False with no message
    ''' and leaves the control untouched. Otherwise the text is read with ConvLatDegDec and tested
    ''' as in CheckLatitude. On failure the control is emptied, so the entry must be typed again.
    ''' </summary>
    Function CheckLat(ByVal Latitude As String, ByVal obj As Control) As Boolean
        Dim Checked As Boolean
        Dim lat As Double
        If Val(Latitude) = 0 Then
            Exit Function
        Else
            lat = ConvLatDegDec(Latitude)
            If lat < -90 Or lat > 90 Or Val(Mid(Latitude, 4, 1)) > 5 Then
                Checked = False
                MsgBox("Latitude " & Latitude & " is not valid. Only values from 0 - 90 are valid", vbCritical, "SAR Calculator")
                obj.Text = ""
            Else
                Checked = True
            End If
            Return Checked
        End If
    End Function

    ''' <summary>
    ''' Longitude version of CheckLat, using ConvLonDegDec and the fifth-character minutes test.
    ''' </summary>
    Function CheckLon(ByVal Longitude As String, ByVal obj As Control) As Boolean
        Dim Checked As Boolean
        Dim lon As Double
        If Val(Longitude) = 0 Then
            Exit Function
        Else
            lon = ConvLonDegDec(Longitude)
            If lon < -180 Or lon > 180 Or Val(Mid(Longitude, 5, 1)) > 5 Then
                Checked = False
                MsgBox("Longitude " & Longitude & " is not valid. Only values from 0 - 180 are valid", vbCritical, "SAR Calculator")
                obj.Text = ""
            Else
                Checked = True
            End If
            Return Checked
        End If
    End Function

    Function CheckDate(ByVal MyDate As String, ByVal obj As Control) As Boolean
        Dim Checked As Boolean
        Dim dt As Date

        ' Text that Val reads as zero, such as an empty box, reaches Exit Function, which returns
        ' the default False with no message.
        If Val(MyDate) = 0 Then
            Exit Function     ' If empty allow through. Validation will be done elsewhere.

        Else
            Try
                ' CDate parses using the current culture's date formats and throws on text it
                ' cannot read. The catch turns that into False, a message that shows TTstring, and
                ' an emptied control.
                dt = CDate(MyDate)
                Checked = True
            Catch ex As Exception
                Checked = False
                MsgBox("The DTG entered is not a valid." & vbCrLf & "Please re-enter a valid DTG using the system format: " & vbNewLine & TTstring, vbExclamation, "SAR Calculator")
                obj.Text = ""
            End Try

            Return Checked
        End If
    End Function

    ''' <summary>
    ''' Same CDate test as CheckDate, but with no zero shortcut and no control to clear, so empty
    ''' text also fails and shows the message.
    ''' </summary>
    Function CheckDate2(ByVal MyDate As String) As Boolean
        Dim Checked As Boolean
        Dim dt As Date
        Dim currentCulture As String = _
            System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern

        Try
            dt = CDate(MyDate)
            Checked = True
        Catch ex As Exception
            Checked = False
            MsgBox("The DTG entered is not a valid." & vbCrLf & "Please re-enter a valid DTG using the system format: " & vbNewLine & TTstring, vbExclamation, "SAR Calculator")
        End Try
        Return Checked

    End Function

    ''' <summary>
    ''' Same CDate test with no message at all, for callers that only need the Boolean.
    ''' </summary>
    Function CheckDate3(ByVal MyDate As String) As Boolean
        Dim Checked As Boolean
        Dim dt As Date
        Dim currentCulture As String = _
            System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern

        Try
            dt = CDate(MyDate)
            Checked = True
        Catch ex As Exception
            Checked = False
        End Try
        Return Checked

    End Function

    ''' <summary>
    ''' The parameters have no types, so every value is a late-bound Object. The method forms the
    ''' spherical triangle made by the two points and the crossing, solves it for the arc from point
    ''' 1, then moves along crs13 by that arc.
    ''' </summary>
    Function Intersection(ByVal lat1, ByVal lat2, ByVal lon1, ByVal lon2, ByVal crs13, ByVal crs23) As String
        ' makes an internal point with course crs13 from lat/long pt 1 and radial crs23 from lat/long pt 2. 
        ' all angles in radians. Lat negative south, long negative west. returns an empty string if no unique solution 
        Dim dst12, ANTICC, AC, CA, B, c, BC, latf, lonf, dlon
        ' Haversine form of the distance between the two points, in radians.
        dst12 = 2 * Math.Asin(Math.Sqrt(Math.Pow(Math.Sin((lat1 - lat2) / 2), 2) + Math.Cos(lat1) * Math.Cos(lat2) * _
                                        Math.Pow(Math.Sin((lon1 - lon2) / 2), 2)))
        ' Sin(lon2 - lon1) > 0 means point 2 lies east of point 1. ANTICC is the course from 1 to
        ' 2 and CA the course from 2 to 1, each found with Acos. On the side where a course
        ' exceeds 180 degrees, it is taken from 2π.
        If Math.Sin(lon2 - lon1) > 0 Then
            ANTICC = Math.Acos((Math.Sin(lat2) - Math.Sin(lat1) * Math.Cos(dst12)) / (Math.Sin(dst12) * Math.Cos(lat1)))
            CA = 2 * Math.PI - Math.Acos((Math.Sin(lat1) - Math.Sin(lat2) * Math.Cos(dst12)) / (Math.Sin(dst12) * Math.Cos(lat2)))
        Else
            ANTICC = 2 * Math.PI - Math.Acos((Math.Sin(lat2) - Math.Sin(lat1) * Math.Cos(dst12)) / (Math.Sin(dst12) * Math.Cos(lat1)))
            CA = Math.Acos((Math.Sin(lat1) - Math.Sin(lat2) * Math.Cos(dst12)) / (Math.Sin(dst12) * Math.Cos(lat2)))
        End If
        AC = Math.IEEERemainder(crs13 - ANTICC, 2 * Math.PI)
        BC = Math.IEEERemainder(CA - crs23, 2 * Math.PI)
        ' Both sines zero means each course runs along the great circle through the two points, so
        ' there is no single crossing.
        If (Math.Sin(AC) = 0 And Math.Sin(BC) = 0) Then Return latf & lonf
        ' Opposite signs mean the two courses leave on opposite sides of the line joining the
        ' points.
        If (Math.Sin(AC) * Math.Sin(BC) < 0) Then   ' Exit function if negative angle or pt find on wrong pt 
            Return latf & lonf
        End If
        AC = Math.Abs(AC)
        BC = Math.Abs(BC)
        ' c is the third angle, at the crossing, from the spherical cosine rule for angles.
        c = Math.Acos(-Math.Cos(AC) * Math.Cos(BC) + Math.Sin(AC) * Math.Sin(BC) * Math.Cos(dst12))
        ' B is the arc from point 1 to the crossing, found with Atan2 so that its quadrant is
        ' kept.
        B = Math.Atan2(Math.Sin(dst12) * Math.Sin(AC) * Math.Sin(BC), Math.Cos(BC) + Math.Cos(AC) * Math.Cos(c))
        ' Moving from point 1 along crs13 by B gives the crossing. lonf is then wrapped into -π to
        ' π, and the pair is returned as Str text "lat,lon", as in BrgDistToSrchLegWpt.
        latf = Math.Asin(Math.Sin(lat1) * Math.Cos(B) + Math.Cos(lat1) * Math.Sin(B) * Math.Cos(crs13))
        dlon = Math.Atan2(Math.Sin(crs13) * Math.Sin(B) * Math.Cos(lat1), Math.Cos(B) - Math.Sin(lat1) * Math.Sin(latf))
        lonf = Math.IEEERemainder(lon1 + dlon, 2 * Math.PI)
        Return Str(latf) & "," & Str(lonf)
    End Function

    ''' <summary>
    ''' Maps a latitude in degrees to a band letter. The ranges share their end values and Select
    ''' Case takes the first match, so a boundary value goes to the lower band: -84 gives "A", 0
    ''' gives "M" and 8 gives "N". A covers 6 degrees, C and X cover 12, and every other band covers
    ''' 8. B, I, O and Y are never returned, and anything above 84 or below -90 gives "Z".
    ''' </summary>
    Function LatZoneChar(ByVal lat) As Char
        ' Returns the alphabetic designator for the UTM Zone where the user-defined coordinates are located
        ' Only 2 independent variables are required to be entered by the user and the between the UTM Zone
        ' and Meridional Reference are inferentially calculated
        Select Case lat
            Case -90 To -84
                Return "A"
            Case -84 To -72
                Return "C"
            Case -72 To -64
                Return "D"
            Case -64 To -56
                Return "E"
            Case -56 To -48
                Return "F"
            Case -48 To -40
                Return "G"
            Case -40 To -32
                Return "H"
            Case -32 To -24
                Return "J"
            Case -24 To -16
                Return "K"
            Case -16 To -8
                Return "L"
            Case -8 To 0
                Return "M"
            Case 0 To 8
                Return "N"
            Case 8 To 16
                Return "P"
            Case 16 To 24
                Return "Q"
            Case 24 To 32
                Return "R"
            Case 32 To 40
                Return "S"
            Case 40 To 48
                Return "T"
            Case 48 To 56
                Return "U"
            Case 56 To 64
                Return "V"
            Case 64 To 72
                Return "W"
            Case 72 To 84
                Return "X"
            Case Else
                Return "Z"
        End Select

    End Function


    ''' <summary>
    ''' Turns loosely typed latitude text into "DD MM.MMH". The hemisphere starts from Hemi and is
    ''' replaced by a trailing n, s, N or S; any other non-digit last character is removed as well.
    ''' The remaining digits are joined, padded on the left with zeros to six, and cut into "DD
    ''' MM.MM": "5 30.00N" gives "53000", then "053000", then "05 30.00N".
    ''' </summary>
    Function FormatLAT(ByVal lat As String) As String
        ' Ensures that the Latitude values entered by the user are correctly formatted for 
        ' feeding into the CalcUTM function which converts the Lat/Lon values to UTM grid references.
        ' Once formatted the Lat/Lon values need not be formatted again
        Dim k As Integer, hem As Integer, i_lat As Integer, x_lat As String, x As Integer, y As Integer
        lat = Trim(lat)       ' remove any leading or trailing spaces

        k = Len(lat)
        Dim HemiStr As String
        HemiStr = "S"       ' Because 0 degrees = South Hemisphere

        ' Hemi 1 gives N; 0 and any other value leave S.
        If Hemi = 0 Then HemiStr = "S"
        If Hemi = 1 Then HemiStr = "N"

        Try
            ' Empty text makes Mid start at position 0, which throws. The empty catch then leaves
            ' the result as Nothing.
            If IsNumeric(Mid(lat, (Len(lat)), 1)) Then
                ' No changes to make
            Else
                If Mid(lat, (Len(lat)), 1) = "n" Then
                    HemiStr = "N"
                    lat = Mid(lat, 1, (k - 1))
                Else
                    If Mid(lat, (Len(lat)), 1) = "s" Then
                        HemiStr = "S"
                        lat = Mid(lat, 1, (k - 1))
                    Else
                        If Mid(lat, (Len(lat)), 1) = "N" Then
                            HemiStr = "N"
                            lat = Mid(lat, 1, (k - 1))
                        Else
                            If Mid(lat, (Len(lat)), 1) = "S" Then
                                HemiStr = "S"
                                lat = Mid(lat, 1, (k - 1))
                            Else
                                lat = Mid(lat, 1, (k - 1))
                            End If
                        End If
                    End If
                End If
            End If
            ' Spaces, points and any letters inside the text are dropped here, so only the order
            ' of the digits matters.
            For j = 1 To Len(lat)
                If IsNumeric(Mid(lat, j, 1)) Then
                    x_lat = x_lat + Mid(lat, j, 1)
                End If
            Next

            ' The loop runs from 5 down to the digit count and adds 6 minus that count zeros, so
            ' four digits get two. Six or more digits get none, and digits after the sixth are
            ' dropped by the Mid calls below.
            If Len(x_lat) < 6 Then
                For j = 5 To Len(x_lat) Step -1
                    x_lat = "0" + x_lat
                Next j
            End If
            x_lat = Mid(x_lat, 1, 2) + " " + Mid(x_lat, 3, 2) + "." + Mid(x_lat, 5, 2)
            FormatLAT = x_lat & HemiStr
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Longitude counterpart of FormatLAT. The side starts from Merid (1 gives W, any other value
    ''' E), and a trailing e, E, w or W overrides it. The digits are padded to seven and cut into
    ''' "DDD MM.MM": "12730.00W" gives "1273000" and then "127 30.00W".
    ''' </summary>
    Function FormatLONG(ByVal lon As String) As String
        ' Ensures that the Longitude values entered by the user are correctly formatted for 
        ' feeding into the CalcUTM function which converts the Lat/Lon values to UTM grid references.
        ' Once formatted the Lat/Lon values need not be formatted again
        Dim K As Integer, hem As Integer, x_lon As String, x As Integer, y As Integer
        lon = Trim(lon)       ' remove any leading or trailing spaces

        K = Len(lon)
        Dim MeridStr As String = "E"       ' Because 0 degrees = Prime Meridian

        Try
            If Merid = 0 Then MeridStr = "E"
            If Merid = 1 Then MeridStr = "W"

            If IsNumeric(Mid(lon, (Len(lon)), 1)) Then
                ' No changes to make
            Else
                If Mid(lon, (Len(lon)), 1) = "w" Then
                    MeridStr = "W"
                    lon = Mid(lon, 1, (K - 1))
                Else
                    If Mid(lon, (Len(lon)), 1) = "W" Then
                        MeridStr = "W"
                        lon = Mid(lon, 1, (K - 1))
                    Else
                        If Mid(lon, (Len(lon)), 1) = "e" Then
                            MeridStr = "E"
                            lon = Mid(lon, 1, (K - 1))
                        Else
                            If Mid(lon, (Len(lon)), 1) = "E" Then
                                MeridStr = "E"
                                lon = Mid(lon, 1, (K - 1))
                            Else
                                lon = Mid(lon, 1, (K - 1))
                            End If
                        End If
                    End If
                End If
            End If

            For j = 1 To Len(lon)
                If IsNumeric(Mid(lon, j, 1)) Then
                    x_lon = x_lon + Mid(lon, j, 1)
                End If
            Next

            ' Adds 7 minus the digit count zeros: "530.00e" gives "53000", padded to "0053000",
            ' which becomes "005 30.00E".
            If Len(x_lon) < 7 Then
                For j = 6 To Len(x_lon) Step -1
                    x_lon = "0" + x_lon
                Next j
            End If
            x_lon = Mid(x_lon, 1, 3) + " " + Mid(x_lon, 4, 2) + "." + Mid(x_lon, 6, 2)
            FormatLONG = x_lon & MeridStr
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Fills out a partly typed "DD MM.MM" entry from a masked box. Over the first eight
    ''' characters, x scores one per digit, one per point, and one for position 3. A full entry such
    ''' as "12 30.00" scores 8 and is returned unchanged.
    ''' </summary>
    Function AutoLatitude(ByVal ChkLat As String) As String
        Dim N As Integer, x As Integer, xCount As Integer
        Dim xLat As String = "", i As Integer, NLat As String
        If Trim(ChkLat) = "." Then Return ""      ' . as user input (a blank masked box) gives a blank box
        For i = 1 To 8
            If IsNumeric(Mid(ChkLat, i, 1)) Then
                x = x + 1
                xCount = xCount + 1
            End If
            If i = 3 Then x = x + 1
            If Mid(ChkLat, i, 1) = "." Then x = x + 1
        Next i
        ' Fewer than two digits gives an empty string. A score above 8, such as "12.30.45",
        ' matches no branch and returns an empty string.
        If xCount = 0 Then
            xLat = ""
            Return xLat
        ElseIf xCount = 1 Then
            xLat = ""
            Return xLat
        ElseIf x = 8 Then
            xLat = ChkLat
        ElseIf x < 8 Then
            ' Rebuilds the entry position by position. Position 3 becomes a space and position 6 a
            ' point. Every other position keeps its character only if Val reads it as above zero,
            ' so '0', blanks, mask characters and letters all become "0": "12 3_.__" becomes "12
            ' 30.00".
            For i = 1 To 8
                If i = 3 Then
                    NLat += " "
                ElseIf i = 6 Then
                    NLat += "."
                Else
                    If Val(Mid(ChkLat, i, 1)) > 0 Then
                        NLat += Mid(ChkLat, i, 1)
                    Else
                        NLat += "0"
                    End If
                End If
            Next i
            xLat = NLat
        End If
        Return xLat
    End Function

    ''' <summary>
    ''' Longitude form of AutoLatitude over nine characters for "DDD MM.MM". Position 4 counts as
    ''' the space and position 7 is rebuilt as the point, so a full entry scores 9. "127 4_.__"
    ''' becomes "127 40.00", and one digit or none gives an empty string.
    ''' </summary>
    Function AutoLongitude(ByVal ChkLong As String) As String
        Dim N As Integer, x As Integer, xCount As Integer
        Dim xLong As String = "", i As Integer, NLong As String
        If Trim(ChkLong) = "." Then Return ""      ' . as user input (a blank masked box) gives a blank box
        For i = 1 To 9
            If IsNumeric(Mid(ChkLong, i, 1)) Then
                x = x + 1
                xCount = xCount + 1
            End If
            If i = 4 Then x = x + 1
            If Mid(ChkLong, i, 1) = "." Then x = x + 1
        Next i
        If xCount = 0 Then
            xLong = ""
            Return xLong
        ElseIf xCount = 1 Then
            xLong = ""
            Return xLong
        ElseIf x = 9 Then
            xLong = ChkLong
        ElseIf x < 9 Then
            For i = 1 To 9
                If i = 4 Then
                    NLong += " "
                ElseIf i = 7 Then
                    NLong += "."
                Else
                    If Val(Mid(ChkLong, i, 1)) > 0 Then
                        NLong += Mid(ChkLong, i, 1)
                    Else
                        NLong += "0"
                    End If
                End If
            Next i
            xLong = NLong
        End If

        Return xLong

    End Function

    ''' <summary>
    ''' Same destination calculation again. The answer stays in radians as Str text joined by ", ",
    ''' which SrchLegWPT1 passes on.
    ''' </summary>
    Function BrgDistToRad(ByVal Lat As Double, ByVal Lon As Double, ByVal Brg As Double, ByVal Dist As Single) As String
        ' Used to find Corner coordinates for current plot
        ' This function acts exactly the same as BrgDistToCoord but returns the value in Radians
        Dim LegLat As Double, LegLon As Double

        ' Find the latitude of the new point
        LegLat = Math.Asin(Math.Sin(Lat) * Math.Cos(Dist) + Math.Cos(Lat) _
                           * Math.Sin(Dist) * Math.Cos(Brg))

        ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
        If Math.Cos(LegLat) = 0 Then
            LegLon = Lon
        Else
            LegLon = Lon + Math.Asin(Math.Sin(Brg) * Math.Sin(Dist) / Math.Cos(LegLat)) + Math.PI - Math.PI
        End If
        Return Str(LegLat) & ", " & Str(LegLon)      ' Which type of coords possible
    End Function

    ''' <summary>
    ''' Corner of a square search box. Lat and Lon are in radians, and the result is degree-minute
    ''' text from BrgDistToCoord. Corners 1 to 4 sit at 225, 315, 45 and 135 degrees from the
    ''' orientation. Any other Corner leaves Angle at 0, which gives a point straight along the
    ''' orientation.
    ''' </summary>
    Function BoxCoords(ByVal Lat As Double, ByVal Lon As Double, ByVal SrchRad As Single, ByVal Orientation As Integer, ByVal Corner As Integer) As Object
        Dim Dist As Single, Angle As Integer, CalcAngle As Double
        Select Case Corner
            Case 1
                Angle = 225                         ' Bottom Left
            Case 2
                Angle = 315                         ' Bottom Right
            Case 3
                Angle = 45                         ' Top Right
            Case 4
                Angle = 135                        ' Top Left
        End Select
        ' A corner of a square with half-side SrchRad lies SrchRad × √2 from the centre, converted
        ' to radians by the π/10800 factor: 10 NM gives 14.14 NM, about 0.00411 rad.
        Dist = SrchRad * Math.Sqrt(2) * 0.0002908882086657216
        ' The sum is wrapped only once: orientation 350 with corner 2 gives 665, wrapped to 305,
        ' which is then multiplied by π/180 to give radians.
        CalcAngle = Orientation + Angle
        If CalcAngle < 0 Then CalcAngle = CalcAngle + 360
        If CalcAngle > 360 Then CalcAngle = CalcAngle - 360
        CalcAngle = 0.017453292519943295 * CalcAngle
        BoxCoords = BrgDistToCoord(Lat, Lon, CalcAngle, Dist)
        Return BoxCoords
    End Function

    ''' <summary>
    ''' Same corner as BoxCoords, returned as decimal degrees "lat, lon" from BrgDistToDeg.
    ''' </summary>
    Function CnrCoords(ByVal Lat As Double, ByVal Lon As Double, ByVal SrchRad As Single, ByVal Orientation As Integer, ByVal Corner As Integer) As String
        Dim Dist As Single, Angle As Integer, CalcAngle As Double
        Select Case Corner
            Case 1
                Angle = 225                         ' Bottom Left
            Case 2
                Angle = 315                         ' Bottom Right
            Case 3
                Angle = 45                         ' Top Right
            Case 4
                Angle = 135                        ' Top Left
        End Select
        Dist = SrchRad * Math.Sqrt(2) * 0.0002908882086657216
        CalcAngle = Orientation + Angle
        If CalcAngle < 0 Then CalcAngle = CalcAngle + 360
        If CalcAngle > 360 Then CalcAngle = CalcAngle - 360
        CalcAngle = 0.017453292519943295 * CalcAngle
        CnrCoords = BrgDistToDeg(Lat, Lon, CalcAngle, Dist)
        Return CnrCoords
    End Function

    ''' <summary>
    ''' Builds a back-and-forth sweep around a centre given in radians. Orientation and CreepAngle
    ''' are in degrees; Radiusx2 and TrkSpace are in nautical miles. The start is moved half a track
    ''' space from the centre. The legs then alternate between Radiusx2 and TrkSpace in length while
    ''' their bearing creeps, and the waypoints are written in the layout chosen by FileType.
    ''' </summary>
    Function SearchLegs(ByVal Lat As Double, ByVal Lon As Double, ByVal Orientation As Single, ByVal Radiusx2 As Single, ByVal TrkSpace As Single, ByVal CreepAngle As Single, ByVal FileType As Integer) As String
        Dim CurrentWpt1Brg As Single
        Dim QtyLegs, i, Q1 As Integer, NewBrg, Wpt, BrgDist As String, CurrBrg As Single, NM As Single
        ' This section used for obtaining the plotting coordinates only. It is executed for all 8 plots
        Dim WayPt(), WayPt2(), FlypattCoords As String
        ' Two legs per track space across Radiusx2, rounded up and then raised to an even count:
        ' 20 NM at 3 NM spacing gives 13.33, so 14 legs.
        QtyLegs = Math.Ceiling(Radiusx2 / TrkSpace * 2)           ' Number of search legs
        If QtyLegs Mod 2 > 0 Then QtyLegs = QtyLegs + 1

        ' The arrays are String, so each waypoint is kept as text and converted back to Double
        ' whenever it is passed on.
        ReDim WayPt(QtyLegs), WayPt2(QtyLegs)
        FlypattCoords = ""
        WayPt(0) = Lat
        WayPt2(0) = Lon

        ' Determine current bearing
        CurrentWpt1Brg = DegToRad(Orientation)

        'Set Up the starting bearing depending on current plot
        ' Start first leg (TrkSpace/2) along current running brg from the centre of the search area
        Radiusx2 = DistNMtoRad(Radiusx2)
        ' Both lengths are radians from here on, the unit BrgDistToSrchLegWpt expects.
        TrkSpace = DistNMtoRad(TrkSpace)

        ' The Single orientation is rounded to a whole degree here, and CreepBrg also works in
        ' whole degrees.
        Dim CurrBrgLeg As Integer = Orientation ' Convert the current bearing to integer
        Dim Dist As Single = Radiusx2
        Dim longway As Boolean = False         ' Determines whether searchlegs are 1/2 TKsp or 1 TKsp 
        Dim PlotCount As Integer = 0            ' Count of number of plots till creep needs to change
        CurrBrgLeg = CreepBrg(CurrBrgLeg, CreepAngle)
        CurrentWpt1Brg = DegToRad(CurrBrgLeg)
        Dist = TrkSpace / 2
        ' The first waypoint is the centre moved half a track space along the orientation plus one
        ' creep angle.
        BrgDist = BrgDistToSrchLegWpt(WayPt(0), WayPt2(0), CurrentWpt1Brg, Dist)
        ' Splits the Str text at its comma; Val skips the leading space that Str wrote.
        For i = 1 To Len(BrgDist)
            If Mid(BrgDist, i, 1) = "," Then
                WayPt(0) = Val(Mid(BrgDist, 1, i - 1))
                WayPt2(0) = Val(Mid(BrgDist, i + 1, Len(BrgDist) - i))
            End If
        Next i
        ' The bearing and leg length are reset, so the first leg runs Radiusx2 along the plain
        ' orientation.
        CurrentWpt1Brg = DegToRad(Orientation)    ' Reset the brg
        CurrBrgLeg = Orientation        ' Current brg of leg
        Dist = Radiusx2            ' Length of first leg (radiusx2)

        ' Each pass lays the leg from WayPt(Q1) to WayPt(Q1 + 1), then sets the bearing and length
        ' for the next one. The creep flips sign every second leg and the lengths alternate. With
        ' orientation 0 and creep 90, the legs run 0 for Radiusx2, 90 for TrkSpace, 180 for
        ' Radiusx2, 90 for TrkSpace, then 0 again: a ladder that advances one track space per
        ' pair.
        For Q1 = 0 To QtyLegs - 1
            BrgDist = BrgDistToSrchLegWpt(WayPt(Q1), WayPt2(Q1), CurrentWpt1Brg, Dist)
            ' Creep the course each time half the legs have been completed.
            CurrBrgLeg = CreepBrg(CurrBrgLeg, CreepAngle)
            CurrentWpt1Brg = DegToRad(CurrBrgLeg)
            PlotCount = PlotCount + 1
            ' When PlotCount reaches 2 the creep sign flips, so the bearing swings out and back
            ' instead of turning steadily.
            If PlotCount = 2 Then
                CreepAngle = CreepAngle * -1
                PlotCount = 0
            End If
            ' longway toggles every leg, so the leg after the opening Radiusx2 leg is TrkSpace
            ' long.
            If Not longway Then
                Dist = TrkSpace
                longway = True
            Else
                Dist = Radiusx2
                longway = False
            End If
            For i = 1 To Len(BrgDist)
                If Mid(BrgDist, i, 1) = "," Then
                    WayPt(Q1 + 1) = Val(Mid(BrgDist, 1, i - 1))
                    WayPt2(Q1 + 1) = Val(Mid(BrgDist, i + 1, Len(BrgDist) - i))
                End If
            Next i
        Next Q1


        ' To plot GPX or CSV with Waypt divider......
        ' Split the values at the comma and count characters to get the correct values of the Wpt value

        If FileType = 1 Then   '   OziSUN
            ' WayPt1
            FlypattCoords = "WPT 1:    " & ConvLatDecDeg(RadToDeg(WayPt(0))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(0))) & Chr(13) + Chr(10)
            ' Only WayPt(0) to WayPt(QtyLegs - 1) are written. From WPT 10 on, the labels lose one
            ' space so that the coordinates stay in one column.
            For i = 1 To (QtyLegs - 1)
                Wpt = "WPT " & i + 1 & ":    "
                If i > 8 Then Wpt = "WPT " & i + 1 & ":   "
                FlypattCoords = FlypattCoords & Wpt & ConvLatDecDeg(RadToDeg(WayPt(i))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(i))) & Chr(13) + Chr(10)
            Next i
        End If


        ' Decimal degrees as "lat, lon", one waypoint per line.
        If FileType = 2 Then   '   CompeGPS
            FlypattCoords = RadToDeg(WayPt(0)) & ", " & RadToDeg(WayPt2(0)) & Chr(13) + Chr(10)
            For i = 1 To (QtyLegs - 1)
                FlypattCoords = FlypattCoords & RadToDeg(WayPt(i)) & ", " & RadToDeg(WayPt2(i)) & Chr(13) + Chr(10)
            Next i
        End If

        ' Degree-minute lines, followed by the total leg length in nautical miles after the last
        ' line break. The total is summed from the rounded DistRadtoNM of each leg written.
        If FileType = 4 Then                                                                    ' CSV
            FlypattCoords = ConvLatDecDeg(RadToDeg(WayPt(0))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(0))) & Chr(13) + Chr(10)
            For i = 1 To (QtyLegs - 1)
                FlypattCoords = FlypattCoords & ConvLatDecDeg(RadToDeg(WayPt(i))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(i))) & Chr(13) + Chr(10)
                NM = NM + DistRadtoNM(Distance(WayPt(i - 1), WayPt(i), WayPt2(i - 1), WayPt2(i)))
            Next i
            FlypattCoords = FlypattCoords & NM
        End If

        ' Decimal degrees separated by two spaces.
        If FileType = 5 Then   '   Decimal Degrees
            FlypattCoords = RadToDeg(WayPt(0)) & "  " & RadToDeg(WayPt2(0)) & Chr(13) + Chr(10)
            For i = 1 To (QtyLegs - 1)
                FlypattCoords = FlypattCoords & RadToDeg(WayPt(i)) & "  " & RadToDeg(WayPt2(i)) & Chr(13) + Chr(10)
            Next i
        End If


        ' Same degree-minute lines as layout 4, without the total. Any FileType other than 1, 2,
        ' 4, 5 or 6 returns an empty string.
        If FileType = 6 Then                                                                    ' GMT
            FlypattCoords = ConvLatDecDeg(RadToDeg(WayPt(0))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(0))) & Chr(13) + Chr(10)        ' "13 23.34S  127 45.67E"
            For i = 1 To (QtyLegs - 1)
                FlypattCoords = FlypattCoords & ConvLatDecDeg(RadToDeg(WayPt(i))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(i))) & Chr(13) + Chr(10)
            Next i
        End If

        Return FlypattCoords

    End Function

    ''' <summary>
    ''' Same corner as BoxCoords, returned in radians as the Str text from BrgDistToRad.
    ''' </summary>
    Function SrchLegWPT1(ByVal Lat As Double, ByVal Lon As Double, ByVal SrchRad As Single, ByVal Orientation As Integer, ByVal Corner As Integer) As Object
        Dim Dist As Single, Angle As Integer, CalcAngle As Double
        Select Case Corner
            Case 1
                Angle = 225                         ' Bottom Left
            Case 2
                Angle = 315                         ' Bottom Right
            Case 3
                Angle = 45                         ' Top Right
            Case 4
                Angle = 135                        ' Top Left
        End Select
        Dist = SrchRad * Math.Sqrt(2) * 0.0002908882086657216
        CalcAngle = Orientation + Angle
        If CalcAngle < 0 Then CalcAngle = CalcAngle + 360
        If CalcAngle > 360 Then CalcAngle = CalcAngle - 360
        CalcAngle = 0.017453292519943295 * CalcAngle
        Return BrgDistToRad(Lat, Lon, CalcAngle, Dist)
    End Function

    ''' <summary>
    ''' Builds a ladder of waypoints off two base points, WPT1 and WPT2, whose X is latitude and Y
    ''' is longitude in radians. Points off WPT1 go along Brg1 and points off WPT2 along Brg2, both
    ''' given in degrees. The offsets are in nautical miles and grow by TrkSpace every two points.
    ''' </summary>
    Function ManualSearchLegs(ByVal WPT1 As System.Drawing.PointF, ByVal WPT2 As System.Drawing.PointF, ByVal Brg1 As Double, ByVal Brg2 As Double, ByVal TrkSpace As Single, ByVal AreaDist As Single, ByVal FileType As Integer) As String
        Dim QtyLegs, i, Q1, Q2 As Integer, TempStr, CrseTrackStr As String
        Dim CurrentWpt1Brg As Single, Dist As Single, NM As Single, IsWpt1 As Boolean = True, RadPts As Boolean = True
        Dim WayPt(), WayPt2() As String
        ' Same even leg count as SearchLegs, with AreaDist in place of Radiusx2.
        QtyLegs = Math.Ceiling(AreaDist / TrkSpace * 2)           ' Number of search legs
        If QtyLegs Mod 2 > 0 Then QtyLegs = QtyLegs + 1

        ReDim WayPt(QtyLegs), WayPt2(QtyLegs)
        IsWpt1 = True
        RadPts = True
        CrseTrackStr = ""                  ' 4 corner points to plot search area box only
        Q2 = 2
        Brg1 = DegToRad(Brg1)
        Brg2 = DegToRad(Brg2)
        ' Q2, IsWpt1 and RadPts order the points. The offset is recomputed only when RadPts is
        ' set, and the base switches after every second point, counting the first point as the end
        ' of a pair. With spacing T the order is WPT1 at T/2, WPT2 at T/2, WPT2 at 1.5T, WPT1 at
        ' 1.5T, WPT1 at 2.5T, WPT2 at 2.5T. Consecutive points therefore alternate between a cross
        ' leg and a step along one side.
        For Q1 = 0 To QtyLegs - 1
            ' Determine the new waypoint
            If RadPts Then Dist = DistNMtoRad(((TrkSpace * 0.5) + (Q1 * TrkSpace / 2)))
            ' Determine current bearing
            Q2 = Q2 + 1
            If IsWpt1 Then
                ' WPT1.X and WPT1.Y are Singles, so the base point has single precision, while the
                ' result comes back as Double text.
                TempStr = BrgDistToSrchLegWpt(WPT1.X, WPT1.Y, Brg1, Dist)
                For i = 1 To Len(TempStr)
                    If Mid(TempStr, i, 1) = "," Then
                        WayPt(Q1) = Val(Mid(TempStr, 1, i - 1))
                        WayPt2(Q1) = Val(Mid(TempStr, i + 1, Len(TempStr) - i))
                    End If
                Next i
                RadPts = False
            Else
                TempStr = BrgDistToSrchLegWpt(WPT2.X, WPT2.Y, Brg2, Dist)
                For i = 1 To Len(TempStr)
                    If Mid(TempStr, i, 1) = "," Then
                        WayPt(Q1) = Val(Mid(TempStr, 1, i - 1))
                        WayPt2(Q1) = Val(Mid(TempStr, i + 1, Len(TempStr) - i))
                    End If
                Next i
                RadPts = False
            End If
            ' To plot GPX or CSV with Waypt divider......
            ' Split the values at the comma and count characters to get the correct values of the Wpt value

            If FileType = 1 Then
                Dim Wpt As String
                ' WayPt1
                Wpt = "WPT " & Q1 + 1 & ":    "
                If Q1 > 8 Then Wpt = "WPT " & Q1 + 1 & ":   "
                CrseTrackStr += Wpt & ConvLatDecDeg(RadToDeg(WayPt(Q1))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(Q1))) & Chr(13) + Chr(10)
            End If


            If FileType = 2 Then   '   CompeGPS
                CrseTrackStr += RadToDeg(WayPt(Q1)) & ", " & RadToDeg(WayPt2(Q1)) & Chr(13) + Chr(10)
            End If

            If FileType = 4 Then   ' CSV
                CrseTrackStr += ConvLatDecDeg(RadToDeg(WayPt(Q1))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(Q1))) & Chr(13) + Chr(10)
                ' The CSV total adds each leg from the previous point to this one, starting with
                ' the second point.
                If Q1 > 0 Then NM = NM + DistRadtoNM(Distance(WayPt(Q1 - 1), WayPt(Q1), WayPt2(Q1 - 1), WayPt2(Q1)))
            End If

            If FileType = 5 Then   ' Decimal Degrees
                CrseTrackStr += RadToDeg(WayPt(Q1)) & "  " & RadToDeg(WayPt2(Q1)) & Chr(13) + Chr(10)
            End If

            If FileType = 6 Then    ' GMT
                CrseTrackStr += ConvLatDecDeg(RadToDeg(WayPt(Q1))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(Q1))) & Chr(13) + Chr(10)
            End If


            ' Q2 reaches 3 on every other point, starting with the first, and that is when the
            ' base flips.
            If Q2 = 3 Then                                          ' One WPT1 and WPT2 crse track completed, reset to WPT1
                Q2 = 1
                If IsWpt1 Then IsWpt1 = False Else IsWpt1 = True    ' Alternate between WPT1 and WPT2 for more accurate plot
            End If

            ' RadPts is set after the second point of each pair, so the next pass computes an
            ' offset one track space larger.
            If Q1 > 0 And Q2 = 2 Then RadPts = True
        Next Q1
        ' For layout 4 only, the total is appended after the last line.
        If FileType = 4 Then CrseTrackStr = CrseTrackStr & NM
        ManualSearchLegs = CrseTrackStr
        Return CrseTrackStr
    End Function

    ''' <summary>
    ''' Lays a ladder between two datums, WPT1 and WPT2 (X is latitude, Y longitude, both radians).
    ''' The cross legs are offset along Brg (degrees) by half a track space plus one track space per
    ''' pass. After the first ExtraHalfLegs passes, the end at the datum with the smaller width
    ''' slides toward the other datum by LegChange per step. The cross legs therefore shorten and
    ''' the pattern forms a trapezoid. Each pass writes two points, into WayPt(Q2) and WayPt(Q2 +
    ''' 1), with Q2 going 1, 3, 5 and so on.
    ''' </summary>
    Function TrapezoidPSearchLegs(ByVal WPT1 As System.Drawing.PointF, ByVal WPT2 As System.Drawing.PointF, ByVal Brg As Double, ByVal TrkSpace As Single, _
                                  ByVal Width1 As Single, ByVal Width2 As Single, ByVal FileType As Integer) As String
        Dim HalfLegs, QtyLegs, Q1, Q2, Q3, Q4, Q5, ExtraHalfLegs As Integer, TempStr, CrseTrackStr As String
        Dim CurrentWpt1Brg As Double, Dist, TrapLonger As Single, LonWidth, ShortWidth As Single, NM As Single
        Dim IsWpt1 As Boolean = True, RadPts As Boolean = True
        Dim WayPt(), WayPt2() As String, WptCrnr As System.Drawing.PointF

        ' The leg count comes from the wider of the two widths, at two per track space rounded up.
        ' HalfLegs is half of that, rounded to an Integer, and is the number of passes the loop
        ' makes: width 10 at spacing 2 gives 10 legs and 5 passes.
        If Width1 < Width2 Then          'if Width1 < Width2 Then use that as the starting width
            QtyLegs = Math.Ceiling(Width2 / TrkSpace * 2)        ' Number of search legs over longest width
        Else
            QtyLegs = Math.Ceiling(Width1 / TrkSpace * 2)        ' Number of search legs over longest width
        End If

        HalfLegs = QtyLegs / 2            ' Number of search legs from trapezoidal datum to longest width side
        ReDim WayPt(QtyLegs + 1), WayPt2(QtyLegs + 1)
        IsWpt1 = True
        RadPts = True
        CrseTrackStr = ""
        Q2 = 1
        ' Separation of the two datums in radians. Q5 then records which width is smaller: 1 for
        ' Width1 and 2 for Width2.
        TrapLonger = Distance(WPT1.X, WPT2.X, WPT1.Y, WPT2.Y)    ' Distance from datum to end datum
        If Width1 < Width2 Then    ' Determine number of half search legs from the datum to generate the trapezoid
            ' Number of passes at full width before sliding begins: Width1 6 at spacing 2 gives
            ' Floor(2) = 2.
            ExtraHalfLegs = Math.Floor(Width1 / TrkSpace - 1)  ' Number of increasing legs at start of plots
            Q5 = 1
            ' BrgPtToPt gives whole degrees from the smaller-width datum toward the other one; the
            ' bearing is converted to radians below.
            CurrentWpt1Brg = BrgPtToPt(WPT1.X, WPT2.X, WPT1.Y, WPT2.Y)    ' Total course back to Datum
        Else
            ExtraHalfLegs = Math.Floor(Width2 / TrkSpace) - 1 ' Number of increasing legs at end of plots
            Q5 = 2
            CurrentWpt1Brg = BrgPtToPt(WPT2.X, WPT1.X, WPT2.Y, WPT1.Y)      ' Total course back to Datum
        End If

        ' When fewer than five passes would be left for sliding, ExtraHalfLegs is raised to
        ' HalfLegs, so no pass slides.
        If ExtraHalfLegs > HalfLegs - 5 Then ExtraHalfLegs = HalfLegs  ' to compensate for long narrow drift profiles
        ' The slide per step is twice the datum separation spread over the sliding passes: a
        ' separation of 0.01 rad with 5 sliding passes gives 0.004 rad.
        Dim LegChange As Single = (TrapLonger / (HalfLegs - ExtraHalfLegs)) * 2    ' Difference in distance between search legs

        Brg = DegToRad(Brg)     ' Bearing to start search legs
        CurrentWpt1Brg = DegToRad(CurrentWpt1Brg)
        Dim Distnm As Single = DistRadtoNM(TrapLonger)
        Dim Changenm As Single = DistRadtoNM(LegChange)
        ' Determine Trapezoidal points and search legs
        For Q1 = 0 To HalfLegs - 1 Step 1 ' Generate half legs
            Dist = DistNMtoRad(((TrkSpace * 0.5) + (Q1 * (TrkSpace))))
            Select Case Q5
                Case 1
                    ' Case 1 slides the points that come from WPT1. On IsWpt1 passes, WPT1's point
                    ' comes first and Q4 advances after it is used. On the other passes, WPT2's
                    ' point comes first and the WPT1 point uses the current Q4.
                    If IsWpt1 Then
                        If Q1 < ExtraHalfLegs Then
                            TempStr = BrgDistToSrchLegWpt(WPT1.X, WPT1.Y, Brg, Dist)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WayPt(Q2) = Val(Mid(TempStr, 1, Q3 - 1))
                                    WayPt2(Q2) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                        Else
                            ' The datum is first moved along the course toward the other datum,
                            ' and the leg point is then offset along Brg from that moved spot.
                            TempStr = BrgDistToSrchLegWpt(WPT1.X, WPT1.Y, CurrentWpt1Brg, LegChange * Q4)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WptCrnr.X = Val(Mid(TempStr, 1, Q3 - 1))
                                    WptCrnr.Y = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                            Changenm = DistRadtoNM(LegChange * Q4)
                            TempStr = BrgDistToSrchLegWpt(WptCrnr.X, WptCrnr.Y, Brg, Dist)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WayPt(Q2) = Val(Mid(TempStr, 1, Q3 - 1))
                                    WayPt2(Q2) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                            Q4 = Q4 + 1

                        End If
                        TempStr = BrgDistToSrchLegWpt(WPT2.X, WPT2.Y, Brg, Dist)
                        For Q3 = 1 To Len(TempStr)
                            If Mid(TempStr, Q3, 1) = "," Then
                                WayPt(Q2 + 1) = Val(Mid(TempStr, 1, Q3 - 1))
                                WayPt2(Q2 + 1) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                            End If
                        Next Q3
                    Else
                        TempStr = BrgDistToSrchLegWpt(WPT2.X, WPT2.Y, Brg, Dist)
                        For Q3 = 1 To Len(TempStr)
                            If Mid(TempStr, Q3, 1) = "," Then
                                WayPt(Q2) = Val(Mid(TempStr, 1, Q3 - 1))
                                WayPt2(Q2) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                            End If
                        Next Q3
                        If Q1 < ExtraHalfLegs Then
                            TempStr = BrgDistToSrchLegWpt(WPT1.X, WPT1.Y, Brg, Dist)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WayPt(Q2 + 1) = Val(Mid(TempStr, 1, Q3 - 1))
                                    WayPt2(Q2 + 1) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                        Else
                            TempStr = BrgDistToSrchLegWpt(WPT1.X, WPT1.Y, CurrentWpt1Brg, LegChange * Q4)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WptCrnr.X = Val(Mid(TempStr, 1, Q3 - 1))
                                    WptCrnr.Y = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                            TempStr = BrgDistToSrchLegWpt(WptCrnr.X, WptCrnr.Y, Brg, Dist)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WayPt(Q2 + 1) = Val(Mid(TempStr, 1, Q3 - 1))
                                    WayPt2(Q2 + 1) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                        End If
                    End If
                ' Case 2 mirrors this for WPT2, sliding toward WPT1. Here the point is first
                ' offset along Brg and then moved along that course, and Q4 advances on the passes
                ' that do not start at WPT1.
                Case 2
                    If IsWpt1 Then
                        TempStr = BrgDistToSrchLegWpt(WPT1.X, WPT1.Y, Brg, Dist)
                        For Q3 = 1 To Len(TempStr)
                            If Mid(TempStr, Q3, 1) = "," Then
                                WayPt(Q2) = Val(Mid(TempStr, 1, Q3 - 1))
                                WayPt2(Q2) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                            End If
                        Next Q3
                        If Q1 < ExtraHalfLegs Then
                            TempStr = BrgDistToSrchLegWpt(WPT2.X, WPT2.Y, Brg, Dist)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WayPt(Q2 + 1) = Val(Mid(TempStr, 1, Q3 - 1))
                                    WayPt2(Q2 + 1) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                        Else
                            TempStr = BrgDistToSrchLegWpt(WPT2.X, WPT2.Y, Brg, Dist)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WptCrnr.X = Val(Mid(TempStr, 1, Q3 - 1))
                                    WptCrnr.Y = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                            TempStr = BrgDistToSrchLegWpt(WptCrnr.X, WptCrnr.Y, CurrentWpt1Brg, LegChange * Q4)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WayPt(Q2 + 1) = Val(Mid(TempStr, 1, Q3 - 1))
                                    WayPt2(Q2 + 1) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                        End If

                    Else
                        If Q1 < ExtraHalfLegs Then
                            TempStr = BrgDistToSrchLegWpt(WPT2.X, WPT2.Y, Brg, Dist)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WayPt(Q2) = Val(Mid(TempStr, 1, Q3 - 1))
                                    WayPt2(Q2) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                        Else
                            TempStr = BrgDistToSrchLegWpt(WPT2.X, WPT2.Y, Brg, Dist)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WptCrnr.X = Val(Mid(TempStr, 1, Q3 - 1))
                                    WptCrnr.Y = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                            TempStr = BrgDistToSrchLegWpt(WptCrnr.X, WptCrnr.Y, CurrentWpt1Brg, LegChange * Q4)
                            For Q3 = 1 To Len(TempStr)
                                If Mid(TempStr, Q3, 1) = "," Then
                                    WayPt(Q2) = Val(Mid(TempStr, 1, Q3 - 1))
                                    WayPt2(Q2) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                                End If
                            Next Q3
                            Q4 = Q4 + 1
                        End If
                        TempStr = BrgDistToSrchLegWpt(WPT1.X, WPT1.Y, Brg, Dist)
                        For Q3 = 1 To Len(TempStr)
                            If Mid(TempStr, Q3, 1) = "," Then
                                WayPt(Q2 + 1) = Val(Mid(TempStr, 1, Q3 - 1))
                                WayPt2(Q2 + 1) = Val(Mid(TempStr, Q3 + 1, Len(TempStr) - Q3))
                            End If
                        Next Q3
                    End If
            End Select

            ' Both points of a pass carry the same label, WPT Q1 + 1.
            If FileType = 1 Then
                Dim Wpt As String
                ' WayPt1
                Wpt = "WPT " & Q1 + 1 & ":    "
                If Q1 > 8 Then Wpt = "WPT " & Q1 + 1 & ":   "
                CrseTrackStr = CrseTrackStr & Wpt & ConvLatDecDeg(RadToDeg(WayPt(Q2))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(Q2))) & Chr(13) + Chr(10)
                CrseTrackStr = CrseTrackStr & Wpt & ConvLatDecDeg(RadToDeg(WayPt(Q2 + 1))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(Q2 + 1))) & Chr(13) + Chr(10)
            End If


            If FileType = 2 Then   '   CompeGPS
                CrseTrackStr = CrseTrackStr & RadToDeg(WayPt(Q2)) & ", " & RadToDeg(WayPt2(Q2)) & Chr(13) + Chr(10)
                CrseTrackStr = CrseTrackStr & RadToDeg(WayPt(Q2 + 1)) & ", " & RadToDeg(WayPt2(Q2 + 1)) & Chr(13) + Chr(10)
            End If

            ' The CSV total adds this pass's cross leg and, after the first pass, the step from
            ' the previous pass's last point to this pass's first point.
            If FileType = 4 Then   '   CSV
                CrseTrackStr = CrseTrackStr & ConvLatDecDeg(RadToDeg(WayPt(Q2))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(Q2))) & Chr(13) + Chr(10)
                CrseTrackStr = CrseTrackStr & ConvLatDecDeg(RadToDeg(WayPt(Q2 + 1))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(Q2 + 1))) & Chr(13) + Chr(10)
                NM = NM + DistRadtoNM(Distance(WayPt(Q2), WayPt(Q2 + 1), WayPt2(Q2), WayPt2(Q2 + 1)))
                If Q2 > 1 Then
                    NM = NM + DistRadtoNM(Distance(WayPt(Q2 - 1), WayPt(Q2), WayPt2(Q2 - 1), WayPt2(Q2)))
                End If
            End If

            If FileType = 5 Then   '   Decimal Degrees
                CrseTrackStr = CrseTrackStr & RadToDeg(WayPt(Q2)) & "  " & RadToDeg(WayPt2(Q2)) & Chr(13) + Chr(10)
                CrseTrackStr = CrseTrackStr & RadToDeg(WayPt(Q2 + 1)) & "  " & RadToDeg(WayPt2(Q2 + 1)) & Chr(13) + Chr(10)
            End If

            If FileType = 6 Then   '   GMT
                CrseTrackStr = CrseTrackStr & ConvLatDecDeg(RadToDeg(WayPt(Q2))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(Q2))) & Chr(13) + Chr(10)
                CrseTrackStr = CrseTrackStr & ConvLatDecDeg(RadToDeg(WayPt(Q2 + 1))) & "  " & ConvLonDecDeg(RadToDeg(WayPt2(Q2 + 1))) & Chr(13) + Chr(10)
            End If

            ' Alternating IsWpt1 swaps the datum each pass starts from, which gives the
            ' back-and-forth order. Q2 moves on to the next free pair of slots.
            If IsWpt1 Then IsWpt1 = False Else IsWpt1 = True
            Q2 = Q2 + 2
        Next Q1

        If FileType = 4 Then CrseTrackStr = CrseTrackStr & NM
        TrapezoidPSearchLegs = CrseTrackStr
        Return TrapezoidPSearchLegs

    End Function

    ''' <summary>
    ''' Writes a sector pattern around a datum, with DatumX as latitude and DatumY as longitude in
    ''' radians. Each plot is a diameter of the circle of Radius nautical miles, given as a point at
    ''' the current bearing and a point at its reciprocal. The angle between plots is 60 / Radius ×
    ''' MTS degrees, and the plot count covers 180 degrees, so the diameters together fan all the
    ''' way round.
    ''' </summary>
    Function SectorWPT(ByVal Radius As Single, ByVal DatumX As Double, ByVal DatumY As Double, ByVal MTS As Single, ByVal Orient As Integer, ByVal Turn As Integer, ByVal FileType As Integer) As String
        Dim QtyPlots As Integer, Q1, CurrBrg, Q2 As Integer, QDeg As Integer, CurrBrgRad As Double
        Dim LatDeg1, LonDeg1 As Double, Temp1, Temp2, Wpt1, Wpt2 As String
        Dim PrevLat, PrevLon As Double, DistRad As Double
        Dim CheckRev As Boolean = False
        Dim NM As Single
        ' Radius 5 and MTS 1 give a 12-degree step and 180 / 12 = 15 plots; the count is rounded
        ' to an Integer.
        QtyPlots = 180 / (60 / Radius * MTS)
        DistRad = DistNMtoRad(Radius)
        ' The pattern starts on the reciprocal of Orient, wrapped once if it passes 360.
        Orient = RevBrg(Orient)
        Q2 = 1
        If Orient > 360 Then Orient = Orient - 360

        For Q1 = 1 To QtyPlots
            If Q1 = 1 Then
                QDeg = 0                                     ' For the first plot make the search leg the inbound course
            Else
                ' Turn 1 steps the bearing clockwise, and any other value steps it the other way.
                ' The product is stored in an Integer, so each step is rounded to whole degrees.
                If Turn = 1 Then
                    QDeg = (Q1 - 1) * (60 / Radius * MTS)                       ' Angle between courses either + or -
                Else
                    QDeg = (Q1 - 1) * (60 / Radius * MTS) * -1        ' Angle between courses either + or -
                End If
            End If
            ' CurrBrg is wrapped only when above 360. A negative value from an anticlockwise step
            ' is passed on unchanged, and the sine and cosine in the destination formula accept
            ' it.
            CurrBrg = Orient + QDeg                           ' Current course orientation
            If CurrBrg > 360 Then CurrBrg = CurrBrg - 360     ' Normalise the course
            ' Every second plot is reversed, so it starts on the side where the previous plot
            ' ended and the path stays continuous through the datum.
            If CheckRev Then
                CheckRev = False
                CurrBrg = RevBrg(CurrBrg)
            Else
                CheckRev = True
            End If
            CurrBrgRad = DegToRad(CurrBrg)
            ' For layout 4 the outbound point is read back as radians here, before Temp1 is
            ' replaced by degree-minute text below; the distance total needs it.
            If FileType = 4 Then
                Temp1 = BrgDistToDeg(DatumX, DatumY, CurrBrgRad, DistRad)
                For Q2 = 1 To Len(Temp1)
                    If Mid(Temp1, Q2, 1) = "," Then
                        ' DegToRad receives the text half and converts it to Double implicitly.
                        LatDeg1 = DegToRad(Mid(Temp1, 1, Q2 - 1))
                        LonDeg1 = DegToRad(Mid(Temp1, Q2 + 1, Len(Temp1) - Q2))
                    End If
                Next Q2
            End If

            If FileType = 5 Then
                Temp1 = BrgDistToDeg(DatumX, DatumY, CurrBrgRad, DistRad)
                For Q2 = 1 To Len(Temp1)
                    If Mid(Temp1, Q2, 1) = "," Then
                        LatDeg1 = DegToRad(Mid(Temp1, 1, Q2 - 1))
                        LonDeg1 = DegToRad(Mid(Temp1, Q2 + 1, Len(Temp1) - Q2))
                    End If
                Next Q2
                SectorWPT = SectorWPT & RadToDeg(LatDeg1) & "  " & RadToDeg(LonDeg1) & Chr(13) + Chr(10)
            End If


            ' Temp1 becomes the outbound point as decimal degrees for layout 2, and as
            ' degree-minute text for every other layout.
            If FileType = 2 Then
                Temp1 = BrgDistToDeg(DatumX, DatumY, CurrBrgRad, DistRad)
            Else
                Temp1 = BrgDistToCoord(DatumX, DatumY, CurrBrgRad, DistRad)
            End If
            ' The bearing is reversed for the second end of the diameter.
            CurrBrg = RevBrg(CurrBrg)                           ' Current course orientation
            CurrBrgRad = DegToRad(CurrBrg)
            If FileType = 2 Then
                Temp2 = BrgDistToDeg(DatumX, DatumY, CurrBrgRad, DistRad)
                SectorWPT = SectorWPT & Temp1 & Chr(13) + Chr(10) & Temp2 & Chr(13) + Chr(10)
            End If
            ' Q2 counts waypoint labels, two per plot, and labels from 10 on lose one space.
            If FileType = 1 Then
                Temp2 = BrgDistToCoord(DatumX, DatumY, CurrBrgRad, DistRad)
                Wpt1 = "WPT " & Q2 & ":    "
                Wpt2 = "WPT " & Q2 + 1 & ":    "
                If Q2 > 9 Then Wpt1 = "WPT " & Q2 & ":   "
                If Q2 > 8 Then Wpt2 = "WPT " & Q2 + 1 & ":   "
                SectorWPT = SectorWPT & Wpt1 & Temp1 & Chr(13) + Chr(10) & Wpt2 & Temp2 & Chr(13) + Chr(10)
                Q2 = Q2 + 2
            End If


            ' Layout 3 writes exactly the same labelled lines as layout 1.
            If FileType = 3 Then                               '  GPX Output
                Temp2 = BrgDistToCoord(DatumX, DatumY, CurrBrgRad, DistRad)
                Wpt1 = "WPT " & Q2 & ":    "
                Wpt2 = "WPT " & Q2 + 1 & ":    "
                If Q2 > 9 Then Wpt1 = "WPT " & Q2 & ":   "
                If Q2 > 8 Then Wpt2 = "WPT " & Q2 + 1 & ":   "
                SectorWPT = SectorWPT & Wpt1 & Temp1 & Chr(13) + Chr(10) & Wpt2 & Temp2 & Chr(13) + Chr(10)
                Q2 = Q2 + 2
            End If

            If FileType = 4 Then
                Temp2 = BrgDistToCoord(DatumX, DatumY, CurrBrgRad, DistRad)

                SectorWPT = SectorWPT & Temp1 & Chr(13) + Chr(10) & Temp2 & Chr(13) + Chr(10)
                ' From the second plot on, this adds the link from the previous plot's end point,
                ' still held in PrevLat and PrevLon, to this plot's start. PrevLat and PrevLon are
                ' then replaced with this plot's end point, and the diameter itself is added.
                If Q1 > 1 Then NM = NM + DistRadtoNM(Distance(PrevLat, LatDeg1, PrevLon, LonDeg1))
                Temp1 = BrgDistToDeg(DatumX, DatumY, CurrBrgRad, DistRad)
                For Q2 = 1 To Len(Temp1)
                    If Mid(Temp1, Q2, 1) = "," Then
                        PrevLat = DegToRad(Mid(Temp1, 1, Q2 - 1))
                        PrevLon = DegToRad(Mid(Temp1, Q2 + 1, Len(Temp1) - Q2))
                    End If
                Next Q2
                NM = NM + DistRadtoNM(Distance(LatDeg1, PrevLat, LonDeg1, PrevLon))
            End If

            ' Layout 5 writes this reciprocal point as decimal degrees after a round trip through
            ' radians, following the outbound point written above.
            If FileType = 5 Then
                Temp2 = BrgDistToDeg(DatumX, DatumY, CurrBrgRad, DistRad)
                For Q2 = 1 To Len(Temp2)
                    If Mid(Temp2, Q2, 1) = "," Then
                        PrevLat = DegToRad(Mid(Temp2, 1, Q2 - 1))
                        PrevLon = DegToRad(Mid(Temp2, Q2 + 1, Len(Temp2) - Q2))
                    End If
                Next Q2
                SectorWPT = SectorWPT & RadToDeg(PrevLat) & "  " & RadToDeg(PrevLon) & Chr(13) + Chr(10)
            End If


            If FileType = 6 Then
                Temp2 = BrgDistToCoord(DatumX, DatumY, CurrBrgRad, DistRad)
                SectorWPT = SectorWPT & Temp1 & Chr(13) + Chr(10) & Temp2 & Chr(13) + Chr(10)
            End If
        Next Q1

        ' The layout 4 total goes after the last line break.
        If FileType = 4 Then SectorWPT = SectorWPT & NM
        Return SectorWPT
    End Function

    ''' <summary>
    ''' Lat and Lon are in degrees here and are converted before use. The point lies SrchRad × √2
    ''' nautical miles along Orientation and comes back as decimal degrees "lat, lon".
    ''' </summary>
    Function Trapezoid(ByVal Lat As Double, ByVal Lon As Double, ByVal SrchRad As Single, ByVal Orientation As Integer) As Object
        Dim Dist As Single, CalcAngle As Double
        Dist = SrchRad * Math.Sqrt(2) * 0.0002908882086657216
        CalcAngle = Orientation
        If CalcAngle < 0 Then CalcAngle = CalcAngle + 360
        If CalcAngle > 360 Then CalcAngle = CalcAngle - 360
        CalcAngle = 0.017453292519943295 * CalcAngle
        Trapezoid = BrgDistToDeg(DegToRad(Lat), DegToRad(Lon), CalcAngle, Dist)
        Return Trapezoid
    End Function

    ''' <summary>
    ''' Shrinks both search radii by the same factor until the drifted area from DriftedRoute is no
    ''' larger than NewSize. It returns the first radius in X and the second in Y.
    ''' </summary>
    Function Compromise(ByVal Lat As Double, ByVal Lon As Double, ByVal Lat2 As Double, ByVal Lon2 As Double, ByVal SrchRad As Single, ByVal SrchRad2 As Single, ByVal Brg As Integer, ByVal OldSize As Single, ByVal NewSize As Single) As System.Drawing.PointF
        Dim SrchRad1Temp, SrchRad2Temp, DoubleAreaDist As Single, SqNM As Double

        Try
            ' Reduce both search radii step by step until the search area fits the new size
            SqNM = 1
            ' The factor starts at 1 and drops by 0.001 on each try while it is at least 0.1, so
            ' up to about 900 areas are computed. If none fits, the loop ends with Compromise
            ' still at its default, both radii 0.
            Do ' Make sure we check for the lowest value of rad before assuming compromise cant be made
                SrchRad1Temp = SrchRad * SqNM
                SrchRad2Temp = SrchRad2 * SqNM

                ' Request 4 returns the area as formatted text, which is converted to Single for
                ' the comparison.
                DoubleAreaDist = DriftedRoute(Lat, Lon, Lat2, Lon2, SrchRad1Temp, SrchRad2Temp, _
                                                     Brg, 4) ' Request the area of the drifted search area
                If DoubleAreaDist <= NewSize Then
                    Compromise.X = SrchRad1Temp
                    Compromise.Y = SrchRad2Temp
                    Exit Do

                End If
                SqNM = SqNM - 0.001
            Loop While SqNM >= 0.1
        Catch ex As Exception
            ' Any exception from the area calculation or from its conversion ends the search with
            ' a message and returns the original radii.
            MsgBox("A problem has occurred trying to compromise the search area sqnm.", MsgBoxStyle.Critical, "SAR Calculator")
            Compromise.X = SrchRad
            Compromise.Y = SrchRad2
            Return Compromise
        End Try
        Return Compromise

    End Function

    ''' <summary>
    ''' Builds a four-cornered search area around two circles, one at each datum. Positions are in
    ''' radians and radii in nautical miles. Corners 1 and 4 lie at the first datum, on the left and
    ''' right of Brg, and are pushed back along its reciprocal. Corners 2 and 3 lie at the second
    ''' datum and are pushed forward along Brg. The sides are tilted by TimeMin degrees, so the area
    ''' widens toward the larger circle. Request chooses the output: area and corners, corners only,
    ''' labelled text, area only, centre, or dimensions.
    ''' </summary>
    Function DriftedRoute(ByVal Lat As Double, ByVal Lon As Double, ByVal Lat2 As Double, ByVal Lon2 As Double, ByVal SrchRad As Single, ByVal SrchRad2 As Single, ByVal Brg As Integer, ByVal Request As Integer) As String
        Dim Dist(2) As Single, TimeMin As Integer, Dimensions, Coords(4), CoordsOut As String
        Dim Latt, Lonn, Brgg, Latt2, Lonn2 As Double, i As Integer, j As Integer, Temp As Single, Temp2 As Single
        Dim SrchCorner As System.Drawing.PointF, SrchCorner2 As System.Drawing.PointF, SrchCorner3 As System.Drawing.PointF, SrchCorner4 As System.Drawing.PointF
        Dim NewCorner As System.Drawing.PointF
        Dim DistPtSrchCornerA, DistPtSrchCornerB As Single, Area As Integer
        ' mult stretches each corner offset: 1.015 normally, 1.03 when frmNWM.PlotType is 1, and
        ' 1.0 when the radii are equal. In the first case 10 NM becomes 10.15 NM.
        Dim mult As Single = 1.015
        ' STEP 1     Determine whether the search area needs expanding
        ' STEP 2     Determine whether the radii being expanded are equal or not
        ' STEP 3     Determine time from first datum point until equal searchrad distance
        ' STEP 4     Using same time from other search datum determine drift distance and area

        Dim CurrentWpt1Brg As Single

        If My.Forms.frmNWM.PlotType = 1 Then mult = 1.03
        If SrchRad = SrchRad2 Then mult = 1.0


        Dim WPTbrk As Boolean = False
        ' The datums are swapped so that the first always has the smaller radius. Brg is reversed
        ' to match, and WPTbrk records the swap so the corner listing is reversed at the end.
        If SrchRad > SrchRad2 Then
            Dim Templat As Double = Lat
            Dim Templon As Double = Lon
            Lat = Lat2
            Lon = Lon2
            Lat2 = Templat
            Lon2 = Templon
            Dim temprad = SrchRad2
            SrchRad2 = SrchRad
            SrchRad = temprad
            Brg = RevBrg(Brg)
            WPTbrk = True
        End If


        ' Now check to see if we need to expand the search radius
        ' Calculate distance between the start waypoints
        Dim r1 As Single = DistRadtoNM(Distance(Lat, Lat2, Lon, Lon2))
        ' TimeMin is an angle in whole degrees: 60 / separation × radius difference. Centres 30 NM
        ' apart with radii 5 and 10 give 60 / 30 × 5 = 10 degrees of tilt; equal radii give 0.
        TimeMin = (60 / (r1)) * (SrchRad2 - SrchRad)                     ' time to converge the search rad dist
        Dist(1) = DistRadtoNM(Distance(Lat, Lat2, Lon, Lon2))
        i = 1


        ' Each case finds two points on its datum's circle, one square to Brg and one square to
        ' Brg tilted by TimeMin. The gap between them lengthens the corner offset at the larger
        ' datum and shortens it at the smaller one.
        Do
            Select Case i
                Case 1

                    Brgg = Brg - 90
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    CurrentWpt1Brg = DegToRad(Brgg)
                    Latt = Math.Asin(Math.Sin(Lat) * Math.Cos(DistNMtoRad(SrchRad)) + Math.Cos(Lat) _
                                     * Math.Sin(DistNMtoRad(SrchRad)) * Math.Cos(CurrentWpt1Brg)) ' Find the latitude of the new point

                    ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
                    If Math.Cos(Latt) = 0 Then
                        Lonn = Lon
                    Else
                        Lonn = Lon + Math.Asin(Math.Sin(CurrentWpt1Brg) * Math.Sin(DistNMtoRad(SrchRad)) / Math.Cos(Latt)) + Math.PI - Math.PI
                    End If

                    Brgg = (Brg - TimeMin) - 90
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    CurrentWpt1Brg = DegToRad(Brgg)
                    ' Find the latitude of the new point for current waypoint
                    Latt2 = Math.Asin(Math.Sin(Lat) * Math.Cos(DistNMtoRad(SrchRad)) + Math.Cos(Lat) _
                                      * Math.Sin(DistNMtoRad(SrchRad)) * Math.Cos(CurrentWpt1Brg))
                    ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
                    If Math.Cos(Latt2) = 0 Then
                        Lonn2 = Lon
                    Else
                        Lonn2 = Lon + Math.Asin(Math.Sin(CurrentWpt1Brg) * Math.Sin(DistNMtoRad(SrchRad)) / Math.Cos(Latt2)) + Math.PI - Math.PI
                    End If

                    ' Get the new ReversedBrg for C-B
                    Brgg = RevBrg(Brg) - TimeMin
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    ' With no tilt the two points coincide, so the full radius is used.
                    If TimeMin = 0 Then
                        Dist(2) = SrchRad
                    Else
                        Dist(2) = SrchRad - DistRadtoNM(Distance(Latt, Latt2, Lonn, Lonn2))
                    End If
                    ' Corner 1 is placed from the tilted point, back along the reversed course
                    ' tilted by TimeMin, by the shortened radius times mult. XYCoords takes
                    ' nautical miles and returns X as latitude and Y as longitude in radians.
                    NewCorner = XYCoords(Latt2, Lonn2, DegToRad(Brgg), Dist(2) * mult)
                    ' Request 3 stores degree-minute text; every other request stores decimal
                    ' degrees.
                    If Request = 3 Then
                        Coords(i) = ConvLatDecDeg(RadToDeg(NewCorner.X)) & ", " & ConvLonDecDeg(RadToDeg(NewCorner.Y))
                    Else
                        Coords(i) = RadToDeg(NewCorner.X) & "," & RadToDeg(NewCorner.Y)
                    End If
                    SrchCorner.X = NewCorner.X
                    SrchCorner.Y = NewCorner.Y
                ' Corner 2 is on the second datum's left side, pushed forward along Brg tilted by
                ' TimeMin by SrchRad2 plus the gap.
                Case 2
                    Brgg = Brg - 90
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    CurrentWpt1Brg = DegToRad(Brgg)
                    Latt = Math.Asin(Math.Sin(Lat2) * Math.Cos(DistNMtoRad(SrchRad2)) + Math.Cos(Lat2) _
                                     * Math.Sin(DistNMtoRad(SrchRad2)) * Math.Cos(CurrentWpt1Brg)) ' Find the latitude of the new point

                    ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
                    If Math.Cos(Latt) = 0 Then
                        Lonn = Lon2
                    Else
                        Lonn = Lon2 + Math.Asin(Math.Sin(CurrentWpt1Brg) * Math.Sin(DistNMtoRad(SrchRad2)) / Math.Cos(Latt)) + Math.PI - Math.PI
                    End If

                    Brgg = (Brg - TimeMin) - 90
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    CurrentWpt1Brg = DegToRad(Brgg)
                    ' Find the latitude of the new point for current waypoint
                    Latt2 = Math.Asin(Math.Sin(Lat2) * Math.Cos(DistNMtoRad(SrchRad2)) + Math.Cos(Lat2) _
                                      * Math.Sin(DistNMtoRad(SrchRad2)) * Math.Cos(CurrentWpt1Brg))
                    ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
                    If Math.Cos(Latt2) = 0 Then
                        Lonn2 = Lon2
                    Else
                        Lonn2 = Lon2 + Math.Asin(Math.Sin(CurrentWpt1Brg) * Math.Sin(DistNMtoRad(SrchRad2)) / Math.Cos(Latt2)) + Math.PI - Math.PI
                    End If

                    ' Get the new Brgg for C-B
                    Brgg = Brg - TimeMin
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    If TimeMin = 0 Then
                        Dist(2) = SrchRad2
                    Else
                        Dist(2) = SrchRad2 + DistRadtoNM(Distance(Latt, Latt2, Lonn, Lonn2))
                    End If
                    NewCorner = XYCoords(Latt2, Lonn2, DegToRad(Brgg), Dist(2) * mult)

                    If Request = 3 Then
                        Coords(i) = ConvLatDecDeg(RadToDeg(NewCorner.X)) & ", " & ConvLonDecDeg(RadToDeg(NewCorner.Y))
                    Else
                        Coords(i) = RadToDeg(NewCorner.X) & "," & RadToDeg(NewCorner.Y)
                    End If
                    SrchCorner2.X = NewCorner.X
                    SrchCorner2.Y = NewCorner.Y
                ' Corners 3 and 4 mirror corners 2 and 1 on the right of the course, with the tilt
                ' added instead of subtracted.
                Case 3
                    Brgg = Brg + 90
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    CurrentWpt1Brg = DegToRad(Brgg)
                    Latt = Math.Asin(Math.Sin(Lat2) * Math.Cos(DistNMtoRad(SrchRad2)) + Math.Cos(Lat2) _
                                     * Math.Sin(DistNMtoRad(SrchRad2)) * Math.Cos(CurrentWpt1Brg))
                    ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
                    If Math.Cos(Latt) = 0 Then
                        Lonn = Lon2
                    Else
                        Lonn = Lon2 + Math.Asin(Math.Sin(CurrentWpt1Brg) * Math.Sin(DistNMtoRad(SrchRad2)) / Math.Cos(Latt)) + Math.PI - Math.PI
                    End If

                    Brgg = Brg + TimeMin + 90
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    CurrentWpt1Brg = DegToRad(Brgg)
                    Latt2 = Math.Asin(Math.Sin(Lat2) * Math.Cos(DistNMtoRad(SrchRad2)) + Math.Cos(Lat2) _
                                      * Math.Sin(DistNMtoRad(SrchRad2)) * Math.Cos(CurrentWpt1Brg))
                    ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
                    If Math.Cos(Latt2) = 0 Then
                        Lonn2 = Lon2
                    Else
                        Lonn2 = Lon2 + Math.Asin(Math.Sin(CurrentWpt1Brg) * Math.Sin(DistNMtoRad(SrchRad2)) / Math.Cos(Latt2)) + Math.PI - Math.PI
                    End If

                    Brgg = Brg + TimeMin
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    If TimeMin = 0 Then
                        Dist(2) = SrchRad2
                    Else
                        Dist(2) = SrchRad2 + DistRadtoNM(Distance(Latt, Latt2, Lonn, Lonn2))
                    End If
                    NewCorner = XYCoords(Latt2, Lonn2, DegToRad(Brgg), Dist(2) * mult)

                    If Request = 3 Then
                        Coords(i) = ConvLatDecDeg(RadToDeg(NewCorner.X)) & ", " & ConvLonDecDeg(RadToDeg(NewCorner.Y))
                    Else
                        Coords(i) = RadToDeg(NewCorner.X) & "," & RadToDeg(NewCorner.Y)
                    End If
                    SrchCorner3.X = NewCorner.X
                    SrchCorner3.Y = NewCorner.Y
                Case 4
                    Brgg = Brg + 90
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    CurrentWpt1Brg = DegToRad(Brgg)
                    Latt = Math.Asin(Math.Sin(Lat) * Math.Cos(DistNMtoRad(SrchRad)) + Math.Cos(Lat) _
                                     * Math.Sin(DistNMtoRad(SrchRad)) * Math.Cos(CurrentWpt1Brg))

                    ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
                    If Math.Cos(Latt) = 0 Then
                        Lonn = Lon
                    Else
                        Lonn = Lon + Math.Asin(Math.Sin(CurrentWpt1Brg) * Math.Sin(DistNMtoRad(SrchRad)) / Math.Cos(Latt)) + Math.PI - Math.PI
                    End If

                    Brgg = Brg + TimeMin + 90
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    CurrentWpt1Brg = DegToRad(Brgg)
                    Latt2 = Math.Asin(Math.Sin(Lat) * Math.Cos(DistNMtoRad(SrchRad)) + Math.Cos(Lat) _
                                      * Math.Sin(DistNMtoRad(SrchRad)) * Math.Cos(CurrentWpt1Brg))
                    ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
                    If Math.Cos(Latt2) = 0 Then
                        Lonn2 = Lon
                    Else
                        Lonn2 = Lon + Math.Asin(Math.Sin(CurrentWpt1Brg) * Math.Sin(DistNMtoRad(SrchRad)) / Math.Cos(Latt2)) + Math.PI - Math.PI
                    End If

                    Brgg = RevBrg(Brg) + TimeMin
                    If Brgg < 0 Then Brgg = Brgg + 360
                    If Brgg > 360 Then Brgg = Brgg - 360
                    If TimeMin = 0 Then
                        Dist(2) = SrchRad
                    Else
                        Dist(2) = SrchRad - DistRadtoNM(Distance(Latt, Latt2, Lonn, Lonn2))
                    End If
                    NewCorner = XYCoords(Latt2, Lonn2, DegToRad(Brgg), Dist(2) * mult)

                    If Request = 3 Then
                        Coords(i) = ConvLatDecDeg(RadToDeg(NewCorner.X)) & ", " & ConvLonDecDeg(RadToDeg(NewCorner.Y))
                    Else
                        Coords(i) = RadToDeg(NewCorner.X) & "," & RadToDeg(NewCorner.Y)
                    End If
                    SrchCorner4.X = NewCorner.X
                    SrchCorner4.Y = NewCorner.Y
            End Select
            i = i + 1
        Loop Until i > 4

        CoordsOut = ""
        For j = 1 To 4
            ' After a swap the corners are listed in reverse, 4 to 1. There is no line break after
            ' the last corner in either order.
            If WPTbrk Then
                CoordsOut = CoordsOut & Coords(5 - j)
                If j < 4 Then CoordsOut = CoordsOut & Chr(13) + Chr(10)
            Else
                CoordsOut = CoordsOut & Coords(j)
                If j < 4 Then CoordsOut = CoordsOut & Chr(13) + Chr(10)
            End If
        Next
        'Calculate area of non-parallel rectangle/polygon
        Temp = DistRadtoNM(Distance(SrchCorner4.X, SrchCorner.X, SrchCorner4.Y, SrchCorner.Y))
        ' Temp is the width across the first datum (corners 4 and 1) and Temp2 the width across
        ' the second (corners 2 and 3). The two side lengths run from corner 1 to 2 and from
        ' corner 3 to 4.
        Temp2 = DistRadtoNM(Distance(SrchCorner2.X, SrchCorner3.X, SrchCorner2.Y, SrchCorner3.Y))
        DistPtSrchCornerA = DistRadtoNM(Distance(SrchCorner.X, SrchCorner2.X, SrchCorner.Y, SrchCorner2.Y))
        DistPtSrchCornerB = DistRadtoNM(Distance(SrchCorner3.X, SrchCorner4.X, SrchCorner3.Y, SrchCorner4.Y))

        ' Area is the mean width times the mean side length, stored as a whole number: widths 10
        ' and 20 with sides 30 and 32 give 15 × 31 = 465.
        Area = ((Temp + Temp2) / 2 * ((DistPtSrchCornerA + DistPtSrchCornerB) / 2))
        ' Dimensions reads as the mean side length x the mean width, each with at most one
        ' decimal.
        Dimensions = Format(((DistPtSrchCornerA + DistPtSrchCornerB) / 2), "#,###,###.#") & " x " & Format(((Temp + Temp2) / 2), "#,###,###.#")

        ' Request values 1 to 6 each pick one output, and any other value leaves the result as
        ' Nothing.
        If Request = 1 Then DriftedRoute = Area & Chr(13) + Chr(10) & CoordsOut
        If Request = 2 Then DriftedRoute = CoordsOut
        If Request = 3 Then DriftedRoute = "Area (sqnm): " & Format(Area, "#,###,###") & Chr(13) + Chr(10) & "Coordinates;" & Chr(13) + Chr(10) & CoordsOut
        If Request = 4 Then DriftedRoute = Format(Area, "#,###,###")
        ' Centre of the corners' bounding box. Lon1 and Lon5 take the largest and smallest X,
        ' which holds latitude; Lat1 and Lat5 take the largest and smallest Y, which holds
        ' longitude. The two midpoints go to ConvLatDecDeg and ConvLonDecDeg in that order.
        If Request = 5 Then
            Dim Lon1, Lon5 As Single
            Lon1 = SrchCorner.X
            If SrchCorner2.X > Lon1 Then Lon1 = SrchCorner2.X
            If SrchCorner3.X > Lon1 Then Lon1 = SrchCorner3.X
            If SrchCorner4.X > Lon1 Then Lon1 = SrchCorner4.X

            Lon5 = SrchCorner.X
            If SrchCorner2.X < Lon5 Then Lon5 = SrchCorner2.X
            If SrchCorner3.X < Lon5 Then Lon5 = SrchCorner3.X
            If SrchCorner4.X < Lon5 Then Lon5 = SrchCorner4.X

            Dim Lat1, Lat5 As Single
            Lat1 = SrchCorner.Y
            If SrchCorner2.Y > Lat1 Then Lat1 = SrchCorner2.Y
            If SrchCorner3.Y > Lat1 Then Lat1 = SrchCorner3.Y
            If SrchCorner4.Y > Lat1 Then Lat1 = SrchCorner4.Y

            Lat5 = SrchCorner.Y
            If SrchCorner2.Y < Lat5 Then Lat5 = SrchCorner2.Y
            If SrchCorner3.Y < Lat5 Then Lat5 = SrchCorner3.Y
            If SrchCorner4.Y < Lat5 Then Lat5 = SrchCorner4.Y
            DriftedRoute = ConvLatDecDeg(RadToDeg((Val(Lon1) + Val(Lon5)) / 2)) & "  " & ConvLonDecDeg(RadToDeg((Val(Lat1) + Val(Lat5)) / 2))
        End If
        If Request = 6 Then DriftedRoute = Dimensions
        Return DriftedRoute
    End Function

    ''' <summary>
    ''' Destination point by the same formula as BrgDistToSrchLegWpt, but Dist is in nautical miles
    ''' and is converted inside. The result is a PointF with X as latitude and Y as longitude in
    ''' radians, held at single precision.
    ''' </summary>
    Function XYCoords(ByVal lat As Double, ByVal lon As Double, ByVal Brg As Single, ByVal Dist As Single) As System.Drawing.PointF
        ' Find the latitude of the new point
        XYCoords.X = Math.Asin(Math.Sin(lat) * Math.Cos(DistNMtoRad(Dist)) + Math.Cos(lat) _
                           * Math.Sin(DistNMtoRad(Dist)) * Math.Cos(Brg))

        ' Find the longitude of the new point, unless too close to a pole, when lon is arbitary.
        If Math.Cos(XYCoords.X) = 0 Then
            XYCoords.Y = lon
        Else
            XYCoords.Y = lon + Math.Asin(Math.Sin(Brg) * Math.Sin(DistNMtoRad(Dist)) / Math.Cos(XYCoords.X)) + Math.PI - Math.PI
        End If
        Return XYCoords
    End Function

End Module
