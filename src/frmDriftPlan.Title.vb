' Tracks unsaved or unprocessed changes through the window title: SetTitle appends " *", and the
' TextChanged handler turns btnProcess red whenever the title ends in "*". numDre_ValueChanged
' marks the title this way and reruns the current calculation once Processed is set. btnBack_Click
' hides grpNew, re-enables menus and restores an unmarked title. Shared state includes Processed,
' FileName, MyTitle, CalcType and SavedFile.
Partial Public Class frmDriftPlan
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLightCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTimeCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpNew As System.Windows.Forms.GroupBox

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnuWind.Enabled = True
        mnuLightCalc.Enabled = True
        mnuTimeCalc.Enabled = True
        ' Output menus return only after a calculation has been processed, and Save As also needs
        ' a non-empty SavedFile.
        If Processed = True Then
            mnuTxtPlot.Enabled = True
            mnuPDFPlot.Enabled = True
            mnuSave.Enabled = True
            If SavedFile > "" Then mnuSaveAs.Enabled = True
            mnuPrint.Enabled = True
            mnuSARCMap.Enabled = True
            mnuCoords.Enabled = True
            mnuWizard.Enabled = True
        End If
        If FileName = "" Then
            Me.Text = "Drift Planning (WS 1}"
        Else
            Text = MyTitle
        End If
        mnuNew.Enabled = True
        grpNew.Visible = False
    End Sub

    Private Sub numDre_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Processed = True Then
            SetTitle()
            ' CalcType 1 reruns route processing and 2 reruns coastal processing, while any other
            ' value only marks the title.
            If CalcType = 1 Then
                ProcessRoute()
            End If
            If CalcType = 2 Then
                ProcessCoastal()
            End If
        End If
    End Sub

    Private Sub frmDriftPlan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' With an empty title L is 0, so Mid throws and the empty Catch leaves the colour
            ' unchanged.
            Dim L As Integer = Len(Me.Text)
            If Mid(Me.Text, L, 1) = "*" Then
                btnProcess.ForeColor = Color.Red
            Else
                btnProcess.ForeColor = Color.Black
            End If
        Catch ex As Exception
        End Try
    End Sub

    Sub SetTitle()
        If FileName = "" Then
            Me.Text = "Drift Planning (WS 1} *"
        Else
            Text = MyTitle & " *"
        End If
    End Sub

    ''' <summary>
    ''' Keeps the menu check mark in step with the form's TopMost state.
    ''' </summary>
    Private Sub mnuTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.TopMost = True Then
            Me.TopMost = False
            mnuTopMost.Checked = False
        Else
            Me.TopMost = True
            mnuTopMost.Checked = True
        End If
    End Sub
End Class
