' Toggles whether the form stays above other windows, from either a picture click or a menu item,
' and sets ClockRegion before calling SetLabels on a button click. The picture handler updates
' only its tooltip, and the menu handler updates only its check mark.
Partial Public Class frmClocks
    Inherits System.Windows.Forms.Form

    Private Sub pictOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictOnTop.Click
        ' The tooltip text is set to describe the state just entered.
        If Me.TopMost Then
            Me.TopMost = False
            Me.ToolTip1.SetToolTip(Me.pictOnTop, "Always on Top (off)")
        Else
            Me.TopMost = True
            Me.ToolTip1.SetToolTip(Me.pictOnTop, "Always on Top")
        End If
    End Sub

    Private Sub mnuTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        ' The check mark is kept equal to the new TopMost value.
        If Me.TopMost Then
            Me.TopMost = False
            Me.mnuTopMost.Checked = False
        Else
            Me.TopMost = True
            Me.mnuTopMost.Checked = True
        End If
    End Sub

    Private Sub btnIndian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndian.Click
        ClockRegion = 5
        SetLabels()
    End Sub

End Class
