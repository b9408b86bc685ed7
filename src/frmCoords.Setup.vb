' Sets up the search plan coordinates form for the plan type in the shared state. Load applies the
' grid masks and hemisphere selections, then calls Setup unless the wizard is active. Setup first
' calls Reset to put the controls back to their no-plan state. It then sets labels, menus, area
' and orientation from CoordType and AreaShape. Bounded, wizard and Imported overrides follow in
' that order, and RefreshCoords runs last. BoolDirty is cleared on load and set for imported
' plans, and CheckSave reads it when the form closes outside the wizard.
Imports Microsoft.VisualBasic

Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

#Region "Reset Fields"

    ''' <summary>
    ''' Prompts only when BoolDirty is set. Only a Yes answer calls Save. BoolDirty is then cleared
    ''' whichever answer was given, so the question is asked once per change.
    ''' </summary>
    Public Sub CheckSave()
        'checks gridTrkline for dirty bit after Form_load is complete

        Dim Ans As Integer
        If BoolDirty = True Then
            Ans = MsgBox("Do you want to save the Search Area Coords?", vbQuestion + vbYesNo, "SAR Calculator)")

            ' MsgBox returns vbYes or vbNo here, and only vbYes has a branch; any other result
            ' falls through to clearing the flag.
            Select Case Ans
                Case vbYes
                    Save()
            End Select

            BoolDirty = False
        End If

    End Sub

    ''' <summary>
    ''' Returns the form to its no-plan state: hides the drift estimate, spacing label, panels and
    ''' wizard images, disables every export, edit and save menu, and zeroes NoOfLegs. The leg and
    ''' sector-turn combo selections are reset only when SavedFile is empty, so a plan opened from a
    ''' file keeps its current choices.
    ''' </summary>
    Public Sub Reset()
        'resets key variables

        txtEstDrift.Text = ""
        txtEstDrift.Visible = False
        lblDriftline.Text = ""
        lblDrift.Text = "Estimated Driftine:"

        txtTS.Text = ""
        txtTS.Enabled = True
        lblTS.Visible = False

        ' Index 1 is selected while the combo is hidden and lblSQNM is shown in its place; cases 1
        ' to 5 of Setup select index 1 again.
        cmbSize.SelectedIndex = 1
        cmbSize.Enabled = True
        cmbSize.Visible = False
        lblSQNM.Visible = True

        cmbLegs.Enabled = True
        If SavedFile = "" Then
            cmbLegs.SelectedIndex = 0
        End If


        chkDrift.Checked = False
        chkDrift.Enabled = True
        chkLegs.Checked = True
        chkLegs.Enabled = True
        chkLegs.Visible = True
        cmbSectorTurn.Visible = False

        If SavedFile = "" Then cmbSectorTurn.SelectedIndex = 0

        lblOrientation.Visible = False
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
        NoOfLegs = 0
        pnlNew.Visible = False
        pnlTrack.Visible = False
        pictWizardBall.Visible = False
        pictWizRtn.Visible = False

        Me.Text = "Search Plan Coordinates"
    End Sub
#End Region

    ''' <summary>
    ''' CoordType 0 shows only the new-plan panel and returns at once. Cases 1 and 2 differ only in
    ''' one label's colon and the circular-area format. Cases 3 to 5 show an editable estimated
    ''' driftline and focus the spacing box. Cases 4 and 5 keep the existing ManOrienate and
    ''' BoxArea(1) and lock orientation. Any other CoordType keeps the Reset defaults and goes
    ''' straight to the common steps.
    ''' </summary>
    Public Sub Setup()
        ' Loading stays True while Reset and the case blocks change the controls, and is cleared
        ' just before RefreshCoords.
        Loading = True
        Reset()

        Select Case CoordType

            Case 0
                pnlNew.Visible = True
                ' Returns before the common steps below, so a new plan gets no Bounded handling,
                ' no wizard handling and no RefreshCoords; Loading is cleared here too.
                Loading = False
                Exit Sub

            Case 1 'Normal Search
                lblDrift.Text = "Calculated Target Driftline:"
                lblDriftline.Text = Format(DriftLine, "000")
                chkDrift.Enabled = True

                ' A negative TrkSpace matches neither test, so chkLegs keeps the checked state
                ' Reset gave it.
                If TrkSpace > 0 Then
                    txtTS.Text = TrkSpace
                    lblTS.Text = TrkSpace
                    chkLegs.Checked = True
                End If

                If TrkSpace = 0 Then
                    chkLegs.Checked = False
                End If

                cmbSizeDisplay = 1 'show Track SPacing in units selected
                cmbSize.SelectedIndex = 1 'select Km
                mnuEditSearch.Enabled = True
                mnuWptTxt.Enabled = True
                mnuWptPDF.Enabled = True
                mnuWptPrt.Enabled = True
                mnuGPX.Enabled = True
                mnuGMaps.Enabled = True
                mnuEditDrift.Enabled = True
                mnuEditTS.Enabled = True

                ' AreaShape 3 treats the area as a circle of SearchRadius; for example, radius 10
                ' gives 10^2 * pi = 314.159, shown as "314".
                If AreaShape = 3 Then
                    lblOrientate.Text = "Search Leg Orientation"
                    lblTrkSpace.Text = "Mean Track Spacing:"
                    lblLegAlign.Text = "Direction of Turns:"
                    cmbSectorTurn.Visible = True
                    If SavedFile = "" Then cmbSectorTurn.SelectedIndex = 0
                    lblArea.Text = Format(SearchRadius ^ 2 * Math.PI, "#,###,###")
                    cmbSizeDisplay = 0 'show Track Spacing as leg length.
                    cmbSize.SelectedIndex = 1
                    chkLegs.Enabled = True
                Else
                    lblTrkSpace.Text = "Track Spacing:"
                    lblOrientate.Text = "Search Area Orientation:"
                    lblLegAlign.Text = "Search Leg Alignment"

                    ' The two steps move the orientation into the range above 0 and up to 360 for
                    ' inputs above -360 and up to 720. For example, 45 becomes 405 and then 45
                    ' again, -30 becomes 330, and 0 becomes 360.
                    If SA_Orientation < 360 Then SA_Orientation = SA_Orientation + 360
                    If SA_Orientation > 360 Then SA_Orientation = SA_Orientation - 360
                    cmbSizeDisplay = 1 'show Track SPacing in units selected
                    cmbSize.SelectedIndex = 1 'select Km
                    ' Otherwise the area is a square with side 2 * SearchRadius. For radius 10,
                    ' the area is 400, and BoxArea(2) and BoxArea(3) each hold the side length 20.
                    lblArea.Text = Format(SearchRadius * 2 * (SearchRadius * 2), "#,###,###,###")
                    BoxArea(1) = Format(SearchRadius * 2 * (SearchRadius * 2), "#,###,###,###.#")
                    BoxArea(2) = Format(SearchRadius * 2, "#,###,###,###.#")
                    BoxArea(3) = Format(SearchRadius * 2, "#,###,###,###.#")
                End If
                ' The manual orientation starts from the normalised SA_Orientation, and the user
                ' may change it because AllowOrientate is set.
                ManOrienate = SA_Orientation
                txtOrientation.Text = Format(ManOrienate, "000")
                AllowOrientate = True

                ' A new plan starts at waypoint 1 on the first leg option. A saved plan takes
                ' StartWpt from the leg combo, so index 2 gives waypoint 3.
                If SavedFile = "" Then
                    cmbLegs.SelectedIndex = 0
                    StartWpt = 1
                Else
                    StartWpt = cmbLegs.SelectedIndex + 1
                End If

            ' Same steps as case 1; only the leg-orientation label text and the circular-area
            ' number format differ.
            Case 2 'Bracket Search
                lblDrift.Text = "Calculated Target Driftline:"
                lblDriftline.Text = Format(DriftLine, "000")
                chkDrift.Enabled = True

                If TrkSpace > 0 Then
                    txtTS.Text = TrkSpace
                    lblTS.Text = TrkSpace
                    chkLegs.Checked = True
                End If

                If TrkSpace = 0 Then
                    chkLegs.Checked = False
                End If

                cmbSizeDisplay = 1 'show Track SPacing in units selected
                cmbSize.SelectedIndex = 1 'select Km
                mnuEditSearch.Enabled = True
                mnuWptTxt.Enabled = True
                mnuWptPDF.Enabled = True
                mnuWptPrt.Enabled = True
                mnuGPX.Enabled = True
                mnuGMaps.Enabled = True
                mnuEditDrift.Enabled = True
                mnuEditTS.Enabled = True

                If AreaShape = 3 Then
                    lblOrientate.Text = "Search Leg Orientation:"
                    lblTrkSpace.Text = "Mean Track Spacing:"
                    lblLegAlign.Text = "Direction of Turns:"
                    cmbSectorTurn.Visible = True
                    If SavedFile = "" Then cmbSectorTurn.SelectedIndex = 0
                    ' With "###,###", an area such as 314.159 shows as "314", the same as the case
                    ' 1 format gives for areas below a million.
                    lblArea.Text = Format(SearchRadius ^ 2 * Math.PI, "###,###")
                    cmbSizeDisplay = 0 'show Track Spacing as leg length.
                    cmbSize.SelectedIndex = 1
                    chkLegs.Enabled = True
                Else
                    lblTrkSpace.Text = "Track Spacing:"
                    lblOrientate.Text = "Search Area Orientation:"
                    lblLegAlign.Text = "Search Leg Alignment"

                    If SA_Orientation < 360 Then SA_Orientation = SA_Orientation + 360
                    If SA_Orientation > 360 Then SA_Orientation = SA_Orientation - 360
                    cmbSizeDisplay = 1 'show Track SPacing in units selected
                    cmbSize.SelectedIndex = 1 'select Km
                    lblArea.Text = Format(SearchRadius * 2 * (SearchRadius * 2), "#,###,###,###")
                    BoxArea(1) = Format(SearchRadius * 2 * (SearchRadius * 2), "#,###,###,###.#")
                    BoxArea(2) = Format(SearchRadius * 2, "#,###,###,###.#")
                    BoxArea(3) = Format(SearchRadius * 2, "#,###,###,###.#")
                End If
                ManOrienate = SA_Orientation
                txtOrientation.Text = Format(ManOrienate, "000")
                AllowOrientate = True

                If SavedFile = "" Then
                    cmbLegs.SelectedIndex = 0
                    StartWpt = 1
                Else
                    StartWpt = cmbLegs.SelectedIndex + 1
                End If

            ' The driftline is both shown and copied into the editable txtEstDrift. Here
            ' cmbSizeDisplay is set only inside the AreaShape branch.
            Case 3
                lblDrift.Text = "Estimated Target Driftline:"
                lblDriftline.Text = Format(DriftLine, "000")
                txtEstDrift.Text = Format(DriftLine, "000")
                txtEstDrift.Visible = True
                chkDrift.Enabled = True

                If TrkSpace > 0 Then
                    txtTS.Text = TrkSpace
                    lblTS.Text = TrkSpace
                    chkLegs.Checked = True
                End If

                If TrkSpace = 0 Then
                    chkLegs.Checked = False
                End If

                mnuEditSearch.Enabled = True
                mnuWptTxt.Enabled = True
                mnuWptPDF.Enabled = True
                mnuWptPrt.Enabled = True
                mnuGPX.Enabled = True
                mnuGMaps.Enabled = True
                mnuEditDrift.Enabled = True
                mnuEditTS.Enabled = True

                If AreaShape = 3 Then
                    lblOrientate.Text = "Search Leg Orientation:"
                    lblTrkSpace.Text = "Mean Track Spacing:"
                    lblLegAlign.Text = "Direction of Turns:"
                    cmbSectorTurn.Visible = True
                    If SavedFile = "" Then cmbSectorTurn.SelectedIndex = 0
                    lblArea.Text = Format(SearchRadius ^ 2 * Math.PI, "###,###")
                    cmbSizeDisplay = 0 'show Track Spacing as leg length.
                    cmbSize.SelectedIndex = 1
                    chkLegs.Enabled = True
                Else
                    lblTrkSpace.Text = "Track Spacing:"
                    lblOrientate.Text = "Search Area Orientation:"
                    lblLegAlign.Text = "Search Leg Alignment"

                    If SA_Orientation < 360 Then SA_Orientation = SA_Orientation + 360
                    If SA_Orientation > 360 Then SA_Orientation = SA_Orientation - 360
                    cmbSizeDisplay = 1 'show Track SPacing in units selected
                    cmbSize.SelectedIndex = 1 'select Km
                    lblArea.Text = Format(SearchRadius * 2 * (SearchRadius * 2), "#,###,###,###")
                    BoxArea(1) = Format(SearchRadius * 2 * (SearchRadius * 2), "#,###,###,###.#")
                    BoxArea(2) = Format(SearchRadius * 2, "#,###,###,###.#")
                    BoxArea(3) = Format(SearchRadius * 2, "#,###,###,###.#")
                End If
                ManOrienate = SA_Orientation
                txtOrientation.Text = Format(ManOrienate, "000")
                AllowOrientate = True

                If SavedFile = "" Then
                    cmbLegs.SelectedIndex = 0
                    StartWpt = 1
                Else
                    StartWpt = cmbLegs.SelectedIndex + 1
                End If
                ' Puts the caret in the track spacing box once all controls are set.
                txtTS.Focus()

            ' The orientation shown comes from the existing ManOrienate rather than
            ' SA_Orientation, and AllowOrientate is False. The area comes from BoxArea(1) without
            ' using SearchRadius. CInt rounds that text to a whole number, so "412.6" shows as
            ' 413.
            Case 4
                lblDrift.Text = "Estimated Target Driftline:"
                lblDriftline.Text = Format(DriftLine, "000")
                txtEstDrift.Text = Format(DriftLine, "000")
                txtEstDrift.Visible = True
                chkDrift.Enabled = True

                If TrkSpace > 0 Then
                    txtTS.Text = TrkSpace
                    lblTS.Text = TrkSpace
                    chkLegs.Checked = True
                End If

                If TrkSpace = 0 Then
                    chkLegs.Checked = False
                End If

                mnuEditSearch.Enabled = True
                mnuWptTxt.Enabled = True
                mnuWptPDF.Enabled = True
                mnuWptPrt.Enabled = True
                mnuGPX.Enabled = True
                mnuGMaps.Enabled = True
                mnuEditDrift.Enabled = True
                mnuEditTS.Enabled = True
                mnuEditSearch.Enabled = True

                cmbSizeDisplay = 1 'show Track SPacing in units selected
                cmbSize.SelectedIndex = 1
                cmbSize.Enabled = False
                lblTrkSpace.Text = "Track Spacing:"
                lblOrientate.Text = "Search Area Orientation:"
                lblOrientation.Visible = True
                lblOrientation.Text = Format(ManOrienate, "000")
                txtOrientation.Text = Format(ManOrienate, "000")
                lblLegAlign.Text = "Search Leg Alignment"
                lblArea.Visible = True
                ' CInt uses banker's rounding, so a stored "400.5" shows as 400.
                lblArea.Text = CInt(BoxArea(1))
                AllowOrientate = False
                mnuWptTxt.Enabled = True
                mnuGMaps.Enabled = True
                mnuEditDrift.Enabled = True
                mnuEditTS.Enabled = True

                If SavedFile = "" Then
                    cmbLegs.SelectedIndex = 0
                    StartWpt = 1
                Else
                    StartWpt = cmbLegs.SelectedIndex + 1
                End If
                txtTS.Focus()

            ' Configures the form the same way as case 4 apart from the repeated menu lines.
            Case 5
                lblDrift.Text = "Estimated Target Driftline:"
                lblDriftline.Text = Format(DriftLine, "000")
                txtEstDrift.Text = Format(DriftLine, "000")
                txtEstDrift.Visible = True
                chkDrift.Enabled = True

                If TrkSpace > 0 Then
                    txtTS.Text = TrkSpace
                    lblTS.Text = TrkSpace
                    chkLegs.Checked = True
                End If

                If TrkSpace = 0 Then
                    chkLegs.Checked = False
                End If

                mnuEditSearch.Enabled = True
                mnuWptTxt.Enabled = True
                mnuWptPDF.Enabled = True
                mnuWptPrt.Enabled = True
                mnuGPX.Enabled = True
                mnuGMaps.Enabled = True
                mnuEditDrift.Enabled = True
                mnuEditTS.Enabled = True

                cmbSizeDisplay = 1 'show Track SPacing in units selected
                cmbSize.SelectedIndex = 1
                cmbSize.Enabled = False
                lblTrkSpace.Text = "Track Spacing:"
                lblOrientate.Text = "Search Area Orientation:"
                lblOrientation.Visible = True
                lblOrientation.Text = Format(ManOrienate, "000")
                txtOrientation.Text = Format(ManOrienate, "000")
                lblLegAlign.Text = "Search Leg Alignment"
                lblArea.Visible = True
                lblArea.Text = CInt(BoxArea(1))
                AllowOrientate = False

                If SavedFile = "" Then
                    cmbLegs.SelectedIndex = 0
                    StartWpt = 1
                Else
                    StartWpt = cmbLegs.SelectedIndex + 1
                End If
                txtTS.Focus()
        End Select

        ' Bounded areas take no track spacing, so the spacing and legs options are cleared and
        ' disabled for every search type; a bounded area is allocated by sub-areas.
        If Bounded = True Then
            txtTS.Text = ""
            txtTS.Enabled = False
            TrkSpace = 0
            chkLegs.Checked = False
            chkLegs.Visible = False
            mnuEditTS.Enabled = False
            cmbLegs.Enabled = False
        Else
            ' Val reads leading digits only, so empty or non-numeric text gives 0 and disables
            ' waypoint export, map and allocation menus. For example, Val("0.5") keeps them
            ' enabled, and Val("abc") disables them.
            If Val(txtTS.Text) = 0 Then
                mnuWptPDF.Enabled = False
                mnuWptTxt.Enabled = False
                mnuWptPrt.Enabled = False
                mnuGPX.Enabled = False
                mnuGMaps.Enabled = False
                mnuAllocate.Enabled = False
            End If
        End If

        ' chkLegs ends checked on every path that reaches this point, whatever the case blocks or
        ' the Bounded branch set.
        chkLegs.Checked = True

        mnuSave.Enabled = True
        ' A string is greater than "" only when it is non-empty, so Save As is offered only once
        ' the plan has a file name.
        If SavedFile > "" Then mnuSaveAs.Enabled = True

        ' The wizard chooses the driftline label from Solution_One(16): values below 3 show the
        ' calculated line, and other values show the editable estimate. Track spacing comes from
        ' Solution_Three(2) unless the area is bounded.
        If WizardActive = True Then

            If Solution_One(16) < 3 Then
                lblDrift.Text = "Calculated Target Driftline:"
                lblDriftline.Text = Format(DriftLine, "000")
                txtEstDrift.Visible = False
            Else
                lblDrift.Text = "Estimated Target Driftline:"
                txtEstDrift.Text = Format(DriftLine, "000")
                txtEstDrift.Visible = True
            End If

            If Bounded = False Then
                TrkSpace = Solution_Three(2)
                txtTS.Text = TrkSpace
            End If

            lblTS.Visible = True
            ' File and export menus stay locked while the wizard runs, but mnuEditSearch is
            ' enabled again further down, so it ends up enabled.
            mnuEditSearch.Enabled = False
            mnuNew.Enabled = False
            mnuOpen.Enabled = False
            mnuSave.Enabled = False
            mnuSaveAs.Enabled = False
            mnuWPTS.Enabled = False
            mnuGMaps.Enabled = False
            mnuAllocate.Enabled = False
            btnWizard.Visible = True
            chkLegs.Checked = True
            mnuEditSearch.Enabled = True
            pictWizardBall.Visible = True
            pictWizRtn.Visible = True
        End If

        ' Runs after the wizard block, so an imported plan always shows the calculated driftline.
        ' It also sets BoolDirty, so closing the form asks to save.
        If Imported = True Then
            lblDrift.Text = "Calculated Target Driftline:"
            lblDriftline.Text = Format(DriftLine, "000")
            txtEstDrift.Visible = False
            BoolDirty = True
        End If

        Loading = False

        RefreshCoords() 'included here due to speed of Activated event.

    End Sub

    ''' <summary>
    ''' The second assignment runs every time, so Firstload is False after every activation whatever
    ''' it held before.
    ''' </summary>
    Private Sub frmCoords_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Firstload = False Then Firstload = True
        Firstload = False
    End Sub


    ''' <summary>
    ''' No save prompt appears while the wizard is active. Clearing Imported means the next Setup
    ''' call skips the import handling.
    ''' </summary>
    Private Sub frmCoords_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If WizardActive = False Then CheckSave()
        Imported = False
    End Sub

    Private Sub frmCoords_ImeModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ImeModeChanged

    End Sub

    ''' <summary>
    ''' Clears the file name and title, applies the grid masks and clears the dirty flag. It then
    ''' uses Hemi and Merid directly as combo indices, so each must be a valid index for its combo.
    ''' </summary>
    Private Sub frmCoords_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FileName = ""
        MyTitle = ""
        Call gridBufferMask()
        Call gridManualMask()
        Call gridTrkLineMask()

        BoolDirty = False

        cmbRadLat.SelectedIndex = Hemi
        cmbRadLong.SelectedIndex = Merid

        ' Setup is not called from here while the wizard is active, so Reset and the CoordType
        ' layout do not run on this load.
        If WizardActive = True Then Exit Sub

        Call Setup()

    End Sub

End Class
