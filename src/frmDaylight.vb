''' <summary>
''' First and last light (sun 6° below the horizon) and first and last search light for a position and
''' a date, in UTC, through modLight.
''' </summary>
Public Class frmDaylight

    ''' <summary>
    ''' Hemisphere boxes that are still unselected take the Hemi and Merid indexes. A selection
    ''' already made is kept.
    ''' </summary>
    Private Sub frmDaylight_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If cmbLat.SelectedIndex < 0 Then cmbLat.SelectedIndex = Hemi
        If cmbLong.SelectedIndex < 0 Then cmbLong.SelectedIndex = Merid
        ' The time of day is dropped, so the picker holds today's UTC date to match the UTC
        ' results.
        DT1.Value = Now.ToUniversalTime.Date
    End Sub

    Public Sub Calculate()
        Dim Lat, Lon As Double
        Try
            Lat = ConvLatDegDec(txtLat.Text)
            ' South latitudes and west longitudes are made negative before the range checks.
            If cmbLat.Text = "S" Then Lat = Lat * -1
            If Not CheckLatitude(Lat, txtLat.Text) Then Exit Sub
            Lon = ConvLonDegDec(txtLong.Text)
            If cmbLong.Text = "W" Then Lon = Lon * -1
            If Not CheckLongitude(Lon, txtLong.Text) Then Exit Sub
        Catch ex As Exception
            MsgBox("Please check that all fields have a value.", vbExclamation, "First-Last Light")
            Exit Sub
        End Try
        ' Daylight and SearchLight receive only the position, so the date reaches them through
        ' SunDate and must be set first.
        SunDate = DT1.Value.Date
        Daylight(DegToRad(Lat), DegToRad(Lon))
        SearchLight(DegToRad(Lat), DegToRad(Lon))
        ' Index 1 of FirstLight and LastLight holds first and last light, and index 2 holds the
        ' search-light times.
        lblFirstLight.Text = Format(FirstLight(1), "dd MMM HH:mm")
        lblLastLight.Text = Format(LastLight(1), "dd MMM HH:mm")
        lblFirstSearch.Text = Format(FirstLight(2), "dd MMM HH:mm")
        lblLastSearch.Text = Format(LastLight(2), "dd MMM HH:mm")
        lblRemaining.Text = ""
        If DT1.Value.Date = Now.ToUniversalTime.Date Then
            Dim Left As TimeSpan = LastLight(2) - Now.ToUniversalTime
            ' Hours are truncated and minutes come from the TimeSpan's minute part. For example, 2
            ' h 35 m 40 s left gives "2h 35m". Once the last search light has passed, the label
            ' reads "None".
            If Left.TotalMinutes > 0 Then lblRemaining.Text = Format(Int(Left.TotalHours), "0") & "h " & Format(Left.Minutes, "00") & "m" Else lblRemaining.Text = "None"
        End If
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Calculate()
    End Sub

    Private Sub txtLat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLat.LostFocus
        txtLat.Text = AutoLatitude(txtLat.Text)
    End Sub

    Private Sub txtLong_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLong.LostFocus
        txtLong.Text = AutoLongitude(txtLong.Text)
    End Sub

    Private Sub mnuTopMost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        TopMost = Not TopMost
        mnuTopMost.Checked = TopMost
    End Sub
End Class
