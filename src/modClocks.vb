''' <summary>
''' Works out today's first and last light for a position and zone offset, and the minutes of light
''' left, using a sunrise/sunset formula run once from a morning estimate and once from an evening
''' estimate. ZCDaylight fills the shared ZCFirstLight and ZCLastLight arrays and sets LightRemain
''' through LightRemaining, so other code reads those after calling it. TimeOffset separately
''' reports a named system zone's offset from UTC in minutes, with a caller-supplied fallback.
''' </summary>
Module modClocks

#Region "Declarations"
    ''' <summary>
    ''' Minutes of light left in the zone, set at the end of ZCDaylight and forced to 0 before first
    ''' light or after last light.
    ''' </summary>
    Public LightRemain
    ''' <summary>
    ''' Index 1 holds zone-local first light on the zone's date, index 2 the UTC first light on the
    ''' machine's local date; index 0 is not set here.
    ''' </summary>
    Public ZCFirstLight(2) As Date
    ''' <summary>
    ''' Same layout as ZCFirstLight, for last light.
    ''' </summary>
    Public ZCLastLight(2) As Date
#End Region

    Public Function TimeOffset(ByVal ZoneID As String, ByVal GMToffset As Integer) As Integer

        Dim CTime As Date
        Dim ZoneKind As TimeZoneInfo

        Try
            ZoneKind = TimeZoneInfo.FindSystemTimeZoneById(ZoneID)
            Dim NowUtc As Date = Date.UtcNow
            CTime = TimeZoneInfo.ConvertTimeFromUtc(NowUtc, ZoneKind)
            ' UTC minus zone time, so a zone two hours ahead of UTC gives -120.
            Dim NewValue As Integer = DateDiff(DateInterval.Minute, CTime, NowUtc)
            Return NewValue
        Catch ex As Exception
            ' An unknown zone ID or failed conversion falls back to the negated GMToffset.
            Return GMToffset * -1
        End Try

    End Function

#Region "Daylight - Zulu"
    ''' <summary>
    ''' Lattitude and Longitude are used as radians and TimeZone as hours ahead of UTC; pass j = 1
    ''' computes first light and pass j = 2 last light plus LightRemain.
    ''' </summary>
    Public Sub ZCDaylight(Lattitude As Double, Longitude As Double, TimeZone As Single)
        Dim LongMinutes As Integer = Longitude / Math.PI * 180 / 15 * 60
        Dim N_day, LW, YearAdj, hour_angle As Integer
        Dim RAD, L1, t, M, MRad, L, LRad, SDD, RAV, RASDD, RAT
        Dim SinDec, Dec, cosH, UT_RAT, LT_RAT, CosZen, CosHA, HA, HAdeg, RAA, RAZO, H
        Dim GMTZ, HHour, HFrac, RAZFT, RAZLen, RAZHour, RAZFrac
        Dim stmin, LLmin, RAZLT, RAZLTmin, RAT2, RAZotime
        Dim j, w, n, Lcount As Integer
        Dim DL As Single = 1.6755161
        Dim ZenithTime As Date
        ' The zone's own time now; its date carries the local light times.
        Dim ZoneNow As Date = DateAdd(DateInterval.Minute, TimeZone * 60, Date.UtcNow)

        ' The day of the year comes from the machine's local date, not the zone's.
        ZenithTime = Today

        For j = 1 To 2
            ' Day-of-year formula: YearAdj is 1 in a year divisible by 4 and 2 otherwise, so month
            ' 3, day 1 gives 91 - 2 + 1 - 30 = 60 outside a leap year.
            N_day = 275 * Month(ZenithTime) \ 9
            LW = (Month(ZenithTime) + 9) \ 12
            YearAdj = 1 + (Year(ZenithTime) - 4 * (Year(ZenithTime) \ 4) + 2) \ 3
            hour_angle = N_day - LW * YearAdj + ZenithTime.Day - 30
            RAD = Math.PI / 12
            ' Longitude in radians divided by pi/12 gives longitude in hours.
            L1 = Longitude / RAD
            ' Approximate event time in days: day number plus a 06:00 or 18:00 local estimate
            ' shifted by longitude.
            If j = 1 Then t = hour_angle + (6 - L1) / 24 Else t = hour_angle + (18 - L1) / 24 'First / Last Day Light
            M = 0.9856 * t - 3.289
            MRad = M * Math.PI / 180
            ' M is the sun's mean anomaly and L its true longitude, both in degrees; L is not
            ' reduced to 0-360.
            L = M + 1.916 * Math.Sin(CDbl(MRad)) + 0.02 * Math.Sin(CDbl(2 * MRad)) + 282.634
            LRad = L / 180 * Math.PI
            SDD = Math.Tan(CDbl(LRad))
            RAV = Math.Atan(0.91764 * Math.Tan(CDbl(L / 180 * Math.PI))) 'RAV
            RAV = RAV * 180 / Math.PI
            ' Atan only returns -90 to 90, so right ascension is moved into L's 90-degree quadrant
            ' before conversion to hours.
            RASDD = Int(L / 90) * 90
            RAT = Int(RAV / 90) * 90
            RAV = RAV + (RASDD - RAT)
            RAV = RAV / 15
            SinDec = 0.39782 * Math.Sin(CDbl(L / 180 * Math.PI))
            ' Atan(x / Sqrt(1 - x*x)) is arcsine, giving declination in radians.
            Dec = Math.Atan(SinDec / Math.Sqrt(-SinDec * SinDec + 1))
            cosH = Math.Cos(CDbl(Dec))
            UT_RAT = Math.Sin(CDbl(Lattitude))
            LT_RAT = Math.Cos(CDbl(Lattitude))
            CosZen = Math.Cos(CDbl(DL))
            CosHA = (CosZen - (SinDec * UT_RAT)) / (cosH * LT_RAT)
            ' Atan(-x / Sqrt(1 - x*x)) + 2 * Atan(1) equals arccos(x), the hour angle in radians
            ' at zenith angle DL.
            HA = Math.Atan(-CosHA / Math.Sqrt(-CosHA * CosHA + 1)) + 2 * Math.Atan(1)
            HAdeg = HA * 180 / Math.PI
            ' First light takes 360 minus the hour angle so it falls before local noon; dividing
            ' by 15 turns degrees into hours.
            If j = 1 Then RAA = 360 - HAdeg Else RAA = HAdeg
            RAA = RAA / 15
            ' Local mean time of the event in hours; subtracting longitude hours gives UTC in H.
            RAZO = RAA + RAV - 0.06571 * t - 6.622
            H = RAZO - L1
            ' Wraps by editing the text of H, so this relies on "." as the decimal separator; a
            ' whole number has no "." and is left as it is. Below zero the fraction counts back
            ' from the hour, so -3.25 becomes 21 - 0.25 = 20.75.
            If Val(H) < 0 Then
                GMTZ = Len(H)
                For i As Object = 1 To GMTZ
                    If Mid(H, i, 1) = "." Then
                        HHour = Mid(H, 1, i - 1) + 24
                        HFrac = Mid(H, i + 1, GMTZ - i)
                        H = HHour - Val("." & HFrac)
                        Exit For
                    End If
                Next
            ElseIf Val(H) > 24 Then
                GMTZ = Len(H)
                For i As Object = 1 To GMTZ
                    If Mid(H, i, 1) = "." Then
                        HHour = Mid(H, 1, i - 1) - 24
                        HFrac = Mid(H, i + 1, GMTZ - i)
                        H = HHour & "." & HFrac
                        Exit For
                    End If
                Next
            End If
            'TIMEZONE - New Line
            RAZFT = RAZO - L1 + TimeZone
            ' Same text-based wrap as for H, applied to the zone-local time.
            If Val(RAZFT) < 0 Then
                RAZLen = Len(RAZFT)
                For i As Object = 1 To RAZLen
                    If Mid(RAZFT, i, 1) = "." Then
                        RAZHour = Mid(RAZFT, 1, i - 1) + 24
                        RAZFrac = Mid(RAZFT, i + 1, RAZLen - i)
                        RAZFT = RAZHour - Val("." & RAZFrac)
                        Exit For
                    End If
                Next
            ElseIf Val(RAZFT) > 24 Then
                RAZLen = Len(RAZFT)
                For i As Object = 1 To RAZLen
                    If Mid(RAZFT, i, 1) = "." Then
                        RAZHour = Mid(RAZFT, 1, i - 1) - 24
                        RAZFrac = Mid(RAZFT, i + 1, 2)
                        RAZFT = RAZHour & "." & RAZFrac
                        Exit For
                    End If
                Next
            End If
            ' Splits H at ".": the text before it is the hour and the first two fraction digits
            ' are hundredths of an hour, so 6.7512 becomes 6:45 via 75 / 100 * 60.
            Lcount = 0
            stmin = 0
            For w = 1 To Len(H)
                Lcount = Lcount + 1
                If Mid(H, w, 1) = "." Then
                    stmin = Mid(H, 1, w - 1)
                    Exit For
                End If
            Next
            RAT2 = Val(Mid(H, Lcount + 1, 2))
            LLmin = Format(RAT2 / 100 * 60, "00")
            H = stmin & ":" & LLmin
            RAZLT = 0
            Lcount = 0
            For n = 1 To Len(RAZFT)
                Lcount = Lcount + 1
                If Mid(RAZFT, n, 1) = "." Then
                    RAZLT = Mid(RAZFT, 1, n - 1)
                    'TIMEZONE - New Line
                    If Val(RAZLT) > 24 Then
                        RAZLT = Val(RAZLT) - 24
                    End If
                    ' An hour of exactly 24 is written as 00.
                    If Val(RAZLT) = 24 Then
                        RAZLT = "00"
                    End If
                    Exit For
                End If
            Next
            RAT2 = Val(Mid(RAZFT, Lcount + 1, 2))
            RAZLTmin = Format(RAT2 / 100 * 60, "00")
            RAZFT = RAZLT & ":" & RAZLTmin
            If j = 1 Then
                ' Joining the date with the "h:mm" text relies on implicit conversion to Date,
                ' parsed with the current culture.
                ZCFirstLight(1) = ZoneNow.Date & " " & RAZFT
                ZCFirstLight(2) = Now.Date & " " & H
            End If
            If j = 2 Then
                ZCLastLight(1) = ZoneNow.Date & " " & RAZFT
                ZCLastLight(2) = Now.Date & " " & H
            End If
            If j = 2 Then
                ' Zone time as text; the comparisons below convert implicitly between it and the
                ' stored Dates.
                RAZotime = Format(ZoneNow, "")
                LightRemain = LightRemaining(TimeZone * 60, RAZLT, RAZLTmin)
                ' After last light LightRemaining is negative, and this resets it to 0.
                If ZCLastLight(1) < RAZotime Then LightRemain = 0
                If RAZotime < ZCFirstLight(1) Then LightRemain = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Minutes from the zone's current time to LLhour:LLmin on the zone's same day, so 14:10
    ''' against 18:45 gives 275; negative once passed, and an hour outside 0-23 makes the Date
    ''' constructor throw.
    ''' </summary>
    Public Function LightRemaining(TimeZone As Integer, LLhour As Integer, LLmin As Integer) As Integer
        Dim EndTime As Date
        Dim TempDate As Date
        TempDate = DateAdd(DateInterval.Minute, TimeZone, Date.UtcNow)
        EndTime = New Date(TempDate.Year, TempDate.Month, TempDate.Day, LLhour, LLmin, 0)
        LightRemaining = DateDiff(DateInterval.Minute, TempDate, EndTime)
    End Function

#End Region


End Module
