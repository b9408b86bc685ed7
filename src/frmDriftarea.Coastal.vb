' Computes a coastal drift plan for one start position (PlotType 1) or two route positions
' (PlotType 2). Each position is moved along a first leg from txtBrg2/txtKts2 and then along a
' second leg from txtBrg/txtKts, with the second leg's speed scaled by LR. The end point becomes a
' search datum whose radius depends on the hours and the drift distance. Results go into the
' shared arrays Latitude, Longitude, DatumLat, DatumLong, DriftLine, DriftDist and SearchRadius,
' and into the result labels; the output menus are then enabled and Processed is set, while bad
' input or an exception clears them. The class also recolours the plan-type label on a timer tick,
' shows frmAvgWind modally, and reruns ProcessRoute when cmbSF changes after a successful run.
Partial Public Class frmDriftarea
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents; Timer1_Tick gives it a random colour on each tick.
    ''' </summary>
    Friend WithEvents lblDriftPlanType As System.Windows.Forms.Label

    ''' <summary>
    ''' Each pass starts from index i*3 of Latitude and Longitude, and j is 0 and then 3, so the
    ''' start, mid and final points of pass two land in slots 3, 4 and 5. Bad input leaves through
    ''' the BlankFields or Salamander labels rather than through an exception.
    ''' </summary>
    Sub ProcessCoastal()
        Dim i As Integer, j As Integer
        Dim LatInRad(12) As Double
        Dim LonInRad(12) As Double
        Dim FinalLat As Double
        Dim FinalLon As Double
        Dim tRad As Single
        Dim PointNum As Integer
        Dim DriftHrs As Single
        Dim SR1 As Single
        Dim SR1a As Single
        Dim SR2 As Single
        Dim SR2a As Single
        Dim SR3 As Single
        Dim SR4 As Single
        Dim Kdrift As Single
        Dim Ldrift As Single
        Dim bdrift As Double
        Dim AdjDriftSpeed As Single
        Dim sBrg As Double
        Dim sLat As Double
        Dim sLon As Double
        Dim bFLin As Double
        Dim fLon As Double
        Dim gLat As Double
        Dim gLon As Double
        Dim TotalT As Single
        Dim FE As Single
        Dim area As Integer
        Dim ResultText As Control
        Dim TimeSTR As Single
        Dim FDTG As Date
        Dim LKPDTG As Date
        Dim hr As Single
        Dim sign As Single
        Dim FBRG As Integer
        Dim NBRG As Integer
        Dim FinalTime As Integer
        Dim LKP4 As Single
        Dim stepp As Integer
        Dim boolzero As Boolean
        Dim boolzero2 As Boolean

        Try
            'Drift Plan algorithm requires declination, x, y, lag, w/search radius and average drift speed of vessel
            If txtHrs.Text = "" Then GoTo BlankFields
            If txtFEx.Text = "" Then GoTo BlankFields
            If txtFEy.Text = "" Then GoTo BlankFields
            If Val(txtLKPDTG.Text) = 0 Then GoTo BlankFields

            'Set up textboxes
            lblDatum.Text = ""
            ' The labels are cleared first, so nothing stale is shown if the run stops at
            ' Salamander.
            lblRad.Text = ""

            'Set indicies
            PointNum = 1
            TotalT = Val(txtHrs.Text)

            'Add initial data point sequence to arrays
            Latitude(0) = txtLat.Text & cmbLat.SelectedItem
            ' The typed coordinate gets the hemisphere letter from its combo appended; later
            ' checks read that letter at a fixed character position.
            Longitude(0) = txtLong.Text & cmbLong.SelectedItem

            If PlotType = 2 Then
                ' The route's first two points replace the typed position, and LKP4 is the gap
                ' between their times in hours; for example, 210 minutes gives 3.5.
                LKPDTG = DRteDTG(1)
                FDTG = DRteDTG(2)
                LKP4 = (DateDiff(DateInterval.Minute, LKPDTG, FDTG) / 60)
                Latitude(0) = DRteLats(1)
                Longitude(0) = DrteLons(1)
                Latitude(3) = DRteLats(2)
                Longitude(3) = DrteLons(2)
            End If

            stepp = 1
            j = 0

            'Main Processing Loop 
            For i = 0 To (PlotType - 1)
                LatInRad(j) = ConvLatDegDec(Latitude(i * 3))
                ' An S at character 9 makes the latitude negative, and a W at character 10 does
                ' the same for the longitude below.
                If Mid$(Latitude(i * 3), 9, 1) = "S" Then LatInRad(j) = LatInRad(j) * -1
                If CheckLatitude(LatInRad(j), (Latitude(i * 3))) = False Then
                    ' A failed check blanks the stored position and, on the first pass, the
                    ' matching text box, then resets the outputs.
                    If Latitude(i * 3) = txtLat.Text Then txtLat.Text = ""
                    Latitude(i * 3) = ""
                    If i = 0 Then txtLat.Text = ""
                    GoTo BlankFields
                End If
                LonInRad(j) = ConvLonDegDec(Longitude(i * 3))
                If Mid$(Longitude(i * 3), 10, 1) = "W" Then LonInRad(j) = LonInRad(j) * -1
                If CheckLongitude(LonInRad(j), (Longitude(i * 3))) = False Then
                    If Longitude(i * 3) = txtLong.Text Then txtLong.Text = ""
                    Longitude(i * 3) = ""
                    If i = 0 Then txtLong.Text = ""
                    GoTo BlankFields
                End If

                LatInRad(j) = LatInRad(j) * Math.PI / 180
                LonInRad(j) = LonInRad(j) * Math.PI / 180

                sLat = LatInRad(j)
                sLon = LonInRad(j)

                ' A blank bearing defaults to 000, and a zero speed is written back as "0". The
                ' flag is never cleared, so the second pass also skips this leg; it would read the
                ' same "0" anyway.
                If txtBrg2.Text = "" Then txtBrg2.Text = "000"
                If Val(txtKts2.Text) = 0 Then
                    txtKts2.Text = "0"
                    boolzero2 = True
                End If

                'Convert incoming values to radians in preparation
                If boolzero2 = True Then
                    FinalLat = LatInRad(j)
                    FinalLon = LonInRad(j)
                Else
                    ' The angular distance is speed times hours scaled by a fixed factor; sBrg is
                    ' the leg's bearing in radians.
                    tRad = 0.0002908882086657216 * Val(txtKts2.Text * TotalT)
                    sBrg = (Math.PI / 180) * Val(txtBrg2.Text)

                    ' A failure here ends the method at Salamander, without resetting the menus or
                    ' showing a message.
                    If CheckLatitude(LatInRad(j), (Latitude(i * 3))) = False Then GoTo Salamander
                    If CheckLongitude(LonInRad(j), (Longitude(i * 3))) = False Then GoTo Salamander

                    'Calculate Latitude of destination point
                    FinalLat = Math.Asin(Math.Sin(sLat) * Math.Cos(tRad) + Math.Cos(sLat) * Math.Sin(tRad) * Math.Cos(sBrg))

                    'Calculate longitude of destination point
                    If Math.Cos(FinalLat) = 0 Then
                        ' When the cosine of the new latitude is zero, the longitude is kept,
                        ' which avoids dividing by zero below.
                        FinalLon = sLon
                    Else
                        ' The asin of sin(bearing)·sin(distance)/cos(new latitude) is added to the
                        ' start longitude; a bearing of 000 gives sin 0 = 0, so the longitude does
                        ' not change.
                        FinalLon = sLon + Math.Asin(Math.Sin(sBrg) * Math.Sin(tRad) / Math.Cos(FinalLat)) + Math.PI - Math.PI
                    End If
                End If

                ' The end of the first leg is stored at j+1 and becomes the start of the second
                ' leg.
                LatInRad(j + 1) = FinalLat
                LonInRad(j + 1) = FinalLon

                sLat = LatInRad(j + 1)
                sLon = LonInRad(j + 1)

                'Convert original input if a final plot
                Latitude(j + 1) = ConvLatDecDeg(FinalLat * 180 / Math.PI)
                Longitude(j + 1) = ConvLonDecDeg(FinalLon * 180 / Math.PI)

                If txtBrg.Text = "" Then txtBrg.Text = "000"
                If Val(txtKts.Text) = 0 Then
                    txtKts.Text = "0"
                    boolzero = True
                End If

                'Convert incoming values to radians in preparation
                If boolzero = True Then
                    FinalLat = LatInRad(j + 1)
                    FinalLon = LonInRad(j + 1)
                Else
                    ' The second leg's speed is mapped linearly, speed·LR(0)+LR(1), and then
                    ' converted to an angular distance in the same way as the first leg.
                    AdjDriftSpeed = (Val(txtKts.Text) * LR(0)) + LR(1)
                    tRad = Val(TotalT) * AdjDriftSpeed
                    tRad = 0.0002908882086657216 * tRad

                    ' The entered bearing is passed through RevBrg before use.
                    bFLin = (Math.PI / 180) * RevBrg(Val(txtBrg.Text))

                    'Calculate Latitude of destination point
                    FinalLat = Math.Asin(Math.Sin(sLat) * Math.Cos(tRad) + Math.Cos(sLat) * Math.Sin(tRad) * Math.Cos(bFLin))

                    'Calculate longitude of destination point
                    If Math.Cos(FinalLat) = 0 Then
                        FinalLon = sLon
                    Else
                        FinalLon = sLon + Math.Asin(Math.Sin(bFLin) * Math.Sin(tRad) / Math.Cos(FinalLat)) + Math.PI - Math.PI
                    End If
                End If

                ' The final drift point is stored at j+2.
                LatInRad(j + 2) = FinalLat
                LonInRad(j + 2) = FinalLon

                'Convert original input if a final plot
                Latitude(j + 2) = ConvLatDecDeg(FinalLat * 180 / Math.PI)
                Longitude(j + 2) = ConvLonDecDeg(FinalLon * 180 / Math.PI)

                'Calculate vessels drift bearing and store in array
                DriftLine(i + 1) = Format(BrgPtToPt(LatInRad(j + 0), LatInRad(j + 2), LonInRad(j + 0), LonInRad(j + 2)), "000")

                ' The drift distance is measured straight from the start to the final point, not
                ' along the two legs. On pass two this overwrites DriftDist(2), which pass one
                ' filled with its average speed.
                DriftDist(i + 1) = DistRadtoNM(Distance(LatInRad(j + 0), LatInRad(j + 2), LonInRad(j + 0), LonInRad(j + 2)))

                'Create average speed of vessel
                DriftDist(i + 2) = Format((DriftDist(i + 1) / Val(TotalT)), "##.##")

                ' FE is numDe percent of the drift distance; for example, 20 nm at 12.5 gives 2.5
                ' nm.
                FE = DriftDist(i + 1) * numDe.Value / 100

                'Assign search datum
                DatumLat(i + 1) = LatInRad(j + 2)
                DatumLong(i + 1) = LonInRad(j + 2)

                'Calculate radius on incident
                Select Case Val(TotalT)
                    ' Up to 4 hours the radius is 6. If the drift is also 4 nm or less, the datum
                    ' reverts to the start point, and lblDatum shows that point.
                    Case Is <= 4
                        If DriftDist(i + 1) <= 4 Then
                            SR1 = 6
                            lblDatum.Text = Latitude(j) & "  " & Longitude(j)
                            DatumLat(i + 1) = LatInRad(j)
                            DatumLong(i + 1) = LonInRad(j)
                        Else
                            SR1 = 6
                        End If
                    Case Is < 6
                        SR1 = 6
                    ' From 6 hours the radius is FE + 6; for example, 2.5 + 6 = 8.5.
                    Case Is >= 6
                        SR1 = FE + 6
                End Select

                ' Rounded up to whole miles, so 8.5 becomes 9.
                SearchRadius(i + 1) = Math.Ceiling(SR1)

                'Calculate the bearing drift line to separate the datums
                DriftLine(i + 1) = Format(BrgPtToPt(LatInRad(j), DatumLat(i + 1), LonInRad(j), DatumLong(i + 1)), "000")

                ' The second pass drifts for the remaining hours, less LKP4 to one decimal; for
                ' example, 10 − 3.5 = 6.5.
                If PlotType = 2 Then TotalT = TotalT - Format(LKP4, "###.#")

                PointNum = PointNum + 2
                stepp = 7
                j = 3
            Next i

            If PlotType = 1 Then
                lblRad.Text = SearchRadius(1) & "nm"
                ' The value is rounded on assignment to Integer, so radius 9 gives 254.47, stored
                ' as 254. The bounded figure is the enclosing square, 18 × 18 = 324.
                area = SearchRadius(1) ^ 2 * Math.PI
                lblArea.Text = Format(area, "#,###") & " (" & Format(SearchRadius(1) * 2 * (SearchRadius(1) * 2), "#,###") & " Bounded)"
            End If
            If PlotType = 1 Then
                lblDatum.Text = ConvLatDecDeg(RadToDeg(DatumLat(1))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(1)))
            End If

            If PlotType = 2 Then
                lblRad.Text = (SearchRadius(1)) & "nm" & "  &&  " & (SearchRadius(2)) & "nm"
                LatInRad(0) = ConvLatDegDec(Latitude(2))
                If Mid$(Latitude(2), 9, 1) = "S" Then LatInRad(0) = LatInRad(0) * -1
                LonInRad(0) = ConvLonDegDec(Longitude(2))
                If Mid$(Longitude(2), 10, 1) = "W" Then LonInRad(0) = LonInRad(0) * -1

                'Calculate distance to datum 2 from datum 1
                tRad = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))
                ' The bearing from datum one to datum two goes to DriftedRoute with both radii,
                ' and the text it returns fills lblArea.
                DriftLine(2) = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                lblArea.Text = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), _
                SearchRadius(1), SearchRadius(2), DriftLine(2), 4)
                ' MidPt supplies the text shown for the midpoint between the two datums.
                lblDatum.Text = MidPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                ' Set again after DriftedRoute, so the method ends with this datum-to-datum
                ' bearing in DriftLine(2).
                DriftLine(2) = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
            End If

            'Enable menus
            mnuSave.Enabled = True
            ' Save As is enabled only when SavedFile is non-empty.
            If SavedFile > "" Then
                mnuSaveAs.Enabled = True
            End If
            btnProcess.Enabled = True
            mnuTxtPlot.Enabled = True
            mnuPrint.Enabled = True
            mnuPDFPlot.Enabled = True
            mnuCoords.Enabled = True
            mnuSARCMap.Enabled = True

            'Toggle on Wizard Button
            If Wizard(1) = True Then btnWizard.Visible = True

            'Sets up the titlebar
            If FileName = "" Then
                Me.Text = "Drift Planning (WS 1}"
            Else : Me.Text = MyTitle
            End If
            ' Processed lets a cmbSF change trigger a rerun, and BoolDirty marks the results as
            ' unsaved.
            Processed = True
            BoolDirty = True

        Catch ex As Exception
            ' Any exception gives the same reset as BlankFields, followed by a warning message.
            lblRad.Text = ""
            lblArea.Text = ""
            lblDatum.Text = ""
            mnuSave.Enabled = False
            mnuSaveAs.Enabled = False
            mnuTxtPlot.Enabled = False
            mnuPrint.Enabled = False
            mnuPDFPlot.Enabled = False
            mnuCoords.Enabled = False
            mnuSARCMap.Enabled = False
            btnWizard.Visible = False
            Processed = False

            MsgBox("There was an error processing the drift plan." & vbNewLine & _
                    "Please check that all fields are completed and correct.", MsgBoxStyle.Exclamation, _
                    "SAR Calculator")
        End Try
        ' Keeps the success and exception paths from falling into the BlankFields reset.
        Exit Sub
' Reached by GoTo from validation. It resets the outputs without a message, then falls through to
' Salamander.
BlankFields:
        lblRad.Text = ""
        lblArea.Text = ""
        lblDatum.Text = ""
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        mnuTxtPlot.Enabled = False
        mnuPrint.Enabled = False
        mnuPDFPlot.Enabled = False
        mnuCoords.Enabled = False
        mnuSARCMap.Enabled = False
        btnWizard.Visible = False
        Processed = False

' This label only ends the method, so a jump here leaves lblDatum and lblRad blank and the menus
' as they were.
Salamander:
    End Sub

    ''' <summary>
    ''' Each tick creates a new Random; Next(0, 256) returns 0 to 255, the range FromArgb accepts
    ''' for each channel.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, _
        ByVal e As System.EventArgs)
        Dim generator As New System.Random
        Dim c As Color
        c = Color.FromArgb(generator.Next(0, 256), _
                           generator.Next(0, 256), _
                           generator.Next(0, 256))
        lblDriftPlanType.ForeColor = c
    End Sub

    ''' <summary>
    ''' Sets TheSource to 1, then shows frmAvgWind modally. If this form is topmost, it drops
    ''' TopMost for the dialog's duration so the dialog is not hidden behind it, then restores it.
    ''' </summary>
    Private Sub btnAvgWV_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs)
        frmAvgWind.TheSource = 1
        If Me.TopMost = True Then
            Me.TopMost = False
            frmAvgWind.ShowDialog()
            Me.TopMost = True
        Else
            frmAvgWind.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Has an effect only after a successful run; then the title is refreshed and ProcessRoute is
    ''' run again.
    ''' </summary>
    Private Sub cmbSF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Processed = True Then SetTitle()
        If Processed = True Then ProcessRoute()
    End Sub
End Class
