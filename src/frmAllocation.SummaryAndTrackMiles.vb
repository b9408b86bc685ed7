Partial Public Class frmAllocation
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"
#End Region
    Public Function GetSummary() As String
        'Called by the Sar form to extract the Search Summary from the opened .alo file
        Dim strSumLine As String
        Dim intSumLines As Integer
        Dim strOutput As String
        Dim alloFile As System.IO.StreamReader
        alloFile = My.Computer.FileSystem.OpenTextFileReader(AllocFileName)
        Dim LineIn As String = alloFile.ReadLine
        ' Peek returns -1 at the end of the stream, so the last line of the file is read but never
        ' tested for a marker.
        While alloFile.Peek > 0
            If LineIn = "**StartSummary**" Then
                While LineIn <> "**CommsPlan**"
                    ' The first 17 lines after **StartSummary** are skipped, because
                    ' GetSrchObjects reads those same lines as check box states. The summary text
                    ' starts on the 18th line and runs to the line before **CommsPlan**, joined
                    ' with new lines.
                    If intSumLines < 18 Then
                        intSumLines = intSumLines + 1
                        LineIn = alloFile.ReadLine
                    ElseIf intSumLines = 18 Then
                        strSumLine = strSumLine & LineIn
                        intSumLines = intSumLines + 1
                        LineIn = alloFile.ReadLine
                    Else
                        strSumLine = strSumLine & vbNewLine & LineIn
                        intSumLines = intSumLines + 1
                        LineIn = alloFile.ReadLine
                    End If
                End While
                If LineIn = "**CommsPlan**" Then
                    alloFile.Close()
                    ' strSumLine is still Nothing when no text lines come before **CommsPlan**, so
                    ' an empty summary also returns Nothing.
                    strOutput = strSumLine

                    Return (strOutput)
                End If
            End If
            LineIn = alloFile.ReadLine
        End While
        alloFile.Close()
        ' Nothing is also returned when **StartSummary** is never reached.
        Return Nothing
    End Function

    Public Function GetCommsPlan(Request As Integer) As String
        'Called by the Sar form to extract the Comms Plan or the Special Instructions from the opened .alo file
        'Request = 1 - Comms Plan
        'Request = 2 - Special Instructions
        Dim strComms As String
        Dim intCommLine As Integer
        Dim strOutput As String
        Dim alloFile As System.IO.StreamReader
        alloFile = My.Computer.FileSystem.OpenTextFileReader(AllocFileName)
        Dim LineIn As String = alloFile.ReadLine
        ' Every call also clears the summary text box.
        txtSummary.Text = ""

        While alloFile.Peek > 0
            If LineIn = "**CommsPlan**" Then
                LineIn = alloFile.ReadLine
                While LineIn <> "**EndComms**"
                    ' Request 1 returns only the first line after **CommsPlan**. Any other Request
                    ' skips that line and returns the rest up to **EndComms**, joined with new
                    ' lines, or Nothing if there are none.
                    If intCommLine = 0 Then                         'First Line - Should be char count line, if not load only comms plan and do not include special instructions
                        If Request = 1 Then
                            strOutput = LineIn
                            alloFile.Close()                    'Close alo file
                            Return (strOutput)
                        End If
                    ElseIf intCommLine = 1 Then
                        strComms = LineIn
                        ' This extra increment makes no difference, because only whether the
                        ' counter is 0, 1 or more is tested.
                        intCommLine = intCommLine + 1
                    Else                    'Add subsequent lines
                        strComms = strComms & vbNewLine & LineIn
                    End If
                    intCommLine = intCommLine + 1
                    LineIn = alloFile.ReadLine
                End While
            End If
            If LineIn = "**EndComms**" Then 'Only executes when the END line
                alloFile.Close()                    'Close alo file
                strOutput = strComms

                Return (strOutput)
            End If
            LineIn = alloFile.ReadLine
        End While
        alloFile.Close()
        Return Nothing
    End Function

    Public Function GetSrchObjects() As Array
        Dim myArray() As String
        Dim strLine As String
        Dim intLines As Integer
        Dim ctrl As Object
        Dim i As Integer
        Dim alloFile As System.IO.StreamReader
        alloFile = My.Computer.FileSystem.OpenTextFileReader(AllocFileName)
        intLines = 1
        i = 0
        Dim LineIn As String = alloFile.ReadLine
        While alloFile.Peek > 0
            If LineIn = "**StartSummary**" Then
                LineIn = alloFile.ReadLine
                If intLines < 18 Then
                    ' Each CheckBox in pnlSummary uses up one file line, in the order of
                    ' pnlSummary.Controls, so that order must match the order the flags were saved
                    ' in. Other controls use up no line.
                    For Each ctrl In pnlSummary.Controls
                        If TypeOf ctrl Is CheckBox Then
                            If LineIn = "True" Then
                                ReDim Preserve myArray(i)
                                myArray(i) = ctrl.text
                                i = i + 1
                            End If
                            intLines = intLines + 1
                            LineIn = alloFile.ReadLine
                        End If
                        ' Reading stops after 17 flag lines. If none of them was "True", myArray
                        ' is still Nothing and Nothing is returned.
                        If intLines = 18 Then
                            alloFile.Close()
                            Return (myArray)
                        End If
                    Next
                End If
            End If
            LineIn = alloFile.ReadLine
        End While
        alloFile.Close()
        Return (myArray)
    End Function
    Private Sub tsReload_Click(sender As Object, e As System.EventArgs) Handles tsReload.Click
        'Allows allocation to be reloaded from the point of last save and discards any changes that have been made in the editor
        Dim m As Integer
        If BoolDirty = True Then
            m = MsgBox("Continuing will discard any changes. Confirm you want to reload the allocation", vbYesNo + vbQuestion, "SAR Calculator")  'Message added if data changed in Allocation editor
            If m = vbNo Then
                Exit Sub
            End If
        End If

        pnlSummary.Visible = False

        Close_editors()
        ' The grid is emptied before the allocation is read back in.
        gridAcftAlloc.RowCount = 0

        LoadAllocation()

        ' ReDim discards the old contents. The bounds are inclusive, so this gives Legs_Areas + 1
        ' rows of 5 values each, sized from Legs_Areas as it stands after LoadAllocation.
        ReDim BA_Coords(Val(Legs_Areas), 4)        'ReDim to hold BA Leg data

        If SrchType = "Bounded Area" Then
            lblTotLegs.Text = Legs_Areas
            Split_BA()
            ReDim LegStatus(Legs_Areas)             'ReDim to hold leg allocation status (assigned/unassigned). Should run after leg count
            SetLegStatus()
        End If

        CheckEndurance()    'Correct editors are re-loaded 
        Avail_Track_Miles()
        CentreOfSearch()

    End Sub

    Private Sub tsAircraft_Click(sender As Object, e As System.EventArgs) Handles tsAircraft.Click
        'Allows additional aircraft and vessels to be added to the allocation as an editable row
        If pnlSummary.Visible = True Then
            MsgBox("Please close the Search Summary editor before proceeding", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If
        Close_editors()
        Loading = True                                          'Prevents cascade save if new row fired
        gridAcftAlloc.Rows.Add(1)
        ' Column 10 of a new row starts unchecked and read-only.
        gridAcftAlloc.Rows(gridAcftAlloc.RowCount - 1).Cells(10).Value = False
        gridAcftAlloc.Rows(gridAcftAlloc.RowCount - 1).Cells(10).ReadOnly = True
        Loading = False
    End Sub

    Private Sub tsVessel_Click(sender As Object, e As System.EventArgs) Handles tsVessel.Click
        If pnlSummary.Visible = True Then
            MsgBox("Please close the Search Summary editor before proceeding", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If
        Close_editors()
        gridAcftAlloc.Rows.Add(1)
        gridAcftAlloc.Rows(gridAcftAlloc.RowCount - 1).Cells(10).Value = False
        gridAcftAlloc.Rows(gridAcftAlloc.RowCount - 1).Cells(10).ReadOnly = True
    End Sub

    Private Sub frmAllocation_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Const OSC_Req As String = "OSC"
        Const Comms_Req As String = "Comms Relay"
        Dim RowNum As Integer
        Dim OSC_RowNum As Integer
        Dim j As Integer
        Dim i As Integer
        If ChangedState = True Then         'Code clears the Aircraft Type, Search Object and Time ETA if user has changed the search type when the allocation screen was last active 
            MsgBox("The search area data/parameters have been ammended since the allocation was last saved. Please review and ammend the allocation where necessary.", vbInformation + vbOKOnly, "SAR Calculator")
            If SrchType = "Parallel Leg" Then
                MsgBox("The allocated number of search legs may differ the actual number of search legs available." & vbNewLine & "The leg allocation will be cleared. Please re-allocate as appropriate.", vbOKOnly + vbCritical, "SAR Calculator")
                ClearLegs()
            End If
            If SrchType = "Sector Search" Or SrchType = "Trackline" Then
                For RowNum = 0 To gridAcftAlloc.RowCount - 1
                    If gridAcftAlloc.Rows(RowNum).Cells(6).Value = SrchType Then            'If search type is Track Line or Sector Search then establish the current row and clear the Search Object and Time fields for that row
                        gridAcftAlloc.Rows(RowNum).Cells(7).Value = ""
                        gridAcftAlloc.Rows(RowNum).Cells(9).Value = ""
                        OSC_RowNum = RowNum
                    End If
                Next
            End If
            If SrchType = "Bounded Area" Then                                               'If search type is changed then code clears the search object for all rows set as Bounded Area
                For j = 0 To gridAcftAlloc.RowCount - 1
                    If gridAcftAlloc.Rows(j).Cells(6).Value = SrchType Then
                        gridAcftAlloc.Rows(j).Cells(7).Value = ""
                        gridAcftAlloc.Rows(j).Cells(9).Value = ""
                    End If
                Next
            End If
            For i = 0 To gridAcftAlloc.RowCount - 1                                         'Code clears all previous search rows from the aircraft assignment editor if the search type has been altered.
                ' Rows of any other task type, blank rows included, lose their task type, search
                ' object, ETA and both check boxes. Comms Relay and OSC rows are kept.
                If gridAcftAlloc.Rows(i).Cells(6).Value <> SrchType Then
                    If gridAcftAlloc.Rows(i).Cells(6).Value = Comms_Req Or gridAcftAlloc.Rows(i).Cells(6).Value = OSC_Req Then
                        Continue For
                    End If
                    gridAcftAlloc.Rows(i).Selected = True
                    CType(gridAcftAlloc.Rows(i).Cells(6), DataGridViewComboBoxCell).Value = ""
                    gridAcftAlloc.Rows(i).Cells(6).Value = ""
                    gridAcftAlloc.Rows(i).Cells(7).Value = ""
                    gridAcftAlloc.Rows(i).Cells(9).Value = ""
                    CType(gridAcftAlloc.Rows(i).Cells(10), DataGridViewCheckBoxCell).Value = False
                    CType(gridAcftAlloc.Rows(i).Cells(13), DataGridViewCheckBoxCell).Value = False
                End If
            Next
            For i = 0 To gridAcftAlloc.RowCount - 1                                         'Cycles through all rows
                ' Only the first Comms Relay or OSC row found is cleared, because Exit For stops
                ' the scan.
                If gridAcftAlloc.Rows(i).Cells(6).Value = Comms_Req Or gridAcftAlloc.Rows(i).Cells(6).Value = OSC_Req Then  'Exempts any existing Comms Relay or OSC rows
                    gridAcftAlloc.Rows(i).Cells(7).Value = ""
                    gridAcftAlloc.Rows(i).Cells(9).Value = ""
                    CType(gridAcftAlloc.Rows(i).Cells(13), DataGridViewCheckBoxCell).Value = False
                    Exit For
                End If
            Next
            SetLegStatus()
            If SrchType = "Sector Search" Or SrchType = "Trackline" Then
                ' OSC_RowNum holds the last row whose task type matched, or 0 when none did.
                gridAcftAlloc.Rows(OSC_RowNum).Cells(7).Value = ""
                lblUnallocLegs.Text = Val(lblTotLegs.Text)
            End If
            ' Resetting the flag means these prompts and clears run only once per change.
            ChangedState = False
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As System.EventArgs) Handles tsLight.Click
        If TopMost = True Then
            frmDaylight.TopMost = True
            frmDaylight.mnuTopMost.Checked = True
        End If
        frmDaylight.Show()
        ' DatumLat and DatumLong are held in radians. The hemisphere boxes below are set from
        ' their sign, with 0 taken as N and E.
        frmDaylight.txtLat.Text = ConvLatDecDeg(RadToDeg(DatumLat))
        frmDaylight.txtLong.Text = ConvLonDecDeg(RadToDeg(DatumLong))
        If DatumLat < 0 Then
            frmDaylight.cmbLat.Text = "S"
        Else
            frmDaylight.cmbLat.Text = "N"
        End If
        If DatumLong < 0 Then
            frmDaylight.cmbLong.Text = "W"
        Else
            frmDaylight.cmbLong.Text = "E"
        End If
        If SearchTime > "" Then
            ' SearchTime is converted to a Date when it is assigned.
            frmDaylight.DT1.Value = SearchTime
        End If
        frmDaylight.Calculate()
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        ' This hides the start-time panel without applying it, so SearchTime and the grid are
        ' unchanged.
        grpAllocTime.Visible = False
    End Sub

    Private Sub btnTimeApply_Click(sender As System.Object, e As System.EventArgs) Handles btnTimeApply.Click
        'Loads the start time value entered into the allocation form appropriate textboxes
        Dim m As Integer
        Dim RowNum As Integer
        SearchTime = txtStartTime.Text      'If applied then stores the time value and enters the value into the appropriate fields and dataviews
        grpAllocTime.Visible = False
        BoolDirty = True                    'Updates dirty flag and titlebar asterix - allocation has not been resaved with this change
        Me.Text = "Allocation Editor*"
        If SearchTime > "" Then
            For RowNum = 0 To gridAcftAlloc.RowCount - 1
                If gridAcftAlloc.Rows(RowNum).Cells(6).Value = SrchType Then
                    If gridAcftAlloc.Rows(RowNum).Cells(8).Value <> SearchTime Then     'EndTime <> Search Start Time then user can force clear and update end times for all rows with a search object 
                        m = MsgBox("Do you want to update the allocated task ETA fields?", vbYesNo + vbQuestion, "SAR Calculator")
                        If m = vbYes Then
                            ' This runs for the first row of the current search type whose ETA
                            ' differs from the start time. The question is asked at most once, and
                            ' either answer ends the method. On Yes, every row with any task type,
                            ' Comms Relay and OSC included, gets the new ETA.
                            For i As Integer = 0 To gridAcftAlloc.RowCount - 1
                                ' Val reads only leading digits, so a start time that does not
                                ' begin with a number clears the ETAs instead of copying the text.
                                If Val(SearchTime) = 0 Then
                                    If gridAcftAlloc.Rows(i).Cells(6).Value > "" Then
                                        gridAcftAlloc.Rows(i).Cells(8).Value = ""
                                    End If
                                Else
                                    If gridAcftAlloc.Rows(i).Cells(6).Value > "" Then
                                        gridAcftAlloc.Rows(i).Cells(8).Value = SearchTime
                                    End If
                                End If
                            Next
                            Exit Sub
                        Else
                            Exit Sub
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub dtStart_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtStart.CloseUp
        Dim Day As String
        Dim Month As String
        Dim Year As String
        Dim Hours As String
        Dim Mins As String
        Dim SelTime As Date = dtStart.Value
        Day = Format(SelTime.Day, "00")
        Month = Format(SelTime.Month, "00")
        Year = Format(SelTime.Year, "0000")
        ' The selected date is compared with today's UTC date. When they differ, the time
        ' starts at 0000; otherwise it starts at the current UTC hour and minute.
        If SelTime.Date <> Date.UtcNow.Date Then                          'Clear UTC on date change. Set card to come up at midnight start time
            Hours = "0000"
        Else
            Hours = Format(Date.UtcNow.Hour, "00")
            Mins = Format(Date.UtcNow.Minute, "00")
            Hours = Hours & Mins
        End If
        ' The start time is 12 digits: 8 date digits in the order set by SARC_DTG (1 is
        ' day-month-year, 2 is month-day-year, 3 is year-month-day), then HHMM. Any other SARC_DTG
        ' value leaves the text unchanged.
        Select Case SARC_DTG
            Case 1
                txtStartTime.Text = Day & Month & Year & Hours
            Case 2
                txtStartTime.Text = Month & Day & Year & Hours
            Case 3
                txtStartTime.Text = Year & Month & Day & Hours
        End Select
        txtStartTime.Focus()
    End Sub

    Private Sub tsStartTime_Click(sender As Object, e As System.EventArgs) Handles tsStartTime.Click
        Dim Day As String
        Dim Month As String
        Dim Year As String
        Dim Hours As String
        Dim Mins As String
        If pnlSummary.Visible = True Then
            MsgBox("Please close the Search Summary editor before proceeding", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If
        Try
            If SearchTime = "" Then
                txtStartTime.Text = ""
            Else
                ' CDate parses using the current culture settings.
                Dim SelTime As Date = CDate(SearchTime)
                Day = Format(SelTime.Day, "00")
                Month = Format(SelTime.Month, "00")
                Year = Format(SelTime.Year, "0000")
                Hours = Format(SelTime.Hour, "00")
                Mins = Format(SelTime.Minute, "00")
                Hours = Hours & Mins
                Select Case SARC_DTG
                    Case 1
                        txtStartTime.Text = Day & Month & Year & Hours
                    Case 2
                        txtStartTime.Text = Month & Day & Year & Hours
                    Case 3
                        txtStartTime.Text = Year & Month & Day & Hours
                End Select
            End If
            txtStartTime.Focus()
            grpAllocTime.Visible = True
        Catch ex As Exception
            ' A stored start time that CDate cannot parse is thrown away, not just hidden.
            SearchTime = ""                             'Traps error if search start time contains an invalid date
            txtStartTime.Text = ""
            txtStartTime.Focus()
            grpAllocTime.Visible = True
        End Try
    End Sub

#Region "Calculations"
    Public Sub Search_Track_Miles()
        Dim m As Integer
        Dim i As Integer
        Dim LinLat As Single
        Dim LineIn As String
        Dim Lat1 As Double
        Dim Long1 As Double
        Dim Lat2 As Double
        Dim Long2 As Double
        Dim strGPX As System.IO.StringReader
        Dim j As Integer
        i = 0
        strGPX = New System.IO.StringReader(AllocGPX)
        ' Each point line holds latitude then longitude in decimal degrees, split at the first
        ' space or comma. The loop ends at the first empty line or at the end of the string.
        While True
            m = m + 1                       'm = Line Counter
            LineIn = strGPX.ReadLine
            ' For Parallel Leg, Sector Search and Trackline, the first four lines of AllocGPX are
            ' skipped. For any other search type, every line is read as a point.
            If SrchType = "Parallel Leg" Then       'First 4 lines of string are always waypoint definitions for search patterns
                If m < 5 Then
                    Continue While
                End If
            End If
            If SrchType = "Sector Search" Then
                If m < 5 Then
                    Continue While
                End If
            End If
            If SrchType = "Trackline" Then
                If m < 5 Then
                    Continue While
                End If
            End If
            If LineIn = "" Then
                Exit While
            Else
                ' Lat1 = 0 means "no previous point yet". The first line read sets the starting
                ' point, and the next line gives the end of the first leg.
                If Lat1 = 0 Then                   'Get first step values for Track miles calc
                    For j = 1 To Len(LineIn)
                        If Mid(LineIn, j, 1) = " " Or Mid(LineIn, j, 1) = "," Then
                            Lat1 = DegToRad(CDbl(Mid(LineIn, 1, j - 1)))
                            Long1 = DegToRad(CDbl(Mid(LineIn, j + 1, Len(LineIn) - j)))
                            Exit For
                        End If
                    Next
                    LineIn = strGPX.ReadLine            'Get new line values for first step
                End If
                For i = 1 To Len(LineIn)
                    If Mid(LineIn, i, 1) = " " Or Mid(LineIn, i, 1) = "," Then
                        Lat2 = DegToRad(CDbl(Mid(LineIn, 1, i - 1)))
                        Long2 = DegToRad(CDbl(Mid(LineIn, i + 1, Len(LineIn) - i)))
                        Exit For
                    End If
                Next
                ' Each leg adds the distance between two consecutive points, converted to nautical
                ' miles. The total is held as a Single and shown with two decimals.
                LinLat = LinLat + DistRadtoNM(Distance(Lat1, Lat2, Long1, Long2))            'Run track distance calculations
                Lat1 = Lat2
                Long1 = Long2
            End If
            i = i + 1
        End While
        lblNMReqd.Text = Format(LinLat, "#,###,###.##")
    End Sub

    Public Sub Avail_Track_Miles()
        Dim TotalTackMiles As Integer
        Dim i As Integer
        ' A Bounded Area search has no available-miles figure, so the label shows "-" instead.
        If SrchType = "Bounded Area" Then
            lblNMAvail.Text = "-"
            Exit Sub
        End If
        With gridAcftAlloc
            For i = 0 To gridAcftAlloc.RowCount - 1
                If .Rows(i).Cells(6).Value > "" Then
                    If .Rows(i).Cells(6).Value = "Comms Relay" Or .Rows(i).Cells(6).Value = "OSC" Then
                        Continue For
                    Else
                        ' Each row with a task type adds cell 2 times cell 3. Comms Relay and OSC
                        ' rows add nothing. Val turns blank or non-numeric cells into 0. CInt
                        ' rounds the running total to a whole number at every row, and throws
                        ' OverflowException if the total goes outside the Integer range.
                        TotalTackMiles = CInt(TotalTackMiles + (CType(Val(.Rows(i).Cells(2).Value), Double) * CType(Val(.Rows(i).Cells(3).Value), Double)))   'Calculage all tracklines
                    End If
                End If
            Next
            ' The summed products are divided by 60 and rounded half to even. For example, rows of
            ' 120 × 90 and 150 × 60 give 19800, which shows as 330, while a sum of 150 gives 2,
            ' not 3.
            TotalTackMiles = CInt(TotalTackMiles / 60)
            lblNMAvail.Text = TotalTackMiles                    'Calculate total miles
        End With
    End Sub

#End Region

    Private Sub btnCxSummary_Click(sender As System.Object, e As System.EventArgs) Handles btnCxSummary.Click
        ' This only hides the panel; nothing typed there is saved here.
        pnlSummary.Visible = False
    End Sub
End Class
