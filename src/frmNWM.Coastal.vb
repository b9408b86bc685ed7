' Computes a coastal drift plan and shows it on the form. ProcessCoastal checks the search inputs.
' It then moves each start position along two great-circle legs: one uses the txtKts2/txtBrg2
' speed and bearing, and the other uses the txtKts speed scaled by LR and the txtBrg bearing
' passed through RevBrg. It stores each datum, drift and search radius in shared arrays indexed
' from 1. PlotType 1 drifts a single last known position, while PlotType 2 drifts both ends of a
' DR route, and with SearchWindow also their positions at search end, giving four datums. The
' other handlers recolour a label on a timer, open the wind averaging dialog and call processing
' again when cmbSF changes after a plan exists.
Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    'True if any file fields are changed that would alter map or plan

    Public Sub ProcessCoastal()
        ' Working positions in radians for one start point: slot C is the start, C+1 is after the
        ' first leg and C+2 is the datum. C is 0, or 3 for alternate route points.
        Dim WorkLat(12) As Double
        Dim WorkLong(12) As Double
        ' PlotType 1 runs the loop once (R=0) and PlotType 2 runs R=0..1. A search window raises
        ' the limit to 3.
        Dim StartLine As Integer = PlotType - 1
        Dim NewSpd2 As Single
        Dim Start As Integer
        Dim First As Integer
        Dim VL As Boolean
        Dim VL2 As Boolean
        Dim NewSpd As Single
        Dim NewTCRS As Single
        Dim RevTCrs As Single
        Dim RevCrs As Double
        Dim DatBrgx As Single
        Dim LKPTDG As Date
        Dim SrchTime As Date
        Dim DRSrchTime As Date
        Dim DR2Time As Date
        Dim DRFETime As Date
        Dim SrchtoDRTime As Single
        Dim DR2toEndTime As Single
        Dim SrctoFETime As Single
        Dim DrtoFEtime As Single
        Dim RevTime As Single
        Dim StartTime As Single
        Dim NewTime As Single
        Dim i As Integer
        Dim C As Integer
        Dim R As Integer
        Dim A As Integer
        Dim T As Double
        Dim X As Double
        Dim Z As Double
        Dim Y As Double
        Dim NewLat As Single
        Dim NewLong As Single
        Dim R1 As Single
        Dim TT As Double
        Dim TX As Double
        Dim RevLatNM As Single
        Dim RevLongNM As Single
        Dim R4 As Single
        Dim DriftNM As Single
        Dim HTime As Single
        Dim TotalRadius As Single
        Dim AR As Single
        Dim Ab As Integer
        Dim Ag As Integer
        Dim RT As Double
        Dim D2NM As Single
        Dim VA As Single
        Dim VN As Single
        Dim TVA As Double
        Dim TVB As Double
        Dim TVC As Double
        Dim TVD As Double
        Dim RNM As Single
        Dim At As Integer
        Dim TB1 As String

        Try

GetStartLine:

            ' Any blank required field, or an LKP text whose Val is 0, jumps to ClearFields, which
            ' blanks the results and disables output.
            If txtStartSearch.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo ClearFields
            End If
            If txtFEx.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo ClearFields
            End If
            If txtFEy.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo ClearFields
            End If
            If Val(txtLKPDTG.Text) = 0 Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo ClearFields
            End If

            lblDatum.Text = ""
            lblRad.Text = ""

LoadStart:

            Start = 1
            LKPTDG = CDate(txtLKPDTG.Text)
            SrchTime = CDate(txtStartSearch.Text)
            ' Drift hours come from whole minutes, so an LKP of 08:00 and a search start of 14:30
            ' give 390/60 = 6.5.
            DR2toEndTime = DateDiff(DateInterval.Minute, LKPTDG, SrchTime) / 60

            ' Each position string is the typed value followed by its hemisphere letter, which the
            ' loop later reads at a fixed character position.
            Latitude(0) = txtLat.Text & cmbLat.SelectedItem
            Longitude(0) = txtLong.Text & cmbLong.SelectedItem

            If PlotType = 2 Then

                ' In route mode drift time is counted from the first DR point's time rather than
                ' from the LKP.
                DRSrchTime = CDate(DRteDTG(1))
                DR2Time = CDate(DRteDTG(2))
                SrchtoDRTime = DateDiff(DateInterval.Minute, DRSrchTime, DR2Time) / 60

                DR2toEndTime = DateDiff(DateInterval.Minute, DRSrchTime, SrchTime) / 60

                Latitude(0) = DRteLats(1)
                Longitude(0) = DrteLons(1)

                Latitude(3) = DRteLats(2)
                Longitude(3) = DrteLons(2)

                If SearchWindow = True Then
                    ' Slots 6 and 9 repeat the two route ends so that R=2 and R=3 drift them again
                    ' to the search end time.
                    Latitude(6) = DRteLats(1)
                    Longitude(6) = DrteLons(1)
                    Latitude(9) = DRteLats(2)
                    Longitude(9) = DrteLons(2)
                    StartLine = 3
                    DRFETime = CDate(txtEndSearch.Text)
                    SrctoFETime = DateDiff(DateInterval.Minute, DRSrchTime, DRFETime) / 60
                End If

            End If

            First = 1
            C = 0

            ' Each R starts from Latitude(R*3) and writes its two drifted positions to R*3+1 and
            ' R*3+2, so R=1 uses slots 3, 4 and 5.
            For R = 0 To StartLine

                WorkLat(C) = ConvLatDegDec(Latitude(R * 3))

                ' Character 9 of a latitude and character 10 of a longitude hold the hemisphere,
                ' and south and west become negative.
                If Mid(Latitude(R * 3), 9, 1) = "S" Then WorkLat(C) = WorkLat(C) * -1

                ' An invalid position is blanked, along with the text box when R=0, before the run
                ' is abandoned.
                If CheckLatitude(WorkLat(C), Latitude(R * 3)) = False Then
                    If Latitude(R * 3) = txtLat.Text Then txtLat.Text = ""
                    Latitude(R * 3) = ""
                    If R = 0 Then txtLat.Text = ""
                    GoTo ClearFields

                End If

                WorkLong(C) = ConvLonDegDec(Longitude(R * 3))

                If Mid(Longitude(R * 3), 10, 1) = "W" Then WorkLong(C) = WorkLong(C) * -1

                If CheckLongitude(WorkLong(C), Longitude(R * 3)) = False Then

                    If Longitude(R * 3) = txtLong.Text Then txtLong.Text = ""
                    Longitude(R * 3) = ""
                    If R = 0 Then txtLong.Text = ""
                    GoTo ClearFields

                End If

                First = R * 3

                WorkLat(C) = (WorkLat(C) * Pi / 180)
                WorkLong(C) = (WorkLong(C) * Pi / 180)

                T = WorkLat(C)
                X = WorkLong(C)

                ' A blank bearing defaults to 000, and a zero speed sets VL2 so the first leg
                ' leaves the position unchanged.
                If txtBrg2.Text = "" Then txtBrg2.Text = "000"
                If Val(txtKts2.Text) = 0 Then
                    txtKts2.Text = "0"
                    VL2 = True
                End If

                If VL2 = True Then
                    Z = WorkLat(C)
                    Y = WorkLong(C)
                Else

                    ' 0.000290888… is π/10800, the radians of arc in one nautical mile (one
                    ' arcminute), and 0.01745… is π/180. For example, 2 kts for 6 h is 12 NM,
                    ' about 0.00349 rad.
                    D2NM = 0.0002908882086657216 * Val(txtKts2.Text * DR2toEndTime)
                    TT = 0.017453292519943295 * Val(txtBrg2.Text)

                    If CheckLatitude(WorkLat(C), Latitude(R * 3)) = False Then Exit Sub
                    If CheckLongitude(WorkLong(C), Longitude(R * 3)) = False Then Exit Sub

                    ' Great-circle destination: the new latitude comes from the start latitude,
                    ' angular distance and bearing, and longitude shifts by asin(sin bearing·sin
                    ' distance/cos new latitude). At a pole cos is 0, so the longitude is kept to
                    ' avoid dividing by zero.
                    Z = Math.Asin(Math.Sin(T) * Math.Cos(D2NM) + Math.Cos(T) * Math.Sin(D2NM) * Math.Cos(TT))

                    If Math.Cos(Z) = 0 Then
                        Y = X
                    Else

                        Y = (X + Math.Asin(Math.Sin(TT) * Math.Sin(D2NM) / Math.Cos(Z)) + Pi - Pi)

                    End If

                End If

                WorkLat(C + 1) = Z
                WorkLong(C + 1) = Y

                T = WorkLat(C + 1)
                X = WorkLong(C + 1)

                ' The first-leg position is also kept as text in slot First+1.
                Latitude(First + 1) = ConvLatDecDeg(Z * 180 / Pi)
                Longitude(First + 1) = ConvLonDecDeg(Y * 180 / Pi)

                If txtBrg.Text = "" Then txtBrg.Text = "000"

                If Val(txtKts.Text) = 0 Then
                    txtKts.Text = "0"
                    VL = True
                End If

                If VL = True Then

                    Z = WorkLat(C + 1)
                    Y = WorkLong(C + 1)

                Else

                    ' Leeway speed is linear in the entered speed; for example, LR(0)=0.03 and
                    ' LR(1)=0.1 turn 20 kts into 0.7 kts.
                    NewSpd = (Val(txtKts.Text) * LR(0)) + LR(1)

                    D2NM = (Val(DR2toEndTime) * NewSpd)
                    D2NM = 0.0002908882086657216 * D2NM


                    TT = 0.017453292519943295 * RevBrg(Val(txtBrg.Text))

                    Z = Math.Asin(Math.Sin(T) * Math.Cos(D2NM) + Math.Cos(T) * Math.Sin(D2NM) * Math.Cos(TT))

                    If Math.Cos(Z) = 0 Then

                        Y = X

                    Else

                        Y = (X + Math.Asin(Math.Sin(TT) * Math.Sin(D2NM) / Math.Cos(Z)) + Pi - Pi)

                    End If

                End If

                WorkLat(C + 2) = Z
                WorkLong(C + 2) = Y


                Latitude(First + 2) = ConvLatDecDeg(Z * 180 / Pi)
                Longitude(First + 2) = ConvLonDecDeg(Y * 180 / Pi)

                ' Bearing and distance run from the original start (C) to the datum (C+2), so both
                ' legs count, and the rate divides by the same hours.
                DriftLine(R + 1) = Format(BrgPtToPt(WorkLat(C + 0), WorkLat(C + 2), WorkLong(C + 0), WorkLong(C + 2)), "000")
                DriftDist(R + 1) = DistRadtoNM(Distance(WorkLat(C + 0), WorkLat(C + 2), WorkLong(C + 0), WorkLong(C + 2)))
                DriftRate(R + 1) = Format(DriftDist(R + 1) / Val(DR2toEndTime), "##.##")

                ' VA is numDe percent of the drift distance.
                VA = DriftDist(R + 1) * numDe.Value / 100
                DatumLat(R + 1) = WorkLat(C + 2)
                DatumLong(R + 1) = WorkLong(C + 2)

                ' At 4 h or less the radius is 6, and if the drift is also 4 NM or less the datum
                ' stays at the start point. Under 6 h the radius is 6, and at 6 h or more it is
                ' 6+VA. For example, 7 h with 15 NM drift and numDe 10 gives 7.5, rounded up to 8.
                If Val(DR2toEndTime) <= 4 Then
                    If DriftDist(R + 1) <= 4 Then
                        AR = 6
                        DatumLat(R + 1) = WorkLat(C)
                        DatumLong(R + 1) = WorkLong(C)
                    Else
                        AR = 6
                    End If
                ElseIf Val(DR2toEndTime) < 6 Then

                    AR = 6

                ElseIf Val(DR2toEndTime) >= 6 Then

                    AR = VA + 6

                End If

                SearchRadius(R + 1) = Math.Ceiling(AR)

                ' Route mode resets the time and work slot between passes. After R=0 and R=2 it
                ' subtracts the DR leg time, rounded to one decimal, and after R=1 it takes hours
                ' to search end. DR points at 10:00 and 12:00 with a 16:00–18:00 search give 6, 4,
                ' 8 and 6 h for R=0..3.
                If PlotType = 2 Then

                    If R < 1 Then
                        DR2toEndTime = DR2toEndTime - CDbl(Format(SrchtoDRTime, "###.#"))
                        Start = Start + 2
                        C = 3
                    End If

                    If R = 1 Then

                        DR2toEndTime = SrctoFETime
                        Start = 0
                        C = 0

                    End If

                    If R > 1 Then

                        DR2toEndTime = DR2toEndTime - CDbl(Format(SrchtoDRTime, "###.#"))
                        Start = Start + 2
                        C = 3

                    End If

                End If

                First = First + 1

            Next



            If PlotType = 1 Then
                lblRad.Text = "Circle or Square"
                ' At is an Integer, so the circle area is rounded; a radius of 8 gives 201, and
                ' the bounding square gives 256.
                At = ((SearchRadius(1) ^ 2) * Pi)
                lblArea.Text = Format(At, "#,###") & " (" & Format((SearchRadius(1) * 2) * (SearchRadius(1) * 2), "#,###") & " Bounded)"

            End If

            If PlotType = 1 Then

                lblDatum.Text = ConvLatDecDeg(RadToDeg(DatumLat(1))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(1)))

            End If

            If PlotType = 2 Then

                ' Equal radii at both route ends give a rectangle.
                If SearchRadius(1) = SearchRadius(2) Then
                    lblRad.Text = "Rectangle"
                Else
                    lblRad.Text = "Trapezoid"
                End If

                D2NM = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))

                If SearchWindow = True Then
                    ' With a window, the label shows the midpoint of datum 1 (route start at
                    ' search start) and datum 4 (route end at search end).
                    lblArea.Text = RouteArea(4)
                    lblDatum.Text = MidPt(DatumLat(1), DatumLat(4), DatumLong(1), DatumLong(4))
                Else
                    ' DatBrg is a shared field set here and then passed to DriftedRoute with both
                    ' radii.
                    DatBrg = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                    lblArea.Text = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DatBrg, 4)
                    lblDatum.Text = MidPt(DatumLat(2), DatumLat(1), DatumLong(2), DatumLong(1))
                End If

                If SearchWindow = True Then
                    ' Builds one line per datum with latitude, longitude and radius, followed by
                    ' DatBrg.
                    For Ab = 1 To 4
                        TB1 = TB1 & ConvLatDecDeg(RadToDeg(DatumLat(Ab))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(Ab))) & "  " & SearchRadius(Ab) & vbCrLf
                    Next
                    TB1 = TB1 & DatBrg
                End If

            End If


ShowMenus:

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
            If Wizard(1) = True Then
                btnWizard.Visible = True
            End If
            If FileName = "" Then
                Text = "Drift Planning (WS 1}"
            Else
                Text = MyTitle
            End If
            ' Processed lets later cmbSF changes repeat processing, and BoolDirty marks the plan
            ' as unsaved.
            Processed = True
            BoolDirty = True

        Catch ex As Exception

            ' Any exception leaves the same cleared state as ClearFields and also explains why.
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

            MsgBox("There was an error processing the drift plan." & vbNewLine & "Please check that all fields are completed and correct.", MsgBoxStyle.Exclamation, "SAR Calculator")

        End Try

        ' Stops a successful run from falling into ClearFields, which is reached only by GoTo.
        Exit Sub

ClearFields:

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

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim MyObject As New Random
        ' A new Random on each tick picks each colour channel from 0 to 255, since the upper bound
        ' is exclusive.
        lblDriftPlanType.ForeColor = Color.FromArgb(MyObject.Next(0, 256), MyObject.Next(0, 256), MyObject.Next(0, 256))

    End Sub

    ''' <summary>
    ''' Serves both the button and mnuWind.
    ''' </summary>
    Private Sub btnAvgWV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvgWV.Click, mnuWind.Click

        frmAvgWind.TheSource = 1
        ' TopMost is dropped while the modal dialog is open so the dialog cannot sit behind this
        ' form, and it is restored once the dialog closes.
        If Me.TopMost = True Then
            Me.TopMost = False
            frmAvgWind.ShowDialog()
            Me.TopMost = True
        Else
            frmAvgWind.ShowDialog()
        End If

    End Sub

    Private Sub cmbSF_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSF.SelectedIndexChanged

        ' Before a plan has been processed, a change of selection here does nothing.
        If Processed = True Then SetTitle()
        If Processed = True Then GetProcessProcedure()

    End Sub

End Class
