''' <summary>
''' Track Space (A): the sweep widths of a target for aircraft search (modSweepWidth) corrected for
''' weather, fatigue, speed and, for land targets, vegetation; with a practical track spacing S the
''' coverage C = W / S and POD for each search height. Apply hands the chosen row to Air Search.
''' </summary>
Public Class frmTSC
    Private ReadOnly Heights() As String = {"Low Optimum", "Optimum", "High Optimum", "Very High Optimum"}

    Private Sub frmTSC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbTarget.SelectedIndex = 4
        cmbVis.SelectedIndex = 2
        cmbPlatform.SelectedIndex = 1
        cmbWeather.SelectedIndex = 0
        cmbFatigue.SelectedIndex = 1
        cmbVeg.SelectedIndex = 0
    End Sub

    Private Sub frmTSC_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown, Me.VisibleChanged
        btnWizard.Visible = WizardActive And Not btnApply.Visible
    End Sub

    ''' <summary>The target number, 1 to 28, as modSweepWidth numbers them.</summary>
    Private ReadOnly Property Target() As Integer
        Get
            Return cmbTarget.SelectedIndex + 1
        End Get
    End Property

    Private Sub cmbPlatform_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlatform.SelectedIndexChanged
        ' Speed classes: three for fixed wing, four for helicopters.
        cmbSpeed.Items.Clear()
        If cmbPlatform.SelectedIndex = 1 Then
            cmbSpeed.Items.AddRange(New Object() {"150 kts or less", "180 kts", "210 kts"})
        Else
            cmbSpeed.Items.AddRange(New Object() {"60 kts or less", "90 kts", "120 kts", "140 kts"})
        End If
        cmbSpeed.SelectedIndex = 0
    End Sub

    Private Sub Inputs_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTarget.SelectedIndexChanged, cmbVis.SelectedIndexChanged, cmbSpeed.SelectedIndexChanged, cmbWeather.SelectedIndexChanged, cmbFatigue.SelectedIndexChanged, cmbVeg.SelectedIndexChanged
        cmbVeg.Enabled = Target <= 4
        lblVeg.Enabled = cmbVeg.Enabled
        Calculate()
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Calculate()
    End Sub

    Private Sub txtS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS.KeyUp
        If Not IsNumeric(txtS.Text) And txtS.Text <> "." Then txtS.Text = ""
        Calculate()
    End Sub

    Public Sub Calculate()
        If cmbTarget.SelectedIndex < 0 Or cmbVis.SelectedIndex < 0 Or cmbPlatform.SelectedIndex < 0 Or cmbSpeed.SelectedIndex < 0 Or cmbWeather.SelectedIndex < 0 Or cmbFatigue.SelectedIndex < 0 Then Exit Sub
        Dim Vis As Integer = cmbVis.SelectedIndex
        Dim Platform As Integer = cmbPlatform.SelectedIndex
        For i As Integer = 0 To 3
            SweepWidth(i) = 0
        Next
        ' Each sub holds its own range of targets.
        Select Case Target
            Case 1 To 4 : LandTarget(Target, Vis)
            Case 5 To 6 : PIW(Target, Platform, Vis)
            Case 7 To 14 : Raft(Target, Platform, Vis)
            Case 15 To 19 : Boat(Target, Platform, Vis)
            Case 20 To 25 : Sail(Target, Platform, Vis)
            Case Else : Ship(Target, Platform, Vis)
        End Select
        Dim CF As Double = WeatherCF(Target, cmbWeather.SelectedIndex) * FatigueCF(cmbFatigue.SelectedIndex) * SpeedCF(Target, Platform, cmbSpeed.SelectedIndex)
        If Target <= 4 Then CF *= VegCF(Target, cmbVeg.SelectedIndex)
        Dim S As Double = Val(txtS.Text)
        lvSW.Items.Clear()
        For i As Integer = 0 To 3
            CorrectW(i) = Math.Round(SweepWidth(i) * CF, 2)
            Dim Item As New ListViewItem(Heights(i))
            Item.SubItems.Add(Format(CorrectW(i), "0.0#"))
            If S > 0 Then
                Item.SubItems.Add(Format(CorrectW(i) / S, "0.0#"))
                Item.SubItems.Add(PODideal(CorrectW(i) / S))
            End If
            lvSW.Items.Add(Item)
        Next
    End Sub

    ''' <summary>The chosen row (the first with a sweep width when none is selected), or -1.</summary>
    Private Function Chosen() As Integer
        If lvSW.SelectedIndices.Count > 0 Then Return lvSW.SelectedIndices(0)
        For i As Integer = 0 To lvSW.Items.Count - 1
            If CorrectW(i) > 0 Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Hands W, C, S, POD, the search height and the target to Air Search.</summary>
    Private Function ApplyToWorksheet() As Boolean
        Dim Row As Integer = Chosen()
        If Row < 0 Or Val(txtS.Text) <= 0 Then
            MsgBox("Please check that all fields have a value.", vbExclamation, Text)
            Return False
        End If
        With frmAirSearch
            .lblW.Text = Format(CorrectW(Row), "0.0#")
            .lblS.Text = txtS.Text
            .lblC.Text = Format(CorrectW(Row) / Val(txtS.Text), "0.0#")
            .lblPOD.Text = PODideal(CorrectW(Row) / Val(txtS.Text))
            .lblHeight.Text = Heights(Row)
            .statLBL.Text = cmbTarget.Text
            .WS = If(Target <= 4, 3, 2)
            .mnuTSC.Enabled = True
            .btnTSC.Enabled = True
            .Calculate()
        End With
        Solution_Two(1) = cmbTarget.Text
        Solution_Two(2) = cmbPlatform.Text
        Solution_Two(3) = cmbVis.Text
        Solution_Two(4) = Heights(Row)
        Return True
    End Function

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        If ApplyToWorksheet() Then Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>The wizard's way on: a sector search goes straight to Coords, otherwise to the compromise step.</summary>
    Private Sub btnWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWizard.Click
        If Not ApplyToWorksheet() Then Exit Sub
        Hide()
        WizardNext(frmAirSearch)
    End Sub

    Private Sub pictWizRtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictWizRtn.Click
        Hide()
        If frmWizard.lblType.Text = "1" Then frmNWM.Show() Else frmSrchRad.Show()
    End Sub

    Private Sub pictWizardBall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictWizardBall.Click
        ShowWizardHelp(frmWizardHelp.pnlTSC)
    End Sub
End Class
