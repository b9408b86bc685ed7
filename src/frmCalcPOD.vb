''' <summary>
''' Sums coverage factor values entered one at a time into lblCF, counts them in CountSearches, and
''' passes both to PODc to show a POD percentage and the average coverage per search. A manual
''' section instead multiplies a per-search coverage by a search count taken from text boxes before
''' calling PODc. Reset clears the labels and the counter together, and key-up handlers blank out
''' non-numeric text.
''' </summary>
Public Class frmCalcPOD
  ''' <summary>
  ''' Number of entries accepted since the last reset; it is the divisor for the average and must be
  ''' cleared whenever lblCF is cleared.
  ''' </summary>
  Dim CountSearches As Integer
  Private Sub txtCF_TextChanged(sender As Object, e As EventArgs)
  End Sub

  Private Sub lblCF_DoubleClick1(sender As Object, e As EventArgs) Handles lblCF.DoubleClick
    Dim CF As Double
    ' Topmost is turned off while the input box is open so it can appear above this form, then
    ' restored.
    If TopMost = True Then
      TopMost = False
      CF = Val(InputBox("Enter a Coverage Factor Value", "POD Calculator", ""))
      TopMost = True
    Else
      CF = Val(InputBox("Enter a Coverage Factor Value", "POD Calculator", ""))
    End If
    ' Val gives 0 for cancelled or non-numeric input, so those and negative values are neither
    ' added nor counted; e.g. lblCF "2.5" plus 1.5 becomes "4".
    If CF > 0 Then
      lblCF.Text = Val(lblCF.Text) + CF
      CountSearches = CountSearches + 1
      lblSearches.Text = CountSearches
    End If
  End Sub

  Private Sub lblAdd_Click_1(sender As Object, e As EventArgs) Handles lblAdd.Click
    Dim CF As Double
    If TopMost = True Then
      TopMost = False
      CF = Val(InputBox("Enter a Coverage Factor Value", "POD Calculator", ""))
      TopMost = True
    Else
      CF = Val(InputBox("Enter a Coverage Factor Value", "POD Calculator", ""))
    End If
    If CF > 0 Then
      lblCF.Text = Val(lblCF.Text) + CF
      CountSearches = CountSearches + 1
      lblSearches.Text = CountSearches
    End If
  End Sub

  Private Sub frmCalcPOD_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    Me.Dispose()
  End Sub

  Private Sub frmCalcPOD_Load(sender As Object, e As EventArgs) Handles MyBase.Load

  End Sub

  Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
    lblCF.Text = ""
    lblSearches.Text = ""
    lblPOD.Text = ""
    lblCFa.Text = ""
    CountSearches = 0
  End Sub

  Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
    Try
      lblPOD.Text = PODc(Val(lblCF.Text), CountSearches) & "%"
      ' Average coverage per search; e.g. a sum of 4 over 2 searches shows "2.0".
      lblCFa.Text = Format(Val(lblCF.Text / CountSearches), "0.0#")
    Catch ex As Exception
      lblPOD.Text = ""
      lblCFa.Text = ""
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub btnResetM_Click(sender As Object, e As EventArgs) Handles btnResetM.Click
    txtCF.Text = ""
    txtSrch.Text = ""
    lblPODm.Text = ""
  End Sub

  Private Sub btnCalcM_Click(sender As Object, e As EventArgs) Handles btnCalcM.Click
    Try
      ' The total coverage is per-search coverage times searches, e.g. 0.5 and 3 give PODc(1.5,
      ' 3).
      lblPODm.Text = PODc(Val(txtCF.Text * Val(txtSrch.Text)), Val(txtSrch.Text)) & "%"
    Catch ex As Exception
      lblPODm.Text = ""
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub mnuTopMost_Click(sender As Object, e As EventArgs) Handles mnuTopMost.Click
    If TopMost Then
      TopMost = False
      mnuTopMost.Checked = False
    Else
      TopMost = True
      mnuTopMost.Checked = True
    End If

  End Sub

  Private Sub txtCF_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCF.KeyUp
    If Not IsNumeric(sender.Text) Then
      ' A lone "." is kept so a value like ".5" can be typed.
      If sender.text = "." Then
        Exit Sub
      Else
        sender.Text = ""
      End If
    Else
    End If
  End Sub

  Private Sub txtSrch_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSrch.KeyUp
    If Not IsNumeric(sender.Text) Then
      sender.Text = ""

    Else
    End If
  End Sub

  Private Sub txtCF_TextChanged_1(sender As Object, e As EventArgs) Handles txtCF.TextChanged

  End Sub

End Class
