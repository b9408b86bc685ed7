' Builds a text mapping file from the aircraft allocation grid and the search geometry held in
' AllocGPX, and handles the grid and panel actions that split a bounded area into numbered
' sub-areas and assign them to rows. Create_Map_File takes the rows flagged by SendToMap and
' writes a header, then one block per row whose column 6 equals SrchType, then one block per other
' flagged row. With File_Type 2 it writes a fixed file in the Temp folder under SARC_Map_Path and
' then starts SARC_Map.exe. The split panel handlers divide the TotArea that Split_BA computes,
' and they keep column 7's "area:total" text in step with Legs_Areas and the unallocated count
' label.
Imports System.IO
Partial Public Class frmAllocation
    Inherits System.Windows.Forms.Form

    Public Sub Create_Map_File(ByVal File_Type As Integer)
        'create file for mapping
        Dim WPindex() As Integer = Nothing
        Dim MapWP() As Integer = Nothing
        Dim index As Integer
        Dim Wps As Integer
        Dim MWps As Integer
        Dim StartZone As Integer
        Dim StartRow As Integer
        Dim EndRow As Integer
        Dim CharPos As Integer
        Dim LegRange As String
        Dim Legs_SAR As String
        Dim LineCurr As String
        Dim response As Integer
        ' sReader is read in step with the output: the four lines copied in the search-type cases
        ' below are the first four lines of AllocGPX.
        Dim sReader As New IO.StringReader(AllocGPX)
        gridAcftAlloc.EndEdit()
        Dim R_sReader As IO.StringReader
        ' Answer 6 (Yes) saves and carries on, and answer 7 (No) abandons the whole export.
        If BoolDirty Then
            response = MsgBox("Please save changes before generating the Mapping file." & vbCrLf & "Do you want to save the changes now?", vbYesNo + MsgBoxStyle.Question, "SAR Calculator")
            If response = 6 Then Save()
            If response = 7 Then Exit Sub
        End If
        If Not R_AllocGPX = Nothing Then R_sReader = New IO.StringReader(R_AllocGPX)
        Dim s As System.IO.StreamWriter = Nothing

        Try
            gridAcftAlloc.EndEdit()
            Dim MapFile As String
            ' Any File_Type other than 2 asks the user for a path. Type 2 writes a fixed wizard
            ' file that is opened in the map program after a successful write.
            If Not File_Type = 2 Then  'file open
                SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
                SaveFileDialog1.FilterIndex = 2
                SaveFileDialog1.RestoreDirectory = True
                SaveFileDialog1.FileName = "Allocation Mapping File.scm"

                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MapFile = SaveFileDialog1.FileName
                Else
                    Exit Sub
                End If
            Else
                MapFile = SARC_Map_Path & "\Temp\Wizard.scm"

                ' The Temp folder is created on demand. If that fails, the user is told and the
                ' method stops before any file is opened.
                If Not System.IO.Directory.Exists(SARC_Map_Path & "\Temp") Then
                    Try
                        'Create a directory.
                        Directory.CreateDirectory(SARC_Map_Path & "\Temp")
                    Catch e As Exception
                        MsgBox("There was a problem creating the Mapping file.", vbOKOnly + MsgBoxStyle.Critical, "SAR Calculator")
                        Exit Sub
                    End Try
                End If
            End If

            'create map waypoints

            For index = 0 To gridAcftAlloc.RowCount - 1
                ' MapWP and WPindex are 1-based, with slot 0 never used, and each match grows them
                ' by one. Example: flagged rows 0, 2 and 5, with only row 2 of the search type,
                ' give MapWP(1..3) = 0, 2, 5 and WPindex(1) = 2.
                If SendToMap(index) = True Then
                    MWps = MWps + 1
                    ReDim Preserve MapWP(MWps)
                    MapWP(MWps) = index
                    If gridAcftAlloc.Rows(index).Cells.Item(6).Value = SrchType Then 'waypoint
                        Wps = Wps + 1
                        ReDim Preserve WPindex(Wps)
                        WPindex(Wps) = index
                    End If
                End If
            Next


            ' Passing False overwrites any existing file at that path.
            s = My.Computer.FileSystem.OpenTextFileWriter(MapFile, False)
            s.WriteLine("Allocation Waypoints")
            ' The second line holds the current row's name in wizard mode and is blank otherwise.
            If File_Type = 2 Then
                s.WriteLine(gridAcftAlloc.CurrentRow.Cells.Item(0).Value)
            Else
                s.WriteLine("")
            End If

            ' The fourth line depends on the search type: Legs_Areas, TrkLine_LegWpts or
            ' Alloc_TrkSpace. The fifth line, MWps, counts search rows and plain waypoints
            ' together.
            s.WriteLine(SrchType)
            If SrchType = "Bounded Area" Then
                s.WriteLine(Legs_Areas)
            ElseIf SrchType = "Trackline" Then
                s.WriteLine(TrkLine_LegWpts)
            Else
                s.WriteLine(Alloc_TrkSpace)
            End If
            s.WriteLine(MWps)

            Select Case SrchType
                Case "Parallel Leg", "Sector Search", "Trackline" 'output waypoints
                    s.WriteLine(sReader.ReadLine)
                    s.WriteLine(sReader.ReadLine)
                    s.WriteLine(sReader.ReadLine)
                    s.WriteLine(sReader.ReadLine)

                    For index = 1 To Wps
                        ' Column 7 holds a leg range "a:b", and each leg takes two coordinate
                        ' lines, so StartRow = 2a-1 and EndRow = 2b. For example, "3:5" gives 5
                        ' and 10.
                        If gridAcftAlloc.Rows(WPindex(index)).Cells.Item(7).Value > "" Then
                            StartZone = Len(gridAcftAlloc.Rows(WPindex(index)).Cells.Item(7).Value)
                            LegRange = gridAcftAlloc.Rows(WPindex(index)).Cells.Item(7).Value
                            For CharPos = 1 To StartZone
                                If Mid(LegRange, CharPos, 1) = ":" Then
                                    StartRow = Val(Mid(LegRange, 1, CharPos - 1) * 2) - 1
                                    EndRow = Val(Mid(LegRange, CharPos + 1, StartZone - CharPos)) * 2
                                    Exit For
                                End If
                            Next

                        End If
                        LineCurr = gridAcftAlloc.Rows(WPindex(index)).Cells.Item(0).Value & ", " & gridAcftAlloc.Rows(WPindex(index)).Cells.Item(1).Value & ", " & gridAcftAlloc.Rows(WPindex(index)).Cells.Item(4).Value & ", " & gridAcftAlloc.Rows(WPindex(index)).Cells.Item(5).Value
                        s.WriteLine(LineCurr)
                        If gridAcftAlloc.Rows(WPindex(index)).Cells.Item(6).Value = "Trackline" Then
                            s.WriteLine(SrchType & SubSrchType)
                        Else
                            s.WriteLine(gridAcftAlloc.Rows(WPindex(index)).Cells.Item(6).Value)
                        End If
                        StartRow = StartRow + 4 : EndRow = EndRow + 4
                        Dim TestR As New IO.StringReader(AllocGPX)
                        If SrchType = "Trackline" Or SrchType = "Sector Search" Then
                            Dim Test_Data As String = TestR.ReadLine
                            EndRow = 0
                            Do While 1 = 1
                                EndRow = EndRow + 1
                                Test_Data = TestR.ReadLine
                                If Test_Data = "" Then Exit Do
                            Loop
                            TestR.Close()
                            StartRow = 5
                            EndRow = EndRow
                        End If
                        ' Column 10 holding the text "False" selects AllocGPX. Any other value
                        ' selects R_AllocGPX and moves the range back four lines, dropping the
                        ' header offset added above.
                        If gridAcftAlloc.Rows(WPindex(index)).Cells.Item(10).Value = CStr(False) Then
                            Legs_SAR = AllocGPX
                        Else
                            Legs_SAR = R_AllocGPX
                            StartRow = StartRow - 4 : EndRow = EndRow - 4
                        End If

                        s.WriteLine(CStr(Val(EndRow - StartRow) + 1)) 'number of segments including junctions
                        s.WriteLine(Brief_Coords(StartRow, EndRow, Legs_SAR))
                    Next

                Case "Bounded Area"
                    s.WriteLine(sReader.ReadLine)
                    s.WriteLine(sReader.ReadLine)
                    s.WriteLine(sReader.ReadLine)
                    s.WriteLine(sReader.ReadLine)
                    ' Assign_SubAreas runs before the loop below reads Sub_Area_Coords.
                    Assign_SubAreas()

                    For index = 1 To Wps
                        LineCurr = gridAcftAlloc.Rows(WPindex(index)).Cells.Item(0).Value & ", " & gridAcftAlloc.Rows(WPindex(index)).Cells.Item(1).Value & ", " & gridAcftAlloc.Rows(WPindex(index)).Cells.Item(4).Value & ", " & gridAcftAlloc.Rows(WPindex(index)).Cells.Item(5).Value
                        s.WriteLine(LineCurr)
                        s.WriteLine(gridAcftAlloc.Rows(WPindex(index)).Cells.Item(6).Value)
                        ' Each bounded-area row gets a fixed count of 1, followed by the four
                        ' corner lines of its sub-area.
                        s.WriteLine(1)
                        LineCurr = gridAcftAlloc.Rows(WPindex(index)).Cells.Item(7).Value
                        ' The area number is the text before the colon in column 7, and EndRow is
                        ' reused here as a character position. For example, "3:6" writes
                        ' Sub_Area_Coords(3, 1) to (3, 4).
                        For EndRow = 1 To Len(LineCurr)
                            If Mid(LineCurr, EndRow, 1) = ":" Then
                                StartRow = Mid(LineCurr, 1, EndRow - 1)
                                Exit For
                            End If
                        Next
                        s.WriteLine(Sub_Area_Coords(StartRow, 1))
                        s.WriteLine(Sub_Area_Coords(StartRow, 2))
                        s.WriteLine(Sub_Area_Coords(StartRow, 3))
                        s.WriteLine(Sub_Area_Coords(StartRow, 4))
                    Next
                Case Else
            End Select

            'write waypoints
            For index = 1 To MWps
                ' Search-type rows were already written above. The remaining flagged rows get a
                ' name line and a type line, plus a position line when column 7 has text.
                If gridAcftAlloc.Rows(MapWP(index)).Cells.Item(6).Value = SrchType Then Continue For
                LineCurr = gridAcftAlloc.Rows(MapWP(index)).Cells.Item(0).Value & ", " & gridAcftAlloc.Rows(MapWP(index)).Cells.Item(1).Value & ", " & gridAcftAlloc.Rows(MapWP(index)).Cells.Item(4).Value & ", " & gridAcftAlloc.Rows(MapWP(index)).Cells.Item(5).Value
                s.WriteLine(LineCurr)
                s.WriteLine(gridAcftAlloc.Rows(MapWP(index)).Cells.Item(6).Value)
                If gridAcftAlloc.Rows(MapWP(index)).Cells.Item(7).Value > "" Then
                    Dim calcLat, CalcLon As String
                    ' Column 7 is read by fixed position: latitude from characters 1-9 and
                    ' longitude from 12-21. The letter at 9 or 21 sets the sign, so south and west
                    ' become negative.
                    calcLat = ConvLatDegDec(Mid(gridAcftAlloc.Rows(MapWP(index)).Cells.Item(7).Value, 1, 9))
                    CalcLon = ConvLonDegDec(Mid(gridAcftAlloc.Rows(MapWP(index)).Cells.Item(7).Value, 12, 10))
                    If Mid(gridAcftAlloc.Rows(MapWP(index)).Cells.Item(7).Value, 21, 1) = "W" Then CalcLon = "-" & CalcLon
                    If Mid(gridAcftAlloc.Rows(MapWP(index)).Cells.Item(7).Value, 9, 1) = "S" Then calcLat = "-" & calcLat
                    s.WriteLine(calcLat & " " & CalcLon)
                End If
            Next
            s.Close()
            ' Only File_Type 1 confirms success. Type 2 stays silent and launches the viewer
            ' instead.
            If File_Type = 1 Then MsgBox("Your Mapping file has been created.", vbOKOnly + MsgBoxStyle.Information, "SAR Calculator")
        Catch ex As Exception
            ' A failure after the writer opens closes it, which leaves the partly written file on
            ' disk.
            If s IsNot Nothing Then s.Close()
            Cursor = Cursors.Default
            MsgBox("There was a problem creating the Mapping file.", vbOKOnly + MsgBoxStyle.Critical, "SAR Calculator")
            Exit Sub
        End Try
        If File_Type = 2 Then
            ' Starting the viewer blocks this form for up to 10000 ms, and any failure to start it
            ' is ignored.
            Try
                Dim app As Process = Process.Start(SARC_Map_Path & "\SARC_Map.exe")
                app.WaitForExit(10000)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns lines start through finish of coordType, counted from 1 and inclusive, joined with
    ''' CrLf. Reading stops at the first empty line, and the result is Nothing when no line falls in
    ''' range. For example, 9 and 14 return six lines.
    ''' </summary>
    Public Function Brief_Coords(ByVal start As Integer, ByVal finish As Integer, ByVal coordType As String) As String
        'output first through last coordinates into brief string
        Dim LCount As Integer
        Dim Brief As String = Nothing
        Dim sReader As New IO.StringReader(coordType)

        Do While 1 = 1
            Dim Line As String
            LCount = LCount + 1
            Line = sReader.ReadLine
            ' At the end of the text ReadLine returns Nothing, which compares equal to "", so both
            ' a blank line and the end stop the loop.
            If Line = "" Then Exit Do
            If LCount >= start And LCount <= finish Then
                If Brief = "" Then
                    Brief = Line
                Else
                    Brief = Brief & vbCrLf & Line
                End If
            End If
        Loop
        Return Brief
    End Function
    Private Sub TSDelete_Click(sender As Object, e As EventArgs) Handles TSDelete.Click
        'delete waypoints row
        Dim resp As Integer
        ' Deletion is refused when the grid is empty or while the summary panel is open.
        If gridAcftAlloc.RowCount = 0 Then Exit Sub
        If pnlSummary.Visible Then MsgBox("Please close the Search Summary editor before proceeding", vbOKOnly + vbInformation, "SAR Calculator") : Exit Sub
        ' Confirmation is asked only when the name column has text, so rows with a blank name are
        ' deleted without a prompt.
        If gridAcftAlloc.CurrentRow.Cells.Item(0).Value > "" Then
            resp = MsgBox("Confirm that you want to delete " & gridAcftAlloc.CurrentRow.Cells.Item(0).Value & "?", vbYesNo + vbQuestion, "SAR Calculator")
            If resp = 7 Then Exit Sub 'no
        End If
        ' After removal the resource counts, leg status and available track miles are
        ' recalculated, and the title gets an asterisk to mark unsaved changes.
        Close_editors() : gridAcftAlloc.Rows.RemoveAt(gridAcftAlloc.CurrentRow.Index)
        Count_Resources() : SetLegStatus() : Avail_Track_Miles()
        BoolDirty = True : Text = "Allocation Editor*"
    End Sub
    ''' <summary>
    ''' Reads the four corner lines of AllocGPX as radian pairs and approximates the area as the
    ''' mean of one pair of opposite sides times the mean of the other pair. Example: sides 10, 20,
    ''' 10, 20 NM give 10 × 20 = 200 SQNM, and with Legs_Areas of 4, Split_SQNM is 50.
    ''' </summary>
    Public Sub Split_BA()
        Dim ptX(4), ptY(4) As Double
        Dim Line As String
        Dim sReader As New IO.StringReader(AllocGPX)
        For index1 = 1 To 4 'read gpx file
            Line = sReader.ReadLine
            For index2 = 1 To Len(Line)
                If Mid(Line, index2, 1) = " " Then
                    ' The loop does not exit, so the last space on the line splits it. Val reads
                    ' the number before it with or without a comma, so "12.5, -70.3" and
                    ' "12.5 -70.3" both give 12.5 and -70.3.
                    ptX(index1) = DegToRad(Val(Mid(Line, 1, index2 - 1))) : ptY(index1) = DegToRad(Mid(Line, index2 + 1, Len(Line) - index2))
                End If
            Next
        Next
        sReader.Close()
        Dim Len1, Len2, Len3, Len4 As Double
        ' The sides run 1-2, 2-3, 3-4 and 4-1, so Len1 and Len3 are opposite each other, as are
        ' Len2 and Len4.
        Len1 = DistRadtoNM(Distance(ptX(1), ptX(2), ptY(1), ptY(2))) : Len2 = DistRadtoNM(Distance(ptX(2), ptX(3), ptY(2), ptY(3)))
        Len3 = DistRadtoNM(Distance(ptX(3), ptX(4), ptY(3), ptY(4))) : Len4 = DistRadtoNM(Distance(ptX(1), ptX(4), ptY(1), ptY(4)))
        TotArea = Format(((Len1 + Len3) / 2 * ((Len2 + Len4) / 2)), "#,###,###.#")
        Split_SQNM = (TotArea) / (Legs_Areas)
    End Sub
    Private Sub btnCancelBA_Click(sender As Object, e As EventArgs) Handles btnCancelBA.Click
        grpBA_Split.Visible = False
    End Sub
    Private Sub cmbBA_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbBA.SelectedValueChanged
        ' Shows a preview of the per-area size before applying. For example, TotArea 200 with "4"
        ' selected shows "50 SQNM".
        lblBA_SQNM.Text = Format(TotArea / Val(cmbBA.Text), "#,###,###") & " SQNM"
    End Sub
    Private Sub btnBA_Apply_Click(sender As Object, e As EventArgs) Handles btnBA_Apply.Click
        Dim Assigned As Integer
        Legs_Areas = Val(cmbBA.Text) : Split_SQNM = (TotArea) / (Legs_Areas)
        ' ReDim without Preserve clears every existing leg status and resizes the array to the new
        ' count.
        ReDim LegStatus(Legs_Areas) 'set length of leg array
        ' The old total is cut from the end using its own length plus the colon. With
        ' "3:4" and a new count of "6", Mid keeps "3" and the result is "3:6".
        Dim ch2cnt As Integer
        Dim index2 As Integer
        For index = 0 To gridAcftAlloc.RowCount - 1
            If gridAcftAlloc.Rows(index).Cells.Item(6).Value = SrchType Then
                index2 = Len(gridAcftAlloc.Rows(index).Cells.Item(7).Value)
                If index2 = 0 Then Continue For
                ' ch2cnt counts the characters after the colon, so index2 - ch2cnt - 1 is the
                ' length of the area number before it.
                ch2cnt = index2 - InStr(gridAcftAlloc.Rows(index).Cells.Item(7).Value, ":")
                ' A row whose area number exceeds the new count loses its assignment. Every other
                ' row keeps its number and is counted as assigned.
                If Val(Mid(gridAcftAlloc.Rows(index).Cells.Item(7).Value, 1, index2 - ch2cnt - 1)) > Val(Legs_Areas) Then
                    gridAcftAlloc.Rows(index).Cells.Item(7).Value = ""
                Else
                    gridAcftAlloc.Rows(index).Cells.Item(7).Value = Mid(gridAcftAlloc.Rows(index).Cells.Item(7).Value, 1, index2 - ch2cnt - 1) & ":" & Legs_Areas
                    Assigned = Assigned + 1
                End If
            End If
        Next
        ' Unallocated is the new total minus the kept assignments. For example, 6 areas with 4
        ' kept rows shows 2.
        lblTotLegs.Text = Legs_Areas : lblUnallocLegs.Text = Legs_Areas - Assigned
        grpBA_Split.Visible = False
        BoolDirty = True : Text = "Allocation Editor*"
    End Sub
    Private Sub btnApplyAllocBA_Click(sender As Object, e As EventArgs) Handles btnApplyAllocBA.Click
        Dim Assigned As Integer
        ' A blank selection just closes the panel and changes nothing.
        If cmbAllocBA.Text = "" Then grpAllocBA.Visible = False : Exit Sub
        ' The row being edited is EditAsset, and it receives "n:total" built from the chosen area
        ' and the current Legs_Areas.
        gridAcftAlloc.Rows(EditAsset).Cells.Item(7).Value = cmbAllocBA.Text & ":" & Legs_Areas
        If gridAcftAlloc.Rows(EditAsset).Cells.Item(3).Value > "" Then
            ' When EditAsset's column 3 has text, column 3 of the current row is copied into
            ' EditAsset's column 9, and its column 3 text is reset to black.
            gridAcftAlloc.Rows(EditAsset).Cells.Item(9).Value = gridAcftAlloc.CurrentRow.Cells.Item(3).Value
            gridAcftAlloc.Rows(EditAsset).Cells.Item(3).Style.ForeColor = Color.Black
        End If
        ' The assigned count is rebuilt from every search-type row with a non-empty column 7, not
        ' adjusted by one.
        For index = 0 To gridAcftAlloc.RowCount - 1
            If gridAcftAlloc.Rows(index).Cells.Item(6).Value = SrchType And gridAcftAlloc.Rows(index).Cells.Item(7).Value > "" Then Assigned = Assigned + 1
        Next
        lblUnallocLegs.Text = Legs_Areas - Assigned
        grpAllocBA.Visible = False
    End Sub
    Private Sub btnCancelAllocBA_Click(sender As Object, e As EventArgs) Handles btnCancelAllocBA.Click
        grpAllocBA.Visible = False
    End Sub
    ''' <summary>
    ''' Chooses the longer of corner sides 1-2 and 2-3, with ties going to 1-2. It places a point 4
    ''' NM from that side's midpoint and stores it in the current row's column 7, then runs
    ''' Comms_ToT for that row.
    ''' </summary>
    Public Sub Comms_Location()

        'compute center point in between largest singles
        Dim Center_ptX(4), Len1, Len2, Len4 As Double
        Dim Center_ptY(4) As Double
        Dim segment As String
        Dim sReader As New IO.StringReader(AllocGPX)
        Dim sLeg14, sLeg23 As Double
        Dim Lat1, Lon1 As Double
        Dim index1, index2 As Integer
        Dim bearing As Integer = 450
        Try
            For index1 = 1 To 4 'read gpx file
                segment = sReader.ReadLine
                For index2 = 1 To Len(segment)
                    ' The loop does not exit, so the last space or comma on the line splits it.
                    ' For "12.5, -70.3" the space at position 6 wins, giving Val("12.5,") = 12.5
                    ' and "-70.3".
                    If Mid(segment, index2, 1) = " " Or Mid(segment, index2, 1) = "," Then
                        Center_ptX(index1) = DegToRad(Val(Mid(segment, 1, index2 - 1))) : Center_ptY(index1) = DegToRad(Mid(segment, index2 + 1, Len(segment) - index2))
                    End If
                Next
            Next

            sReader.Close()
            ' Despite their names, sLeg14 holds side 1-2 and Len1 holds side 2-3, and these two
            ' are what the comparison below uses.
            sLeg14 = DistRadtoNM(Distance(Center_ptX(1), Center_ptX(2), Center_ptY(1), Center_ptY(2))) : Len1 = DistRadtoNM(Distance(Center_ptX(2), Center_ptX(3), Center_ptY(2), Center_ptY(3)))
            Len2 = DistRadtoNM(Distance(Center_ptX(3), Center_ptX(4), Center_ptY(3), Center_ptY(4))) : Len4 = DistRadtoNM(Distance(Center_ptX(1), Center_ptX(4), Center_ptY(1), Center_ptY(4)))
            ' After this branch, Lat1 and Lon1 hold one end of the chosen side, while sLeg23 and
            ' Len1 are reused to hold the other end's two coordinates.
            If sLeg14 >= Len1 Then
                Lat1 = Center_ptX(1) : Lon1 = Center_ptY(1)
                sLeg23 = Center_ptX(2) : Len1 = Center_ptY(2)
            Else
                Lat1 = Center_ptX(2) : Lon1 = Center_ptY(2)
                sLeg23 = Center_ptX(3) : Len1 = Center_ptY(3)
            End If
            ' The bearing is an Integer, so it is rounded to a whole degree before DegToRad. A
            ' result of 450 is replaced with 270.
            bearing = BrgPtToPt(Lat1, sLeg23, Lon1, Len1) - 90
            If bearing = 450 Then bearing = 270
            ' The midpoint is a plain average of the radian values. For example, (0.2, 0.4) and
            ' (0.4, 0.6) give (0.3, 0.5).
            Center_ptX(1) = (Lat1 + sLeg23) / 2 : Center_ptY(1) = (Lon1 + Len1) / 2
            segment = (BrgDistToCoord(Center_ptX(1), Center_ptY(1), DegToRad(bearing), DistNMtoRad(4)))
            gridAcftAlloc.CurrentRow.Cells.Item(7).Value = segment
            ' Column 9 is filled from column 3 only when it is empty or zero, so an existing value
            ' is kept.
            If gridAcftAlloc.CurrentRow.Cells.Item(3).Value > "" And Val(gridAcftAlloc.CurrentRow.Cells.Item(9).Value) = 0 Then gridAcftAlloc.CurrentRow.Cells.Item(9).Value = gridAcftAlloc.CurrentRow.Cells.Item(3).Value
            Comms_ToT(gridAcftAlloc.CurrentRow.Index)
        Catch ex As Exception
            ' Any failure shows this message. If it happens before the assignment above, column 7
            ' keeps its old value.
            MsgBox("There was a problem computing the relay location.", vbOKOnly + MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub
End Class
