' Handles the inputs of the search-coordinates form: its edit boxes, combo boxes and the panel
' that builds a new search area by point radius, four manual corners, route buffer or track line.
' A shared Loading flag makes most handlers return early while the form is being filled from code,
' and BoolDirty records unsaved edits. Editing orientation or track spacing only marks btnRefresh
' dark red; RefreshCoords later copies the text into the shared values (SA_Orientation, TrkSpace,
' SearchRadius), recounts legs and repaints. btnBuild_Click checks the visible panel, resets
' shared search state for a fresh build, and then hands off to ManualArea, RouteBuffer, Setup or
' Calc_TL.
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.IO
Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLegs.SelectedIndexChanged
        If Loading Then Exit Sub
        ' The combo index is zero-based but waypoints count from 1, so the first leg entry (index
        ' 0) starts at waypoint 1.
        StartWpt = cmbLegs.SelectedIndex + 1
        RefreshCoords()
        BoolDirty = True

    End Sub

    Private Sub txtDriftline_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrientation.KeyUp
        ' Enter applies all pending edits at once rather than only this box.
        If e.KeyCode = Keys.Enter Then RefreshCoords()
    End Sub


    Private Sub txtDriftline_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrientation.TextChanged
        If Loading Then Exit Sub
        ' Text that is not a number is wiped, and so is a bearing above 360, so the box holds
        ' either nothing or a value no greater than 360.
        If Not IsNumeric(txtOrientation.Text) Then txtOrientation.Text = ""
        If Val(txtOrientation.Text) > 360.0 Then txtOrientation.Text = ""
        ' Dark red tells the user the typed values are not applied yet; RefreshCoords turns the
        ' button back to black.
        btnRefresh.ForeColor = Color.DarkRed
        SetTitle()
        BoolDirty = True

    End Sub

    Private Sub txtTS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTS.KeyUp
        Try
            If e.KeyCode = Keys.Enter Then RefreshCoords()

        Catch ex As Exception
        End Try
    End Sub


    Private Sub txtTS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTS.TextChanged
        If Loading Then Exit Sub
        ' A lone "." is let through so the user can start typing a value like ".5"; IsNumeric(".")
        ' is False, so the next check would otherwise wipe it.
        If txtTS.Text = "." Then Exit Sub
        ' A numeric spacing enables the export menus, but allocation only when the plan has been
        ' saved to a file (SavedFile is non-empty).
        If IsNumeric(txtTS.Text) Then
            mnuWptPDF.Enabled = True
            mnuWptTxt.Enabled = True
            mnuWptPrt.Enabled = True
            mnuGPX.Enabled = True
            mnuGMaps.Enabled = True
            If SavedFile > "" Then mnuAllocate.Enabled = True
        Else
            txtTS.Text = ""
        End If
        ' This runs after the enables above, so "0" is numeric yet still leaves every export and
        ' allocation menu disabled; a wiped box gives Val 0 and disables them too.
        If Val(txtTS.Text) = 0 Then
            mnuWptPDF.Enabled = False
            mnuWptTxt.Enabled = False
            mnuWptPrt.Enabled = False
            mnuGPX.Enabled = False
            mnuGMaps.Enabled = False
            mnuAllocate.Enabled = False
        End If
        SetTitle()
        btnRefresh.ForeColor = Color.DarkRed
        BoolDirty = True

    End Sub

    Private Sub txtRadius_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then RefreshCoords()
    End Sub

    Private Sub chkDrift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDrift.CheckedChanged
        ' Repaints so the drawing reflects the new check state without recomputing coordinates.
        Me.Refresh()
    End Sub

    Private Sub chkLegs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLegs.CheckedChanged
        If Loading Then Exit Sub
        RefreshCoords()
        Me.Refresh()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshCoords()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' Under the wizard the form is only hidden, so it and its values remain for the later
        ' wizard steps.
        If WizardActive = True Then
            Me.Hide()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWizard.Click
        Dim answer As Integer = MsgBox("Do you want to save a copy of the Coords component of this SAR Solution? (this can be opened in the Coords Module to create an Allocation or GPX file)", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "SAR Calculator")
        If answer = vbYes Then SaveNew()
        ' Marks the legs step of the wizard as done (green, clickable, tick shown) and highlights
        ' the solution step with its tick cleared before moving to stage 5.
        frmWizard.lblLegs.ForeColor = Color.ForestGreen
        frmWizard.lblLegs.Cursor = Cursors.Hand
        frmWizard.pictTick4.Visible = True
        frmWizard.lblSolution.ForeColor = Color.Navy
        frmWizard.pictTick5.Visible = False
        WizardStage = 5
        CreateSolution()
    End Sub

    Private Sub cmbSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSize.SelectedIndexChanged

        If Loading Then Exit Sub
        ' cmbSizeDisplay remembers whether lblArea currently shows a radius (0) or an area (1), so
        ' re-selecting the same unit does not convert the value twice.
        If cmbSizeDisplay = cmbSize.SelectedIndex Then Exit Sub
        If cmbSize.SelectedIndex = 0 Then
            lblArea.Text = SearchRadius
            cmbSizeDisplay = 0
        Else
            ' The area is pi times the radius squared, formatted with group separators and no
            ' decimals; a radius of 10 is shown as 314.
            lblArea.Text = Format(SearchRadius ^ 2 * Math.PI, "###,###")
            cmbSizeDisplay = 1
        End If


    End Sub

    Public Sub RefreshCoords()
        Try
            If AreaShape = 3 Then
                SA_Orientation = Val(txtOrientation.Text)
            Else
                SA_Orientation = Val(txtOrientation.Text)
            End If
            ' Val of a blank box gives 0, which stops the leg count below.
            TrkSpace = Val(txtTS.Text)
            ' lblArea holds either the radius or the area, depending on the unit the size combo
            ' shows.
            If cmbSize.SelectedIndex = 0 Then
                SearchRadius = Val(lblArea.Text)
            Else
                ' The group separators of the current culture are removed before Val, which stops
                ' at the first one, and then the radius is the square root of area over pi. For
                ' example, 314 gives about 10, a little below the radius that produced it. For
                ' CoordType 3 or lower, SearchRadius keeps its previous value.
                If CoordType > 3 Then SearchRadius = Format(Sqrt(Val(Replace(lblArea.Text, System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator, "")) / Math.PI), "###,###,###.##")
            End If
            ' Legs are counted only for a positive spacing on an area that is not bounded,
            ' starting from the waypoint chosen in cmbLegs.
            If TrkSpace > 0 And Not Bounded Then
                NoOfLegs = TotalLegs(StartWpt)
                chkLegs.Enabled = True
            End If
            Me.Refresh()
            btnRefresh.ForeColor = Color.Black
            If FileName = "" Then
                Me.Text = "Search Plan Coordinates"
            Else
                Me.Text = MyTitle
            End If
        Catch ex As Exception
            ' Any failure is reported with one generic message, and values assigned before the
            ' failure stay in place.
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding", MsgBoxStyle.Critical, "SAR Calculator - Coords")
        End Try
    End Sub


    Private Sub txtEstDrift_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEstDrift.KeyUp
        If e.KeyCode = Keys.Enter Then RefreshCoords()

    End Sub

    Private Sub txtEstDrift_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEstDrift.TextChanged
        If Loading Then Exit Sub
        If IsNumeric(txtEstDrift.Text) Then
            ' The label mirrors the drift box, and DriftLine is read from the label, so clearing
            ' the box sets DriftLine to 0.
            lblDriftline.Text = txtEstDrift.Text
        Else
            txtEstDrift.Text = ""
            lblDriftline.Text = ""
        End If
        ' A drift bearing above 360 is cleared from both the box and its label.
        If Val(txtEstDrift.Text) > 360 Then
            lblDriftline.Text = ""
            txtEstDrift.Text = ""
        End If
        DriftLine = Val(lblDriftline.Text)
        SetTitle()
        BoolDirty = True
    End Sub


    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlNew.Paint
        Dim lgbrBackColor1 As LinearGradientBrush
        Dim rectTest As New Rectangle(0, 0, pnlNew.Width, pnlNew.Height)
        ' The gradient runs at 45 degrees across the whole panel; a new brush is made on each
        ' paint and disposed at the end.
        lgbrBackColor1 = New LinearGradientBrush(rectTest, Color.SteelBlue, Color.LightSteelBlue, 45)
        e.Graphics.FillRectangle(lgbrBackColor1, 0, 0, pnlNew.Width, pnlNew.Height)
        lgbrBackColor1.Dispose()

    End Sub


    Private Sub cmbNewSearch_SelectedIndexChanged( _
  ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles cmbNewSearch.SelectedIndexChanged

        btnBuild.Text = "Build"
        btnCancel.Text = "Cancel"

        ' Choosing a new search type clears CoordType unless a saved plan is being reloaded, so a
        ' stale type cannot steer the next build.
        If ReLoading = False Then CoordType = 0
        Select Case cmbNewSearch.SelectedIndex
            Case 0
                ' The point-radius panel starts with empty radius and datum fields.
                txtNewRadius.Text = ""
                txtRadLat.Text = ""
                txtRadLong.Text = ""

                pnlManual.Visible = False
                pnlRteBuffer.Visible = False
                pnlTrack.Visible = False
                pnlRadius.Visible = True
                btnBuild.Enabled = True

            Case 1
                ' The manual panel always offers exactly four rows, numbered 1 to 4, one for each
                ' corner that btnBuild_Click requires.
                gridManual.Rows.Clear()
                gridManual.Rows.Add(4)
                For i As Integer = 0 To 3
                    gridManual.Rows(i).Cells(0).Value = i + 1
                Next
                pnlRteBuffer.Visible = False
                pnlRadius.Visible = False
                pnlTrack.Visible = False
                pnlManual.Visible = True
                btnBuild.Enabled = True

            Case 2
                ' The route needs exactly two waypoint rows; the side distance and the before and
                ' after distances start blank.
                gridRteBuffer.Rows.Clear()
                gridRteBuffer.Rows.Add(2)
                For i As Integer = 0 To 1
                    gridRteBuffer.Rows(i).Cells(0).Value = i + 1
                Next
                txtBuffer.Text = ""
                txtBuffBefore.Text = ""
                txtBuffAfter.Text = ""
                pnlManual.Visible = False
                pnlRadius.Visible = False
                pnlTrack.Visible = False
                pnlRteBuffer.Visible = True
                btnBuild.Enabled = True

            Case 3 'Track Line
                If ReLoading Then Exit Sub
                ' Confirmation is asked only when a track line is already on screen. A new track
                ' line (not one being opened) forgets the file so a later save cannot overwrite it.
                If pnlTrack.Visible And Not Loading Then
                    Dim answer As Integer = MsgBox("Do you want to discard the current calculation?", MsgBoxStyle.YesNo + _
                                                   MsgBoxStyle.Question, _
                                                   "SAR Calculator")
                    If answer = vbNo Then Exit Sub
                End If
                If Not Loading Then
                    FileName = ""
                    SavedFile = ""
                    MyTitle = ""
                End If
                ' In track-line mode the same buttons become Process and Close.
                btnBuild.Text = "Process"
                btnCancel.Text = "Close"
                ' CoordType 6 routes a build to Calc_TL, even when the combo is disabled and
                ' CoordType is what selects the case.
                CoordType = 6
                ' The edit, save and export menus stay off until a track line has been processed.
                mnuEditSearch.Enabled = False
                mnuGMaps.Enabled = False
                mnuAllocate.Enabled = False
                mnuWptPDF.Enabled = False
                mnuWptTxt.Enabled = False
                mnuWptPrt.Enabled = False
                mnuGPX.Enabled = False
                mnuEditDrift.Enabled = False
                mnuSave.Enabled = False
                mnuSaveAs.Enabled = False
                mnuEditTS.Enabled = False
                ' One leg at spacing 1 matches the defaults written into txtTLLegs and txtTLSpace
                ' below.
                NoOfLegs = 1
                TrkSpace = 1
                gridTrkLine.Rows.Clear()
                gridTrkLine.Rows.Add(2)
                gridTrkLine.Rows(0).Cells(0).Value = 1
                gridTrkLine.Rows(1).Cells(0).Value = 2
                pnlManual.Visible = False
                pnlRadius.Visible = False
                pnlRteBuffer.Visible = False
                btnBuild.Enabled = True
                txtTLLegs.Text = "1"
                txtTLSpace.Text = "1"
                cmbTLTurn.SelectedIndex = 0
                cmbTL_Style.SelectedIndex = 0
                lblTLMiles.Text = ""
                pnlTrack.Visible = True
                btnBuild.ForeColor = Color.Black
                lblBuilt.Visible = False
                Me.Text = "Search Plan Coordinates"
                ' A blank track line counts as having no unsaved changes.
                BoolDirty = False


        End Select

    End Sub

    Public Sub gridBufferMask()
        ' The designer's plain latitude column is swapped for a masked column at the same
        ' position: two degree digits, minutes with two decimals, then a hemisphere letter. The
        ' lookup uses the old column name, which the replacement does not keep, so this can run
        ' only once per grid.
        Dim indexColumnLAT As Integer = gridRteBuffer.Columns.IndexOf(gridRteBuffer.Columns("ColumnLAT"))
        gridRteBuffer.Columns.RemoveAt(indexColumnLAT)
        'numeric mask colum
        Dim maskCol As New DataGridViewMaskedEditColumn
        maskCol.Mask = "## ##.##L"
        maskCol.ValidatingType = GetType(String)
        maskCol.Name = "LATITUDE"
        maskCol.Width = gridRteBuffer.Width * 0.415
        maskCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridRteBuffer.Columns.Insert(indexColumnLAT, maskCol)
        gridRteBuffer.Columns(indexColumnLAT).Width = gridRteBuffer.Width * 0.415

        Dim indexColumnLON As Integer = gridRteBuffer.Columns.IndexOf(gridRteBuffer.Columns("ColumnLON"))
        gridRteBuffer.Columns.RemoveAt(indexColumnLON)
        'numeric mask colum
        Dim maskCol2 As New DataGridViewMaskedEditColumn
        ' Longitude gets three degree digits to allow up to 180.
        maskCol2.Mask = "### ##.##L"
        maskCol2.ValidatingType = GetType(String)
        maskCol2.Name = "LONGITUDE"
        maskCol2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridRteBuffer.Columns.Insert(indexColumnLON, maskCol2)
        gridRteBuffer.Columns(indexColumnLON).Width = gridRteBuffer.Width * 0.415
        ' The two coordinate columns each take 41.5% of the grid width, and the number column gets
        ' the rest less 3 pixels.
        gridRteBuffer.Columns(0).Width = gridRteBuffer.Width - (gridRteBuffer.Columns(1).Width + gridRteBuffer.Columns(2).Width) - 3
    End Sub


    Public Sub gridManualMask()
        ' Same column swap as gridBufferMask, applied to the manual-corners grid.
        Dim indexColumnLAT As Integer = gridManual.Columns.IndexOf(gridManual.Columns("Column2"))
        gridManual.Columns.RemoveAt(indexColumnLAT)
        'numeric mask colum
        Dim maskCol As New DataGridViewMaskedEditColumn
        maskCol.Mask = "## ##.##L"
        maskCol.ValidatingType = GetType(String)
        maskCol.Name = "LATITUDE"
        maskCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridManual.Columns.Insert(indexColumnLAT, maskCol)
        gridManual.Columns(indexColumnLAT).Width = gridManual.Width * 0.415
        Dim indexColumnLon As Integer = gridManual.Columns.IndexOf(gridManual.Columns("Column3"))
        gridManual.Columns.RemoveAt(indexColumnLon)
        'numeric mask colum
        Dim maskCol2 As New DataGridViewMaskedEditColumn
        maskCol2.Mask = "### ##.##L"
        maskCol2.ValidatingType = GetType(String)
        maskCol2.Name = "LONGITUDE"
        maskCol2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridManual.Columns.Insert(indexColumnLon, maskCol2)
        gridManual.Columns(indexColumnLon).Width = gridManual.Width * 0.415
        gridManual.Columns(0).Width = gridManual.Width - (gridManual.Columns(1).Width + gridManual.Columns(2).Width) - 3
    End Sub

    Public Sub gridTrkLineMask()
        ' Same column swap as gridBufferMask, applied to the track-line grid.
        Dim indexColumnLAT As Integer = gridTrkLine.Columns.IndexOf(gridTrkLine.Columns("Column8"))
        gridTrkLine.Columns.RemoveAt(indexColumnLAT)
        'numeric mask colum
        Dim maskCol As New DataGridViewMaskedEditColumn
        maskCol.Mask = "## ##.##L"
        maskCol.ValidatingType = GetType(String)
        maskCol.Name = "LATITUDE"
        maskCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridTrkLine.Columns.Insert(indexColumnLAT, maskCol)
        gridTrkLine.Columns(indexColumnLAT).Width = gridTrkLine.Width * 0.415
        Dim indexColumnLon As Integer = gridTrkLine.Columns.IndexOf(gridTrkLine.Columns("Column9"))
        gridTrkLine.Columns.RemoveAt(indexColumnLon)
        'numeric mask colum
        Dim maskCol2 As New DataGridViewMaskedEditColumn
        maskCol2.Mask = "### ##.##L"
        maskCol2.ValidatingType = GetType(String)
        maskCol2.Name = "LONGITUDE"
        maskCol2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        gridTrkLine.Columns.Insert(indexColumnLon, maskCol2)
        gridTrkLine.Columns(indexColumnLon).Width = gridTrkLine.Width * 0.415
        gridTrkLine.Columns(0).Width = gridTrkLine.Width - (gridTrkLine.Columns(1).Width + gridTrkLine.Columns(2).Width) - 3
    End Sub


    Private Sub btnBuild_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuild.Click

        btnBuild.ForeColor = Color.Black
        ' With no input panel shown there is nothing to build.
        If Not pnlManual.Visible And Not pnlRadius.Visible And Not pnlRteBuffer.Visible And Not pnlTrack.Visible Then Exit Sub
        Dim chosen As Integer
        ' The combo maps to types 3 through 6 (radius, manual, route, track line). When it is
        ' disabled the stored CoordType decides, so types 1 and 2 can reach the radius case only
        ' that way.
        If cmbNewSearch.Enabled Then chosen = cmbNewSearch.SelectedIndex + 3 Else chosen = CoordType
        Try
            ' Unless an existing plan is being edited, a new area starts clean: the route, box and
            ' manual corner arrays are emptied, drift is reset to 180 with orientation following
            ' it, spacing returns to 0, and the file link is dropped so a save cannot overwrite
            ' the old plan.
            If CoordType <> 6 Then
                If Not Editing Then
                    For i As Integer = 1 To 2
                        RteCoordsX(i) = ""
                        RteCoordsY(i) = ""
                    Next
                    For i As Integer = 1 To 3
                        BoxArea(i) = ""
                    Next
                    ReDim ManCoordsX(0)
                    ReDim ManCoordsY(0)
                    DriftLine = 180
                    SA_Orientation = DriftLine
                    TrkSpace = 0
                    Imported = False
                    FileName = ""
                    SavedFile = ""
                    MyTitle = ""
                    mnuAllocate.Enabled = False
                End If
                ' The Editing flag is consumed by a single build, so the next build resets again.
                Editing = False
            End If

            Select Case chosen

                Case 1, 2, 3 'point radial distance
                    ' The latitude text must be neither blank nor "0", while the longitude is
                    ' rejected whenever Val reads it as 0.
                    If txtRadLat.Text = "" Or txtRadLat.Text = "0" Then
                        MsgBox("Please complete the Datum coordinate fields before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                        Exit Sub
                    End If
                    If Val(txtRadLong.Text) = 0 Then
                        MsgBox("Please complete the Datum coordinate fields before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                        Exit Sub
                    End If
                    If rbRadPar.Checked = False And rbRadSec.Checked = False And rbRadBA.Checked = False Then
                        MsgBox("Please select a Search Pattern Method before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                        Exit Sub
                    End If
                    If rbRadBA.Checked Then Bounded = True Else Bounded = False
                    If Val(txtNewRadius.Text) = 0 Then
                        MsgBox("Please enter a Radius before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                        Exit Sub
                    End If
                    ' South and west are stored as negative degrees; an out-of-range value clears
                    ' its box and stops the build.
                    Dim Lat As Double = ConvLatDegDec(txtRadLat.Text)
                    If cmbRadLat.SelectedItem = "S" Then Lat *= -1
                    If Not CheckLatitude(Lat, txtRadLat.Text) Then
                        txtRadLat.Text = ""
                        Exit Sub
                    End If
                    DatumLat = Lat
                    Dim Long1 As Double = ConvLonDegDec(txtRadLong.Text)
                    If cmbRadLong.SelectedItem = "W" Then Long1 *= -1
                    If Not CheckLongitude(Long1, txtRadLong.Text) Then
                        txtRadLong.Text = ""
                        Exit Sub
                    End If
                    DatumLong = Long1
                    ' The datum is kept in radians; for example, 45 degrees becomes about 0.785.
                    DatumLat = DatumLat * PI / 180
                    DatumLong = DatumLong * PI / 180
                    SearchRadius = Val(txtNewRadius.Text)
                    ' Parallel and bounded patterns both use shape 1 and sector uses shape 3;
                    ' Bounded, set above, is what separates the two that share shape 1.
                    If rbRadPar.Checked Then AreaShape = 1
                    If rbRadSec.Checked Then AreaShape = 3
                    If rbRadBA.Checked Then AreaShape = 1
                    CoordType = chosen
                    ' Setup runs only after the datum, radius, shape and CoordType have all been
                    ' stored.
                    Setup()
                Case 4 'manual entry of coords
                    For i As Integer = 0 To 3
                        ' Every corner needs both a latitude and a longitude. A cell never edited
                        ' holds Nothing, which also equals "" under VB comparison.
                        If gridManual.Rows(i).Cells(1).Value = "" Then
                            MsgBox("Please complete the search area coordinate fields before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                            Exit Sub
                        End If
                        If gridManual.Rows(i).Cells(2).Value = "" Then
                            MsgBox("Please complete the search area coordinate fields for the search area before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                            Exit Sub
                        End If
                    Next
                    If rbManBA.Checked = False And rbManPar.Checked = False Then
                        MsgBox("Please select a Search Pattern Method before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                        Exit Sub
                    End If
                    If rbManBA.Checked Then Bounded = True Else Bounded = False
                    ManualArea()
                    CoordType = 4
                    Setup()
                Case 5 'route buffer
                    For i As Integer = 0 To 1
                        If gridRteBuffer.Rows(i).Cells(1).Value = "" Then
                            MsgBox("Please complete the Route waypoint coordinate fields before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                            Exit Sub
                        End If
                        If gridRteBuffer.Rows(i).Cells(2).Value = "" Then
                            MsgBox("Please complete the Route waypoint coordinate fields for the search area before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                            Exit Sub
                        End If
                    Next

                    ' Only the side distance is required; blank before or after distances become 0
                    ' through Val.
                    If Val(txtBuffer.Text) = 0 Then
                        MsgBox("Please enter a value for the distance either side of the route before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                        Exit Sub
                    End If

                    If rbRteBA.Checked = False And rbRtePar.Checked = False Then
                        MsgBox("Please select a Search Pattern Method before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                        Exit Sub
                    End If
                    If rbRteBA.Checked Then Bounded = True Else Bounded = False
                    ' RouteBuffer works from these shared waypoint and buffer values, so they must
                    ' be filled before it is called.
                    RteCoordsX(1) = gridRteBuffer.Rows(0).Cells(1).Value
                    RteCoordsY(1) = gridRteBuffer.Rows(0).Cells(2).Value
                    RteCoordsX(2) = gridRteBuffer.Rows(1).Cells(1).Value
                    RteCoordsY(2) = gridRteBuffer.Rows(1).Cells(2).Value
                    Buffer(1) = Val(txtBuffer.Text)
                    Buffer(2) = Val(txtBuffBefore.Text)
                    Buffer(3) = Val(txtBuffAfter.Text)
                    RouteBuffer()
                    CoordType = 5
                    Setup()
                Case 6 'Track line
                    ' Calc_TL does the track-line work, and the early exit leaves BoolDirty as it
                    ' was.
                    Calc_TL()
                    Exit Sub


            End Select
            ' The plan is marked changed only after a build of type 1 to 5 that passed every
            ' check; a check that fails exits before this line.
            BoolDirty = True
        Catch ex As Exception
            ' Errors thrown by the conversion or build helpers end up here, after any shared state
            ' reset above has already happened.
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding", MsgBoxStyle.Critical, "SAR Calculator - Coords")
        End Try
    End Sub
End Class
