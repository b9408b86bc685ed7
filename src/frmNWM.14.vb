Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    ' PrtDoc_PrintPage's page counter and the page's base index, kept between PrintPage calls.
    Dim q, s As Integer

    'Reset the form for a new oceanic drift plan: the coastal reset, then the oceanic settings
    Public Sub NewDriftPlan()
        NewDriftCotPlan()
        CalcType = 1
        mnuWind.Enabled = True
        cmbSF.Enabled = True
        txtFEx.Enabled = True
        txtFEy.Enabled = True
        lblSF.ForeColor = Color.Black
        lblFEx.ForeColor = Color.Black
        lblFEy.ForeColor = Color.Black
        lblFE.ForeColor = Color.Black
        lblDriftPlanType.Text = "OCEANIC DRIFT PLOT"
        chkWC.Visible = True
        tabDrift.TabPages(0).Text = "Oceanic Drift"
    End Sub

    Public Sub TDcalc()
        Dim MyDate As Date
        If Me.TopMost Then
            frmTimeCalculator.TopMost = True
            frmTimeCalculator.mnuTopMost.Checked = True
        End If
        frmTimeCalculator.Show()
        Try
            If txtLKPDTG.Text > "" Then
                MyDate = txtLKPDTG.Text
                frmTimeCalculator.DT1.Value = MyDate
                frmTimeCalculator.cmbHr.SelectedItem = Format(MyDate.Hour, "00")
                frmTimeCalculator.cmbMin.SelectedItem = Format(MyDate.Minute, "00")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' First-Last Light at the drifted datum when processed (the route's midpoint for a route not yet
    ''' processed), else at the typed position.
    ''' </summary>
    Public Sub DLCalc()
        Dim MyPos As String = ""
        If Me.TopMost Then
            frmDaylight.TopMost = True
            frmDaylight.mnuTopMost.Checked = True
        End If
        frmDaylight.Show()
        If Processed = True And lblDatum.Text > "" Then
            MyPos = lblDatum.Text
        ElseIf DRteLats(1) > "" And DRteLats(2) > "" Then
            MyPos = MidPt(RteRad(DRteLats(1), 8), RteRad(DRteLats(2), 8), RteRad(DrteLons(1), 9), RteRad(DrteLons(2), 9))
        End If
        If MyPos > "" Then
            ' The same fixed layout as MidPt: 1-8 latitude, 9 hemisphere, 12-20 longitude, 21 meridian.
            frmDaylight.txtLat.Text = Mid(MyPos, 1, 8)
            frmDaylight.txtLong.Text = Mid(MyPos, 12, 9)
            frmDaylight.cmbLat.Text = Mid(MyPos, 9, 1)
            frmDaylight.cmbLong.Text = Mid(MyPos, 21, 1)
        Else
            frmDaylight.txtLat.Text = txtLat.Text
            frmDaylight.txtLong.Text = txtLong.Text
            frmDaylight.cmbLat.SelectedItem = cmbLat.SelectedItem
            frmDaylight.cmbLong.SelectedItem = cmbLong.SelectedItem
        End If
        frmDaylight.Calculate()
    End Sub

    ' A route position "DD MM.MMH" (8 digits) or "DDD MM.MMH" (9) in signed radians.
    Private Function RteRad(ByVal Pos As String, ByVal Digits As Integer) As Double
        Dim Deg As Double = If(Digits = 8, ConvLatDegDec(Mid(Pos, 1, 8)), ConvLonDegDec(Mid(Pos, 1, 9)))
        If Mid(Pos, Digits + 1, 1) = "S" Or Mid(Pos, Digits + 1, 1) = "W" Then Deg = -Deg
        Return DegToRad(Deg)
    End Function
End Class
