' Computes a search-and-rescue drift plan for either a single last known position or the two ends
' of a route, and publishes the results to the form and to shared arrays. ProcessRoute checks the
' inputs and converts each start position to signed radians. It then steps each start along great
' circles: a second track, an optional wind/current leg, and left and right leeway legs whose
' midpoint becomes the datum. The drift error from those points, combined with the fix errors and
' scaled by a safety factor, gives a search radius. Latitude/Longitude (six slots per position),
' PlotBrg and PlotDist (five per position), DriftDist, DatumLat/Long and SearchRadius hold the
' results for plotting and export, and Processed plus the menu states tell the form whether they
' are valid.
Imports System.Math

Partial Public Class frmDriftPlan
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Route point strings, read at indexes 1 and 2 only; the hemisphere letter is expected at
  ''' character 9 for latitudes (N/S) and character 10 for longitudes (E/W).
  ''' </summary>
  Public DRteLats() As String
  Public DrteLons() As String

  ''' <summary>
  ''' Set to True by each successful ProcessRoute.
  ''' </summary>
  Private BoolDirty As Boolean
  ''' <summary>
  ''' A non-empty value lets ProcessRoute enable Save As.
  ''' </summary>
  Private SavedFile As String

  Friend WithEvents txtKts As System.Windows.Forms.TextBox
  Friend WithEvents txtBrg As System.Windows.Forms.TextBox
  Friend WithEvents txtBrg2 As System.Windows.Forms.TextBox
  Friend WithEvents txtKts2 As System.Windows.Forms.TextBox
  Friend WithEvents txtFEx As System.Windows.Forms.TextBox
  Friend WithEvents txtFEy As System.Windows.Forms.TextBox
  Friend WithEvents numDe As System.Windows.Forms.NumericUpDown
  Friend WithEvents cmbSF As System.Windows.Forms.ComboBox
  Friend WithEvents btnDriftPlot As System.Windows.Forms.Button
  Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents btnCoords As System.Windows.Forms.Button
  Friend WithEvents mnuPDFPlot As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuTxtPlot As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuWizard As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuCoords As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuSARCMap As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents numDre As System.Windows.Forms.NumericUpDown
  Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem

#Region "ConvPlotBox"

  ''' <summary>
  ''' Runs one pass per start position (PlotType 1 or 2). An invalid coordinate jumps to BadCoords
  ''' and any exception lands in Catch; both blank the labels, disable the plot outputs and leave
  ''' Processed False, so stale results are not used.
  ''' </summary>
  Public Sub ProcessRoute()

    Dim Hours As Single, i, j, k As Integer, PtLat(12), PtLon(12), Distance3, Distance4 As Double, TotalDist As Single, DriftRadius As Single
    Dim DTG1, DTG2 As Date, DriftTime As Single, TempBrg, TempSpd, LDist, RDist, LRDist, LsRsSpd, Dist As Single
    Dim TempAngle As Double, LCrsPos, RCrsPos As Integer, AreaNM, Re As Single, Area As Integer

    Try

      ' Each empty required field shows the same message and takes the BadCoords path; the last
      ' known position time must also parse to a nonzero number.
      If txtHrs.Text = "" Then MsgBox("Please check that all fields have a value.", vbExclamation, "SAR Calculator") : GoTo BadCoords
      If txtFEx.Text = "" Then MsgBox("Please check that all fields have a value.", vbExclamation, "SAR Calculator") : GoTo BadCoords
      If txtFEy.Text = "" Then MsgBox("Please check that all fields have a value.", vbExclamation, "SAR Calculator") : GoTo BadCoords
      If Val(txtLKPDTG.Text) = 0 Then MsgBox("Please check that all fields have a value.", vbExclamation, "SAR Calculator") : GoTo BadCoords

      lblDatum.Text = ""
      lblRad.Text = ""

      k = 1

      ' Hours is the drift period for the first position; for a route it is shortened before the
      ' second pass.
      Hours = Val(txtHrs.Text)

      ' Slot 0 holds the first start position as text; for a route, slots 0 and 6 are overwritten
      ' from the parsed route points below.
      Latitude(0) = txtLat.Text & cmbLat.SelectedItem : Longitude(0) = txtLong.Text & cmbLong.SelectedItem

      If PlotType = 2 Then
        ' Use parsed route.
        DTG1 = DRteDTG(1)
        DTG2 = DRteDTG(2)

        ' Drift time between the two route timestamps in hours, e.g. 90 minutes gives 1.5.
        DriftTime = CSng(DateDiff(DateInterval.Minute, DTG1, DTG2, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) / 60)

        Latitude(0) = DRteLats(1) : Longitude(0) = DrteLons(1)
        Latitude(6) = DRteLats(2) : Longitude(6) = DrteLons(2)

      End If

      ' i indexes the Latitude/Longitude text slots and j the PtLat/PtLon radian slots. They start
      ' at 1 and 0 and become 7 and 5 for the second pass, so each position owns six text slots
      ' (starting at Q*6) and five radian points.
      i = 1
      j = 0
      For Q = 0 To PlotType - 1
        ' Get the first two lats/longs.
        PtLat(j) = ConvLatDegDec(Latitude(Q * 6))
        ' Conversion yields a magnitude; the hemisphere letter makes southern latitudes negative,
        ' and the same is done with W for longitudes.
        If Mid(Latitude(Q * 6), 9, 1) = "S" Then PtLat(j) = PtLat(j) * -1
        If CheckLatitude(PtLat(j), Latitude(Q * 6)) = False Then
          ' On failure the latitude box is cleared when the value came from it or when this is the
          ' first pass, then outputs are reset.
          If Latitude(Q * 6) = txtLat.Text & cmbLat.Text Then txtLat.Text = ""
          If Q = 0 Then txtLat.Text = ""
          GoTo BadCoords
        End If

        'Longitudes

        PtLon(j) = ConvLonDegDec(Longitude(Q * 6))
        If Mid(Longitude(Q * 6), 10, 1) = "W" Then PtLon(j) = PtLon(j) * -1
        If CheckLongitude(PtLon(j), Longitude(Q * 6)) = False Then
          If Longitude(Q * 6) = txtLong.Text & cmbLong.Text Then txtLong.Text = ""
          If Q = 0 Then txtLong.Text = ""
          GoTo BadCoords
        End If

        ' Make pt 2
        Dist = 0.0002908882086657216 * Val(CDbl(txtKts2.Text) * Hours)
        TempAngle = 0.017453292519943295 * Val(txtBrg2.Text)

        PtLat(j) = PtLat(j) * PI / 180
        PtLon(j) = PtLon(j) * PI / 180

        Dim CurrentLat As Double = PtLat(j), CurrentLong As Double = PtLon(j)

        If CheckLatitude(PtLat(j), Latitude(Q * 6)) = False Then Exit Sub
        If CheckLongitude(PtLon(j), Longitude(Q * 6)) = False Then Exit Sub

        ' Great-circle destination from a start point, angular distance and bearing; the same
        ' formula is reused for each later point. Example: starting on the equator and heading 000
        ' for 60 nm (Dist = pi/180) gives NewLat = 1 degree.
        Dim NewLat As Double = Asin(Sin(CurrentLat) * Cos(Dist) + Cos(CurrentLat) * Sin(Dist) * Cos(TempAngle))

        Dim NewLong As Double
        ' At a pole cos(NewLat) is zero and the longitude term would divide by zero, so the
        ' longitude is kept instead.
        If Cos(NewLat) = 0 Then
          NewLong = CurrentLong 'Endpoint is a pole 
        Else
          NewLong = CurrentLong + Asin(Sin(TempAngle) * Sin(Dist) / Cos(NewLat)) + PI - PI
        End If

        Latitude(i) = ConvLatDecDeg(NewLat * 180 / PI)
        Longitude(i) = ConvLonDecDeg(NewLong * 180 / PI)

        PtLat(j + 1) = NewLat
        PtLon(j + 1) = NewLong

        'Now Make pt 3
        CurrentLat = PtLat(j + 1)
        CurrentLong = PtLon(j + 1)

        ' With wind/current enabled, point 3 is point 2 moved by the corrected wind/current
        ' bearing and speed. Otherwise point 3 copies point 2, so the leeway legs below always
        ' start from point 3.
        If chkWC.Checked = True Then
          ' We have a drift.
          TempBrg = WindCurrentDir(txtBrg.Text, RadToDeg(PtLat(j)))
          TempSpd = WindCurrentV(txtKts.Text)
          Dist = 0.0002908882086657216 * (TempSpd * Val(Hours))
          TempAngle = 0.017453292519943295 * TempBrg

          NewLat = Asin(Sin(CurrentLat) * Cos(Dist) + Cos(CurrentLat) * Sin(Dist) * Cos(TempAngle))

          If Cos(NewLat) = 0 Then
            NewLong = CurrentLong 'Endpoint is a pole
          Else
            NewLong = CurrentLong + Asin(Sin(TempAngle) * Sin(Dist) / Cos(NewLat)) + PI - PI
          End If

          PtLat(j + 2) = NewLat
          PtLon(j + 2) = NewLong

          CurrentLat = PtLat(j + 2)
          CurrentLong = PtLon(j + 2)

          Latitude(i + 1) = ConvLatDecDeg(NewLat * 180 / PI)
          Longitude(i + 1) = ConvLonDecDeg(NewLong * 180 / PI)
        Else
          CurrentLat = PtLat(j + 1)
          CurrentLong = PtLon(j + 1)

          PtLat(j + 2) = PtLat(j + 1)
          PtLon(j + 2) = PtLon(j + 1)
          Latitude(i + 1) = Latitude(i)
          Longitude(i + 1) = Longitude(i)
        End If

        'Left
        ' This doesn't change between using drift and not
        LCrsPos = LeewayDir(txtBrg.Text, LR(2) * -1)

        ' Right
        ' This doesn't change between using drift and not
        RCrsPos = LeewayDir(txtBrg.Text, LR(2))

        ' This doesn't change between using drift and not
        LsRsSpd = Val(txtKts.Text) * LR(0) + LR(1)

        ' Leeway speed is linear in wind speed (txtKts times LR(0) plus LR(1)), and LR(2) is
        ' applied with opposite signs for the left and right courses. Example: 20 kts, LR(0) 0.05
        ' and LR(1) 0.1 give 1.1 kts, which is 11 nm over 10 hours.
        Dist = Val(Hours) * LsRsSpd
        Dist = 0.0002908882086657216 * Dist

        ' Point 4 (left leeway) and point 5 (right leeway) both start from point 3 and cover the
        ' same distance; only the course differs.
        TempAngle = 0.017453292519943295 * LCrsPos

        NewLat = Asin(Sin(CurrentLat) * Cos(Dist) + Cos(CurrentLat) * Sin(Dist) * Cos(TempAngle))

        If Cos(NewLat) = 0 Then
          NewLong = CurrentLong 'Endpoint is a pole
        Else
          NewLong = CurrentLong + Asin(Sin(TempAngle) * Sin(Dist) / Cos(NewLat)) + PI - PI
        End If

        Latitude(i + 2) = ConvLatDecDeg(NewLat * 180 / PI)
        Longitude(i + 2) = ConvLonDecDeg(NewLong * 180 / PI)

        PtLat(j + 3) = NewLat
        PtLon(j + 3) = NewLong

        'Now set up pt 4
        TempAngle = 0.017453292519943295 * RCrsPos

        NewLat = Asin(Sin(CurrentLat) * Cos(Dist) + Cos(CurrentLat) * Sin(Dist) * Cos(TempAngle))

        If Cos(NewLat) = 0 Then
          NewLong = CurrentLong 'Endpoint is a pole
        Else
          NewLong = CurrentLong + Asin(Sin(TempAngle) * Sin(Dist) / Cos(NewLat)) + PI - PI
        End If

        Latitude(i + 3) = ConvLatDecDeg(NewLat * 180 / PI)
        Longitude(i + 3) = ConvLonDecDeg(NewLong * 180 / PI)

        PtLat(j + 4) = NewLat
        PtLon(j + 4) = NewLong

        'Calculate leeways for export.
        Dist = Distance(PtLat(j), PtLat(j + 3), PtLon(j), PtLon(j + 3))

        LDist = DistRadtoNM(Dist)

        Dist = Distance(PtLat(j), PtLat(j + 4), PtLon(j), PtLon(j + 4))

        RDist = DistRadtoNM(Dist)

        ' Identical left and right points are given zero spread directly rather than passed to
        ' Distance.
        If PtLat(j + 3) = PtLat(j + 4) And PtLon(j + 3) = PtLon(j + 4) Then
          ' On axis, must be 0.
          Dist = 0
        Else
          Dist = Distance(PtLat(j + 3), PtLat(j + 4), PtLon(j + 3), PtLon(j + 4))
        End If

        LRDist = DistRadtoNM(Dist)

        ' Drift error is numDe percent of each leeway distance plus the spread between them,
        ' halved. Example: LDist 10, RDist 10, LRDist 4 and numDe 10 give (1 + 1 + 4) / 2 = 3 nm.
        AreaNM = ((LDist * numDe.Value / 100) + (RDist * numDe.Value / 100) + LRDist) / 2

        ' For the second route position, the route endpoints are converted again into slots 10 and
        ' 11, and numDre percent of the route length is added to the X fix error.
        If Q = 1 Then
          PtLat(10) = DegToRad(ConvLatDegDec(DRteLats(1)))
          If Mid(DRteLats(1), 9, 1) = "S" Then PtLat(10) = PtLat(10) * -1
          PtLon(10) = DegToRad(ConvLonDegDec(DrteLons(1)))
          If Mid(DrteLons(1), 10, 1) = "W" Then PtLon(10) = PtLon(10) * -1

          PtLat(11) = DegToRad(ConvLatDegDec(DRteLats(2)))
          If Mid(DRteLats(2), 9, 1) = "S" Then PtLat(11) = PtLat(11) * -1
          PtLon(11) = DegToRad(ConvLonDegDec(DrteLons(2)))
          If Mid(DrteLons(2), 10, 1) = "W" Then PtLon(11) = PtLon(11) * -1

          TotalDist = DistRadtoNM(Distance(PtLat(10), PtLat(11), PtLon(10), PtLon(11))) * numDre.Value / 100

          ' Total probable error is the root-sum-square of the drift error and both fix errors.
          ' Example: AreaNM 3, X 4 and Y 0 give 5; a safety factor of 1.1 makes 5.5, and Ceiling
          ' rounds it to 6 nm.
          DriftRadius = Sqrt(Pow(AreaNM, 2) + Pow(Val(txtFEx.Text) + TotalDist, 2) + Pow(Val(txtFEy.Text), 2))
        Else
          DriftRadius = Sqrt(Pow(AreaNM, 2) + Pow(Val(txtFEx.Text), 2) + Pow(Val(txtFEy.Text), 2))
        End If

        Re = DriftRadius * Val(cmbSF.SelectedItem)
        SearchRadius(Q + 1) = CInt(Ceiling(Re))

        ' Calculate the area of the circle.
        Area = CInt(Pow(SearchRadius(Q + 1), 2) * PI)

        If PlotType = 1 Then
          lblRad.Text = CStr(SearchRadius(Q + 1)) & "nm"
          ' Example: a radius of 6 gives a circular area of 113 and a bounded square of 12 by 12,
          ' which is 144.
          lblArea.Text = Format(Area, "#,###") & " (" & Format(SearchRadius(Q + 1) * 2 * (SearchRadius(Q + 1) * 2), "#,###") & " Bounded)"
        End If

        ' After the top/bot pt calcs, do the comp pts
        ' pt three and four have already been calced
        Distance3 = Cos(PtLat(j + 4)) * Cos(PtLon(j + 4) - PtLon(j + 3)) 'cosdphi
        ' The datum is the great-circle midpoint of the left and right leeway points, built from
        ' the cosine and sine of their longitude difference scaled by the cosine of the right
        ' point's latitude.
        Distance4 = Cos(PtLat(j + 4)) * Sin(PtLon(j + 4) - PtLon(j + 3)) 'Sindphi

        NewLat = Atan2(Sin(PtLat(j + 3)) + Sin(PtLat(j + 4)), Sqrt((Cos(PtLat(j + 3)) + Distance3) * (Cos(PtLat(j + 3)) + Distance3) + Distance4 * Distance4))
        NewLong = PtLon(j + 3) + Atan2(Distance4, Cos(PtLat(j + 3)) + Distance3)

        Latitude(i + 4) = ConvLatDecDeg(NewLat * 180 / PI)
        Longitude(i + 4) = ConvLonDecDeg(NewLong * 180 / PI)

        ' Single positions show the datum text from slot 5, which this pass has just written at
        ' i+4.
        If PlotType = 1 Then lblDatum.Text = Latitude((Q * 5) + 5) & "  " & Longitude((Q * 5) + 5)

        DatumLat(Q + 1) = NewLat
        DatumLong(Q + 1) = NewLong

        ' DriftLine and DriftDist describe the leg from start to datum; DriftDist(k+1) is that
        ' distance divided by Hours (the drift rate), and k advances by two per pass.
        DriftLine(Q + 1) = Format(BrgPtToPt(PtLat(j), DatumLat(Q + 1), PtLon(j), DatumLong(Q + 1)), "000")

        DriftDist(k) = DistRadtoNM(Distance(PtLat(j), DatumLat(Q + 1), PtLon(j), DatumLong(Q + 1)))
        DriftDist(k + 1) = Format(DriftDist(k) / Val(Hours), "##.##")

        ' Five bearings and distances per position, each measured from the start point, in order:
        ' point 2, point 3, left leeway, right leeway, datum.
        PlotBrg(Q * 5) = Format(BrgPtToPt(PtLat(j), PtLat(j + 1), PtLon(j), PtLon(j + 1)), "000")
        PlotBrg((Q * 5) + 1) = Format(BrgPtToPt(PtLat(j), PtLat(j + 2), PtLon(j), PtLon(j + 2)), "000")
        PlotBrg((Q * 5) + 2) = Format(BrgPtToPt(PtLat(j), PtLat(j + 3), PtLon(j), PtLon(j + 3)), "000")
        PlotBrg((Q * 5) + 3) = Format(BrgPtToPt(PtLat(j), PtLat(j + 4), PtLon(j), PtLon(j + 4)), "000")
        PlotBrg((Q * 5) + 4) = Format(BrgPtToPt(PtLat(j), NewLat, PtLon(j), NewLong), "000")

        PlotDist(Q * 5) = Distance(PtLat(j), PtLat(j + 1), PtLon(j), PtLon(j + 1))
        PlotDist(Q * 5) = DistRadtoNM(PlotDist(Q * 5))
        PlotDist((Q * 5) + 1) = Distance(PtLat(j), PtLat(j + 2), PtLon(j), PtLon(j + 2))
        PlotDist((Q * 5) + 1) = DistRadtoNM(PlotDist((Q * 5) + 1))
        PlotDist((Q * 5) + 2) = Distance(PtLat(j), PtLat(j + 3), PtLon(j), PtLon(j + 3))
        PlotDist((Q * 5) + 2) = DistRadtoNM(PlotDist((Q * 5) + 2))
        PlotDist((Q * 5) + 3) = Distance(PtLat(j), PtLat(j + 4), PtLon(j), PtLon(j + 4))
        PlotDist((Q * 5) + 3) = DistRadtoNM(PlotDist((Q * 5) + 3))
        PlotDist((Q * 5) + 4) = Distance(PtLat(j), NewLat, PtLon(j), NewLong)
        PlotDist((Q * 5) + 4) = DistRadtoNM(PlotDist((Q * 5) + 4))

        ' The second route position is reached later, so it drifts for less time, e.g. 10 hours
        ' minus 1.5 gives 8.5 for the second pass.
        If PlotType = 2 Then Hours = Hours - CDbl(Format(DriftTime, "###.#"))

        k = k + 2
        i = 7
        j = 5
      Next

      ' For a route, the two datums and radii describe a drifted track, and its bearing, area text
      ' and midpoint datum replace the single-position labels.
      If PlotType = 2 Then
        lblRad.Text = CStr(SearchRadius(1)) & "nm  &&  " & CStr(SearchRadius(2)) & "nm"
        DriftLine(2) = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
        lblArea.Text = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 4)
        lblDatum.Text = MidPt(DatumLat(2), DatumLat(1), DatumLong(2), DatumLong(1))
      End If

      mnuSave.Enabled = True
      ' Save As is offered only once a file name has been recorded.
      If SavedFile > "" Then mnuSaveAs.Enabled = True
      mnuPrint.Enabled = True
      mnuTxtPlot.Enabled = True
      mnuPDFPlot.Enabled = True
      mnuWizard.Enabled = True
      mnuSARCMap.Enabled = True
      mnuCoords.Enabled = True
      If Wizard(1) = True Then btnWizard.Visible = True

      ' Without a file name the caption is a fixed default; otherwise the shared title is used.
      If FileName = "" Then
        Me.Text = "Drift Planning (WS 1}"
      Else
        Me.Text = MyTitle
      End If

      ' Processed tells the form that the shared arrays hold a valid plan, and BoolDirty marks the
      ' plan as changed.
      Processed = True
      BoolDirty = True

      Exit Sub

' Validation failures land here; unlike the Catch block, this path leaves Save As as it was.
BadCoords:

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

      Exit Sub

    Catch ex As Exception
      ' Any runtime error, such as a non-numeric speed reaching CDbl, resets the same outputs as
      ' BadCoords, also disables Save As, and shows one generic message.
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

      MsgBox("There was an error processing the drift plan." & vbCrLf & "Please check that all fields are completed and correct.", vbExclamation + vbOKOnly, "SAR Calculator")
    End Try


  End Sub


#End Region



End Class
