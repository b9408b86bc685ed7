''' <summary>
''' Actual Search Hours = total endurance - transit out - transit back - fuel reserves - operational
''' allowances; a distance-time-speed bar for transit times; area = ASH x search speed x track spacing.
''' </summary>
Public Class frmFuel
    ' Standard fuel reserves (after CASA CAAP 234-1, Guidelines for aircraft fuel requirements): a
    ' fixed reserve of 45 min for piston aeroplanes, 30 min for turbine aeroplanes and 20 min for
    ' helicopters, and a variable reserve of 10 % of the trip.
    Private ReadOnly FixedReserve() As Double = {0.75, 0.5, 1 / 3}
    Private Const VariableReserve As Double = 0.1

    Private Sub SetReserves(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReserves.CheckedChanged, cmbClass.SelectedIndexChanged, txtEndurance.TextChanged
        txtReserves.Enabled = Not chkReserves.Checked
        If chkReserves.Checked And cmbClass.SelectedIndex >= 0 And Val(txtEndurance.Text) > 0 Then
            ' Endurance = trip x (1 + variable reserve) + fixed reserve.
            Dim Fixed As Double = FixedReserve(cmbClass.SelectedIndex)
            Dim Trip As Double = (Val(txtEndurance.Text) - Fixed) / (1 + VariableReserve)
            txtReserves.Text = Format(Val(txtEndurance.Text) - Trip, "0.0#")
        End If
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        If Val(txtEndurance.Text) <= 0 Then
            MsgBox("Please check that all fields have a value.", vbExclamation, Text)
            Exit Sub
        End If
        Dim ASH As Double = Val(txtEndurance.Text) - Val(txtTransitOut.Text) - Val(txtTransitBack.Text) - Val(txtReserves.Text) - Val(txtAllowances.Text)
        lblASH.Text = Format(ASH, "0.0#")
        lblASH.ForeColor = If(ASH > 0, Color.Black, Color.Red)
    End Sub

    Private Sub btnDTS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDTS.Click
        Dim D As Double = Val(txtDist.Text), T As Double = Val(txtTime.Text), S As Double = Val(txtSpeed.Text)
        If D > 0 And S > 0 And T = 0 Then
            txtTime.Text = Format(D / S, "0.0#")
        ElseIf D > 0 And T > 0 And S = 0 Then
            txtSpeed.Text = Format(D / T, "0")
        ElseIf T > 0 And S > 0 And D = 0 Then
            txtDist.Text = Format(T * S, "0.0")
        Else
            MsgBox("You must leave one of the three fields clear for a calculation to take place. Complete two of the three fields only.", vbExclamation, Text)
        End If
    End Sub

    Private Sub btnDTSClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDTSClear.Click
        txtDist.Text = ""
        txtTime.Text = ""
        txtSpeed.Text = ""
    End Sub

    Private Sub btnArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArea.Click
        If Val(lblASH.Text) <= 0 Or Val(txtSearchSpeed.Text) <= 0 Or Val(txtTrkSpace.Text) <= 0 Then
            MsgBox("Please check that all fields have a value.", vbExclamation, Text)
            Exit Sub
        End If
        lblArea.Text = Format(Val(lblASH.Text) * Val(txtSearchSpeed.Text) * Val(txtTrkSpace.Text), "#,##0")
    End Sub

    Private Sub mnuTopMost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        TopMost = Not TopMost
        mnuTopMost.Checked = TopMost
    End Sub
End Class
