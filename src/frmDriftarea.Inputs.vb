' Handles a drift-planning form's menu state, its title-based unsaved-changes marker,
' recalculation when an input changes, and filling the search start and end boxes from a date
' picker. SetTitle appends " *" to the caption, and the text-changed handler reads that trailing
' star to turn the process button red. Returning from the new-plan panel rewrites the caption
' without the star, so the button goes black again. Recalculation and the output menus depend on
' the shared Processed flag, and CalcType chooses between the route and coastal calculations.
Partial Public Class frmDriftarea
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtEndSearch As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtStartSearch As System.Windows.Forms.MaskedTextBox

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'This procedure toggle the controls for DriftAreaPlan
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        mnuWind.Enabled = True
        mnuLightCalc.Enabled = True
        mnuTimeCalc.Enabled = True
        If Processed Then
            mnuTxtPlot.Enabled = True
            mnuPDFPlot.Enabled = True
            mnuSave.Enabled = True
            If SavedFile > "" Then mnuSaveAs.Enabled = True
            mnuPrint.Enabled = True
            mnuSARCMap.Enabled = True
            mnuCoords.Enabled = True
            mnuWizard.Enabled = True
        End If

        ' Writing the caption without the star clears the changed marker, which resets the process
        ' button colour.
        If FileName = "" Then
            Me.Text = "Drift Planning (WS 1}"
        Else
            Me.Text = MyTitle
        End If

        mnuNew.Enabled = True
        grpNew.Visible = False
    End Sub

    Private Sub numDre_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Before the first process run, changes are ignored. Afterwards the plan is marked changed
        ' and rerun. CalcType 1 reruns the route calculation and 2 the coastal one; any other
        ' value only updates the title.
        If Processed Then
            SetTitle()
            If CalcType = 1 Then
                ProcessRoute()
            End If
            If CalcType = 2 Then
                ProcessCoastal()
            End If
        End If
    End Sub

    Private Sub frmDriftPlan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' An empty caption makes Mid fail, and the Try absorbs that case.
        Try
            Dim mylen As Integer = Len(Me.Text)

            If Mid(Me.Text, mylen, 1) = "*" Then
                btnProcess.ForeColor = Color.Red
            Else
                btnProcess.ForeColor = Color.Black
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub SetTitle()
        'Append the Star for Change.

        If FileName = "" Then
            Me.Text = "Drift Planning (WS 1} *"
        Else
            Me.Text = MyTitle & " *"
        End If
    End Sub

    Private Sub mnuTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.TopMost = True Then
            Me.TopMost = False
            mnuTopMost.Checked = False
        Else
            Me.TopMost = True
            mnuTopMost.Checked = True
        End If
    End Sub

    Private Sub mnuWindCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' TheSource must be set before the dialog opens. A top-most form gives up TopMost while
        ' the modal wind dialog is shown, then takes it back.
        frmAvgWind.TheSource = 1
        If Me.TopMost Then
            Me.TopMost = False
            frmAvgWind.ShowDialog()
            Me.TopMost = True
        Else
            frmAvgWind.ShowDialog()
        End If
    End Sub

    Private Sub dtStart_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both closing handlers read dtTarget. For example, day 5 and month 3 with SARC_DTG 1 give
        ' "0503", then the four-digit year, then "0000" on a day other than the current UTC day.
        Dim myDay As String = Format(dtTarget.Value.Day, "00")
        Dim myMonth As String = Format(dtTarget.Value.Month, "00")
        Dim MyYear As String = Format(dtTarget.Value.Year, "0000")
        Dim myNow As String
        ' The selected date is compared with the current UTC date. When it matches, the
        ' current UTC time fills HHMM; otherwise the time is 0000.
        If dtTarget.Value.Date <> DateTime.UtcNow.Date Then
            myNow = "0000"
        Else
            myNow = Format(DateTime.UtcNow.Hour, "00") & Format(DateTime.UtcNow.Minute, "00")
        End If
        ' An SARC_DTG value outside 1 to 3 leaves the box unchanged, but focus still moves to it.
        Select Case SARC_DTG
            Case 1 '1"DD/MM/YYYY HHMM"
                txtStartSearch.Text = myDay & myMonth & MyYear & myNow
            Case 2 '2"MM/DD/YYYY HHMM"
                txtStartSearch.Text = myMonth & myDay & MyYear & myNow
            Case 3 'Case 3' 3"YYYY/MM/DD HhMM"
                txtStartSearch.Text = MyYear & myMonth & myDay & myNow
        End Select
        txtStartSearch.Focus()
    End Sub

    ''' <summary>
    ''' Builds the same digit string as the start handler, but writes it into the end box.
    ''' </summary>
    Private Sub dtEnd_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim myDay As String = Format(dtTarget.Value.Day, "00")
        Dim myMonth As String = Format(dtTarget.Value.Month, "00")
        Dim MyYear As String = Format(dtTarget.Value.Year, "0000")
        Dim myNow As String
        If dtTarget.Value.Date <> DateTime.UtcNow.Date Then
            myNow = "0000"
        Else
            myNow = Format(DateTime.UtcNow.Hour, "00") & Format(DateTime.UtcNow.Minute, "00")
        End If
        Select Case SARC_DTG
            Case 1 '1"DD/MM/YYYY HHMM"
                txtEndSearch.Text = myDay & myMonth & MyYear & myNow
            Case 2 '2"MM/DD/YYYY HHMM"
                txtEndSearch.Text = myMonth & myDay & MyYear & myNow
            Case 3 'Case 3' 3"YYYY/MM/DD HhMM"
                txtEndSearch.Text = MyYear & myMonth & myDay & myNow
        End Select
        txtEndSearch.Focus()
    End Sub


End Class
