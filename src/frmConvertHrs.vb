''' <summary>
''' Turns actual search hours at the actual search speed into hours at the worksheet's reference speed
''' (the number after "@" in lblKts: "= Hours @ 120 kts", or 10 kts as frmVSLsearch sets it); the
''' result is dragged into txtAvHrs.
''' </summary>
Public Class frmConvertHrs

    Private Sub Convert(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHrs.TextChanged, txtSpeed.TextChanged
        Dim Kts As Double = Val(Mid(lblKts.Text, InStr(lblKts.Text, "@") + 1))
        If Val(txtHrs.Text) > 0 And Val(txtSpeed.Text) > 0 And Kts > 0 Then
            lblResult.Text = Format(Val(txtHrs.Text) * Val(txtSpeed.Text) / Kts, "0.0")
        Else
            lblResult.Text = ""
        End If
    End Sub

    Private Sub lblResult_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblResult.MouseDown
        If lblResult.Text <> "" Then lblResult.DoDragDrop(lblResult.Text, DragDropEffects.Copy)
    End Sub

    Private Sub mnuTopMost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        TopMost = Not TopMost
        mnuTopMost.Checked = TopMost
    End Sub
End Class
