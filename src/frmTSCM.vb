''' <summary>
''' Track Space (M): the sweep widths of a target for vessel search (modMARtables: VSL for vessels,
''' targets 1 to 22, two platform columns; MERSHIP for merchant ships, targets 1 to 9) corrected for
''' weather and fatigue; with a practical track spacing S the coverage C = W / S and POD. Apply hands
''' the chosen row to Maritime Search.
''' </summary>
Public Class frmTSCM
    ''' <summary>
    ''' The two sweep-width column labels for vessel targets; index 0 and 1 line up with
    ''' SweepWidth(0) and SweepWidth(1) in Calculate.
    ''' </summary>
    Private ReadOnly Platforms() As String = {"Small Vessel", "Large Vessel"}
    ''' <summary>
    ''' The list position plus one is the MERSHIP target number, so "Person in Water" at index 0 is
    ''' target 1 and "Boat 24m" is target 9.
    ''' </summary>
    Private ReadOnly MerchantTargets() As String = {"Person in Water", "4 Person Liferaft", "6 Person Liferaft", "15 Person Liferaft", "25 Person Liferaft", "Boat less than 5m", "Boat 7m", "Boat 12m", "Boat 24m"}

    Private Sub frmTSCM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lvSW.Columns(0).Text = "Search Platform"
        ' Calculate exits until all four boxes have a selection, so of these defaults only the
        ' ones set after the others are filled produce the first table.
        cmbPlatform.SelectedIndex = 0
        cmbVis.SelectedIndex = 2
        cmbWeather.SelectedIndex = 0
        cmbFatigue.SelectedIndex = 1
    End Sub

    Private Sub frmTSCM_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown, Me.VisibleChanged
        ' Handling VisibleChanged as well as Shown re-checks this each time a hidden form is shown
        ' again. Wizard mode hides Apply, which lets the wizard button appear.
        btnWizard.Visible = WizardActive And Not btnApply.Visible
    End Sub

    Private ReadOnly Property Merchant() As Boolean
        Get
            Return cmbPlatform.SelectedIndex = 1
        End Get
    End Property

    Private Sub cmbPlatform_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlatform.SelectedIndexChanged
        ' MERSHIP has no column for the last visibility, "Excellent".
        If Merchant And cmbVis.Items.Count = 6 Then
            ' Moving off "Excellent" before it is removed keeps a valid visibility selected. The
            ' item counts make the add and the remove happen once per switch.
            If cmbVis.SelectedIndex = 5 Then cmbVis.SelectedIndex = 4
            cmbVis.Items.RemoveAt(5)
        ElseIf Not Merchant And cmbVis.Items.Count = 5 Then
            cmbVis.Items.Add("Excellent")
        End If
        cmbTarget.Items.Clear()
        If Merchant Then
            cmbTarget.Items.AddRange(MerchantTargets)
        Else
            ' Vessel targets are numbered 1 to 22, so "Target n" sits at index n − 1.
            For i As Integer = 1 To 22
                cmbTarget.Items.Add("Target " & i)
            Next
        End If
        cmbTarget.SelectedIndex = 0
    End Sub

    Private Sub Inputs_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTarget.SelectedIndexChanged, cmbVis.SelectedIndexChanged, cmbWeather.SelectedIndexChanged, cmbFatigue.SelectedIndexChanged
        Calculate()
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Calculate()
    End Sub

    Private Sub txtS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS.KeyUp
        ' Anything that is not numeric is wiped, except a lone "." so a decimal can be typed from
        ' its start. For example, "2a" becomes empty.
        If Not IsNumeric(txtS.Text) And txtS.Text <> "." Then txtS.Text = ""
        Calculate()
    End Sub

    Public Sub Calculate()
        If cmbTarget.SelectedIndex < 0 Or cmbVis.SelectedIndex < 0 Or cmbWeather.SelectedIndex < 0 Or cmbFatigue.SelectedIndex < 0 Then Exit Sub
        Dim Target As Integer = cmbTarget.SelectedIndex + 1
        Dim CF As Double
        ' Both columns are cleared before the lookup, so a column the lookup leaves unset reads 0
        ' rather than an earlier result.
        SweepWidth(0) = 0
        SweepWidth(1) = 0
        If Merchant Then
            MERSHIP(Target, cmbVis.SelectedIndex)
            CF = MVWeatherCF(Target, cmbWeather.SelectedIndex)
        Else
            VSL(Target, cmbVis.SelectedIndex)
            CF = VSLWeatherCF(Target, cmbWeather.SelectedIndex)
        End If
        ' The weather factor is multiplied by the fatigue factor; for example 0.9 × 0.9 gives CF
        ' 0.81.
        CF *= MARFatigueCF(cmbFatigue.SelectedIndex)
        ' Val gives 0 for empty text or a lone ".", so while S is not positive the rows show W
        ' only.
        Dim S As Double = Val(txtS.Text)
        lvSW.Items.Clear()
        ' The merchant table gives one row, and the vessel table gives two, one per platform.
        For i As Integer = 0 To If(Merchant, 0, 1)
            ' For example, W 3.4 × CF 0.81 = 2.754, which is stored as 2.75.
            CorrectW(i) = Math.Round(SweepWidth(i) * CF, 2)
            Dim Item As New ListViewItem(If(Merchant, cmbPlatform.Text, Platforms(i)))
            Item.SubItems.Add(Format(CorrectW(i), "0.0#"))
            If S > 0 Then
                ' Coverage C = W / S; for example, 2.75 / 2.5 shows as "1.1".
                Item.SubItems.Add(Format(CorrectW(i) / S, "0.0#"))
                Item.SubItems.Add(PODideal(CorrectW(i) / S))
            End If
            lvSW.Items.Add(Item)
        Next
    End Sub

    ''' <summary>Hands W, C, S, POD, the search platform and the target to Maritime Search.</summary>
    Private Function ApplyToWorksheet() As Boolean
        ' With no row selected, the first row is used.
        Dim Row As Integer = If(lvSW.SelectedIndices.Count > 0, lvSW.SelectedIndices(0), 0)
        ' Refuses an empty list, a corrected W of 0 or less, or a track space that is not
        ' positive.
        If lvSW.Items.Count = 0 OrElse CorrectW(Row) <= 0 Or Val(txtS.Text) <= 0 Then
            MsgBox("Please check that all fields have a value.", vbExclamation, Text)
            Return False
        End If
        With frmVSLsearch
            .lblW.Text = Format(CorrectW(Row), "0.0#")
            .lblS.Text = txtS.Text
            .lblC.Text = Format(CorrectW(Row) / Val(txtS.Text), "0.0#")
            .lblPOD.Text = PODideal(CorrectW(Row) / Val(txtS.Text))
            ' The row's label (the platform) is shown as the worksheet's search platform.
            .lblHeight.Text = lvSW.Items(Row).Text
            .statLBL.Text = cmbTarget.Text
            ' WS 8 marks the worksheet as in use. Save and Save As exit while WS is 0, and an
            ' unnamed save is offered as "Worksheet 8.scd".
            .WS = 8
            .mnuTSC.Enabled = True
            .btnTSC.Enabled = True
            ' Runs after every label is filled, so the worksheet recalculates from the applied
            ' values.
            .Calculate()
        End With
        ' frmTargetInput falls back to slot 1 when its target box is blank.
        Solution_Two(1) = cmbTarget.Text
        Solution_Two(2) = lvSW.Items(Row).Text
        Solution_Two(3) = cmbVis.Text
        Solution_Two(4) = ""
        Return True
    End Function

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' The form stays open when validation fails, so the user can correct the inputs.
        If ApplyToWorksheet() Then Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWizard.Click
        If Not ApplyToWorksheet() Then Exit Sub
        ' Hiding rather than closing keeps the inputs for a return through frmVSLsearch's wizard
        ' icon.
        Hide()
        WizardNext(frmVSLsearch)
    End Sub

    Private Sub pictWizRtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictWizRtn.Click
        Hide()
        ' Goes back to the previous wizard step: frmNWM when frmWizard's type label is "1",
        ' frmSrchRad otherwise.
        If frmWizard.lblType.Text = "1" Then frmNWM.Show() Else frmSrchRad.Show()
    End Sub

    Private Sub pictWizardBall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictWizardBall.Click
        ShowWizardHelp(frmWizardHelp.pnlTSC)
    End Sub
End Class
