' Handles the input controls and menu commands of the drift-planning form. Once Processed is True,
' an edit to any watched input calls SetTitle to add " *" to the caption. That caption change
' fires the form's TextChanged handler, which turns btnProcess red, while btnBack restores the
' plain caption and turns it black again. Latitude and longitude boxes are normalised and checked
' when they lose focus. The two date pickers write the chosen day into the start and end search
' boxes in the order chosen by SARC_DTG.
Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses of the CloseUp handlers below can attach to these
    ''' pickers.
    ''' </summary>
    Friend WithEvents dtStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEnd As System.Windows.Forms.DateTimePicker

    Private Sub mnuCoords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCoords.Click
        ' Coords is refused while the Wizard runs, and only one Coords window is allowed, so
        ' SendToCoords runs only when frmCoords is hidden.
        If WizardActive = True Then
            MsgBox("This feature is not available while the Wizard is active", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If
        If frmCoords.Visible = True Then
            MsgBox("The Coords module is already in use. Please close Coords before proceeding.", MsgBoxStyle.Information, "SAR Calculator")
        Else
            SendToCoords()
        End If
    End Sub

    Private Sub mnuSARCMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSARCMap.Click
        SARC_Map_File()
    End Sub

    Private Sub lblTarget_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTarget.TextChanged
        If Processed = True Then SetTitle()
    End Sub

    Private Sub txtLat_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLat.LostFocus
        Dim Lat As String

        ' AutoLatitude rewrites the raw entry before CheckLat validates it. Assigning the text
        ' raises txtLat_TextChanged, which can mark the form as changed.
        Lat = AutoLatitude(sender.text)
        sender.text = Lat

        CheckLat(sender.text, sender)
    End Sub

    Private Sub txtLat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLat.TextChanged
        If Processed = True Then SetTitle()
    End Sub

    Private Sub cmbLat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLat.SelectedIndexChanged
        If Processed = True Then SetTitle()
    End Sub

    Private Sub txtLong_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLong.LostFocus
        Dim Lon As String

        ' Same order as latitude: AutoLongitude normalises the text first, and CheckLon then
        ' validates the rewritten value.
        Lon = AutoLongitude(sender.text)
        sender.text = Lon

        CheckLon(sender.text, sender)
    End Sub

    Private Sub txtLong_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLong.TextChanged
        If Processed = True Then SetTitle()
    End Sub

    Private Sub cmbLong_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLong.SelectedIndexChanged
        If Processed = True Then SetTitle()
    End Sub

    Private Sub txtLKPDTG_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKPDTG.LostFocus
        CheckDate(sender.text, sender)
    End Sub

    Private Sub txtLKPDTG_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLKPDTG.TextChanged
        If Processed = True Then SetTitle()
    End Sub


    Private Sub numDe_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numDe.ValueChanged
        ' Beyond marking the caption, a change to this value after processing reruns
        ' GetProcessProcedure.
        If Processed = True Then
            SetTitle()
            GetProcessProcedure()
        Else
        End If
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Leaving the new-file panel re-enables the menus. Output, save, print, map, Coords and
        ' Wizard items return only after processing, and Save As also needs SavedFile to be
        ' non-empty.
        mnuWind.Enabled = True
        mnuLightCalc.Enabled = True
        mnuTimeCalc.Enabled = True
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
        ' Setting the caption without " *" makes the TextChanged handler turn btnProcess black.
        If FileName = "" Then
            Me.Text = "Drift Planning (WS 1}"
        Else
            Me.Text = MyTitle
        End If
        mnuNew.Enabled = True
        Me.grpNew.Visible = False
    End Sub

    Private Sub numDre_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numDre.ValueChanged
        If Processed = True Then
            SetTitle()
            GetProcessProcedure()
        Else
        End If
    End Sub

    Private Sub frmDriftPlan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Dim l As Integer
        Dim Ch As String

        Try
            ' For an empty caption the length is 0, and Mid with start 0 throws. The empty Catch
            ' then leaves the button colour as it was.
            l = Microsoft.VisualBasic.Len(Me.Text)
            Ch = Microsoft.VisualBasic.Mid(Me.Text, l, 1)

            ' A caption ending in "*" means inputs changed after processing, so btnProcess is
            ' shown in red.
            If Ch = "*" Then
                Me.btnProcess.ForeColor = Color.Red
            Else
                Me.btnProcess.ForeColor = Color.Black
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The caption is built from FileName or MyTitle plus " *". Replacing it, rather than
    ''' appending, keeps repeated calls from stacking asterisks.
    ''' </summary>
    Public Sub SetTitle()
        If FileName = "" Then
            Me.Text = "Drift Planning (WS 1} *"
        Else
            Me.Text = MyTitle & " *"
        End If
    End Sub

    Private Sub mnuTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        ' The menu check mark is kept in step with the form's TopMost state on each toggle.
        If Me.TopMost = True Then
            Me.TopMost = False
            Me.mnuTopMost.Checked = False
        Else
            Me.TopMost = True
            Me.mnuTopMost.Checked = True
        End If
    End Sub

    Private Sub dtStart_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtStart.CloseUp
        Dim d, m, y, z As String
        Dim dt As System.DateTime

        dt = Me.dtStart.Value
        d = Format(dt.Day, "00")
        m = Format(dt.Month, "00")
        y = Format(dt.Year, "0000")

        ' The time part is filled only when the picked day equals today's UTC date, using the
        ' current UTC hour and minute. Any other day gets 0000.
        If (dt.Date = System.DateTime.UtcNow.Date) Then
            z = Format(System.DateTime.UtcNow.Hour, "00") & Format(System.DateTime.UtcNow.Minute, "00")
        Else
            z = "0000"
        End If

        ' With SARC_DTG 1, day 7 and month 9 give "0709", then the four-digit year, then the time.
        ' Case 2 swaps day and month, and case 3 starts with the year. Any other value leaves the
        ' box unchanged.
        Select Case SARC_DTG
            Case 1
                Me.txtStartSearch.Text = d & m & y & z
            Case 2
                Me.txtStartSearch.Text = m & d & y & z
            Case 3
                Me.txtStartSearch.Text = y & m & d & z
        End Select

        ' Moving focus into the box means leaving it later runs CheckDate on the generated text.
        Me.txtStartSearch.Focus()
    End Sub
    Private Sub dtEnd_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtEnd.CloseUp
        Dim d, m, y, z As String
        Dim dt As System.DateTime

        dt = Me.dtEnd.Value
        d = Format(dt.Day, "00")
        m = Format(dt.Month, "00")
        y = Format(dt.Year, "0000")

        ' Same rule as the start picker: the current UTC hour and minute are used only for today's
        ' UTC date, and 0000 otherwise.
        If (dt.Date = System.DateTime.UtcNow.Date) Then
            z = Format(System.DateTime.UtcNow.Hour, "00") & Format(System.DateTime.UtcNow.Minute, "00")
        Else
            z = "0000"
        End If

        ' Uses the same field orders as the start picker, so both search boxes follow one SARC_DTG
        ' setting.
        Select Case SARC_DTG
            Case 1
                Me.txtEndSearch.Text = d & m & y & z
            Case 2
                Me.txtEndSearch.Text = m & d & y & z
            Case 3
                Me.txtEndSearch.Text = y & m & d & z
        End Select

        Me.txtEndSearch.Focus()
    End Sub
    Private Sub txtStartSearch_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartSearch.LostFocus
        ' CheckDate validates typed or picker-generated text in the box that raised the event.
        CheckDate(sender.text, sender)
    End Sub

    Private Sub txtStartSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartSearch.TextChanged
        If Processed = True Then SetTitle()
    End Sub

    Private Sub txtEndSearch_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEndSearch.LostFocus
        ' Validates the end search text in the same way as the start box.
        CheckDate(sender.text, sender)
    End Sub

    Private Sub txtEndSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEndSearch.TextChanged
        If Processed = True Then SetTitle()
    End Sub


End Class
