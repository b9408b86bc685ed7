' Magnetic variation (declination) from the World Magnetic Model 2025: spherical harmonics to degree 12.
Module modMagVar
    ' WMM 2025 coefficients (public-domain data, epoch 2025.0): n m g h dg/dt dh/dt, in nT and nT a year.
    Private Const WMM2025 As String = "
1 0 -29351.8 0 12 0
1 1 -1410.8 4545.4 9.7 -21.5
2 0 -2556.6 0 -11.6 0
2 1 2951.1 -3133.6 -5.2 -27.7
2 2 1649.3 -815.1 -8 -12.1
3 0 1361 0 -1.3 0
3 1 -2404.1 -56.6 -4.2 4
3 2 1243.8 237.5 0.4 -0.3
3 3 453.6 -549.5 -15.6 -4.1
4 0 895 0 -1.6 0
4 1 799.5 278.6 -2.4 -1.1
4 2 55.7 -133.9 -6 4.1
4 3 -281.1 212 5.6 1.6
4 4 12.1 -375.6 -7 -4.4
5 0 -233.2 0 0.6 0
5 1 368.9 45.4 1.4 -0.5
5 2 187.2 220.2 0 2.2
5 3 -138.7 -122.9 0.6 0.4
5 4 -142 43 2.2 1.7
5 5 20.9 106.1 0.9 1.9
6 0 64.4 0 -0.2 0
6 1 63.8 -18.4 -0.4 0.3
6 2 76.9 16.8 0.9 -1.6
6 3 -115.7 48.8 1.2 -0.4
6 4 -40.9 -59.8 -0.9 0.9
6 5 14.9 10.9 0.3 0.7
6 6 -60.7 72.7 0.9 0.9
7 0 79.5 0 0 0
7 1 -77 -48.9 -0.1 0.6
7 2 -8.8 -14.4 -0.1 0.5
7 3 59.3 -1 0.5 -0.8
7 4 15.8 23.4 -0.1 0
7 5 2.5 -7.4 -0.8 -1
7 6 -11.1 -25.1 -0.8 0.6
7 7 14.2 -2.3 0.8 -0.2
8 0 23.2 0 -0.1 0
8 1 10.8 7.1 0.2 -0.2
8 2 -17.5 -12.6 0 0.5
8 3 2 11.4 0.5 -0.4
8 4 -21.7 -9.7 -0.1 0.4
8 5 16.9 12.7 0.3 -0.5
8 6 15 0.7 0.2 -0.6
8 7 -16.8 -5.2 0 0.3
8 8 0.9 3.9 0.2 0.2
9 0 4.6 0 0 0
9 1 7.8 -24.8 -0.1 -0.3
9 2 3 12.2 0.1 0.3
9 3 -0.2 8.3 0.3 -0.3
9 4 -2.5 -3.3 -0.3 0.3
9 5 -13.1 -5.2 0 0.2
9 6 2.4 7.2 0.3 -0.1
9 7 8.6 -0.6 -0.1 -0.2
9 8 -8.7 0.8 0.1 0.4
9 9 -12.9 10 -0.1 0.1
10 0 -1.3 0 0.1 0
10 1 -6.4 3.3 0 0
10 2 0.2 0 0.1 0
10 3 2 2.4 0.1 -0.2
10 4 -1 5.3 0 0.1
10 5 -0.6 -9.1 -0.3 -0.1
10 6 -0.9 0.4 0 0.1
10 7 1.5 -4.2 -0.1 0
10 8 0.9 -3.8 -0.1 -0.1
10 9 -2.7 0.9 0 0.2
10 10 -3.9 -9.1 0 0
11 0 2.9 0 0 0
11 1 -1.5 0 0 0
11 2 -2.5 2.9 0 0.1
11 3 2.4 -0.6 0 0
11 4 -0.6 0.2 0 0.1
11 5 -0.1 0.5 -0.1 0
11 6 -0.6 -0.3 0 0
11 7 -0.1 -1.2 0 0.1
11 8 1.1 -1.7 -0.1 0
11 9 -1 -2.9 -0.1 0
11 10 -0.2 -1.8 -0.1 0
11 11 2.6 -2.3 -0.1 0
12 0 -2 0 0 0
12 1 -0.2 -1.3 0 0
12 2 0.3 0.7 0 0
12 3 1.2 1 0 -0.1
12 4 -1.3 -1.4 0 0.1
12 5 0.6 0 0 0
12 6 0.6 0.6 0.1 0
12 7 0.5 -0.1 0 0
12 8 -0.1 0.8 0 0
12 9 -0.4 0.1 0 0
12 10 -0.2 -1 -0.1 0
12 11 -1.3 0.1 0 0
12 12 -0.7 0.2 -0.1 -0.1"

    ''' <summary>
    ''' Latitude and longitude in radians (north and east positive); the declination in degrees, east
    ''' positive, at sea level on the given date (today when none is given).
    ''' </summary>
    Public Function MagVar(ByVal Lat As Double, ByVal Lon As Double, Optional ByVal OnDate As Date = Nothing) As Double
        ' A left-out Date arrives as Nothing, the default DateTime, so that value passed
        ' explicitly also means today.
        If OnDate = Nothing Then OnDate = Date.Today
        ' Decimal years since the model epoch; for example, day 182 of 2026 gives 2026 +
        ' 181/365.25 - 2025 ≈ 1.496.
        Dim dt As Double = OnDate.Year + (OnDate.DayOfYear - 1) / 365.25 - 2025.0
        ' Geodetic to geocentric (WGS84, height 0)
        Dim A As Double = 6378.137, F As Double = 1 / 298.257223563
        Dim E2 As Double = F * (2 - F)
        ' Radius of curvature in the prime vertical; with it P is the distance from the polar axis
        ' and Z from the equator plane, in km.
        Dim Rc As Double = A / Math.Sqrt(1 - E2 * Math.Sin(Lat) ^ 2)
        Dim P As Double = Rc * Math.Cos(Lat), Z As Double = Rc * (1 - E2) * Math.Sin(Lat)
        Dim R As Double = Math.Sqrt(P * P + Z * Z)
        ' Geocentric latitude: x is its sine (cosine of colatitude), s its cosine (sine of
        ' colatitude).
        Dim LatC As Double = Math.Asin(Z / R)
        Dim x As Double = Math.Sin(LatC), s As Double = Math.Cos(LatC)
        ' Schmidt semi-normalised associated Legendre functions of colatitude and their derivatives
        Dim Pnm(12, 12), dPnm(12, 12), Snm(12, 12) As Double
        Pnm(0, 0) = 1 : Snm(0, 0) = 1
        For n As Integer = 1 To 12
            For m As Integer = 0 To n
                ' Diagonal terms build on the previous diagonal; the product rule gives the
                ' derivative with respect to colatitude.
                If m = n Then
                    Pnm(n, m) = s * Pnm(n - 1, m - 1)
                    dPnm(n, m) = s * dPnm(n - 1, m - 1) + x * Pnm(n - 1, m - 1)
                Else
                    ' For n = 1 there is no P(n-2), so K and that term stay zero.
                    Dim K As Double = 0
                    If n > 1 Then K = ((n - 1) ^ 2 - m ^ 2) / ((2 * n - 1) * (2 * n - 3))
                    Pnm(n, m) = x * Pnm(n - 1, m) - If(n > 1, K * Pnm(n - 2, m), 0)
                    dPnm(n, m) = x * dPnm(n - 1, m) - s * Pnm(n - 1, m) - If(n > 1, K * dPnm(n - 2, m), 0)
                End If
                ' Snm rescales to Schmidt semi-normalised values; traced, S(1,0) = 1, S(2,0) = 1.5
                ' and S(2,1) = 1.5 × √(2·2/3) = √3, the factor 2 entering only at m = 1.
                If m = 0 Then
                    Snm(n, 0) = Snm(n - 1, 0) * (2 * n - 1) / n
                Else
                    Snm(n, m) = Snm(n, m - 1) * Math.Sqrt((n - m + 1) * If(m = 1, 2, 1) / (n + m))
                End If
            Next
        Next
        Dim Xs, Ys, Zs As Double
        ' Splitting on both line-end characters and dropping empties copes with LF or CRLF and the
        ' blank first line.
        For Each Line As String In WMM2025.Split(New Char() {ControlChars.Lf, ControlChars.Cr}, StringSplitOptions.RemoveEmptyEntries)
            Dim c() As String = Line.Split(" "c)
            Dim n As Integer = CInt(c(0)), m As Integer = CInt(c(1))
            ' Val reads a period as the decimal point in any culture; each coefficient moves
            ' linearly by its yearly rate.
            Dim g As Double = Val(c(2)) + dt * Val(c(4)), h As Double = Val(c(3)) + dt * Val(c(5))
            ' 6371.2 km is the model's reference radius; degree n falls off as its ratio to R to
            ' the power n + 2.
            Dim Ratio As Double = (6371.2 / R) ^ (n + 2)
            Dim CosM As Double = Math.Cos(m * Lon), SinM As Double = Math.Sin(m * Lon)
            ' North, east and down components in the geocentric frame; the east term divides by
            ' the cosine of geocentric latitude.
            Xs += Ratio * (g * CosM + h * SinM) * Snm(n, m) * dPnm(n, m)
            Ys += Ratio * m * (g * SinM - h * CosM) * Snm(n, m) * Pnm(n, m) / s
            Zs -= (n + 1) * Ratio * (g * CosM + h * SinM) * Snm(n, m) * Pnm(n, m)
        Next
        ' Back to the geodetic frame: only the north component changes
        Dim Xg As Double = Xs * Math.Cos(LatC - Lat) - Zs * Math.Sin(LatC - Lat)
        ' Rotating about the east axis leaves Ys unchanged, so the declination is atan2(east,
        ' north), in -180 to 180; Ys 2000 nT and Xg 20000 nT give about 5.71 degrees east.
        Return Math.Atan2(Ys, Xg) * 180 / Math.PI
    End Function
End Module
