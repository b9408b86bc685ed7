' Drives the drift-planning window: it checks the LKP and search times, then runs either the
' oceanic (CalcType 1) or the coastal (CalcType 2) calculation. The export and wizard handlers
' read shared arrays such as DatumLat, DatumLong, SearchRadius, DriftLine, Latitude and Longitude.
' They also read the SearchWindow flag that GetProcessProcedure sets, so they depend on a
' processing run having come first. PlotType and SearchWindow together pick the branch each export
' takes. SendToCoords hands a datum circle or a drifted route to frmCoords, while btnWizard_Click
' packs the same geometry and times into Solution_One before opening the wizard input dialog.
Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnFocus As System.Windows.Forms.Button
    Friend WithEvents btnWizard As System.Windows.Forms.Button
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtLKPDTG As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDTG As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtHrs As System.Windows.Forms.TextBox
    Friend WithEvents lblArea As System.Windows.Forms.Label
    Friend WithEvents lblRad As System.Windows.Forms.Label

    ''' <summary>
    ''' Selects the calculation family: 1 dispatches to the route or oceanic procedures, 2 to the
    ''' coastal ones. Clearing and processing do nothing for any other value.
    ''' </summary>
    Public CalcType As Integer
    Dim SearchRad_New(2) As Single 'Stores radius value if entered manually
    ''' <summary>
    ''' Only index 1 is read here, where it is copied into Solution_One(19).
    ''' </summary>
    Dim DriftRate(4) As Single
    Public Processed As Boolean 'Used to trap if calculation processed & so can start Wizard
    ''' <summary>
    ''' Combined with SearchWindow, this picks the branch in processing, export and the wizard: 1
    ''' uses the multi-datum or circle paths, 2 the route-area paths.
    ''' </summary>
    Public PlotType As Integer
    Public DRteDTG(2) As String 'DTG for foward target drift positions
    Dim MyTitle As String

    'Menus=======================================================
    Private Sub mnuTimeCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTimeCalc.Click
        TDcalc()
    End Sub

    Private Sub mnuLightCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLightCalc.Click
        DLCalc()
    End Sub


    ''' <summary>
    ''' Builds a numbered text summary from Latitude/Longitude indexes 0 to 5 and PlotBrg/PlotDist
    ''' indexes 0 to 4, then shows it on frmDriftPlot.
    ''' </summary>
    Public Sub DriftPlot()
        Dim PlotText As String
        PlotText = "Target: " & lblTarget.Text & vbNewLine
        If txtDTG.Text > "" Then
            PlotText = PlotText & "Data Valid for: " & txtHrs.Text & " hours from " & txtDTG.Text & "UTC" & vbNewLine
        Else
            PlotText = PlotText & "Data Valid for: " & txtHrs.Text & " hour period - (note no LKP DTG reference available)" & vbNewLine
        End If
        PlotText = PlotText & "1. Target LKP: " & Latitude(0) & " " & Longitude(0) & vbNewLine
        PlotText = PlotText & "2. Sea Current Position: " & Latitude(1) & " " & Longitude(1) & "; BD:" & PlotBrg(0) & "/" & PlotDist(0) & vbNewLine
        If chkWC.Checked = True Then
            PlotText = PlotText & "3. Wind Current Position: " & Latitude(2) & " " & Longitude(2) & "; BD:" & PlotBrg(1) & "/" & PlotDist(1) & vbNewLine
        Else
            PlotText = PlotText & "3. Wind Current Position: Not Applied" & vbNewLine
        End If
        PlotText = PlotText & "4. Leeway Drift Left Position: " & Latitude(3) & " " & Longitude(3) & "; BD:" & PlotBrg(2) & "/" & PlotDist(2) & vbNewLine
        PlotText = PlotText & "5. Leeway Drift Right Position: " & Latitude(4) & " " & Longitude(4) & "; BD:" & PlotBrg(3) & "/" & PlotDist(3) & vbNewLine
        PlotText = PlotText & "6. Search Area Datum Position: " & Latitude(5) & " " & Longitude(5) & "; BD:" & PlotBrg(4) & "/" & PlotDist(4) & vbNewLine
        PlotText = PlotText & "7. Search Radius: " & lblRad.Text & vbNewLine
        PlotText = PlotText & "8. Search Area SQNM: " & lblArea.Text & vbNewLine
        PlotText = PlotText & "Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)"
        ' The form is shown before its label is filled, so the same instance is reused and simply
        ' refreshed on each call.
        frmDriftPlot.Show()
        frmDriftPlot.lblPlot.Text = PlotText
        btnFocus.Focus()
    End Sub

    'Target Table----------------------------------
    Private Sub lblTarget_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTarget.DoubleClick
        frmDriftTargets.ShowDialog()
    End Sub

    'Main controls ===================================================================
    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        GetProcessProcedure()
    End Sub

    ''' <summary>
    ''' Checks run before any calculation: a start search time and an LKP time must be present,
    ''' start must come after LKP, and a finish time, if given, must not be before start. Val
    ''' returns 0 for blank or non-numeric text, so either of those counts as not entered, as
    ''' does text that is not a whole date, such as "12/1".
    ''' </summary>
    Public Sub GetProcessProcedure()
        Dim LKPTime, StartTime, EndTime As Date
        If Val(txtStartSearch.Text) = 0 Or Not CheckDate3(txtStartSearch.Text) Then
            MsgBox("Please enter a Start Search Time.", MsgBoxStyle.Exclamation, "SAR Calculator")
            Exit Sub
        End If
        If Val(txtLKPDTG.Text) = 0 Or Not CheckDate3(txtLKPDTG.Text) Then
            MsgBox("Please enter a LKP time.", MsgBoxStyle.Exclamation, "SAR Calculator")
            Exit Sub
        End If
        ' Reset on each run so a range from an earlier run cannot carry over; it only becomes True
        ' when a valid finish time that differs from the start is entered.
        SearchWindow = False
        LKPTime = CDate(txtLKPDTG.Text)
        StartTime = CDate(txtStartSearch.Text)
        If StartTime <= LKPTime Then
            MsgBox("The Start Search time must be after the LKP time." & vbNewLine & "Please correct and try again", MsgBoxStyle.Information, "SAR Calculator")
            txtEndSearch.Text = ""
            Exit Sub
        End If
        ' A non-zero Val means some finish text was typed; a blank finish leaves SearchWindow
        ' False and the run is treated as a single search time.
        If Val(txtEndSearch.Text) > 0 Then
            If CheckDate3(txtStartSearch.Text) And CheckDate3(txtEndSearch.Text) Then
                EndTime = CDate(txtEndSearch.Text)
                If EndTime < StartTime Then
                    MsgBox("The Finish Search time must be after the Start Search time." & vbNewLine & "Please correct and try again", MsgBoxStyle.Information, "SAR Calculator")
                    txtEndSearch.Text = ""
                    Exit Sub
                End If
            Else
                ' Finish text that is not a whole date ends the run here without a message and
                ' without calculating.
                Exit Sub
            End If
            ' A finish equal to the start is a single instant, so it is processed like no finish
            ' at all.
            If StartTime = EndTime Then
                SearchWindow = False
            Else
                SearchWindow = True
            End If
        End If
        ' With a single time, PlotType is ignored; with a window, PlotType 1 runs the multi-datum
        ' version and PlotType 2 runs the same route or coastal procedure as a single time.
        If SearchWindow = False Then
            If CalcType = 1 Then ProcessRoute()
            If CalcType = 2 Then ProcessCoastal()
        Else
            If CalcType = 1 Then
                If PlotType = 1 Then OceanicMultiDatum()
                If PlotType = 2 Then ProcessRoute()
            End If
            If CalcType = 2 Then
                If PlotType = 1 Then CoastalMultiDatum()
                If PlotType = 2 Then ProcessCoastal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing resets the plan through the CalcType-specific routine, which can overwrite FileName
    ''' and MyTitle. They are saved first and restored afterwards so the open file and its title
    ''' survive the clear.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim Fname As String, MTitle As String
        Fname = FileName
        MTitle = MyTitle

        If CalcType = 1 Then
            NewDriftPlan()
        End If
        If CalcType = 2 Then
            NewDriftCotPlan()
        End If

        FileName = Fname
        MyTitle = MTitle
        If FileName = "" Then
            Me.Text = "Drift Planning (WS 1}"
        Else
            Me.Text = MyTitle
        End If
    End Sub

    ''' <summary>
    ''' Builds a square around the first datum whose side is twice SearchRadius(1), oriented on
    ''' DriftLine(1). BoxCoords is called once for each corner index, 1 to 4. For a 5 NM radius the
    ''' area is 10 × 10 = 100 sqnm.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim MyBox As String
        For i = 1 To 4
            MyBox = MyBox & BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), i) & vbNewLine
        Next
        frmBox.txtCoords.Text = "BOUNDED AREA" & vbNewLine & "Orientation: " & DriftLine(1) & " degrees" & vbNewLine & "Area (sqnm): " & Format(((SearchRadius(1) * 2) * (SearchRadius(1) * 2)), "#,###") & _
            vbNewLine & "Coordinates;" & vbNewLine & MyBox
        frmBox.Text = "Maritime Drift"
        frmBox.ShowDialog()
    End Sub


    ''' <summary>
    ''' Sends the current search area to frmCoords as either a circle (CoordType 1) or a drifted
    ''' route (CoordType 4, AreaShape 2). The branch depends on PlotType, SearchWindow and, for
    ''' oceanic windows, how the two datum circles overlap. frmCoords is shown modelessly at the
    ''' end.
    ''' </summary>
    Public Sub SendToCoords()
        Dim Dstring, TempString As String
        Dim DrifLat, DriftLong As Double
        Dim DPoints(2), LongPoints(2) As Double
        Dim DataString As String
        Dim i, DatPos, BrgInt, TempInt As Integer
        Dim TempLat As Double
        Dim TLength As Integer
        Dim NegLat As Boolean
        Dim TLong As Double
        Dim TBrg As Integer
        Dim WorkingString As String
        ' Single-time oceanic plot: the user picks a shape, where ExportType 1 maps to AreaShape 1
        ' and ExportType 2 to AreaShape 3, and 0 cancels. The first datum circle is then passed
        ' over.
        If PlotType = 1 And SearchWindow = False Then
            frmExportArea.Text = "Send to Coords"
            ' TopMost is switched off while the modal dialog is open and restored afterwards, so
            ' this form does not sit above the dialog.
            If TopMost = True Then
                TopMost = False
                frmExportArea.ShowDialog()
                TopMost = True
            Else
                frmExportArea.ShowDialog()
            End If
            If frmExportArea.ExportType = 0 Then Exit Sub
            If frmExportArea.ExportType = 1 Then frmCoords.AreaShape = 1
            If frmExportArea.ExportType = 2 Then frmCoords.AreaShape = 3
            frmCoords.DatumLat = DatumLat(1)
            frmCoords.DatumLong = DatumLong(1)
            frmCoords.DriftLine = DriftLine(1)
            frmCoords.SA_Orientation = DriftLine(1)
            frmCoords.SearchRadius = SearchRadius(1)
            frmCoords.CoordType = 1
            frmCoords.Firstload = True
            frmCoords.Imported = True

        ElseIf PlotType = 1 And SearchWindow = True Then
            'OCEANIC--------------------------------------------------------------------------------------------
            Select Case SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), SearchRadius(1), SearchRadius(2))
                ' No overlap: the route joining both datum circles is exported, and DatBrg is
                ' recomputed as the bearing from datum 1 to datum 2 to orient it.
                Case 0
                    'Do NOT overlap so plot stpoints so just export FORWARD target updated drift search area 
                    WorkingString = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 2)
                    frmCoords.AreaShape = 2
                    frmCoords.CoordType = 4
                    frmCoords.DriftLine = DriftLine(1)
                    DatBrg = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                    frmCoords.DriftedRouteArea(WorkingString, DatBrg)
                    frmCoords.Firstload = True
                    frmCoords.Imported = True
                ' Overlap result 1 exports only the second (forward) datum and its radius as a
                ' circle, using the original DriftLine(1) orientation.
                Case 1
                    frmExportArea.Text = "Send to Coords"
                    If TopMost = True Then
                        TopMost = False
                        frmExportArea.ShowDialog()
                        TopMost = True
                    Else
                        frmExportArea.ShowDialog()
                    End If
                    If frmExportArea.ExportType = 0 Then Exit Sub 'Cancled export
                    If frmExportArea.ExportType = 1 Then frmCoords.AreaShape = 1
                    If frmExportArea.ExportType = 2 Then frmCoords.AreaShape = 3
                    'Send ftp coords
                    frmCoords.DatumLat = DatumLat(2)
                    frmCoords.DatumLong = DatumLong(2)
                    frmCoords.DriftLine = DriftLine(1)
                    frmCoords.SA_Orientation = DriftLine(1)
                    frmCoords.SearchRadius = SearchRadius(2)
                    frmCoords.CoordType = 1
                    frmCoords.Firstload = True
                    frmCoords.Imported = True


                ' A point is offset from datum 1 along DriftLine(2) by the difference of the
                ' radii, for example radii 4 and 10 give 6 NM. A route of constant SearchRadius(2)
                ' is then drawn from that point to datum 2.
                Case 2
                    'Do Overlap with largest radius the first circle & first file coords
                    TempString = BrgDistToCoord(DatumLat(1), DatumLong(1), DegToRad(DriftLine(2)), DistNMtoRad(SearchRadius(2) - SearchRadius(1)))
                    ' The returned text holds latitude in its first nine characters with the
                    ' hemisphere letter at position 9, and longitude from position 12 with its
                    ' hemisphere letter at position 21. S and W make the decimal degrees negative.
                    DrifLat = ConvLatDegDec(Mid(TempString, 1, 9))
                    If Mid(TempString, 9, 1) = "S" Then DrifLat = DrifLat * -1
                    DriftLong = ConvLonDegDec(Mid(TempString, 12, Len(TempString) - 12))
                    If Mid(TempString, 21, 1) = "W" Then DriftLong = DriftLong * -1
                    ' The parsed position is in degrees, so it is converted with DegToRad before
                    ' being paired with the DatumLat/DatumLong values.
                    WorkingString = DriftedRoute(DegToRad(DrifLat), DegToRad(DriftLong), DatumLat(2), DatumLong(2), SearchRadius(2), SearchRadius(2), DriftLine(2), 2)
                    frmCoords.AreaShape = 2
                    frmCoords.CoordType = 4
                    frmCoords.DriftLine = DriftLine(1)
                    DatBrg = BrgPtToPt(DegToRad(DrifLat), DatumLat(2), DegToRad(DriftLong), DatumLong(2))
                    frmCoords.DriftedRouteArea(WorkingString, DatBrg)
                    frmCoords.Firstload = True
                    frmCoords.Imported = True
            End Select


            'COASTAL---------------------------------------------------------------------------------------------------------------
        ElseIf PlotType = 2 And SearchWindow = True Then
            frmCoords.AreaShape = 2
            frmCoords.CoordType = 4
            frmCoords.DriftLine = DriftLine(1)
            WorkingString = RouteArea(2)
            frmCoords.DriftedRouteArea(WorkingString, DatBrg)
            frmCoords.Firstload = True
            frmCoords.Imported = True

        Else
            'Exports forward target BASIC DRIFTED Area & Longest radius only------------------------
            frmCoords.AreaShape = 2
            frmCoords.CoordType = 4
            frmCoords.DriftLine = DriftLine(1)
            DatBrg = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
            TLength = DriftLine(2)

            WorkingString = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DatBrg, 2)
            frmCoords.DriftedRouteArea(WorkingString, DatBrg)
            frmCoords.Firstload = True
            frmCoords.Imported = True
        End If
        ' frmCoords inherits this form's always-on-top state, and its menu tick is set to match.
        If TopMost = True Then
            frmCoords.mnuTopMost.Checked = True
            frmCoords.TopMost = True
        End If
        frmCoords.Show()
    End Sub

    Private Sub pictSolution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictSolution.Click
        StartWizard()
    End Sub


    ''' <summary>
    ''' CheckWizard(1) must pass before anything happens. The wizard button is revealed only after a
    ''' calculation has set Processed.
    ''' </summary>
    Public Sub StartWizard()
        If CheckWizard(1) = False Then Exit Sub
        'Enables Wizard button
        If Processed = True Then btnWizard.Visible = True
        frmWizard.lblType.Text = 1
        frmWizard.Show()
    End Sub


    ''' <summary>
    ''' Fills Solution_One with the search geometry and timing for the solution wizard, using the
    ''' same branch choice as SendToCoords. Slots 1 to 8 hold target and search-area positions,
    ''' radii and orientations, 9 and 10 are shape codes, and 17 is the drifted route text.
    ''' </summary>
    Private Sub btnWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWizard.Click
        Dim Overlap As Integer
        Dim SolutionSaved As Boolean
        If PlotType = 1 And SearchWindow = False Then
            frmExportArea.Text = "Solution Wizard"
            If TopMost = True Then
                TopMost = False
                frmExportArea.ShowDialog()
                TopMost = True
            Else
                frmExportArea.ShowDialog()
            End If
            If frmExportArea.ExportType = 0 Then Exit Sub
            If frmExportArea.ExportType = 1 Then Solution_One(10) = 1
            If frmExportArea.ExportType = 2 Then Solution_One(10) = 3
            Solution_One(9) = 1

        ElseIf PlotType = 1 And SearchWindow = True And SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), _
                                                                        SearchRadius(1), SearchRadius(2)) = 1 Then
            frmExportArea.Text = "Solution Wizard"
            If TopMost = True Then
                TopMost = False
                frmExportArea.ShowDialog()
                TopMost = True
            Else
                frmExportArea.ShowDialog()
            End If
            If frmExportArea.ExportType = 0 Then Exit Sub
            If frmExportArea.ExportType = 1 Then Solution_One(10) = 1
            If frmExportArea.ExportType = 2 Then Solution_One(10) = 3
            Solution_One(9) = 1

        ElseIf PlotType = 1 And SearchWindow = True And SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), _
                                                                        SearchRadius(1), SearchRadius(2)) = 2 Then
            ' Same overlap offset as in SendToCoords, but here the position is converted to
            ' radians before it is stored in slots 1 and 2.
            Dim TargetPos As String
            Dim DrifLat, DriftLong As Double
            'Do Overlap with largest radius the first circle & first file coords
            TargetPos = BrgDistToCoord(DatumLat(1), DatumLong(1), DegToRad(DriftLine(2)), DistNMtoRad(SearchRadius(2) - SearchRadius(1)))


            DrifLat = ConvLatDegDec(Mid(TargetPos, 1, 9))
            If Mid(TargetPos, 9, 1) = "S" Then DrifLat = DrifLat * -1
            DriftLong = ConvLonDegDec(Mid(TargetPos, 12, Len(TargetPos) - 12))
            If Mid(TargetPos, 21, 1) = "W" Then DriftLong = DriftLong * -1
            DrifLat = DegToRad(DrifLat)
            DriftLong = DegToRad(DriftLong)

            Solution_One(10) = 2 'Single radii secondaries drifted from overlap position so save al parts
            Solution_One(9) = 4
            Solution_One(17) = DriftedRoute(DrifLat, DriftLong, DatumLat(2), DatumLong(2), SearchRadius(2), SearchRadius(2), DatBrg, 4)
            Solution_One(1) = DrifLat 'TargetLat
            Solution_One(2) = DriftLong 'TargetLong
            Solution_One(3) = SearchRadius(2) 'Radius (Used to redraw drft target circles)
            Solution_One(4) = DriftLine(1) 'Original orientation (Used to redraw final drift band)
            Solution_One(5) = DatumLat(2) 'SA Latitude
            Solution_One(6) = DatumLong(2) 'SA Longitude
            Solution_One(7) = SearchRadius(2) 'SA radius
            Solution_One(8) = DriftLine(2) 'SA band orientation
            SolutionSaved = True

            'Compare Coast----------------------------
        Else
            Solution_One(10) = 2 'Single radii secondaries drifted from overlap position so save al parts
            Solution_One(9) = 4
            If PlotType = 2 And SearchWindow = True Then
                'Temp save drift coords points for new points
                Solution_One(17) = RouteArea(4)
                Solution_One(1) = DatumLat(5) 'TargetLat
                Solution_One(2) = DatumLong(5) 'TargetLong
                Solution_One(3) = SearchRad_New(1) 'Radius (Used to redraw drft target circles)
                Solution_One(4) = DriftLine(1) 'Original orientation (Used to redraw final drift band)
                Solution_One(5) = DatumLat(6) 'SA Latitude
                Solution_One(6) = DatumLong(6) 'SA Longitude
                Solution_One(7) = SearchRad_New(2) 'SA radius
                Solution_One(8) = DatBrg 'SA band orientation
                SolutionSaved = True
            Else

                Solution_One(17) = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DatBrg, 4)
            End If
        End If
        ' Branches that did not fill slots 1 to 8 fall back to datum 1 and datum 2 with their
        ' radii and DatBrg.
        If SolutionSaved = False Then
            Solution_One(1) = DatumLat(1)
            Solution_One(2) = DatumLong(1)
            Solution_One(3) = SearchRadius(1)
            Solution_One(4) = DriftLine(1)
            Solution_One(5) = DatumLat(2)
            Solution_One(6) = DatumLong(2)
            Solution_One(7) = SearchRadius(2)
            Solution_One(8) = DatBrg
        End If
        Dim StpLat, StpLong As Double
        Dim StpTime, DwnTime As Date
        Dim LeadTime As Single
        ' The LKP position text is parsed the same way, with S at character 9 of the latitude and
        ' W at character 10 of the longitude, then stored in radians in slots 11 and 12.
        StpLat = ConvLatDegDec(Latitude(0))
        If Mid(Latitude(0), 9, 1) = "S" Then StpLat = StpLat * -1
        StpLong = ConvLonDegDec(Longitude(0))
        If Mid(Longitude(0), 10, 1) = "W" Then StpLong = StpLong * -1
        Solution_One(11) = DegToRad(StpLat)
        Solution_One(12) = DegToRad(StpLong)
        ' Coastal plots measure lead time from the forward drift DTG in DRteDTG(1); others measure
        ' it from the LKP time.
        If PlotType = 2 Then
            Solution_One(13) = DRteDTG(1)
            StpTime = CDate(DRteDTG(1))
        Else
            Solution_One(13) = txtLKPDTG.Text
            StpTime = CDate(txtLKPDTG.Text)
        End If

        DwnTime = CDate(txtStartSearch.Text)
        ' Minutes divided by 60 give fractional hours, for example LKP 0600 and start 0930 give
        ' 210 / 60 = 3.5 hours.
        LeadTime = DateDiff(DateInterval.Minute, StpTime, DwnTime) / 60
        Solution_One(14) = LeadTime
        Solution_One(15) = lblTarget.Text
        Solution_One(16) = CalcType


        ' Identical start and finish text, or no finish, is stored as a single time, not as a range.
        If txtStartSearch.Text = txtEndSearch.Text Or Val(txtEndSearch.Text) = 0 Then
            Solution_One(18) = txtStartSearch.Text & "UTC"
        Else
            Solution_One(18) = txtStartSearch.Text & "UTC to " & txtEndSearch.Text & "UTC"
        End If
        Solution_One(19) = DriftRate(1)
        Solution_One(20) = DwnTime
        ' The wizard opens with only step 1 ticked and green. The later steps are dark red with a
        ' No cursor until they become available.
        frmWizard.lblSearchArea.ForeColor = Color.ForestGreen
        frmWizard.pictTick1.Visible = True
        frmWizard.pictTick2.Visible = False
        frmWizard.pictTick3.Visible = False
        frmWizard.pictTick4.Visible = False
        frmWizard.pictTick5.Visible = False
        frmWizard.lblTrkSpace.ForeColor = Color.DarkRed
        frmWizard.lblTrkSpace.Cursor = Cursors.No
        frmWizard.lblCompromise.ForeColor = Color.DarkRed
        frmWizard.lblCompromise.Cursor = Cursors.No
        frmWizard.lblLegs.ForeColor = Color.DarkRed
        frmWizard.lblLegs.Cursor = Cursors.No
        frmWizard.lblSolution.ForeColor = Color.DarkRed

        ' This form hides while the modal input dialog runs.
        Me.Hide()
        frmWizardInput.ShowDialog()
    End Sub

End Class
