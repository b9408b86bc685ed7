' Runs the aircraft allocation grid and the leg-range editor of the allocation form, keeping each
' row's "start:end" leg text in column 7 in step with the shared LegStatus array. Cell edits are
' checked column by column and may call CalcTOT, while Delete clears a cell and rebuilds the leg
' status. LoadLegs parses one row's range into txtStart and txtEnd, keeps it in HoldLegs and marks
' those legs free; btnApply writes a new range back and btnCancel marks the held legs again.
' SetLegStatus rebuilds LegStatus from every row and sets the unallocated count, which
' LoadLegRange turns into a list of free runs. BoolDirty and the "*" in the caption record unsaved
' changes, which tsExit offers to save.
Partial Public Class frmAllocation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set for the whole of gridAcftAlloc_CellValueChanged and reset in its Finally block, so an
    ''' exception or an early Exit Sub still clears it.
    ''' </summary>
    Private InCellValueChanged As Boolean

    '================================================================================================
    Private Sub gridAcftAlloc_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles gridAcftAlloc.CellValueChanged
        Dim Text_Layout As String
        ' Values set below raise this event again; on Mono even an unchanged value does, so the
        ' nested call is skipped rather than recursing without end.
        If InCellValueChanged Then Exit Sub
        InCellValueChanged = True
        Try

            Dim SavedRow As Integer = gridAcftAlloc.CurrentRow.Index
            ' Columns are taken from CurrentCell, not from e.ColumnIndex, so every check acts on
            ' the cell that has focus.
            If gridAcftAlloc.CurrentCell.ColumnIndex = 0 Then
                'Aircraft Name has been changed
                Count_Resources()
            End If

            If gridAcftAlloc.CurrentCell.ColumnIndex = 6 Then Text_Layout = sender.CurrentCell.Value


            If gridAcftAlloc.CurrentCell.ColumnIndex = 2 Then
                ' With string comparison a Nothing or empty cell is not greater than "", so a
                ' blank or cleared cell skips the check.
                If sender.CurrentCell.Value > "" Then
                    If Not IsNumeric(gridAcftAlloc.CurrentCell.Value) Then
                        ' Writing Nothing raises this event again, which the guard absorbs, so the
                        ' cleared cell is not checked twice.
                        sender.CurrentCell.Value = Nothing
                        MsgBox("Search TAS must be a number. Please enter a valid value.", MsgBoxStyle.Information, "SAR Calculator")
                    End If
                End If
            End If

            ' After a rejected entry such as "abc" the cell was just set to Nothing, so this test
            ' fails and CalcTOT does not run.
            If gridAcftAlloc.CurrentCell.ColumnIndex = 2 Then
                If sender.CurrentCell.Value > "" Then
                    CalcTOT()
                End If
            End If

            If gridAcftAlloc.CurrentCell.ColumnIndex = 3 Then
                If sender.CurrentCell.Value > "" Then
                    If Not IsNumeric(gridAcftAlloc.CurrentCell.Value) Then
                        sender.CurrentCell.Value = Nothing
                        MsgBox("Search Endurance must be a number. Please enter a valid value.", MsgBoxStyle.Information, "SAR Calculator")
                    End If
                End If
            End If

            If gridAcftAlloc.CurrentCell.ColumnIndex = 3 Then
                If sender.CurrentCell.Value > "" Then
                    CalcTOT()
                End If
            End If

            If gridAcftAlloc.CurrentCell.ColumnIndex = 8 Then
                ' A value made only of the blank date and time separators counts as no date and is
                ' stored as empty.
                If sender.CurrentCell.Value = "  /  /       :" Then
                    sender.CurrentCell.Value = ""
                ElseIf sender.CurrentCell.Value > "" Then
                    ' Text that modFunctions.CheckDate2 rejects is blanked with no message, unlike
                    ' the numeric columns.
                    If Not modFunctions.CheckDate2(gridAcftAlloc.CurrentCell.Value) Then
                        gridAcftAlloc.CurrentCell.Value = ""
                    End If
                End If
            End If


            If gridAcftAlloc.CurrentCell.ColumnIndex = 9 Then
                If sender.CurrentCell.Value > "" Then
                    If Not IsNumeric(gridAcftAlloc.CurrentCell.Value) Then
                        sender.CurrentCell.Value = Nothing
                        MsgBox("Time on Task must be in minutes. Please enter a valid value.", MsgBoxStyle.Information, "SAR Calculator")
                        ' The Finally block still resets the guard, but BoolDirty is not set for
                        ' this rejected entry.
                        Exit Sub
                    ElseIf gridAcftAlloc.CurrentRow.Cells(3).Value > "" Then
                        ' Val compares the numbers: 90 minutes against an endurance of 60 turns
                        ' the cell red, and 45 against 60 turns it black; with column 3 empty the
                        ' colour is left as it was.
                        If Val(gridAcftAlloc.CurrentRow.Cells(9).Value) > Val(gridAcftAlloc.CurrentRow.Cells(3).Value) Then
                            gridAcftAlloc.CurrentRow.Cells(9).Style.ForeColor = Color.Red
                        Else
                            gridAcftAlloc.CurrentRow.Cells(9).Style.ForeColor = Color.Black
                        End If
                    End If
                End If

            End If

            ' Every edit that gets this far marks the form dirty, whatever the column.
            BoolDirty = True
            Me.Text = "Allocation Editor*"

            ' Column 13 holds a check box; editing it leaves it as set, while any other edit made
            ' outside loading unticks it for that row.
            If gridAcftAlloc.CurrentCell.ColumnIndex = 13 Then
                Exit Sub
            ElseIf Not Loading Then
                CType(gridAcftAlloc.CurrentRow.Cells(13), DataGridViewCheckBoxCell).Value = False
            End If


        Catch ex As Exception

        Finally
            InCellValueChanged = False
        End Try
    End Sub

    Private Sub gridAcftAlloc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridAcftAlloc.KeyDown
        Try

            ' Delete only clears the current cell when it is editable and holds text.
            If e.KeyCode = Keys.Delete Then
                If sender.CurrentCell.readonly = True Then Exit Sub
                If CStr(sender.CurrentCell.Value) > "" Then
                    sender.CurrentCell.Value = Nothing
                    ' Clearing column 6 also blanks columns 7 and 9 of that row.
                    If sender.CurrentCell.ColumnIndex = 6 Then
                        gridAcftAlloc.CurrentRow.Cells(7).Value = ""
                        gridAcftAlloc.CurrentRow.Cells(9).Value = ""
                    End If
                    ' Puts back the black colour that the endurance check may have set once column
                    ' 9 is empty.
                    If gridAcftAlloc.CurrentRow.Cells(9).Value = "" Then gridAcftAlloc.CurrentRow.Cells(9).Style.ForeColor = Color.Black
                End If


                ' Runs on every Delete press, even when nothing was cleared, rebuilding LegStatus
                ' from column 7.
                SetLegStatus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    '=================================================================================================
    Private Sub tsFuel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tsFuel.Click
        ' The fuel window copies TopMost only when it is on here; it is never switched off from
        ' this form.
        If TopMost = True Then
            frmFuel.TopMost = True
            frmFuel.mnuTopMost.Checked = True
        End If

        frmFuel.Show()
    End Sub

    Private Sub tsRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tsRemove.Click
        If pnlSummary.Visible = True Then
            MsgBox("Please close the Search Summary editor before proceeding", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If

        Dim Msg As Integer
        ' A confirmation is asked only when any row has a name in column 0.
        Dim AnyNamed As Boolean = False
        ' Every row is scanned, so one named row anywhere is enough to ask for confirmation.
        For Each AllocRow As DataGridViewRow In gridAcftAlloc.Rows
            If AllocRow.Cells(0).Value > "" Then AnyNamed = True
        Next
        If AnyNamed Then
            Msg = MsgBox("Confirm that you want to clear the Allocation", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "SAR Calculator")
            If Msg = MsgBoxResult.No Then Exit Sub
        End If

        ' Once the rows are gone, the counts, leg status and track miles are worked out again from
        ' an empty grid, so every leg becomes unallocated.
        Close_editors()
        gridAcftAlloc.RowCount = 0
        Count_Resources()
        SetLegStatus()
        Avail_Track_Miles()
        BoolDirty = True
        Me.Text = "Allocation Editor*"
    End Sub

    Private Sub tsExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tsExit.Click

        Dim Msg As Integer

        If pnlSummary.Visible = True Then
            MsgBox("Please close the Search Summary editor before proceeding", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If

        ' EndEdit commits a pending cell edit first, so CellValueChanged can set BoolDirty before
        ' it is tested.
        gridAcftAlloc.EndEdit()


        If BoolDirty Then
            Msg = MsgBox("Do you want to save the changes before exiting?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "SAR Calculator")
            If Msg = MsgBoxResult.Yes Then
                Save()
            End If
        End If
        ' BoolDirty is cleared whether the user answered Yes or No.
        BoolDirty = False
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnCancel.Click
        ' HoldLegs holds the range that LoadLegs freed; Cancel marks those legs allocated again,
        ' and does nothing when no range was held.
        If HoldLegs(1) > "" Then
            For k = Val(HoldLegs(1)) To Val(HoldLegs(2))
                LegStatus(k) = True
            Next
        End If
        grpLegs.Visible = False
    End Sub


    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnApply.Click
        ' Val of an empty box is 0, so a Start of 5 with a blank End gives 0 < 5 and is refused
        ' here.
        If Val(txtEnd.Text) < Val(txtStart.Text) Then
            MsgBox("The End Leg value must be equal to or higher that then Start Leg value. Please correct before continuing.", MsgBoxStyle.Critical, "SAR Calculator")
            Exit Sub
        ElseIf txtStart.Text > "" And txtEnd.Text > "" Then
            ' CheckRange is given the new range; a True result stops the apply.
            If CheckRange(CInt(txtStart.Text), CInt(txtEnd.Text)) Then
                MsgBox("The legs are already allocated. Please correct before continuing (refer to the list below for unallocated search legs).", MsgBoxStyle.Information, "SAR Calculator")
                Exit Sub
            End If
            ' Stored as "start:end", for example "3:7", the form that LoadLegs and SetLegStatus
            ' parse.
            gridAcftAlloc.Rows(EditAsset).Cells(7).Value = txtStart.Text + ":" + txtEnd.Text
        Else
            gridAcftAlloc.Rows(EditAsset).Cells(7).Value = ""
        End If
        ' SetLegStatus then rebuilds LegStatus from the grid, so the new range is marked
        ' allocated.
        CalcTOT()
        grpLegs.Visible = False
        'Note: need to update the legs status at this point.
        SetLegStatus()
    End Sub

    Public Sub LoadLegs()

        ' EditAsset picks the grid row whose range is being edited.
        Dim LegStr As String = gridAcftAlloc.Rows(EditAsset).Cells(7).Value
        Dim TextLength As Integer
        Dim k As Integer
        ' Only a parallel leg search fills the text boxes; other search types leave them and
        ' LegStatus as they are.
        Select Case SrchType
            Case "Parallel Leg"
                txtStart.Text = ""
                txtEnd.Text = ""
                If LegStr > "" Then
                    TextLength = Len(gridAcftAlloc.Rows(EditAsset).Cells(7).Value)
                End If
                ' TextLength stays 0 for an empty range; for "3:7" the colon is found at k = 2,
                ' giving Start "3" and End Mid("3:7", 3, 1) = "7".
                If TextLength > 1 Then
                    For k = 1 To TextLength
                        If Mid(LegStr, k, 1) = ":" Then
                            txtStart.Text = Mid(LegStr, 1, k - 1)
                            txtEnd.Text = Mid(LegStr, k + 1, TextLength - k)
                            Exit For

                        End If
                    Next
                End If
                ' The held range is what btnCancel restores.
                HoldLegs(1) = txtStart.Text
                HoldLegs(2) = txtEnd.Text
                If HoldLegs(1) > "" Then
                    ' The row's own legs are marked unallocated while its range is being edited.
                    For p = Val(HoldLegs(1)) To Val(HoldLegs(2))
                        LegStatus(p) = False
                    Next
                End If
            Case "Bounded Area"
            Case Else
        End Select

    End Sub
    Private Sub txtStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtStart.TextChanged
        ' Any text that is not numeric is erased as it is typed.
        If Not IsNumeric(txtStart.Text) Then txtStart.Text = ""
        ' A value above the total, for example 12 when lblTotLegs shows 10, is refused and erased.
        If Val(txtStart.Text) > Val(lblTotLegs.Text) Then
            MsgBox("This value cannot be greater than the total number of search legs. Please re-enter the leg value.", MsgBoxStyle.Information, "SAR CAlculator")
            txtStart.Text = ""
        End If
    End Sub

    Private Sub txtEnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtEnd.TextChanged
        If Not IsNumeric(txtEnd.Text) Then txtEnd.Text = ""
        If Val(txtEnd.Text) > Val(lblTotLegs.Text) Then
            MsgBox("This value cannot be greater than the total number of search legs. Please re-enter the leg value.", MsgBoxStyle.Information, "SAR CAlculator")
            txtEnd.Text = ""
        End If
    End Sub

    Public Sub SetLegStatus()

        Dim LegTotal As Integer
        Dim SearchStart As Integer
        Dim SearchEnd As Integer
        Dim SearchLegs As String
        Dim TextLen As Integer

        Try
            Select Case SrchType
                Case "Parallel Leg"
                    'Change Status to false
                    For k = 1 To Val(lblTotLegs.Text)
                        LegStatus(k) = False
                    Next
                    ' Each row's column 7 is split at its first colon into start and end legs.
                    For k = 0 To gridAcftAlloc.RowCount - 1
                        If gridAcftAlloc.Rows(k).Cells(7).Value > "" Then
                            TextLen = Len(gridAcftAlloc.Rows(k).Cells(7).Value)
                            SearchLegs = gridAcftAlloc.Rows(k).Cells(7).Value
                            For L = 1 To TextLen
                                If Mid(SearchLegs, L, 1) = ":" Then
                                    SearchStart = Mid(SearchLegs, 1, L - 1)
                                    SearchEnd = Mid(SearchLegs, L + 1, TextLen - L)
                                    ' For example "8:12" with 10 legs: the message shows unless
                                    ' ChangedState is set, ClearLegs runs, and the exit leaves
                                    ' lblUnallocLegs unchanged.
                                    If SearchEnd > Val(lblTotLegs.Text) Then
                                        If Not ChangedState Then
                                            MsgBox("The allocated number of search legs exceeds the actual number of search legs available." + vbCrLf +
                                            "The leg allocation will be cleared. Please re-allocate as appropriate.", MsgBoxStyle.Critical, "SAR Calculator")
                                        End If

                                        ClearLegs()
                                        Exit Sub
                                    End If
                                    ' LegTotal grows by one for each leg in the range, so it
                                    ' counts the legs of every row's range.
                                    For p = SearchStart To SearchEnd
                                        LegStatus(p) = True
                                        LegTotal = LegTotal + 1
                                    Next
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                Case "Bounded Area"
                    For k = 1 To Legs_Areas
                        LegStatus(k) = False
                    Next
                    For k = 0 To gridAcftAlloc.RowCount - 1
                        ' Only rows whose column 6 equals the search type take part; the number
                        ' before the colon in column 7 names the area, so "3:..." marks area 3.
                        If gridAcftAlloc.Rows(k).Cells(6).Value = SrchType And gridAcftAlloc.Rows(k).Cells(6).Value > "" Then
                            SearchLegs = gridAcftAlloc.Rows(k).Cells(7).Value
                            For n = 1 To Legs_Areas
                                For L = 1 To Len(SearchLegs)
                                    If Mid(SearchLegs, L, 1) = ":" Then
                                        SearchLegs = Mid(SearchLegs, 1, L - 1)
                                        Exit For
                                    End If
                                Next
                                If Val(SearchLegs) = n Then LegStatus(n) = True
                            Next
                        End If
                    Next

                    ' The allocated count is taken from the rebuilt LegStatus over all legs.
                    For k = 1 To Val(lblTotLegs.Text)
                        If LegStatus(k) = True Then LegTotal = LegTotal + 1
                    Next
                Case "Sector Search"
                    For k = 0 To gridAcftAlloc.RowCount - 1
                        ' Only the first matching row is given the whole range "1:N", and all legs
                        ' count as allocated; LegStatus is left untouched.
                        If gridAcftAlloc.Rows(k).Cells(6).Value = SrchType Then
                            gridAcftAlloc.Rows(k).Cells(7).Value = "1:" + lblTotLegs.Text
                            LegTotal = Val(lblTotLegs.Text)
                            Exit For
                        End If
                    Next
                Case "Trackline"
                    For k = 0 To gridAcftAlloc.RowCount - 1
                        If gridAcftAlloc.Rows(k).Cells(6).Value = SrchType Then
                            gridAcftAlloc.Rows(k).Cells(7).Value = "1:" + lblTotLegs.Text
                            LegTotal = Val(lblTotLegs.Text)
                            Exit For
                        End If
                    Next

            End Select
            ' Unallocated legs are the total less LegTotal; 10 legs with ranges "1:4" and "6:8"
            ' give 10 − 7 = 3.
            lblUnallocLegs.Text = Val(lblTotLegs.Text) - LegTotal
        Catch ex As Exception

        End Try
    End Sub

    Public Sub LoadLegRange()


        Dim SavedRange As Boolean
        Dim StartRange As Integer
        Dim EndRange As Integer
        Dim k As Integer

        lstLegRange.Items.Clear()

        ' Nothing is listed when every leg is allocated.
        If lblUnallocLegs.Text = "0" Then
            Exit Sub
        End If
        ' Collects runs of free legs: with legs 1 to 6 marked allocated, free, free, allocated,
        ' free, free, the run "2:3" is added at leg 4 and a run opens at leg 5.
        For k = 1 To Val(lblTotLegs.Text)
            If Not LegStatus(k) Then
                If SavedRange = False Then
                    SavedRange = True
                    StartRange = k
                End If
            Else
                ' A StartRange of 0 means no run is open, so allocated legs between runs add
                ' nothing.
                If StartRange > 0 Then
                    EndRange = k - 1
                    lstLegRange.Items.Add(CType(StartRange, String) + ":" + CType(EndRange, String))
                    StartRange = 0
                    EndRange = 0
                    SavedRange = False
                End If
            End If
        Next

        ' After the loop k is the total plus one, so k − 1 closes a run that reaches the last leg,
        ' adding "5:6" in the example.
        If StartRange > 0 And EndRange = 0 Then
            EndRange = k - 1
            lstLegRange.Items.Add(CType(StartRange, String) + ":" + CType(EndRange, String))
        End If

    End Sub
End Class
