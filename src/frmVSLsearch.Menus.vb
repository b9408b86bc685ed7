' Handles title, menu and window behaviour for a maritime search form. SetTitle marks the form
' dirty by ending its caption with "*", and the TextChanged handler watches that last character to
' paint btnCalc red or restore its normal colour. The TopMost setting is mirrored by the
' mnuTopMost check mark and is turned off while frmTSCM is shown modally, then restored.
Partial Public Class frmVSLsearch
    Inherits System.Windows.Forms.Form

    Dim BoolDirty As Boolean
    Public WS As Integer
    Dim Filename As String
    Dim MyTitle As String

    Friend WithEvents btnCalc As System.Windows.Forms.Button

    Private Sub pictWizRtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictWizRtn.Click
        ' Hides this form and shows frmTSCM with its apply and close buttons hidden and its wizard
        ' pictures visible.
        Me.Hide()
        frmTSCM.btnApply.Visible = False
        frmTSCM.btnClose.Visible = False
        frmTSCM.pictWizardBall.Visible = True
        frmTSCM.pictWizRtn.Visible = True
        frmTSCM.Show()
    End Sub
    Sub SetTitle()
        ' An empty Filename gives a fixed caption instead of using MyTitle.
        If Filename = "" Then
            Me.Text = "Maritime Search {WS 8} *"
        Else
            Me.Text = "Maritime Search {" & MyTitle & "}  *"
        End If
        BoolDirty = True
    End Sub
    Private Sub frmVSLsearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Dim Intlen As Integer
        Dim Msg As String
        Try
            Intlen = Len(Me.Text)
            ' Mid$ at position Len takes the caption's last character. For example, "Maritime
            ' Search {WS 8} *" yields "*". An empty caption gives Len 0, so Mid$ throws and the
            ' empty Catch ends the handler.
            Msg = Mid$(Me.Text, Intlen, 1)
            If Msg <> "*" Then
                Me.btnCalc.BackColor = System.Drawing.SystemColors.Control
            Else
                Me.btnCalc.BackColor = Color.Red
            End If
            Exit Sub


        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        If Me.TopMost = True Then
            Me.TopMost = False
            mnuTopMost.Checked = False
        Else
            Me.TopMost = True
            mnuTopMost.Checked = True
        End If
    End Sub
    Sub LoadTSCM()
        If Me.TopMost = True Then
            mnuTopMost.Checked = False
            Me.TopMost = False
            ' ShowDialog blocks until frmTSCM closes, so TopMost and its check mark are set again
            ' only after the dialog returns.
            frmTSCM.ShowDialog()

            mnuTopMost.Checked = True
            Me.TopMost = True
        Else
            frmTSCM.ShowDialog()
        End If
    End Sub

    Private Sub SearchSpeedConvertorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchSpeedConvertorToolStripMenuItem.Click
        If Me.TopMost = True Then
            ' The converter takes TopMost only when this form has it, and this handler never
            ' clears it.
            frmConvertHrs.TopMost = True
        End If
        frmConvertHrs.Text = "Convert Hours to 10 Knot Equivalent"
        frmConvertHrs.lblKts.Text = "= Hours @ 10 kts"
        frmConvertHrs.Show()

    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        ' While WS is 0, Save As does nothing.
        If WS = 0 Then Exit Sub
        SaveNew()
    End Sub
End Class
