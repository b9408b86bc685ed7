' Handles the allocation form's lifecycle and its resource grid. On load it limits the task column
' (6) to the search type, a support role and blank, then loads the allocation, splits bounded
' areas and works out the datum and track miles. Grid clicks route by column: 7 edits the
' assignment or position, 8 fills the time, 12 opens task notes. Double clicks go through
' Area_Assignment, which reads and writes the shared SrchType, Legs_Areas, LegStatus and
' EditAsset. Closing offers a save when BoolDirty is set and a delete when no resources are
' counted.
Partial Public Class frmAllocation
    Inherits System.Windows.Forms.Form

    ' Search Area Parameters
    ' Allocation Parameters
    ''' <summary>
    ''' On close, the save prompt appears only if BoolDirty is set. The delete prompt is checked
    ''' separately, so an allocation with no resources is offered for deletion even after it has
    ''' just been saved.
    ''' </summary>
    Private Sub frmAllocation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim response As Integer
        If BoolDirty = True Then
            response = MsgBox("Do you want to save the allocation before exiting", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), "SAR Calculator")
            ' 6 is the value MsgBox returns for Yes, so any other answer skips the save.
            If response = 6 Then
                Call Save()
            End If
        End If

        ' Val gives 0 for an empty or non-numeric label, so those cases also bring up the delete
        ' prompt.
        If Val(lblAssets.Text) = 0 Then
            response = MsgBox("There are no resources assigned to this allocation." & vbCrLf & "Do you want to delete the allocation?", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), "SAR Calculator")
            If response = 6 Then
                Call Delete_Allocation()
            End If
        End If
    End Sub

    Private Sub frmAllocation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim gravol As DataGridViewComboBoxColumn
        ' Column 6 is the task combo; its list is rebuilt for this search type so rows can only
        ' pick the search itself, the support role or blank.
        gravol = gridAcftAlloc.Columns(6)
        gravol.Items.Clear()
        ' ReDim's bound is inclusive, so this gives one slot per leg plus index 0, which the
        ' 1-based loops never use; an empty label sizes it to a single slot.
        ReDim LegStatus(Val(lblTotLegs.Text))
        Select Case SrchType
            Case "Parallel Leg"
                gravol.Items.Add("Parallel Leg")
                ' Aviation resources get "Comms Relay" as the support task, all others get "OSC".
                If Alloc_Resource_Type = "Aviation" Then
                    gravol.Items.Add("Comms Relay")
                Else
                    gravol.Items.Add("OSC")
                End If
                gravol.Items.Add("")
                ' Only Parallel Leg and Trackline call ReverseWPTs and ReverseGPX before the leg
                ' count is taken.
                Call ReverseWPTs()
                Call ReverseGPX()
                Legs_Areas = lblTotLegs.Text

            Case "Sector Search"
                gravol.Items.Add("Sector Search")
                If Alloc_Resource_Type = "Aviation" Then
                    gravol.Items.Add("Comms Relay")
                Else
                    gravol.Items.Add("OSC")
                End If
                gravol.Items.Add("")
                Legs_Areas = lblTotLegs.Text

            Case "Bounded Area"
                gravol.Items.Add("Bounded Area")
                If Alloc_Resource_Type = "Aviation" Then
                    gravol.Items.Add("Comms Relay")
                Else
                    gravol.Items.Add("OSC")
                End If
                gravol.Items.Add("")
                ' A bounded area starts as one area; Split_BA later sets the real count, and the
                ' labels and menus switch from legs to areas.
                Legs_Areas = 1
                lblSectors.Text = "Total Search Areas:"
                lblUnallocated.Text = "Unallocated Areas:"
                mnuSystemAllocate.Text = "Set Sub-Areas"
                mnuClearLegs.Text = "Clear Areas"

            Case "Trackline"
                gravol.Items.Add("Trackline")
                If Alloc_Resource_Type = "Aviation" Then
                    gravol.Items.Add("Comms Relay")
                Else
                    gravol.Items.Add("OSC")
                End If
                gravol.Items.Add("")
                Call ReverseWPTs()
                Call ReverseGPX()
                Legs_Areas = lblTotLegs.Text
        End Select
        Call gridMaskedText()
        If Alloc_Resource_Type = "Maritime" Then
            tsAircraft.Visible = False
            tsVessel.Visible = True
            tsFuel.Visible = False
            tsSeparator.Visible = False
            ' Maritime rows gain 35 pixels in columns 0 and 1, about what hiding column 4 frees.
            gridAcftAlloc.Columns(0).Width = gridAcftAlloc.Columns(0).Width + 35
            gridAcftAlloc.Columns(1).Width = gridAcftAlloc.Columns(1).Width + 35
            gridAcftAlloc.Columns(4).Visible = False
        End If
        ' LoadAllocation must fill the grid before Count_Resources counts it, and BA_Coords is
        ' sized only afterwards, from the Legs_Areas set above.
        Call LoadAllocation()
        Call Count_Resources()
        ReDim BA_Coords(Val(Legs_Areas), 4)

        If SrchType = "Bounded Area" Then
            ' The area count goes back into lblTotLegs before Split_BA runs.
            lblTotLegs.Text = Legs_Areas
            Call Split_BA()
            ' ReDim without Preserve resets every entry to False, so SetLegStatus rebuilds the
            ' flags from scratch.
            ReDim LegStatus(Legs_Areas)
            Call SetLegStatus()
        End If
        Call CheckEndurance()
        Call CentreOfSearch()
        ' Track mile totals are only computed for leg-based searches, not bounded areas.
        If SrchType <> "Bounded Area" Then
            Call Search_Track_Miles()
            Call Avail_Track_Miles()
        End If
        ' An empty SearchTime shows the group where the allocation time can be entered.
        If SearchTime = "" Then
            grpAllocTime.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Sets DatumLat and DatumLong, in radians, to the centre of the box around the first four
    ''' lines of AllocGPX.
    ''' </summary>
    Sub CentreOfSearch()

        Dim index As Integer
        Dim index1, index2, index3, index4 As Integer
        Dim wpt, Coords(4), Longs(4) As String
        Dim S As New IO.StringReader(AllocGPX)
        ' These hold indexes into Coords and Longs, not values; all start at point 1 so points 2
        ' to 4 are compared against it.
        Dim latmax, longmax, latmin, longmin As Integer
        latmax = 1
        longmax = 1
        latmin = 1
        longmin = 1
        Do Until index = 4
            index += 1
            ' Each line is split at its first comma or space: latitude before it, longitude after
            ' it. A line with no separator, or a missing line (ReadLine gives Nothing, Len 0),
            ' leaves both empty, and Val reads them as 0.
            wpt = S.ReadLine
            For index1 = 1 To Len(wpt)
                If Mid(wpt, index1, 1) = "," Or Mid(wpt, index1, 1) = " " Then
                    Coords(index) = Mid(wpt, 1, index1 - 1)
                    ' For a line like "10.5, 20.3" the longitude is " 20.3"; Val skips the leading
                    ' space.
                    Longs(index) = Mid(wpt, index1 + 1, Len(wpt) - index1)
                    Exit For
                End If
            Next
        Loop

        For index = 1 To 4
            If index > 1 Then
                If Val(Coords(index)) > Val(Coords(latmax)) Then
                    latmax = index
                End If
                If Val(Coords(index)) < Val(Coords(latmin)) Then
                    latmin = index
                End If
                If Val(Longs(index)) > Val(Longs(longmax)) Then
                    longmax = index
                End If

                If Val(Longs(index)) < Val(Longs(longmin)) Then
                    longmin = index
                End If
            End If
        Next

        ' The midpoint of the extremes, not the mean of all four: latitudes 10, 12, 11 and 9 give
        ' (12 + 9) / 2 = 10.5 degrees before conversion.
        DatumLat = modFunctions.DegToRad((Val(Coords(latmax)) + Val(Coords(latmin))) / 2)
        DatumLong = modFunctions.DegToRad((Val(Longs(longmax)) + Val(Longs(longmin))) / 2)

    End Sub
    Private Sub gridAcftAlloc_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridAcftAlloc.CellContentClick
        ' When the row's task is the search itself, a click in column 7 commits the edit straight
        ' away.
        If e.ColumnIndex = 7 Then
            If gridAcftAlloc.CurrentRow.Cells(6).Value = SrchType Then
                gridAcftAlloc.EndEdit()
            End If
        End If
        If e.ColumnIndex = 12 Then
            ' The notes panel takes its caption from the resource name in column 0 and its text
            ' from column 11.
            grpTaskNotes.Text = gridAcftAlloc.CurrentRow.Cells(0).Value & " Task Notes"
            txtTaskNotes.Text = gridAcftAlloc.CurrentRow.Cells(11).Value
            grpTaskNotes.Visible = True
        End If
    End Sub

    Private Sub gridAcftAlloc_CellContentDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridAcftAlloc.CellContentDoubleClick

    End Sub

    Private Sub gridAcftAlloc_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles gridAcftAlloc.CellEndEdit
        Dim txtLat, txtLong As String
        ' For search rows column 7 holds a leg range, so it is left alone; other tasks store a
        ' position here.
        If e.ColumnIndex = 7 Then
            If gridAcftAlloc.CurrentRow.Cells(6).Value = SrchType Then
                Exit Sub
            End If
            ' The position is read by fixed layout: 9 latitude characters, two separators, then 10
            ' longitude characters from character 12, the same layout written back below.
            txtLat = Mid(gridAcftAlloc.CurrentRow.Cells(7).Value, 1, 9)
            txtLong = Mid(gridAcftAlloc.CurrentRow.Cells(7).Value, 12, 10)
            ' The longitude is checked first; if either part is invalid the cell is cleared and
            ' nothing is reformatted.
            If modFunctions.CheckLongitude(modFunctions.ConvLonDegDec(txtLong), txtLong) = False Then
                gridAcftAlloc.CurrentRow.Cells(7).Value = ""
                Exit Sub
            End If
            If modFunctions.CheckLatitude(modFunctions.ConvLatDegDec(txtLat), txtLat) = False Then
                gridAcftAlloc.CurrentRow.Cells(7).Value = ""
                Exit Sub
            End If
            gridAcftAlloc.CurrentRow.Cells(7).Value = modFunctions.FormatLAT(modFunctions.AutoLatitude(txtLat)) & "  " & modFunctions.FormatLONG(modFunctions.AutoLongitude(txtLong))
        End If
        ' Edits to columns 2 or 3 change a resource's figures, so the available track miles are
        ' recomputed.
        If e.ColumnIndex = 2 Or e.ColumnIndex = 3 Then
            Call Avail_Track_Miles()
        End If
    End Sub

    Private Sub gridAcftAlloc_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles gridAcftAlloc.CellFormatting
        ' Tooltips are reset on every formatting pass for the row being drawn.
        gridAcftAlloc.Rows.Item(e.RowIndex).Cells(3).ToolTipText = "Minutes"
        gridAcftAlloc.Rows.Item(e.RowIndex).Cells(7).ToolTipText = "Double Click to Edit"
        gridAcftAlloc.Rows.Item(e.RowIndex).Cells(8).ToolTipText = "Double Click to Auto-Populate" & vbNewLine & "Single Click to Edit"
        gridAcftAlloc.Rows.Item(e.RowIndex).Cells(9).ToolTipText = "Minutes"
        gridAcftAlloc.Rows.Item(e.RowIndex).Cells(12).ToolTipText = "Click to Edit"
    End Sub

    Private Sub gridAcftAlloc_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles gridAcftAlloc.CellMouseDoubleClick
        Call Area_Assignment(e.RowIndex, e.ColumnIndex)
    End Sub

    Sub Area_Assignment(r As Integer, c As Integer)
        Dim tmpLeg As String
        Dim index, index1, index2 As Integer
        Dim DTG As Date
        Dim dy, mo, yr, tme As String
        ' A negative row index is the header row, which has nothing to assign.
        If r < 0 Then Exit Sub
        If c = 8 Then
            ' The time is taken from SearchTime when it is set, otherwise from the current UTC
            ' time.
            If SearchTime > "" Then
                DTG = CDate(SearchTime)
            Else
                DTG = Date.UtcNow
            End If
            dy = Format(DTG.Day, "00")
            mo = Format(DTG.Month, "00")
            yr = Format(DTG.Year, "0000")
            tme = Format(DTG.Hour, "00") & ":" & Format(DTG.Minute, "00")
            ' Only an empty time cell is auto-filled; an existing value is kept.
            If gridAcftAlloc.CurrentRow.Cells(8).Value = "" Then

                ' SARC_DTG picks the order: day 5, month 3 at 14:07 gives "05/03/yyyy 14:07" for
                ' 1, "03/05/yyyy 14:07" for 2 and "yyyy/03/05 14:07" for 3; any other value leaves
                ' the cell empty.
                Select Case SARC_DTG
                    Case 1
                        gridAcftAlloc.CurrentRow.Cells(8).Value = dy & "/" & mo & "/" & yr & " " & tme
                    Case 2
                        gridAcftAlloc.CurrentRow.Cells(8).Value = mo & "/" & dy & "/" & yr & " " & tme
                    Case 3
                        gridAcftAlloc.CurrentRow.Cells(8).Value = yr & "/" & mo & "/" & dy & " " & tme
                End Select

                gridAcftAlloc.EndEdit()
            End If
        End If

        'work with allocation cell content click
        If c = 7 Then
            Select Case gridAcftAlloc.CurrentRow.Cells(6).Value
                Case "Parallel Leg"
                    'Allocate Leg Resources
                    grpLegs.Text = gridAcftAlloc.CurrentRow.Cells(0).Value & " Leg Allocation"
                    ' EditAsset records which row the leg panel is editing.
                    EditAsset = gridAcftAlloc.CurrentRow.Index
                    Call LoadLegs()
                    Call LoadLegRange()
                    grpLegs.Visible = True
                Case "Sector Search"
                    If gridAcftAlloc.CurrentRow.Cells(6).Value = SrchType Then
                        ' Sector and trackline searches give the whole "1:total" range to one
                        ' resource, so no legs are left unallocated.
                        gridAcftAlloc.CurrentRow.Cells(7).Value = "1:" & lblTotLegs.Text
                        lblUnallocLegs.Text = "0"
                        Call CalcTOT()
                    End If

                Case "Trackline"
                    'Allocate Leg Resources
                    If gridAcftAlloc.CurrentRow.Cells(6).Value = SrchType Then
                        gridAcftAlloc.CurrentRow.Cells(7).Value = "1:" & lblTotLegs.Text
                        lblUnallocLegs.Text = "0"
                        Call CalcTOT()
                    End If
                Case "Bounded Area"
                    EditAsset = gridAcftAlloc.CurrentRow.Index
                    cmbAllocBA.Items.Clear()
                    ' Areas held by other rows are marked first, so the combo lists only the free
                    ' areas plus none held by this row.
                    For index1 = 1 To Legs_Areas
                        LegStatus(index1) = False
                    Next
                    For index = 0 To gridAcftAlloc.RowCount - 1
                        If gridAcftAlloc.CurrentRow.Index = index Then
                        Else
                            If gridAcftAlloc.Rows(index).Cells(6).Value = SrchType And gridAcftAlloc.Rows(index).Cells(6).Value > "" Then

                                ' The area number is the text before the first ":" in column 7;
                                ' "3:..." marks area 3, and an empty cell gives 0, which matches
                                ' no area.
                                tmpLeg = gridAcftAlloc.Rows(index).Cells(7).Value
                                For index2 = 1 To Legs_Areas
                                    ' On the first pass tmpLeg is cut to the number; later passes
                                    ' find no ":" and reuse it.
                                    For index1 = 1 To Len(tmpLeg)
                                        If Mid(tmpLeg, index1, 1) = ":" Then
                                            tmpLeg = Mid(tmpLeg, 1, index1 - 1)
                                            Exit For
                                        End If
                                    Next
                                    If Val(tmpLeg) = index2 Then
                                        LegStatus(index2) = True
                                    End If
                                Next
                            End If
                        End If
                    Next
                    For index = 1 To Legs_Areas
                        If LegStatus(index) = False Then
                            cmbAllocBA.Items.Add(index)
                        End If
                    Next
                    grpAllocBA.Visible = True
            End Select

        End If

    End Sub

    Private Sub gridAcftAlloc_CellMouseMove(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gridAcftAlloc.CellMouseMove
        Dim CC As Integer
        Try
            CC = e.ColumnIndex
            ' Columns 7, 8, 10 and 12 show a hand cursor as a click hint.
            If CC = 10 Or CC = 12 Or CC = 7 Or CC = 8 Then
                Cursor.Current = Cursors.Hand
                ' The check is on whether any current cell is in edit mode, not the hovered one,
                ' and then 7 and 8 show the default cursor.
                If CC = 7 And gridAcftAlloc.IsCurrentCellInEditMode Then
                    Cursor.Current = Cursors.Default
                End If
                If CC = 8 And gridAcftAlloc.IsCurrentCellInEditMode Then
                    Cursor.Current = Cursors.Default
                End If
            Else
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
        End Try

    End Sub

End Class
