' Computes a coastal drift plan and shows the datum, search radius and search area on the form.
' ProcessCoastal makes one pass per start position, PlotType passes in all. Each pass projects a
' first leg from txtKts2/txtBrg2 over the drift hours, then a second drifted leg from txtKts
' scaled by LR and the reversed txtBrg. Results go into shared arrays (Latitude, Longitude,
' DatumLat, DatumLong, DriftLine, DriftDist, SearchRadius) indexed by pass. Success enables the
' save, print and plot menus and sets Processed and BoolDirty, while bad input or an exception
' clears the outputs and disables them; the other handlers recolour a label, open the average-wind
' dialog and rerun route processing.
Partial Public Class frmDriftPlan
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents lblDriftPlanType As System.Windows.Forms.Label

    Public Sub ProcessCoastal()
        Try

            ' Any empty required field, or a date-time group that evaluates to zero, jumps to
            ' NoProcess, which blanks the outputs and disables the menus without showing a
            ' message.
            If txtHrs.Text = "" Then GoTo NoProcess
            If txtFEx.Text = "" Then GoTo NoProcess
            If txtFEy.Text = "" Then GoTo NoProcess
            If Val(txtLKPDTG.Text) = 0 Then GoTo NoProcess

            'DECLARE VARIABLES
            Dim i As Integer
            Dim p As Integer
            Dim ra As Integer
            Dim TotalDO As Single
            lblDatum.Text = ""
            lblRad.Text = ""

            'PERFORM DRIFT CALCULATIONS
            Dim LatRad(12) As Double
            Dim LongRad(12) As Double
            Dim Lat2, Long2 As Double

            Dim BlnStop1, BlnStop2 As Boolean
            Dim RadDatum As Single
            Dim Dist As Single
            Dim Brg As Double
            ra = 1

            'GET TOTAL DRIFT LENGTH
            Dim drDRHrs As Single
            ' Val returns 0 for non-numeric text instead of throwing, so a bad hours value gives
            ' zero-length legs rather than the error message.
            drDRHrs = Val(txtHrs.Text)
            Latitude(0) = txtLat.Text & cmbLat.SelectedItem
            Longitude(0) = txtLong.Text & cmbLong.SelectedItem

            'GET DRHRS DIFF
            Dim DRLenDiff As Single
            ' For a route plot the two start positions come from the route arrays and are placed
            ' at Latitude(0) and Latitude(3), so pass p reads its start at index p*3 and writes
            ' its results at p*3+1 and p*3+2. DRLenDiff is the gap between the two route times in
            ' hours, e.g. 90 minutes gives 1.5.
            If PlotType = 2 Then
                Dim D1 As Date
                Dim D2 As Date
                D1 = DRteDTG(1)
                D2 = DRteDTG(2)
                DRLenDiff = DateDiff(DateInterval.Minute, D1, D2) / 60
                Latitude(0) = DRteLats(1)
                Longitude(0) = DrteLons(1)
                Latitude(3) = DRteLats(2)
                Longitude(3) = DrteLons(2)
            End If

            Dim NumDrAreas As Integer

            NumDrAreas = 1
            i = 0
            For p = 0 To PlotType - 1
                LatRad(i) = ConvLatDegDec(Latitude(p * 3))
                ' The hemisphere letter is read from a fixed character position (9th for latitude,
                ' 10th for longitude), so the text must keep that layout; south and west become
                ' negative.
                If Mid(Latitude(p * 3), 9, 1) = "S" Then LatRad(i) = LatRad(i) * -1
                'DETERMINE IF THE LATITUDE IS IN THE CORRECT FORMAT
                If CheckLatitude(LatRad(i), Latitude(p * 3)) = False Then
                    ' On a bad position the stored string is cleared, and the text box is also
                    ' cleared when it held that string or this is the first pass, so the user sees
                    ' which field to re-enter.
                    If Latitude(p * 3) = txtLat.Text Then txtLat.Text = ""
                    Latitude(p * 3) = ""
                    If p = 0 Then txtLat.Text = ""
                    GoTo NoProcess
                End If

                LongRad(i) = ConvLonDegDec(Longitude(p * 3))
                If Mid(Longitude(p * 3), 10, 1) = "W" Then LongRad(i) = LongRad(i) * -1
                'DETERMINE IF THE LONGITUDE IS IN THE CORRECT FORMAT
                If CheckLongitude(LongRad(i), Longitude(p * 3)) = False Then
                    If Longitude(p * 3) = txtLong.Text Then txtLong.Text = ""
                    Longitude(p * 3) = ""
                    If p = 0 Then txtLong.Text = ""
                    GoTo NoProcess
                End If

                ' The spherical formulas below work in radians, so both coordinates are converted
                ' here.
                LatRad(i) = LatRad(i) * Math.PI / 180
                LongRad(i) = LongRad(i) * Math.PI / 180

                'SET STARTING POINTS
                Dim StartLat As Double
                Dim StartLong As Double
                StartLat = LatRad(i)
                StartLong = LongRad(i)

                'CALC TOTAL DRIFT PLAN AND LINE OF DRIFT
                If txtBrg2.Text = "" Then txtBrg2.Text = "000"
                ' A zero or blank speed is written back as "0" and marks the leg as stopped, so
                ' its end point equals its start.
                If Val(txtKts2.Text) = 0 Then

                    txtKts2.Text = "0"
                    BlnStop2 = True
                End If

                If BlnStop2 = True Then
                    Lat2 = LatRad(i)
                    Long2 = LongRad(i)
                Else
                    ' 0.0002908882086657216 is π/10800, the angle of one arc minute, so knots
                    ' times hours in nautical miles becomes an angular distance;
                    ' 0.017453292519943295 is π/180, degrees to radians. Example: 2 kn for 6 h
                    ' gives 12 nm, about 0.00349 rad.
                    Dist = 0.0002908882086657216 * Val((CDbl(txtKts2.Text) * drDRHrs))
                    Brg = 0.017453292519943295 * Val(txtBrg2.Text)

                    'DETERMINE IF THE POSITION IS IN THE CORRECT FORMAT
                    If CheckLatitude(LatRad(i), Latitude(p * 3)) = False Then Return
                    If CheckLongitude(LongRad(i), Longitude(p * 3)) = False Then Return

                    ' Great-circle destination from a start point, angular distance and bearing;
                    ' the Cos(Lat2) = 0 check avoids dividing by zero when the end point lies on a
                    ' pole.
                    Lat2 = Math.Asin(Math.Sin(StartLat) * Math.Cos(Dist) + Math.Cos(StartLat) * Math.Sin(Dist) * Math.Cos(Brg))
                    If Math.Cos(Lat2) = 0 Then
                        Long2 = StartLong
                    Else
                        Long2 = StartLong + Math.Asin(Math.Sin(Brg) * Math.Sin(Dist) / Math.Cos(Lat2)) + Math.PI - Math.PI
                    End If
                End If

                LatRad(i + 1) = Lat2
                LongRad(i + 1) = Long2

                'GET DRIFT LINE
                StartLat = LatRad(i + 1)
                StartLong = LongRad(i + 1)

                Latitude(i + 1) = ConvLatDecDeg(Lat2 * 180 / Math.PI)
                Longitude(i + 1) = ConvLonDecDeg(Long2 * 180 / Math.PI)

                'CALCULATE DATUM POSITIONS
                If txtBrg.Text = "" Then txtBrg.Text = "000"
                If Val(txtKts.Text) = 0 Then
                    txtKts.Text = "0"
                    BlnStop1 = True
                End If

                'CALCULATE DRIFTED POSITION
                If BlnStop1 Then
                    Lat2 = LatRad(i + 1)
                    Long2 = LongRad(i + 1)
                Else
                    ' The drift rate is txtKts scaled linearly by LR(0) plus LR(1), and RevBrg
                    ' turns the entered bearing before use; this leg starts where the first leg
                    ' ended.
                    TotalDO = Val(txtKts.Text) * LR(0) + LR(1)
                    Dist = Val(drDRHrs) * TotalDO

                    Dist = 0.0002908882086657216 * Dist
                    Brg = 0.017453292519943295 * RevBrg(Val(txtBrg.Text))

                    Lat2 = Math.Asin(Math.Sin(StartLat) * Math.Cos(Dist) + Math.Cos(StartLat) * Math.Sin(Dist) * Math.Cos(Brg))
                    If Math.Cos(Lat2) = 0 Then
                        Long2 = StartLong
                    Else
                        Long2 = StartLong + Math.Asin(Math.Sin(Brg) * Math.Sin(Dist) / Math.Cos(Lat2)) + Math.PI - Math.PI
                    End If
                End If

                LatRad(i + 2) = Lat2
                LongRad(i + 2) = Long2
                Latitude(i + 2) = ConvLatDecDeg(Lat2 * 180 / Math.PI)
                Longitude(i + 2) = ConvLonDecDeg(Long2 * 180 / Math.PI)

                ' DriftDist(p + 2) holds the hourly rate, e.g. 12 nm over 6 h gives "2".
                DriftLine(p + 1) = Format(BrgPtToPt(LatRad(i + 0), LatRad(i + 2), LongRad(i + 0), LongRad(i + 2)), "000")

                DriftDist(p + 1) = DistRadtoNM(Distance(LatRad(i + 0), LatRad(i + 2), LongRad(i + 0), LongRad(i + 2)))
                DriftDist(p + 2) = Format(DriftDist(p + 1) / Val(drDRHrs), "##.##")

                'CALCULATE SEARCH RADIUS
                Dim FEArea1 As Single
                ' numDe acts as a percentage of the drift distance, e.g. 20 nm at 10 gives 2 nm.
                FEArea1 = DriftDist(p + 1) * CSng(numDe.Value) / 100

                DatumLat(p + 1) = LatRad(i + 2)
                DatumLong(p + 1) = LongRad(i + 2)

                ' Up to 4 hours the radius is 6, and if the drift is also 4 nm or less the datum
                ' stays at the start point. Under 6 hours it is 6. From 6 hours on it is the
                ' percentage figure plus 6, e.g. 2 + 6 = 8, then rounded up to a whole number.
                If Val(drDRHrs) <= 4 Then
                    If DriftDist(p + 1) <= 4 Then
                        RadDatum = 6
                        lblDatum.Text = Latitude(i) & "  " & Longitude(i)
                        DatumLat(p + 1) = LatRad(i)
                        DatumLong(p + 1) = LongRad(i)
                    Else
                        RadDatum = 6
                    End If
                ElseIf Val(drDRHrs) < 6 Then
                    RadDatum = 6
                ElseIf Val(drDRHrs) >= 6 Then
                    RadDatum = FEArea1 + 6
                End If

                'ROUND  UP RADIUS
                SearchRadius(p + 1) = CInt(Math.Ceiling(RadDatum))

                'GET DATUM LOP
                DriftLine(p + 1) = Format(BrgPtToPt(LatRad(i), DatumLat(p + 1), LongRad(i), DatumLong(p + 1)), "000")

                ' For the second route pass the drift time is shortened by the gap between the
                ' route times, e.g. 10 h minus 1.5 gives 8.5; the string from Format is converted
                ' back to a number by the subtraction.
                If PlotType = 2 Then drDRHrs = drDRHrs - Format(DRLenDiff, "###.#")

                ra = ra + 2
                NumDrAreas = 7
                ' Setting i to 3 moves the second pass to array slots 3 to 5.
                i = 3
            Next


            'DISPLAY VALUES
            If PlotType = 1 Then
                lblRad.Text = SearchRadius(1) & "nm"

                Dim ftemp As Integer
                ' Assigning to an Integer rounds the circle area, e.g. radius 8 gives 201.06,
                ' shown as 201, with the bounding square (2r)² = 256.
                ftemp = Math.PI * (SearchRadius(1) ^ 2)
                lblArea.Text = Format(ftemp, "#,###") & " (" & Format(SearchRadius(1) * 2 * (SearchRadius(1) * 2), "#,###") & " Bounded)"
            End If

            If PlotType = 1 Then lblDatum.Text = ConvLatDecDeg(RadToDeg(DatumLat(1))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(1)))

            If PlotType = 2 Then
                ' With two datums, the area text comes from DriftedRoute using both datums, both
                ' radii and the bearing between them, and the displayed datum is their midpoint.
                lblRad.Text = SearchRadius(1) & "nm  &&  " & SearchRadius(2) & "nm"
                LatRad(0) = ConvLatDegDec(Latitude(2))
                If Mid(Latitude(2), 9, 1) = "S" Then LatRad(0) = LatRad(0) * -1
                LongRad(0) = ConvLonDegDec(Longitude(2))
                If Mid(Longitude(2), 10, 1) = "W" Then LongRad(0) = LongRad(0) * -1

                Dist = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))
                DriftLine(2) = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))


                lblArea.Text = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 4)
                lblDatum.Text = MidPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                DriftLine(2) = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
            End If

            mnuSave.Enabled = True
            ' Save As is offered only once a file name has been saved.
            If SavedFile > "" Then mnuSaveAs.Enabled = True
            btnProcess.Enabled = True
            mnuTxtPlot.Enabled = True
            mnuPrint.Enabled = True
            mnuPDFPlot.Enabled = True
            mnuCoords.Enabled = True
            mnuSARCMap.Enabled = True
            If Wizard(1) = True Then btnWizard.Visible = True

            If FileName = "" Then
                Text = "Drift Planning (WS 1}"
            Else
                Text = MyTitle
            End If
            ' Processed lets cmbSF_SelectedIndexChanged rerun processing later, and BoolDirty
            ' marks the results as unsaved.
            Processed = True
            BoolDirty = True

        Catch ex As Exception
            'processing error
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
            ' Unlike NoProcess, an exception also shows a message box after resetting the same
            ' state.
            MsgBox("There was an error processing the drift plan." & vbNewLine &
                   "Please check that all fields are completed and correct.", _
                    MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try

        ' Exit Sub keeps the success path from falling through into NoProcess.
        Exit Sub
NoProcess:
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
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim r As New Random()
        ' Each tick picks a random colour; Next's upper bound is exclusive, so each channel is 0
        ' to 255.
        lblDriftPlanType.ForeColor = Color.FromArgb(r.Next(0, 256), r.Next(0, 256), r.Next(0, 256))

    End Sub

    Private Sub btnAvgWV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmAvgWind.TheSource = 1
        ' TopMost is turned off while the modal dialog is open so the dialog is not hidden behind
        ' this form, then restored.
        If Me.TopMost Then
            Me.TopMost = False
            frmAvgWind.ShowDialog()
            Me.TopMost = True
        Else
            frmAvgWind.ShowDialog()
        End If
    End Sub

    Private Sub cmbSF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Changes are ignored until a plan has been processed; after that the title is refreshed
        ' and ProcessRoute runs again.
        If Processed Then Call SetTitle()
        If Processed Then Call ProcessRoute()
    End Sub

End Class
