Imports System.IO

Partial Public Class frmAllocation
    Inherits System.Windows.Forms.Form

#Region "Toolbar buttons"
    Private Sub tsBrief_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBrief.Click
        'Validates the Aircraft Allocation sheet, then calls Create_Map_File and Create_PDF_Brief

        Dim Missing As String, intAns As Integer
        If pnlSummary.Visible Then
            MsgBox("Please close the Search Summary editor before proceeding", MsgBoxStyle.Information, "SAR Calculator") : Exit Sub
        End If

        ' Commits the cell being edited, so its value is both counted as a change and checked
        ' below.
        gridAcftAlloc.EndEdit()

        If BoolDirty Then 'If changes have been made, ask if the user wants to save them
            intAns = MsgBox("Please save changes before publishing the briefing." & vbCrLf & "Do you want to save the changes now?", vbQuestion + vbYesNo, "SAR Calculator")
            ' Yes saves and then goes on to publish. No stops without publishing.
            If intAns = vbYes Then       'Yes
                Save()                  'Save the changes
            ElseIf intAns = vbNo Then
                Exit Sub
            End If
        End If

        'Check that all required fields are complete
        If gridAcftAlloc.CurrentRow.Cells(0).Value = "" Then Missing = gridAcftAlloc.Columns(0).HeaderText & vbCrLf
        'Cell 4 is only required for aviation resources
        If Alloc_Resource_Type = "Aviation" Then
            If gridAcftAlloc.CurrentRow.Cells(4).Value = "" Then Missing = Missing & gridAcftAlloc.Columns(4).HeaderText & vbCrLf
        End If
        If gridAcftAlloc.CurrentRow.Cells(5).Value = "" Then Missing = Missing & gridAcftAlloc.Columns(5).HeaderText & vbCrLf
        If gridAcftAlloc.CurrentRow.Cells(6).Value = "" Then Missing = Missing & gridAcftAlloc.Columns(6).HeaderText & vbCrLf
        If gridAcftAlloc.CurrentRow.Cells(7).Value = "" Then Missing = Missing & gridAcftAlloc.Columns(7).HeaderText & vbCrLf
        If gridAcftAlloc.CurrentRow.Cells(8).Value = "" Then Missing = Missing & gridAcftAlloc.Columns(8).HeaderText & vbCrLf
        ' Missing is Nothing when nothing is missing, and Nothing > "" is False.
        If Missing > "" Then
            MsgBox("Please complete the following fields before publishing the briefing:" & vbCrLf & Missing, MsgBoxStyle.Information, "SAR Calculator") : Exit Sub
        End If

        Create_Map_File(2)    'Create Map File
        Create_PDF_Brief()    'Create PDF Allocation sheet
        ' After publishing, the sheet counts as unchanged.
        BoolDirty = False
        Me.Text = "Allocation Editor"
    End Sub

    Private Sub tsNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNotes.Click
        gridAcftAlloc.CurrentRow.Cells(12).Value = tsNotes.Image
    End Sub

    Private Sub tsNoNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsNoNotes.Click
        gridAcftAlloc.CurrentRow.Cells(12).Value = tsNoNotes.Image
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnTaskNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTaskNotes.Click
        'Hide Notes pane and store note value in gridAcftAlloc
        gridAcftAlloc.CurrentRow.Cells(11).Value = Me.txtTaskNotes.Text
        ' An empty note gives the no-notes image in cell 12, so the indicator matches the text.
        If gridAcftAlloc.CurrentRow.Cells(11).Value > "" Then
            gridAcftAlloc.CurrentRow.Cells(12).Value = tsNotes.Image
        Else
            gridAcftAlloc.CurrentRow.Cells(12).Value = tsNoNotes.Image
        End If
        Me.grpTaskNotes.Visible = False
    End Sub
#End Region

#Region "Calculations and evaluations"

    Public Sub CalcTOT()
        'Calculates the TOT for the search and resource spacing in gridAcftAlloc

        Dim x As Integer, c As Single, intCurLeg As Integer, i As Integer, j As Integer, strTask As String
        Dim strResChar As String
        Dim PrevLon As Double, PrevLat As Double, Lon As Double, Lat As Double, strTar As String, intTarLeg As Integer

        ' Commits any cell still being edited so the values read below are current.
        gridAcftAlloc.EndEdit()

        ' Any exception, such as a non-numeric speed, ends the calculation with a message and
        ' leaves the cells as they were at that point.
        Try
            ' Only rows of the current search type are calculated.
            If gridAcftAlloc.CurrentRow.Cells(6).Value <> SrchType Then Exit Sub

            If SrchType <> "Bounded Area" Then
                If gridAcftAlloc.CurrentRow.Cells(7).Value = "" Then
                    'No leg allocated yet, clear time and exit
                    gridAcftAlloc.CurrentRow.Cells(9).Value = ""
                    gridAcftAlloc.CurrentRow.Cells(9).Style.ForeColor = Color.Black
                    Exit Sub
                ElseIf gridAcftAlloc.CurrentRow.Cells(7).Value > "" Then
                    'Parse the leg number range into the first and last leg
                    x = Len(gridAcftAlloc.CurrentRow.Cells(7).Value) : strTask = gridAcftAlloc.CurrentRow.Cells(7).Value
                    For j = 1 To x
                        If Mid(strTask, j, 1) = ":" Then intCurLeg = Val(Mid(strTask, 1, j - 1) * 2) - 1 : intTarLeg = Val(Mid(strTask, j + 1, x - j)) * 2 : Exit For
                    Next
                End If
                If SrchType = "Parallel Leg" Then intCurLeg = intCurLeg + 4 : intTarLeg = intTarLeg + 4   'Offset the leg numbers by 4 for Parallel Leg searches

                'Collect the allocated legs, total their distance, then insert the enroute time into gridAcftAlloc Cell(9)
                Dim sr As New System.IO.StringReader(AllocGPX)
                If SrchType = "Trackline" Or SrchType = "Sector Search" Then
                    'Determine number of legs allocated to this resource, since they are sequentially allocated based only upon the first leg number
                    strTask = sr.ReadLine : intTarLeg = 0
                    ' ReadLine returns Nothing at the end, and in VB Nothing = "" is True, so this
                    ' stops at the end or at the first blank line.
                    While True
                        intTarLeg = intTarLeg + 1 : strTask = sr.ReadLine
                        If strTask = "" Then Exit While
                    End While
                    sr.Close()
                    intCurLeg = 5 : intTarLeg = intTarLeg    'From 5 since GPX files have 5 header lines in allocation file
                End If

                'Set file to parse
                If gridAcftAlloc.CurrentRow.Cells(10).Value = CStr(False) Then
                    strTar = AllocGPX
                Else
                    strTar = R_AllocGPX
                    If SrchType = "Parallel Leg" Or SrchType = "Trackline" Then
                        ' The remaining file is read without the 4-line offset used for AllocGPX,
                        ' so it is removed again for these types.
                        intCurLeg = intCurLeg - 4 : intTarLeg = intTarLeg - 4
                    End If
                End If

                Dim sr2 As New System.IO.StringReader(strTar)
                While True
                    ' The line counter is 1-based here because i starts at 0 and is raised before
                    ' the first read.
                    i = i + 1 : strTask = sr2.ReadLine
                    If strTask = "" Then Exit While
                    If i >= intCurLeg And i <= intTarLeg Then strResChar = strResChar & strTask & vbCrLf
                End While
                sr2.Close()

                If strResChar = Nothing Then Exit Sub   'No legs allocated to this resource, no time to calculate

                'Calculate total distance for allocated resource legs
                i = 0
                Dim sr3 As New System.IO.StringReader(strResChar)
                While True
                    strTask = sr3.ReadLine
                    If strTask = "" Then Exit While
                    ' PrevLon of 0 means no start point yet. The first line only sets the start,
                    ' and the line after it ends the first segment.
                    If PrevLon = 0 Then
                        'Set first lon/lat for starting leg
                        For j = 1 To Len(strTask)
                            ' A coordinate line is split at its first space or comma into
                            ' longitude then latitude.
                            If Mid(strTask, j, 1) = " " Or Mid(strTask, j, 1) = "," Then
                                PrevLon = DegToRad(Mid$(strTask, 1, j - 1)) : PrevLat = DegToRad(Mid$(strTask, j + 1, (Len(strTask) - j))) : Exit For
                            End If
                        Next
                        strTask = sr3.ReadLine     'Go to the next line (first segment of This Task)
                    End If
                    For j = 1 To Len(strTask)
                        If Mid(strTask, j, 1) = " " Or Mid(strTask, j, 1) = "," Then
                            Lon = DegToRad(Mid$(strTask, 1, j - 1)) : Lat = DegToRad(Mid$(strTask, j + 1, (Len(strTask) - j))) : Exit For
                        End If
                    Next
                    c = c + DistRadtoNM(Distance(PrevLon, Lon, PrevLat, Lat))
                    PrevLon = Lon : PrevLat = Lat : i = i + 1
                End While
                sr3.Close()

                'Calculate enroute time into cell 9 and compare it to Time on Station
                If gridAcftAlloc.CurrentRow.Cells(2).Value > "" Then       'Search/Transit Speed > ""
                    ' Enroute minutes are the total nautical miles divided by the per-hour speed,
                    ' times 60, rounded up. For example, 46 NM at 90 gives 30.67, so 31.
                    gridAcftAlloc.CurrentRow.Cells(9).Value = Int(Math.Ceiling(c / gridAcftAlloc.CurrentRow.Cells(2).Value * 60))
                    If gridAcftAlloc.CurrentRow.Cells(3).Value > "" Then       'Time On Station > ""
                        ' Val compares both cells as numbers, so "100" is more than "95". The time
                        ' turns red when it exceeds time on station.
                        If Val(gridAcftAlloc.CurrentRow.Cells(9).Value) > Val(gridAcftAlloc.CurrentRow.Cells(3).Value) Then
                            gridAcftAlloc.CurrentRow.Cells(9).Style.ForeColor = Color.Red
                        Else
                            gridAcftAlloc.CurrentRow.Cells(9).Style.ForeColor = Color.Black
                        End If
                    End If
                End If
                Exit Sub
            End If

            ' For Bounded Area, a blank enroute time is set to the time on station.
            If gridAcftAlloc.CurrentRow.Cells(3).Value > "" And gridAcftAlloc.CurrentRow.Cells(9).Value = "" Then gridAcftAlloc.CurrentRow.Cells(9).Value = gridAcftAlloc.CurrentRow.Cells(3).Value

            CheckEndurance()

        Catch ex As Exception
            MsgBox("Unable to calculate the enroute time: " & ex.Message, MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try
    End Sub
#End Region

#Region "Menu Strip"
    Private Sub mnuClearLegs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearLegs.Click
        If pnlSummary.Visible Then
            MsgBox("Please close the Search Summary editor before proceeding", MsgBoxStyle.Information, "SAR Calculator") : Exit Sub
        End If

        Close_editors()   'Close any open editors
        ClearLegs()       'Clear legs and enroute times
    End Sub

    Sub ClearLegs()
        'Code to clear legs and enroute times
        Dim i As Integer

        For i = 0 To gridAcftAlloc.RowCount - 1
            ' Only rows of the current search type lose their legs and enroute time. The
            ' time-on-station colour and the cell 13 check box are reset on every row.
            If gridAcftAlloc.Rows(i).Cells(6).Value = SrchType Then
                gridAcftAlloc.Rows(i).Cells(7).Value = ""
                gridAcftAlloc.Rows(i).Cells(9).Value = ""
            End If
            gridAcftAlloc.Rows(i).Cells(3).Style.ForeColor = Color.Black                'Set TOS to Black
            CType(gridAcftAlloc.Rows(i).Cells(13), DataGridViewCheckBoxCell).Value = False
        Next
        ' For these types every leg becomes unallocated, so the unallocated count is set to the
        ' total.
        If SrchType = "Sector Search" Or SrchType = "Trackline" Then
            lblUnallocLegs.Text = lblTotLegs.Text
        Else
            SetLegStatus()
        End If
    End Sub
#End Region

#Region "Open and Close Editors"
    Sub Close_editors()
        'Sub closes any open aircraft editors
        Me.grpAllocBA.Visible = False
        Me.grpAllocTime.Visible = False
        Me.grpBA_Split.Visible = False
        Me.grpLegs.Visible = False
        Me.grpTaskNotes.Visible = False
    End Sub
#End Region
End Class
