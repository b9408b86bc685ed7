Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Math
Imports VB = Microsoft.VisualBasic
Partial Public Class frmAllocation
    Inherits System.Windows.Forms.Form

    Private Sub lstLegRange_DoubleClick(sender As Object, e As EventArgs) Handles lstLegRange.DoubleClick
        'Convert a selected range into two fields.

        Dim LenStr As Integer
        Dim MyString As String

        MyString = lstLegRange.SelectedItem   'This is the range or bounded areas.

        ' A Nothing selection compares equal to "", so LenStr stays 0 and the fields are left
        ' unchanged.
        If MyString > "" Then
            LenStr = Len(MyString)     'The length of the range.
        End If

        If LenStr > 1 Then
            ' The text is split at the first colon, so "3:7" puts 3 in txtStart and 7 in txtEnd.
            ' Text with no colon changes neither field.
            For X = 1 To LenStr
                If Mid(MyString, X, 1) = ":" Then
                    txtStart.Text = Mid(MyString, 1, X - 1)  'The start of the range.
                    txtEnd.Text = Mid(MyString, X + 1, LenStr - X)  'The end of the range.
                    Exit Sub
                End If
            Next X
        End If

    End Sub

    Public Function CheckRange(Start As Integer, Finish As Integer) As Boolean
        'If we have legs then temporarily mark them as allocated.  Need to add code for bounded areas sometime.
        For i% = Start To Finish
            ' Returns True as soon as any leg from Start to Finish is already allocated, and False
            ' when none is or when Start is greater than Finish. LegStatus must have an entry for
            ' every index in the range.
            If LegStatus(i%) = True Then
                CheckRange = True
                Exit For
            End If
        Next i%
        CheckRange = CheckRange

    End Function

    Private Sub gridAcftAlloc_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles gridAcftAlloc.EditingControlShowing

        'Taken verbatim from http://msdn.microsoft.com/en-us/library/aa730875(v=vs.80).aspx

        Dim PossibleCombo As ComboBox
        ' Column 6 holds the task combo, so only its editor gets the commit handler.
        If Me.gridAcftAlloc.CurrentCell.ColumnIndex = 6 Then  ' The combobox is in column 6.
            PossibleCombo = CType(e.Control, ComboBox) ' Disconnect the event handler.
            If PossibleCombo IsNot Nothing Then
                ' The editing control is reused between edits, so the handler is removed before it
                ' is added. This keeps exactly one handler attached, and RemoveHandler does
                ' nothing when none is attached.
                RemoveHandler PossibleCombo.SelectionChangeCommitted, _
                 New EventHandler(AddressOf ComboBox_SelectionChangeCommitted) ' Connect the event handler.
                AddHandler PossibleCombo.SelectionChangeCommitted, _
                 New EventHandler(AddressOf ComboBox_SelectionChangeCommitted)
            End If
        End If

    End Sub

    Private Sub ComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        Dim Prev_Rtn As String
        Dim X As Integer
        Dim ComboBoxSelected As ComboBox = CType(sender, ComboBox)

        Prev_Rtn = gridAcftAlloc.CurrentRow.Cells(6).Value  'This is the previous return.

        ' While ChangedState is True, commits are ignored so that setting cells in code does not
        ' rerun the allocation.
        If ChangedState = True Then
            Exit Sub
        End If

        ' Confirmation is asked only when the row already had a task and a different one was
        ' chosen. A first choice goes straight through.
        If Prev_Rtn > "" And ComboBoxSelected.SelectedItem <> Prev_Rtn Then    'Confirm that it is ok to change search type.

            Dim Resp As Integer

            Resp = MsgBox("Confirm that you want to change the current task", vbQuestion + vbYesNo, "SAR Calculator")

            If Resp = vbNo Then

                ComboBoxSelected.Text = Prev_Rtn

                gridAcftAlloc.CurrentRow.Cells(6).Value = Prev_Rtn
                Exit Sub

            End If

        End If

        ' Picking the same Comms Relay or OSC task again fills a blank time, commits the edit,
        ' then either updates the location or recalculates the time on task for this row.
        If ComboBoxSelected.SelectedItem = Prev_Rtn Then

            If ComboBoxSelected.SelectedItem = "Comms Relay" Or ComboBoxSelected.SelectedItem = "OSC" Then

                If gridAcftAlloc.CurrentRow.Cells(8).Value = "" Then
                    gridAcftAlloc.CurrentRow.Cells(8).Value = SearchTime
                End If

                gridAcftAlloc.EndEdit()

                'Location altitude fields need to be populated.
                If gridAcftAlloc.CurrentRow.Cells(7).Value > "" Then
                    Dim Rtn As Integer

                    Rtn = MsgBox("Do you want to update the Task location?", vbQuestion + vbYesNo, "SAR Calculator")

                    If Rtn = vbYes Then
                        Comms_Location()
                    Else
                        Comms_ToT(gridAcftAlloc.CurrentRow.Index)
                    End If
                Else
                    Comms_Location()
                End If

                gridAcftAlloc.CurrentRow.Cells(6).Value = ComboBoxSelected.SelectedItem

            End If

            ' When the same task is picked again and the row already has legs or a location in
            ' cell 7, stop here so the Select Case below does not reset that allocation.
            If gridAcftAlloc.CurrentRow.Cells(7).Value > "" Then
                Exit Sub
            End If

        End If

        Dim Act_Rtn As String

        'This is used as a flag once checked.

        Act_Rtn = ComboBoxSelected.SelectedItem

        Select Case ComboBoxSelected.SelectedItem

            Case "Parallel Leg"
                gridAcftAlloc.CurrentRow.Cells(10).ReadOnly = False
                gridAcftAlloc.CurrentRow.Cells(9).ReadOnly = True
                gridAcftAlloc.CurrentRow.Cells(7).ReadOnly = True
                gridAcftAlloc.CurrentRow.Cells(9).Value = ""     'Reset the track direction field.
                gridAcftAlloc.CurrentRow.Cells(13).Value = False  'This is track left.
                gridAcftAlloc.CurrentRow.Cells(7).Value = ""

                ' The search time is copied only into a blank cell and only when it is positive.
                ' Val of a blank SearchTime is 0, so nothing is copied.
                If gridAcftAlloc.CurrentRow.Cells(8).Value = "" And Val(SearchTime) > 0 Then
                    gridAcftAlloc.CurrentRow.Cells(8).Value = SearchTime
                End If

                ' Parallel legs are assigned only while the status label shows unallocated legs.
                ' Val returns 0 for a blank or non-numeric label.
                If Val(lblUnallocLegs.Text) > 0 Then
                    gridAcftAlloc.CurrentRow.Cells(6).Value = "Parallel Leg"
                    Area_Assignment(gridAcftAlloc.CurrentRow.Index, 7)
                End If


            Case "Sector Search"

                For X = 0 To gridAcftAlloc.RowCount - 1

                    If X = gridAcftAlloc.CurrentRow.Index Then
                        Continue For
                    End If

                    ' Another Sector Search row blocks this one only while the current row has no
                    ' legs in cell 7.
                    If gridAcftAlloc.Rows(X).Cells(6).Value = "Sector Search" And gridAcftAlloc.CurrentRow.Cells(7).Value = "" Then
                        MsgBox("The Sector Search is already allocated.", vbInformation, "SAR Calculator")
                        ComboBoxSelected.Text = Prev_Rtn
                        Exit Sub
                    End If

                Next

                gridAcftAlloc.CurrentRow.Cells(9).Value = ""
                gridAcftAlloc.CurrentRow.Cells(9).ReadOnly = True
                gridAcftAlloc.CurrentRow.Cells(10).Value = False
                gridAcftAlloc.CurrentRow.Cells(10).ReadOnly = True
                gridAcftAlloc.CurrentRow.Cells(13).Value = False   'Wedge Right or Left.
                gridAcftAlloc.CurrentRow.Cells(6).Value = "Sector Search"
                ' A sector search takes every leg. With lblTotLegs at 12, cell 7 becomes "1:12"
                ' and no legs are left unallocated.
                gridAcftAlloc.CurrentRow.Cells(7).Value = "1:" & lblTotLegs.Text  'This sets the legs to be searched by the sector search.
                lblUnallocLegs.Text = "0"   'This remaining unallocated legs is zero since then SS or TL allocates all legs.
                If gridAcftAlloc.CurrentRow.Cells(8).Value = "" And Val(SearchTime) > 0 Then
                    gridAcftAlloc.CurrentRow.Cells(8).Value = SearchTime
                End If

            Case "Trackline"

                For X = 0 To gridAcftAlloc.RowCount - 1

                    If X = gridAcftAlloc.CurrentRow.Index Then
                        Continue For
                    End If

                    If gridAcftAlloc.Rows(X).Cells(6).Value = "Trackline" And gridAcftAlloc.CurrentRow.Cells(7).Value = "" Then
                        MsgBox("The Trackline search is already allocated.", vbInformation, "SAR Calculator")
                        ComboBoxSelected.Text = Prev_Rtn

                        Exit Sub
                    End If

                Next

                gridAcftAlloc.CurrentRow.Cells(9).Value = ""
                gridAcftAlloc.CurrentRow.Cells(9).ReadOnly = True
                gridAcftAlloc.CurrentRow.Cells(10).Value = False
                gridAcftAlloc.CurrentRow.Cells(10).ReadOnly = True
                gridAcftAlloc.CurrentRow.Cells(13).Value = False   'Wedge Right or Left.  Not TL but no harm setting this.
                gridAcftAlloc.CurrentRow.Cells(6).Value = "Trackline"
                gridAcftAlloc.CurrentRow.Cells(7).Value = "1:" & lblTotLegs.Text  'Same field as Legs for a SS being reused for Trackline.
                lblUnallocLegs.Text = "0"   'This remaining unallocated legs is zero since then SS or TL allocates all legs.
                If gridAcftAlloc.CurrentRow.Cells(8).Value = "" And Val(SearchTime) > 0 Then
                    gridAcftAlloc.CurrentRow.Cells(8).Value = SearchTime
                End If

            Case "Bounded Area"

                'This code handles multiple bounded areas which are allocated first.

                Dim Area_Cnt As Integer


                For X = 0 To gridAcftAlloc.RowCount - 1

                    If X = gridAcftAlloc.CurrentRow.Index Then
                        Continue For
                    End If

                    If gridAcftAlloc.Rows(X).Cells(6).Value = "Bounded Area" Then
                        Area_Cnt = Area_Cnt + 1
                    End If

                Next

                ' When every bounded area is already held by another row, the areas are reassigned
                ' and the combo is put back to the previous task without setting this row up.
                If Area_Cnt = Legs_Areas Then

                    Area_Assignment(gridAcftAlloc.CurrentRow.Index, 7)
                    ComboBoxSelected.Text = Prev_Rtn
                    Exit Sub
                End If

                gridAcftAlloc.CurrentRow.Cells(10).ReadOnly = False

                gridAcftAlloc.CurrentRow.Cells(9).ReadOnly = False
                gridAcftAlloc.CurrentRow.Cells(7).ReadOnly = True
                gridAcftAlloc.CurrentRow.Cells(9).Value = ""     'Reset the track direction field.
                gridAcftAlloc.CurrentRow.Cells(13).Value = False  'This is track left.
                gridAcftAlloc.CurrentRow.Cells(7).Value = ""

                If gridAcftAlloc.CurrentRow.Cells(8).Value = "" And Val(SearchTime) > 0 Then
                    gridAcftAlloc.CurrentRow.Cells(8).Value = SearchTime
                End If

                gridAcftAlloc.CurrentRow.Cells(6).Value = "Bounded Area"
                Area_Assignment(gridAcftAlloc.CurrentRow.Index, 7)

            Case "Comms Relay"

                For X = 0 To gridAcftAlloc.RowCount - 1

                    If X = gridAcftAlloc.CurrentRow.Index Then
                        Continue For
                    End If

                    ' Only one row may hold Comms Relay. Cell 7 is left editable for its location.
                    If gridAcftAlloc.Rows(X).Cells(6).Value = "Comms Relay" Then
                        MsgBox("Comms Relay is already allocated.", vbInformation, "SAR Calculator")
                        ComboBoxSelected.Text = Prev_Rtn
                        Exit Sub
                    End If

                Next

                gridAcftAlloc.CurrentRow.Cells(7).Value = ""
                gridAcftAlloc.CurrentRow.Cells(7).ReadOnly = False
                gridAcftAlloc.CurrentRow.Cells(10).Value = False
                gridAcftAlloc.CurrentRow.Cells(9).ReadOnly = False
                gridAcftAlloc.CurrentRow.Cells(10).ReadOnly = True
                gridAcftAlloc.CurrentRow.Cells(13).Value = False   'Wedge Right or Left.  Not TL but no harm setting this.
                If gridAcftAlloc.CurrentRow.Cells(8).Value = "" And Val(SearchTime) > 0 Then
                    gridAcftAlloc.CurrentRow.Cells(8).Value = SearchTime
                End If

                Comms_Location()

            Case "OSC"

                For X = 0 To gridAcftAlloc.RowCount - 1

                    If X = gridAcftAlloc.CurrentRow.Index Then
                        Continue For
                    End If

                    ' Only one row may hold the On Scene Coordinator.
                    If gridAcftAlloc.Rows(X).Cells(6).Value = "OSC" Then
                        MsgBox("On Scene Coordinator is already allocated.", vbInformation, "SAR Calculator")
                        ComboBoxSelected.Text = Prev_Rtn
                        Exit Sub
                    End If

                Next

                gridAcftAlloc.CurrentRow.Cells(7).Value = ""
                gridAcftAlloc.CurrentRow.Cells(7).ReadOnly = False
                gridAcftAlloc.CurrentRow.Cells(10).Value = False
                gridAcftAlloc.CurrentRow.Cells(9).ReadOnly = False
                gridAcftAlloc.CurrentRow.Cells(10).ReadOnly = True
                gridAcftAlloc.CurrentRow.Cells(13).Value = False   'Wedge Right or Left.  Not TL but no harm setting this.
                If gridAcftAlloc.CurrentRow.Cells(8).Value = "" And Val(SearchTime) > 0 Then
                    gridAcftAlloc.CurrentRow.Cells(8).Value = SearchTime
                End If

                Comms_Location()

            ' Any other choice clears the row's task, legs, time and direction. It also moves the
            ' current cell to column 0, which leaves the combo column.
            Case Else
                ComboBoxSelected.Text = ""
                gridAcftAlloc.CurrentRow.Cells(6).Value = ""
                gridAcftAlloc.CurrentRow.Cells(7).Value = ""
                gridAcftAlloc.CurrentRow.Cells(8).Value = ""
                gridAcftAlloc.CurrentRow.Cells(9).Value = ""

                gridAcftAlloc.CurrentRow.Cells(7).ReadOnly = True
                gridAcftAlloc.CurrentRow.Cells(9).ReadOnly = False

                gridAcftAlloc.CurrentRow.Cells(10).Value = False
                gridAcftAlloc.CurrentRow.Cells(10).ReadOnly = True

                gridAcftAlloc.CurrentRow.Cells(13).Value = False      'Wedge Right or Left.
                gridAcftAlloc.CurrentRow.Cells(9).Style.ForeColor = System.Drawing.Color.Black

                gridAcftAlloc.CurrentCell = gridAcftAlloc.CurrentRow.Cells(0)
        End Select

        gridAcftAlloc.EndEdit()
        SetLegStatus()
        ' Cell 6 is written again after EndEdit and SetLegStatus, so it ends up holding the task
        ' picked in this event whatever the edit commit put there. Act_Rtn keeps that choice
        ' because the cases change cell 6.
        gridAcftAlloc.CurrentRow.Cells(6).Value = Act_Rtn

        ' Time on target is recalculated only for the two tasks that cover every leg.
        If Act_Rtn = "Sector Search" Then
            CalcTOT()
        End If

        If Act_Rtn = "Trackline" Then
            CalcTOT()
        End If

        Avail_Track_Miles()
    End Sub

    Private Sub mnuTopMost_Click(sender As Object, e As EventArgs) Handles mnuTopMost.Click

        ' The menu check mark is kept in step with the window's TopMost state.
        If TopMost = True Then
            TopMost = False
            mnuTopMost.Checked = False
        Else
            TopMost = True
            mnuTopMost.Checked = True
        End If

    End Sub

    Private Sub gridAcftAlloc_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles gridAcftAlloc.RowEnter

        'When a new row is entered, make the selected row bold and all others regular.
        For i% = 0 To gridAcftAlloc.RowCount - 1
            ' Every row's first cell is first set back to regular so that only the entered row
            ' stays bold.
            gridAcftAlloc.Rows(i%).Cells(0).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
        Next
        gridAcftAlloc.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)

    End Sub

    Public Sub gridMaskedText()

        'Masked grid which cannot be edited without every field being required in the editor / checker.
        'Hence, this is difficult or impossible to implement 
        'The idea to implement masked text fields came from http://www.codeproject.com/KB/database/Connection_Strings.aspx

        With gridAcftAlloc
            Dim iSearchColumnIndex As Integer     'Actually use gridAcftAlloc.Columns.IndexOf(gridAcftAlloc.Columns["Name of Column"])
            Dim iSearchColumnWidth As Integer     'Column width
            Dim iETAColumnIndex As Integer
            Dim iETAColumnWidth As Integer

            'Get the column index and width of the search area or legs column.
            iSearchColumnIndex = .Columns.IndexOf(.Columns("Column6"))
            iSearchColumnWidth = .Columns(7).Width

            'Now remove the column from the grid.
            .Columns.RemoveAt(iSearchColumnIndex)

            'Create a new masked edit column to add to the grid.
            Dim search_mask As New DataGridViewMaskedEditColumn()
            ' # accepts an optional digit or space and L requires a letter, so each half of the
            ' value ends in one letter.
            search_mask.Mask = "## ##.##L  ### ##.##L"    'Cannot handle 00 01.02N??
            search_mask.ValidatingType = GetType(System.String)

            If SrchType = "Bounded Area" Then
                search_mask.Name = "Search Area / Datum"
            Else
                search_mask.Name = "Search Legs / Datum"
            End If

            search_mask.Width = iSearchColumnWidth    'Give the masked column the right width.
            search_mask.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Insert(iSearchColumnIndex, search_mask)

            'Now set the width of the inserted column.
            .Columns(iSearchColumnIndex).Width = iSearchColumnWidth

            '*******************************************************************************************

            'Get the column index of the ETA column.
            iETAColumnIndex = .Columns.IndexOf(.Columns("Column11"))

            'Now remove the column from the grid.
            .Columns.RemoveAt(iETAColumnIndex)

            'Create a new masked edit column to add to the grid.
            Dim eta_mask As New DataGridViewMaskedEditColumn()
            ' FormatGridDTG also sets SARC_DTG, so it must run before arrival times are read or
            ' written.
            eta_mask.Mask = FormatGridDTG()
            eta_mask.ValidatingType = GetType(System.String)
            eta_mask.Name = "ETA"
            eta_mask.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            eta_mask.Width = 100
            .Columns.Insert(iETAColumnIndex, eta_mask)

            'Now set the width and alignment of the inserted column.
            .Columns(iETAColumnIndex).Width = 100
            .Columns(iETAColumnIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

    End Sub

    Function FormatGridDTG() As String

        'Get the users date format.
        Dim dateFormat As String = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern

        ' The match is exact and case sensitive. An unlisted pattern leaves the result as Nothing
        ' and SARC_DTG unchanged.
        Select Case dateFormat 'The users format must be one of these.

            Case "d/MM/yyyy"
                ' SARC_DTG 1 marks day-first patterns, 2 month-first and 3 year-first. In the
                ' mask, 0 needs a digit and 9 allows one, so a single-digit hour fits. The mask
                ' keeps four digits for the year even where the pattern has two.
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 1
            Case "d/MM/yy"
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 1
            Case "d/M/yy"
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 1
            Case "d/M/yyyy"
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 1
            Case "dd/MM/yy"
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 1
            Case "dd/MM/yyyy"
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 1
            Case "d MMM yyyy"
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 1
            Case "d.M.yy"
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 1
            Case "dd-MMM-yy"
                FormatGridDTG = "00-00-0000 90:00"
                SARC_DTG = 1
            Case "dd-MMMM-yyyy"
                ' The separator follows the pattern only for the dashed and year-first forms. The
                ' dotted and spaced day-first patterns still get slashes.
                FormatGridDTG = "00-00-0000 90:00"
                SARC_DTG = 1


            Case "MM/dd/yy"
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 2
            Case "MM/dd/yyyy"
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 2
            Case "M/d/yyyy"
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 2
            Case "M/d/yy"
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 2
            Case "MMM-dd-yyyy"
                FormatGridDTG = "00-00-0000 90:00"
                SARC_DTG = 2
            Case "MMM-dd-yy"
                FormatGridDTG = "00-00-0000 90:00"
                SARC_DTG = 2


            Case "yyyy-MMM-dd"
                FormatGridDTG = "0000-00-00 90:00"
                SARC_DTG = 3
            Case "yyyy-MM-dd"
                FormatGridDTG = "0000-00-00 90:00"
                SARC_DTG = 3
            Case "yy/MM/dd"
                FormatGridDTG = "0000/00/00 90:00"
                SARC_DTG = 3
            Case "yyyy/MM/dd"
                FormatGridDTG = "0000/00/00 90:00"
                SARC_DTG = 3

        End Select

    End Function

End Class
