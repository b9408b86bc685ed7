''' <summary>
''' Intercept & Escort: from the target's position at a time, its track and speed, and the escort's
''' position at a time and speed (with the wind it flies in when chkWind is ticked), the ground
''' position of interception, the time of intercept and the escort's bearing and distance to it.
''' </summary>
Public Class frmIntercept

    Private Sub frmIntercept_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatLKP(txtTargDTG, ToolTip1)
        FormatLKP(txtEscDTG, ToolTip1)
        If cmbLat.SelectedIndex < 0 Then cmbLat.SelectedIndex = Hemi
        If cmbLat2.SelectedIndex < 0 Then cmbLat2.SelectedIndex = Hemi
        If cmbLong.SelectedIndex < 0 Then cmbLong.SelectedIndex = Merid
        If cmbLong2.SelectedIndex < 0 Then cmbLong2.SelectedIndex = Merid
        ToolTip1.SetToolTip(txtEscW, "Wind direction (T) and speed (kts), e.g. 270/20")
    End Sub

    ''' <summary>A position box and its hemisphere as signed radians; False after the code's own message.</summary>
    Private Function ReadPos(ByVal txtLat As MaskedTextBox, ByVal cmbLat As ComboBox, ByVal txtLon As MaskedTextBox, ByVal cmbLon As ComboBox, ByRef Lat As Double, ByRef Lon As Double) As Boolean
        Lat = ConvLatDegDec(txtLat.Text)
        If cmbLat.Text = "S" Then Lat = -Lat
        If Not CheckLatitude(Lat, txtLat.Text) Then Return False
        Lon = ConvLonDegDec(txtLon.Text)
        If cmbLon.Text = "W" Then Lon = -Lon
        If Not CheckLongitude(Lon, txtLon.Text) Then Return False
        Lat = DegToRad(Lat)
        Lon = DegToRad(Lon)
        Return True
    End Function

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Dim TLat, TLon, ELat, ELon As Double
        Dim TTime, ETime As Date
        Try
            If Not ReadPos(txtLat, cmbLat, txtLon, cmbLong, TLat, TLon) Then Exit Sub
            If Not ReadPos(txtLat2, cmbLat2, txtLon2, cmbLong2, ELat, ELon) Then Exit Sub
            TTime = CDate(txtTargDTG.Text)
            ETime = CDate(txtEscDTG.Text)
            If Val(txtEscV.Text) <= 0 Or txtTarT.Text = "" Or txtTarV.Text = "" Then Throw New FormatException()
        Catch ex As Exception
            MsgBox("Please check that all fields have a value.", vbExclamation, Text)
            Exit Sub
        End Try
        Dim TrkRad As Double = DegToRad(Val(txtTarT.Text))
        Dim TarV As Double = Val(txtTarV.Text)
        ' The target moved on (or back) to the escort's time.
        Dim Pos() As String = BrgDistToSrchLegWpt(TLat, TLon, TrkRad, DistNMtoRad(TarV * (ETime - TTime).TotalHours)).Split(","c)
        TLat = Val(Pos(0))
        TLon = Val(Pos(1))
        ' Local plane in NM about the escort: x east, y north.
        Dim Rng As Double = DistRadtoNM(Distance(ELat, TLat, ELon, TLon))
        Dim Brg As Double = DegToRad(BrgPtToPt(ELat, TLat, ELon, TLon))
        Dim Dx As Double = Rng * Math.Sin(Brg), Dy As Double = Rng * Math.Cos(Brg)
        Dim Vx As Double = TarV * Math.Sin(TrkRad), Vy As Double = TarV * Math.Cos(TrkRad)
        Dim GS As Double = Val(txtEscV.Text)
        Dim Tau As Double = -1
        ' With wind, the ground speed depends on the course, so the course is found again until it settles.
        For i As Integer = 1 To If(chkWind.Checked, 20, 1)
            Tau = SolveTime(Dx, Dy, Vx, Vy, GS)
            If Tau < 0 Then Exit For
            If chkWind.Checked Then GS = GroundSpeed(Math.Atan2(Dx + Vx * Tau, Dy + Vy * Tau), Val(txtEscV.Text))
        Next
        If Tau < 0 Or GS <= 0 Then
            MsgBox("Unable to perform the calculation. The escort cannot reach the target at this speed.", vbExclamation, Text)
            Exit Sub
        End If
        Dim GPI As String = BrgDistToCoord(TLat, TLon, TrkRad, DistNMtoRad(TarV * Tau))
        Pos = BrgDistToSrchLegWpt(TLat, TLon, TrkRad, DistNMtoRad(TarV * Tau)).Split(","c)
        lblGPI.Text = GPI
        lblTOI.Text = Format(ETime.AddHours(Tau), TTstring.Replace("hh", "HH")) & " UTC"
        lblEscort.Text = Format(BrgPtToPt(ELat, Val(Pos(0)), ELon, Val(Pos(1))), "000") & "T  " & Format(DistRadtoNM(Distance(ELat, Val(Pos(0)), ELon, Val(Pos(1)))), "0.0") & " nm"
    End Sub

    ''' <summary>The first time (hours) at which speed GS from the origin meets the point D + V t, or -1.</summary>
    Private Function SolveTime(ByVal Dx As Double, ByVal Dy As Double, ByVal Vx As Double, ByVal Vy As Double, ByVal GS As Double) As Double
        Dim A As Double = Vx * Vx + Vy * Vy - GS * GS
        Dim B As Double = 2 * (Dx * Vx + Dy * Vy)
        Dim C As Double = Dx * Dx + Dy * Dy
        If Math.Abs(A) < 0.000001 Then Return If(B < 0, -C / B, -1)
        Dim Disc As Double = B * B - 4 * A * C
        If Disc < 0 Then Return -1
        Dim T1 As Double = (-B - Math.Sqrt(Disc)) / (2 * A), T2 As Double = (-B + Math.Sqrt(Disc)) / (2 * A)
        If T1 > T2 Then
            Dim Tmp As Double = T1 : T1 = T2 : T2 = Tmp
        End If
        If T1 >= 0 Then Return T1
        If T2 >= 0 Then Return T2
        Return -1
    End Function

    ''' <summary>The escort's ground speed along a course (radians) at airspeed TAS in the wind of txtEscW ("DDD/KK", from).</summary>
    Private Function GroundSpeed(ByVal Course As Double, ByVal TAS As Double) As Double
        Dim W() As String = txtEscW.Text.Split(New Char() {"/"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
        If W.Length < 2 Then Return TAS
        ' The wind blows towards its direction + 180.
        Dim WTo As Double = DegToRad(Val(W(0)) + 180), WS As Double = Val(W(1))
        Dim Cross As Double = WS * Math.Sin(WTo - Course), Along As Double = WS * Math.Cos(WTo - Course)
        If Math.Abs(Cross) > TAS Then Return 0
        Return Math.Sqrt(TAS * TAS - Cross * Cross) + Along
    End Function

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        For Each Box As Control In {txtLat, txtLon, txtTargDTG, txtTarT, txtTarV, txtLat2, txtLon2, txtEscDTG, txtEscV, txtEscW, lblGPI, lblTOI, lblEscort}
            Box.Text = ""
        Next
        chkWind.Checked = False
    End Sub

    Private Sub Position_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLat.LostFocus, txtLat2.LostFocus
        sender.Text = AutoLatitude(sender.Text)
    End Sub

    Private Sub Longitude_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLon.LostFocus, txtLon2.LostFocus
        sender.Text = AutoLongitude(sender.Text)
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        SaveFileDialog1.Filter = "Intercept files (*.sci)|*.sci"
        SaveFileDialog1.FileName = "Intercept.sci"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then SaveFile5(SaveFileDialog1.FileName)
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        OpenFileDialog1.Filter = "Intercept files (*.sci)|*.sci"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Try
                OpenFile5(OpenFileDialog1.FileName)
            Catch ex As Exception
                MsgBox("There was a problem opening the file", MsgBoxStyle.Critical, "SAR Calculator")
            End Try
        End If
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Close()
    End Sub

    Private Sub mnuTopMost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        TopMost = Not TopMost
        mnuTopMost.Checked = TopMost
    End Sub
End Class
