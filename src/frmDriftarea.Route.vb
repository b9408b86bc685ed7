' Computes a drift plan and search radius for either a single last known position or the two ends
' of a route, then publishes the results to the form's labels and shared arrays. ProcessRoute
' validates the inputs and converts each start point to radians. It projects the point through a
' first current leg from txtBrg2/txtKts2, an optional wind-current leg and two leeway headings,
' and takes the midpoint of the two leeway points as the datum. Latitude and Longitude use six
' slots per start point, while LLatDD and LLonDD use five per point plus slots 10 and 11 for the
' route ends. The menus that depend on these results are enabled only after a run that completes.
Imports System.Math

Partial Public Class frmDriftarea
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Route end positions as text, read only at index 1 (route start) and index 2 (route end) when
    ''' PlotType is 2.
    ''' </summary>
    Public DRteLats() As String
    Public DrteLons() As String

#Region "File Variables"
#End Region

    ''' <summary>
    ''' ProcessRoute enables or hides these controls according to whether the last drift calculation
    ''' succeeded.
    ''' </summary>
    Friend WithEvents mnuPDFPlot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTxtPlot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCoords As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSARCMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCoords As System.Windows.Forms.Button
    Friend WithEvents btnDriftPlot As System.Windows.Forms.Button
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbSF As System.Windows.Forms.ComboBox
    Friend WithEvents numDe As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBrg2 As System.Windows.Forms.TextBox
    Friend WithEvents txtKts2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBrg As System.Windows.Forms.TextBox
    Friend WithEvents txtKts As System.Windows.Forms.TextBox

#Region "Process Route"
    ''' <summary>
    ''' Runs once per start point: one pass when PlotType is 1, two when PlotType is 2. Any
    ''' validation failure jumps to Still, and any exception goes to the Catch block; both leave
    ''' Processed False.
    ''' </summary>
    Public Sub ProcessRoute()
        Try
            If txtHrs.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo Still
            End If
            If txtFEx.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo Still
            End If
            If txtFEy.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo Still
            End If
            ' Val returns 0 for empty or non-numeric text, so a blank date-time group is rejected
            ' here as well.
            If Val(txtLKPDTG.Text) = 0 Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo Still
            End If
            Dim lop As Integer
            Dim RouteTime As Single
            Dim dtg As Date
            Dim dtg2 As Date
            Dim DRADDT As Single
            Dim DLy As Double
            Dim DRR As Single
            Dim DRe As Single
            Dim dD As Single
            Dim Leeway As Integer
            Dim WCKDrift As Integer
            Dim LLatDD(12) As Double
            Dim LLonDD(12) As Double
            Dim d, d1 As Integer
            Dim LoopCount As Integer
            Dim DCRSE As Single
            Dim VectorDrift As Single
            Dim Area As Single
            Dim LKP_DRDT As Single
            Dim LKPtime As Single
            Dim lat1 As Double
            Dim lon1 As Double
            Dim Curr As Single
            Dim DRe2 As Single
            Dim LT As Double
            Dim LoLT As Integer
            Dim SR As Single
            Dim Bx, By As Double
            Dim dRad As Single

            lblDatum.Text = ""
            lblRad.Text = ""
            d = 1
            ' Drift time in hours applied to every leg. For a route, it is cut by the route
            ' duration before the second pass.
            LKPtime = CType(Val(txtHrs.Text), Single)
            Latitude(0) = txtLat.Text & cmbLat.SelectedItem
            Longitude(0) = txtLong.Text & cmbLong.SelectedItem
            ' For a route, the text boxes are overridden by the route ends, which go into slots 0
            ' and 6. RouteTime is the gap between the two date-times in hours, e.g. 90 minutes
            ' gives 1.5.
            If PlotType = 2 Then
                dtg = CDate(DRteDTG(1))
                dtg2 = CDate(DRteDTG(2))
                RouteTime = DateDiff(DateInterval.Minute, dtg, dtg2) / 60
                Latitude(0) = DRteLats(1)
                Longitude(0) = DrteLons(1)
                Latitude(6) = DRteLats(2)
                Longitude(6) = DrteLons(2)
            End If
            d1 = 1
            LoopCount = 0
            For lop = 0 To PlotType - 1
                LLatDD(LoopCount) = ConvLatDegDec(Latitude(lop * 6))
                ' The hemisphere letter sits at character 9 of a latitude string and character 10
                ' of a longitude string. South and West make the decimal value negative.
                If Mid(Latitude(lop * 6), 9, 1) = "S" Then LLatDD(LoopCount) = LLatDD(LoopCount) * -1
                If CheckLatitude(LLatDD(LoopCount), Latitude(lop * 6)) = False Then
                    ' A bad start position clears the matching text box, so the user must re-enter
                    ' it before the plan can run.
                    If Latitude(lop * 6) = txtLat.Text & cmbLat.Text Then txtLat.Text = ""
                    If lop = 0 Then txtLat.Text = ""
                    GoTo Still
                End If
                LLonDD(LoopCount) = ConvLonDegDec(Longitude(lop * 6))
                If Mid(Longitude(lop * 6), 10, 1) = "W" Then LLonDD(LoopCount) = LLonDD(LoopCount) * -1
                If CheckLongitude(LLonDD(LoopCount), Longitude(lop * 6)) = False Then
                    If Longitude(lop * 6) = txtLong.Text & cmbLong.Text Then txtLong.Text = ""
                    If lop = 0 Then txtLong.Text = ""
                    GoTo Still
                End If
                ' 0.0002908882086657216 equals PI/10800, one minute of arc in radians, so nautical
                ' miles become an angular distance. For example, 2 kts over 6 hours gives 12 nm,
                ' about 0.00349 rad. 0.017453292519943295 equals PI/180 and converts the bearing
                ' to radians.
                DRADDT = 0.0002908882086657216 * Val(txtKts2.Text * LKPtime)
                DLy = 0.017453292519943295 * Val(txtBrg2.Text)
                LLatDD(LoopCount) = LLatDD(LoopCount) * PI / 180
                LLonDD(LoopCount) = LLonDD(LoopCount) * PI / 180
                lat1 = LLatDD(LoopCount)
                lon1 = LLonDD(LoopCount)
                If CheckLatitude(LLatDD(LoopCount), Latitude(lop * 6)) = False Then Exit Sub
                If CheckLongitude(LLonDD(LoopCount), Longitude(lop * 6)) = False Then Exit Sub
                ' Great-circle destination: new latitude from start latitude, angular distance and
                ' bearing. The longitude step below divides by Cos of the new latitude, so at a
                ' pole the longitude is left unchanged.
                Dim asin4 As Double = Math.Asin(Sin(lat1) * Cos(DRADDT) + Cos(lat1) * Sin(DRADDT) * Cos(DLy))
                If Cos(asin4) = 0 Then
                    LT = lon1
                Else
                    LT = lon1 + Math.Asin(Sin(DLy) * Sin(DRADDT) / Cos(asin4)) + PI - PI
                End If
                Latitude(d1) = ConvLatDecDeg(asin4 * 180 / PI)
                Longitude(d1) = ConvLonDecDeg(LT * 180 / PI)
                LLatDD(LoopCount + 1) = asin4
                LLonDD(LoopCount + 1) = LT
                lat1 = LLatDD(LoopCount + 1)
                lon1 = LLonDD(LoopCount + 1)
                ' With wind current on, a second leg starts from the first leg's end. Otherwise
                ' slot +2 copies slot +1, so the later legs always start from slot +2's position.
                If chkWC.Checked Then
                    DCRSE = WindCurrentDir(CInt(txtBrg.Text), CType(RadToDeg(LLatDD(LoopCount)), Single))
                    Curr = WindCurrentV(CInt(txtKts.Text))
                    DRADDT = 0.0002908882086657216 * (Curr * Val(LKPtime))
                    DLy = 0.017453292519943295 * DCRSE
                    asin4 = Math.Asin(Sin(lat1) * Cos(DRADDT) + Cos(lat1) * Sin(DRADDT) * Cos(DLy))
                    If Cos(asin4) = 0 Then
                        LT = lon1
                    Else
                        LT = lon1 + Math.Asin(Sin(DLy) * Sin(DRADDT) / Cos(asin4)) + PI - PI
                    End If
                    LLatDD(LoopCount + 2) = asin4
                    LLonDD(LoopCount + 2) = LT
                    lat1 = LLatDD(LoopCount + 2)
                    lon1 = LLonDD(LoopCount + 2)
                    Latitude(d1 + 1) = ConvLatDecDeg(asin4 * 180 / PI)
                    Longitude(d1 + 1) = ConvLonDecDeg(LT * 180 / PI)
                Else
                    lat1 = LLatDD(LoopCount + 1)
                    lon1 = LLonDD(LoopCount + 1)
                    LLatDD(LoopCount + 2) = LLatDD(LoopCount + 1)
                    LLonDD(LoopCount + 2) = LLonDD(LoopCount + 1)
                    Latitude(d1 + 1) = Latitude(d1)
                    Longitude(d1 + 1) = Longitude(d1)
                End If
                ' The leeway heading is offset both ways by LR(2) to give two divergent leeway
                ' points (slots +3 and +4). Speed is linear in wind: e.g. 20 kts with LR(0)=0.03
                ' and LR(1)=0.1 gives 0.7 kts, or 7 nm over 10 hours.
                Leeway = LeewayDir(CInt(txtBrg.Text), CInt(LR(2) * -1))
                WCKDrift = LeewayDir(CInt(txtBrg.Text), LR(2))
                VectorDrift = (Val(txtKts.Text) * LR(0)) + LR(1)
                DRADDT = Val(LKPtime) * VectorDrift
                DRADDT = 0.0002908882086657216 * DRADDT
                DLy = 0.017453292519943295 * Leeway
                asin4 = Math.Asin(Sin(lat1) * Cos(DRADDT) + Cos(lat1) * Sin(DRADDT) * Cos(DLy))
                If Cos(asin4) = 0 Then
                    LT = lon1
                Else
                    LT = lon1 + Math.Asin(Sin(DLy) * Sin(DRADDT) / Cos(asin4)) + PI - PI
                End If
                Latitude(d1 + 2) = ConvLatDecDeg(asin4 * 180 / PI)
                Longitude(d1 + 2) = ConvLonDecDeg(LT * 180 / PI)
                LLatDD(LoopCount + 3) = asin4
                LLonDD(LoopCount + 3) = LT
                DLy = 0.017453292519943295 * WCKDrift
                asin4 = Math.Asin(Sin(lat1) * Cos(DRADDT) + Cos(lat1) * Sin(DRADDT) * Cos(DLy))
                If Cos(asin4) = 0 Then
                    LT = lon1
                Else
                    LT = lon1 + Math.Asin(Sin(DLy) * Sin(DRADDT) / Cos(asin4)) + PI - PI
                End If
                Latitude(d1 + 3) = ConvLatDecDeg(asin4 * 180 / PI)
                Longitude(d1 + 3) = ConvLonDecDeg(LT * 180 / PI)
                LLatDD(LoopCount + 4) = asin4
                LLonDD(LoopCount + 4) = LT
                ' DRR and DRe2 are the distances from the start to each leeway point. SR is the
                ' separation between the two leeway points.
                DRR = Distance(LLatDD(LoopCount), LLatDD(LoopCount + 3), LLonDD(LoopCount), LLonDD(LoopCount + 3))
                DRR = DistRadtoNM(DRR)
                DRe = Distance(LLatDD(LoopCount), LLatDD(LoopCount + 4), LLonDD(LoopCount), LLonDD(LoopCount + 4))
                DRe2 = DistRadtoNM(DRe)
                ' Identical leeway points give a separation of exactly zero instead of calling
                ' Distance on the same point twice.
                If LLatDD(LoopCount + 3) = LLatDD(LoopCount + 4) And LLonDD(LoopCount + 3) = LLonDD(LoopCount + 4) Then
                    DRe = 0
                Else
                    DRe = Distance(LLatDD(LoopCount + 3), LLatDD(LoopCount + 4), LLonDD(LoopCount + 3), LLonDD(LoopCount + 4))
                End If
                SR = DistRadtoNM(DRe)
                ' Drift error is the percentage numDe of both total drift distances plus the
                ' separation, halved. For example, DRR=10, DRe2=10, numDe=10 and SR=4 give
                ' (1+1+4)/2=3 nm.
                dD = CType((((DRR * numDe.Value) / 100) + ((DRe2 * numDe.Value) / 100) + SR) / 2, Single)
                ' On the second pass the reacquisition error, numDre percent of the route length,
                ' is added to the x fix error. For example, a 50 nm route at 10% adds 5 nm to
                ' txtFEx.
                If lop = 1 Then
                    'Add Reaquisition error
                    LLatDD(10) = DegToRad(ConvLatDegDec(DRteLats(1)))
                    If Mid(DRteLats(1), 9, 1) = "S" Then LLatDD(10) = LLatDD(10) * -1
                    LLonDD(10) = DegToRad(ConvLonDegDec(DrteLons(1)))
                    If Mid(DrteLons(1), 10, 1) = "W" Then LLonDD(10) = LLonDD(10) * -1
                    LLatDD(11) = DegToRad(ConvLatDegDec(DRteLats(2)))
                    If Mid(DRteLats(2), 9, 1) = "S" Then LLatDD(11) = LLatDD(11) * -1
                    LLonDD(11) = DegToRad(ConvLonDegDec(DrteLons(2)))
                    If Mid(DrteLons(2), 10, 1) = "W" Then LLonDD(11) = LLonDD(11) * -1
                    dRad = (DistRadtoNM(Distance(LLatDD(10), LLatDD(11), LLonDD(10), LLonDD(11))) * numDre.Value) / 100
                    Area = CType(Math.Sqrt((dD ^ 2) + ((Val(txtFEx.Text) + dRad) ^ 2) + (Val(txtFEy.Text) ^ 2)), Single)
                Else
                    Area = CType(Math.Sqrt((dD ^ 2) + (Val(txtFEx.Text) ^ 2) + (Val(txtFEy.Text) ^ 2)), Single)
                End If
                ' The total error is scaled by the safety factor and rounded up. For example,
                ' dD=3, FEx=4, FEy=0 gives 5. With factor 1.1 that is 5.5, which rounds up to a 6
                ' nm radius: circle area CInt(36*PI)=113, bounded square 12*12=144.
                LKP_DRDT = CType(Area * Val(cmbSF.SelectedItem), Single) 'sf
                SearchRadius(lop + 1) = CInt(Math.Ceiling(LKP_DRDT))
                LoLT = CInt(SearchRadius(lop + 1) ^ 2 * PI)
                If PlotType = 1 Then
                    lblRad.Text = SearchRadius(lop + 1) & "nm"
                    lblArea.Text = Format(LoLT, "#,###") & " (" & Format(SearchRadius(lop + 1) * 2 * (SearchRadius(lop + 1) * 2), "#,###") & " Bounded)"
                End If
                'Calculate Midpoint between leeway solution and the datum solution 
                Bx = Cos(LLatDD(LoopCount + 4)) * Cos(LLonDD(LoopCount + 4) - LLonDD(LoopCount + 3))
                By = Cos(LLatDD(LoopCount + 4)) * Sin(LLonDD(LoopCount + 4) - LLonDD(LoopCount + 3))
                ' Spherical midpoint of the two leeway points. lat1 and lon1 now hold the datum,
                ' which later steps use as the fifth plot point.
                lat1 = Atan2(Sin(LLatDD(LoopCount + 3)) + Sin(LLatDD(LoopCount + 4)), Sqrt((Cos(LLatDD(LoopCount + 3)) + Bx) * (Cos(LLatDD(LoopCount + 3)) + Bx) + By * By))
                lon1 = LLonDD(LoopCount + 3) + Atan2(By, Cos(LLatDD(LoopCount + 3)) + Bx)
                Latitude(d1 + 4) = ConvLatDecDeg(lat1 * 180 / PI)
                Longitude(d1 + 4) = ConvLonDecDeg(lon1 * 180 / PI)
                ' lop*5+5 equals slot d1+4 only when lop is 0, which is the only pass when
                ' PlotType is 1.
                If PlotType = 1 Then lblDatum.Text = Latitude(lop * 5 + 5) & "  " & Longitude(lop * 5 + 5)
                DatumLat(lop + 1) = lat1
                DatumLong(lop + 1) = lon1
                ' Bearing from start to datum, padded to three digits (e.g. 45 becomes "045").
                DriftLine(lop + 1) = Format(BrgPtToPt(LLatDD(LoopCount), DatumLat(lop + 1), LLonDD(LoopCount), DatumLong(lop + 1)), "000")
                DriftDist(d) = DistRadtoNM(Distance(LLatDD(LoopCount), DatumLat(lop + 1), LLonDD(LoopCount), DatumLong(lop + 1)))
                ' Drift rate in knots uses slot d+1 after the distance in slot d. "##.##" drops
                ' the leading zero, so 0.7 shows as ".7".
                DriftDist(d + 1) = Format(DriftDist(d) / Val(LKPtime), "##.##")
                '5 plot lines needed
                PlotBrg(lop * 5 + 0) = Format(BrgPtToPt(LLatDD(LoopCount), LLatDD(LoopCount + 1), LLonDD(LoopCount), LLonDD(LoopCount + 1)), "000")
                PlotBrg(lop * 5 + 1) = Format(BrgPtToPt(LLatDD(LoopCount), LLatDD(LoopCount + 2), LLonDD(LoopCount), LLonDD(LoopCount + 2)), "000")
                PlotBrg(lop * 5 + 2) = Format(BrgPtToPt(LLatDD(LoopCount), LLatDD(LoopCount + 3), LLonDD(LoopCount), LLonDD(LoopCount + 3)), "000")
                PlotBrg(lop * 5 + 3) = Format(BrgPtToPt(LLatDD(LoopCount), LLatDD(LoopCount + 4), LLonDD(LoopCount), LLonDD(LoopCount + 4)), "000")
                PlotBrg(lop * 5 + 4) = Format(BrgPtToPt(LLatDD(LoopCount), lat1, LLonDD(LoopCount), lon1), "000")
                ' Each distance is stored as text in radians, read back as Single and stored again
                ' as text in nautical miles.
                PlotDist(lop * 5 + 0) = CStr(Distance(LLatDD(LoopCount), LLatDD(LoopCount + 1), LLonDD(LoopCount), LLonDD(LoopCount + 1)))
                PlotDist(lop * 5 + 0) = CStr(DistRadtoNM(CType(PlotDist(lop * 5 + 0), Single)))
                PlotDist(lop * 5 + 1) = CStr(Distance(LLatDD(LoopCount), LLatDD(LoopCount + 2), LLonDD(LoopCount), LLonDD(LoopCount + 2)))
                PlotDist(lop * 5 + 1) = CStr(DistRadtoNM(CType(PlotDist(lop * 5 + 1), Single)))
                PlotDist(lop * 5 + 2) = CStr(Distance(LLatDD(LoopCount), LLatDD(LoopCount + 3), LLonDD(LoopCount), LLonDD(LoopCount + 3)))
                PlotDist(lop * 5 + 2) = CStr(DistRadtoNM(CType(PlotDist(lop * 5 + 2), Single)))
                PlotDist(lop * 5 + 3) = CStr(Distance(LLatDD(LoopCount), LLatDD(LoopCount + 4), LLonDD(LoopCount), LLonDD(LoopCount + 4)))
                PlotDist(lop * 5 + 3) = CStr(DistRadtoNM(CType(PlotDist(lop * 5 + 3), Single)))
                PlotDist(lop * 5 + 4) = CStr(Distance(LLatDD(LoopCount), lat1, LLonDD(LoopCount), lon1))
                PlotDist(lop * 5 + 4) = CStr(DistRadtoNM(CType(PlotDist(lop * 5 + 4), Single)))
                ' The second route end was reached RouteTime hours later, so it drifts for less
                ' time. For example, 10 hours minus 4 gives 6.
                If PlotType = 2 Then
                    LKPtime = LKPtime - Format(RouteTime, "###.#")
                End If
                ' These shifts move the second pass to DriftDist slots 3–4, Latitude slots 7–11
                ' and LLatDD slots 5–9.
                d = d + 2
                d1 = 7
                LoopCount = 5
            Next
            If PlotType = 2 Then
                lblRad.Text = SearchRadius(1) & "nm  &&  " & SearchRadius(2) & "nm"
                ' For a route, DriftLine(2) is replaced by the unformatted bearing from the first
                ' datum to the second. The area label and the datum label describe the drifted
                ' route between the two datums.
                DriftLine(2) = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                lblArea.Text = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 4)
                lblDatum.Text = MidPt(DatumLat(2), DatumLat(1), DatumLong(2), DatumLong(1))
            End If
            mnuSave.Enabled = True
            ' Save As is enabled only when SavedFile is non-empty.
            If SavedFile > "" Then mnuSaveAs.Enabled = True
            mnuPrint.Enabled = True
            mnuTxtPlot.Enabled = True
            mnuPDFPlot.Enabled = True
            mnuWizard.Enabled = True
            mnuSARCMap.Enabled = True
            mnuCoords.Enabled = True
            If Wizard(1) Then btnWizard.Visible = True
            If FileName = "" Then
                Me.Text = "Drift Planning (WS 1}"
            Else
                Me.Text = MyTitle
            End If
            ' Processed marks that the result arrays hold a completed plan. BoolDirty marks
            ' unsaved changes.
            Processed = True
            BoolDirty = True
        Catch ex As Exception
            ' An exception at any step clears the results and disables every output menu,
            ' including Save As, then reports the error once.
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
            MsgBox("There was an error processing the drift plan." & vbCrLf & _
                   "Please check that all fields are completed and correct.", MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try
        Exit Sub
' Validation failures land here. The result labels and output controls are cleared without a
' second message, and mnuSaveAs is left as it was.
Still:
        lblRad.Text = ""
        lblArea.Text = ""
        lblDatum.Text = ""
        mnuSave.Enabled = False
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
#End Region

End Class
