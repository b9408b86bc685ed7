''' <summary>
''' Computes morning and evening sun times for the date in SunDate at a latitude and longitude given
''' in radians, and stores them as Date values in the shared FirstLight and LastLight arrays.
''' Daylight fills index 1 using a 96° zenith. SearchLight fills index 2 using a 90.83° zenith,
''' moved 45 minutes inward. SearchLight reads index 1 to order and bound its own results, so
''' Daylight must run first for the same SunDate. Each routine makes a morning pass and then an
''' evening pass; the evening result is fixed up against the morning one.
''' </summary>
Module modLight

    ''' <summary>
    ''' Index 1 is written by Daylight and index 2 by SearchLight; the code shown does not use index
    ''' 0.
    ''' </summary>
    Public FirstLight(2), LastLight(2) As Date
    ''' <summary>
    ''' Input date, set by the caller before calling either routine; neither routine changes it.
    ''' </summary>
    Public SunDate As Date

    Public Sub Daylight(ByVal Lattitude As Double, ByVal Longitude As Double)
        Dim t, t1, A, L, M, Ln, RAQ, RA, RAQuad, Decl, DeclRad, AHRn, AOh, AH1, RadPerHour, T_Set As Object
        ' A zenith of 96° puts the sun 6° below the horizon, so par 1 and par 2 give the times the
        ' sun crosses that depth.
        Dim Offset As Single = 96 * Math.PI / 180 'This is the Solar Zenith
        Dim SummerTime, cosLat As Object
        Dim IsSummerTime As Boolean
        Dim theDate As Date
        Dim D, M1, Y, L_Day As Integer
        Dim AHDeg, AHr, cosAH, AH, AH2, Fraction, RLen, Remainder As Object
        Dim Hour As Object
        Dim T_Long As Integer
        Dim Minutes, MinuteDigits As Object
        Dim i, j As Object
        Dim par, k, DotPos As Integer
        ' Converts longitude from radians to degrees and then to whole hours at 15° per hour; CInt
        ' rounds, so 5° (0.33 h) gives 0.
        T_Long = CInt((Longitude / Math.PI * 180) / 15)
        theDate = SunDate
        Select Case TimeZoneInfo.Local.IsDaylightSavingTime(Now)
            Case False
                IsSummerTime = False
            Case True
                IsSummerTime = False
        End Select
        ' Pass 1 computes the morning time and pass 2 the evening time.
        For par = 1 To 2
            ' Each part takes the whole part of its division (integer division); L_Day is the day of the year.
            D = 275 * Month(SunDate) \ 9 'Reduced days in the year
            M1 = (Month(SunDate) + 9) \ 12 'Rounded integer reffering to leap year
            Y = 1 + (Year(SunDate) - 4 * (Year(SunDate) \ 4) + 2) \ 3
            ' Worked case for 1 March in a non-leap year: D = 91, M1 = 1, Y = 2, so L_Day = 91 - 2
            ' + 1 - 30 = 60. In a year divisible by 4, Y is 1, which gives 61.
            L_Day = D - M1 * Y + SunDate.Day - 30
            RadPerHour = 15 / 180 * Math.PI
            AH1 = Longitude / RadPerHour
            If par = 1 Then
                ' Approximate time of the event in days, starting from a local 06:00 guess and
                ' corrected by longitude in hours.
                t = L_Day + (6 - AH1) / 24
            Else
                t = L_Day + (18 - AH1) / 24
            End If
            M = 0.9856 * t - 3.289
            AHRn = M * Math.PI / 180
            L = M + 1.916 * Math.Sin(AHRn) + 0.02 * Math.Sin(2 * AHRn) + 282.634
            A = L / 180 * Math.PI
            t1 = Math.Tan(A)
            RAQ = Math.Atan(0.91764 * Math.Tan(L / 180 * Math.PI))
            RAQ = RAQ * 180 / Math.PI
            RA = Int(L / 90) * 90
            RAQuad = Int(RAQ / 90) * 90
            RAQ = RAQ + (RA - RAQuad)
            RAQ = RAQ / 15
            Decl = 0.39782 * Math.Sin(L / 180 * Math.PI)
            DeclRad = Math.Atan(Decl / Math.Sqrt(-Decl * Decl + 1))
            Ln = Math.Cos(DeclRad)
            SummerTime = Math.Sin(Lattitude)
            cosLat = Math.Cos(Lattitude)
            cosAH = Math.Cos(Offset)
            AH = (cosAH - (Decl * SummerTime)) / (Ln * cosLat)
            ' Arccos of AH, written as -arcsin + π/2.
            AOh = Math.Atan(-AH / Math.Sqrt(-AH * AH + 1)) + 2 * Math.Atan(1) 'Solar local angle hour
            AHDeg = AOh * 180 / Math.PI
            If par = 1 Then
                ' The morning hour angle is measured back from 360°.
                AHr = 360 - AHDeg
            Else
                AHr = AHDeg
            End If
            AHr = AHr / 15
            ' Local mean time of the event in hours.
            T_Set = AHr + RAQ - (0.06571 * t) - 6.622
            ' Converts to UTC by removing the longitude hours.
            Remainder = T_Set - AH1
            If Remainder < 24 Then
                If Remainder + T_Long > 24 Then
                    ' Moves the date back a day when UTC plus the whole-hour offset passes
                    ' midnight. theDate is not reset, so this carries into pass 2.
                    theDate = DateAdd(DateInterval.Day, -1, theDate)
                End If
            End If
            If Val(Remainder) < 0 Then
                RLen = Len(Remainder)
                For i = 1 To RLen
                    If Mid(CStr(Remainder), i, 1) = "." Then
                        ' Wraps the hour into range by changing the whole-hour digits, with the
                        ' fraction counted back from them, e.g. -3.25 becomes 21 - 0.25 = 20.75.
                        AH2 = Mid(CStr(Remainder), 1, i - 1) + 24
                        Fraction = Mid(CStr(Remainder), i + 1, RLen - i)
                        Remainder = AH2 - Val("." & Fraction)
                        Exit For
                    End If
                Next i
            ElseIf Val(Remainder) > 24 Then
                RLen = Len(Remainder)
                For j = 1 To RLen
                    If Mid(CStr(Remainder), j, 1) = "." Then
                        ' For values over 24, only the whole-hour text drops by 24 and the
                        ' fraction text is kept: 25.5 becomes "1.5".
                        AH2 = Mid(CStr(Remainder), 1, j - 1) - 24
                        Fraction = Mid(CStr(Remainder), j + 1, RLen - j)
                        Remainder = AH2 & "." & Fraction
                        Exit For
                    End If
                Next j
            End If
            Hour = 0
            DotPos = 0
            ' Finds the first "." in the decimal text; Hour gets the digits before it and DotPos
            ' its position.
            For k = 1 To Len(Remainder)
                DotPos = DotPos + 1
                If Mid(CStr(Remainder), k, 1) = "." Then
                    Hour = Mid(CStr(Remainder), 1, k - 1)
                    Exit For
                End If
            Next k
            ' No "." found (such as NaN or a whole number) leaves both times empty and skips the
            ' remaining pass.
            If k > Len(Remainder) Then
                FirstLight(1) = Nothing
                LastLight(1) = Nothing
                Exit For
            End If
            ' Reads only two fraction digits as hundredths of an hour: 20.75 gives 75, then 45
            ' minutes, so "20:45".
            MinuteDigits = Val(Mid(CStr(Remainder), DotPos + 1, 2))
            Minutes = Format(MinuteDigits / 100 * 60, "00")
            Remainder = Hour & ":" & Minutes
            If par = 1 Then
                ' Builds the Date by converting the date-and-time text under the current culture.
                FirstLight(1) = (theDate.Date & " " & Remainder)
            End If
            If par = 2 Then
                LastLight(1) = (theDate.Date & " " & Remainder)
                ' An evening time earlier than the morning one means it belongs to the next day.
                If LastLight(1) < FirstLight(1) Then
                    LastLight(1) = DateAdd(DateInterval.Day, 1, LastLight(1))
                End If
            End If
        Next par
    End Sub

    ''' <summary>
    ''' Repeats the Daylight calculation with a 90.83° zenith, then moves both times 45 minutes
    ''' toward midday and keeps them inside the Daylight window.
    ''' </summary>
    Public Sub SearchLight(ByVal Lattitude As Double, ByVal Longitude As Double)
        Dim t, t1, A, L, M, Ln, RAQ, RA, RAQuad, Decl, DeclRad, AHRn, AOh, AH1, RadPerHour, T_Set As Object
        Dim Offset As Single = 90.83 * Math.PI / 180
        Dim SummerTime, cosLat As Object
        Dim IsSummerTime As Boolean
        Dim theDate As Date
        Dim D, M1, Y, L_Day As Integer
        Dim AHDeg, AHr, cosAH, AH, AH2, Fraction, RLen, Remainder As Object
        Dim Hour As Object
        Dim T_Long As Integer
        Dim Minutes, MinuteDigits As Object
        Dim i, j As Object
        Dim par, k, DotPos As Integer
        T_Long = CInt((Longitude / Math.PI * 180) / 15)
        theDate = SunDate
        Select Case TimeZoneInfo.Local.IsDaylightSavingTime(Now)
            Case False
                IsSummerTime = False
            Case True
                IsSummerTime = False
        End Select
        ' Each pass follows the same steps as in Daylight; only the failure handling and the final
        ' adjustments differ.
        For par = 1 To 2
            D = 275 * Month(SunDate) \ 9 'Reduced days in the year
            M1 = (Month(SunDate) + 9) \ 12 'Rounded integer reffering to leap year
            Y = 1 + (Year(SunDate) - 4 * (Year(SunDate) \ 4) + 2) \ 3
            L_Day = D - M1 * Y + SunDate.Day - 30
            RadPerHour = 15 / 180 * Math.PI
            AH1 = Longitude / RadPerHour
            If par = 1 Then
                t = L_Day + (6 - AH1) / 24
            Else
                t = L_Day + (18 - AH1) / 24
            End If
            M = 0.9856 * t - 3.289
            AHRn = M * Math.PI / 180
            L = M + 1.916 * Math.Sin(AHRn) + 0.02 * Math.Sin(2 * AHRn) + 282.634
            A = L / 180 * Math.PI
            t1 = Math.Tan(A)
            RAQ = Math.Atan(0.91764 * Math.Tan(L / 180 * Math.PI))
            RAQ = RAQ * 180 / Math.PI
            RA = Int(L / 90) * 90
            RAQuad = Int(RAQ / 90) * 90
            RAQ = RAQ + (RA - RAQuad)
            RAQ = RAQ / 15
            Decl = 0.39782 * Math.Sin(L / 180 * Math.PI)
            DeclRad = Math.Atan(Decl / Math.Sqrt(-Decl * Decl + 1))
            Ln = Math.Cos(DeclRad)
            SummerTime = Math.Sin(Lattitude)
            cosLat = Math.Cos(Lattitude)
            cosAH = Math.Cos(Offset)
            AH = (cosAH - (Decl * SummerTime)) / (Ln * cosLat)
            AOh = Math.Atan(-AH / Math.Sqrt(-AH * AH + 1)) + 2 * Math.Atan(1) 'Solar local angle hour
            AHDeg = AOh * 180 / Math.PI
            If par = 1 Then
                AHr = 360 - AHDeg
            Else
                AHr = AHDeg
            End If
            AHr = AHr / 15
            T_Set = AHr + RAQ - (0.06571 * t) - 6.622
            Remainder = T_Set - AH1
            If Remainder < 24 Then
                If Remainder + T_Long > 24 Then
                    theDate = DateAdd(DateInterval.Day, -1, theDate)
                End If
            End If
            If Val(Remainder) < 0 Then
                RLen = Len(Remainder)
                For i = 1 To RLen
                    If Mid(CStr(Remainder), i, 1) = "." Then
                        AH2 = Mid(CStr(Remainder), 1, i - 1) + 24
                        Fraction = Mid(CStr(Remainder), i + 1, RLen - i)
                        Remainder = AH2 - Val("." & Fraction)
                        Exit For
                    End If
                Next i
            ElseIf Val(Remainder) > 24 Then
                RLen = Len(Remainder)
                For j = 1 To RLen
                    If Mid(CStr(Remainder), j, 1) = "." Then
                        AH2 = Mid(CStr(Remainder), 1, j - 1) - 24
                        Fraction = Mid(CStr(Remainder), j + 1, RLen - j)
                        Remainder = AH2 & "." & Fraction
                        Exit For
                    End If
                Next j
            End If
            Hour = 0
            DotPos = 0
            For k = 1 To Len(Remainder)
                DotPos = DotPos + 1
                If Mid(CStr(Remainder), k, 1) = "." Then
                    Hour = Mid(CStr(Remainder), 1, k - 1)
                    Exit For
                End If
            Next k
            ' When no time can be found, the Daylight times are copied instead.
            If k > Len(Remainder) Then
                FirstLight(2) = FirstLight(1)
                LastLight(2) = LastLight(1)
                Exit For
            End If
            MinuteDigits = Val(Mid(CStr(Remainder), DotPos + 1, 2))
            Minutes = Format(MinuteDigits / 100 * 60, "00")
            Remainder = Hour & ":" & Minutes
            If par = 1 Then
                FirstLight(2) = (theDate.Date & " " & Remainder)
                ' Starts 45 minutes after the event; if that still falls before FirstLight(1), it
                ' is taken as the next day.
                FirstLight(2) = DateAdd(DateInterval.Minute, 45, FirstLight(2))
                If FirstLight(2) < FirstLight(1) Then
                    FirstLight(2) = DateAdd(DateInterval.Day, 1, FirstLight(2))
                End If
            End If
            If par = 2 Then
                LastLight(2) = (theDate.Date & " " & Remainder)
                ' Ends 45 minutes before the event. It is moved back a day if it lands after
                ' LastLight(1), then forward a day if it would come before FirstLight(2).
                LastLight(2) = DateAdd(DateInterval.Minute, -45, LastLight(2))
                If LastLight(2) > LastLight(1) Then
                    LastLight(2) = DateAdd(DateInterval.Day, -1, LastLight(2))
                End If
                If LastLight(2) < FirstLight(2) Then
                    LastLight(2) = DateAdd(DateInterval.Day, 1, LastLight(2))
                End If
            End If
        Next par
    End Sub

End Module
