' Drives the coordinates form's wizard buttons, coordinate and grid input checks, GPX export,
' resource allocation and track line waypoint editing. Shared values such as CoordType, AreaShape,
' Bounded, TrkSpace, NoOfLegs and SavedFile decide which export or allocation routine runs. Before
' exporting or allocating, the coordinates are refreshed with Calc_TL for track lines and
' RefreshCoords otherwise, and allocation also requires the changes to be saved. Track line edits
' pass through AllowBuild, which enables the Build button, and when leg count or spacing is blank
' disables the export menus; every call marks the form dirty.
Option Explicit On

Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form


#Region "WIZARD"

    'Wizard Button
    Private Sub pictWizardBall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictWizardBall.Click

        ' The help form has three panels, so only the coordinates panel is left visible before
        ' showing it.
        frmWizardHelp.pnlTSC.Visible = False
        frmWizardHelp.pnlSearch.Visible = False
        frmWizardHelp.pnlCoords.Visible = True

        ' ShowDialog blocks until the help closes, so TopMost is dropped first, keeping this form
        ' from staying above the dialog, and restored only after it returns.
        If Me.TopMost = True Then
            Me.TopMost = False
            frmWizardHelp.ShowDialog()
            Me.TopMost = True
        Else
            frmWizardHelp.ShowDialog()
        End If

    End Sub

    'Coordinates: Radial Search
    Private Sub txtRadLat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRadLat.LostFocus

        ' sender is Object, so .text is resolved by late binding, which works because Option
        ' Strict is not turned on here; the text is normalised first, then checked against the
        ' same control.
        sender.text = AutoLatitude(sender.text)
        CheckLat(sender.text, sender)

    End Sub
    Private Sub txtRadLong_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRadLong.LostFocus

        sender.text = AutoLongitude(sender.text)
        CheckLon(sender.text, sender)

    End Sub

    'Wizard RETURN
    Private Sub pictWizRtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictWizRtn.Click
        Me.Hide()

        ' This form is hidden before either branch, so when neither the aviation nor the maritime
        ' option is checked in the second branch, no form is left showing.
        If Solution_One(10) = 3 Then 'TSC

            ' Any choice other than aviation, maritime included, opens the frmTSCM form; Apply and
            ' Close are hidden on whichever form opens.
            If frmWizardInput.rbAviation.Checked = True Then

                frmTSC.btnApply.Visible = False
                frmTSC.btnClose.Visible = False
                frmTSC.Show()
            Else
                frmTSCM.btnApply.Visible = False
                frmTSCM.btnClose.Visible = False
                frmTSCM.Show()

            End If

        Else 'MOST PROB

            If frmWizardInput.rbAviation.Checked = True Then

                frmAirSearch.ListView1.CheckBoxes = True
                frmAirSearch.ListView2.CheckBoxes = True
                frmAirSearch.ListView3.CheckBoxes = True
                frmAirSearch.ListView4.CheckBoxes = True
                frmAirSearch.pictWizardBall.Visible = True
                frmAirSearch.pictWizRtn.Visible = True
                frmAirSearch.btnTSC.Enabled = False
                frmAirSearch.Show()

            ElseIf frmWizardInput.rbMaritime.Checked = True Then

                frmVSLsearch.btnTSC.Enabled = False
                frmVSLsearch.ListView1.CheckBoxes = True
                frmVSLsearch.ListView2.CheckBoxes = True
                frmVSLsearch.ListView3.CheckBoxes = True
                frmVSLsearch.ListView4.CheckBoxes = True
                frmVSLsearch.pictWizardBall.Visible = True
                frmVSLsearch.pictWizRtn.Visible = True
                frmVSLsearch.Show()

            Else

            End If
        End If

    End Sub

    'Wizard - Rings
    Private Sub txtNewRadius_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewRadius.TextChanged
        ' Any non-numeric text clears the whole box rather than the last key, e.g. "12a" becomes
        ' ""; a lone "." is let through so a value like ".5" can be typed.
        If IsNumeric(txtNewRadius.Text) Then
        ElseIf txtNewRadius.Text = "." Then
        Else
            txtNewRadius.Text = ""
        End If
    End Sub

#End Region

#Region ""

    'Delete rows from datagrid
    Private Sub gridRteBuffer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridRteBuffer.KeyDown, gridTrkLine.KeyDown

        ' Serves both grids through sender; Delete clears a cell only if Val reads a positive
        ' number from it, so "3.5" is cleared while "", "0", "-2" or text that does not start with
        ' a number stay.
        Dim result As Double

        If e.KeyCode = Keys.Delete Then
            result = Val(sender.CurrentCell.Value)
            If result > 0.0 Then
                sender.CurrentCell.Value = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the grid handler above, but bound to gridManual directly.
    ''' </summary>
    Private Sub gridManual_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridManual.KeyDown
        Dim result As Double

        If e.KeyCode = Keys.Delete Then
            result = Val(gridManual.CurrentCell.Value)
            If result > 0.0 Then
                gridManual.CurrentCell.Value = Nothing
            End If
        End If
    End Sub

    'Reset form title after save
    Public Sub SetTitle()

        ' An empty FileName gets a generic title; either way the trailing asterisk marks unsaved
        ' changes.
        If FileName = "" Then
            Me.Text = "Search Plan Coordinates *"
        Else
            Me.Text = MyTitle & " *"
        End If

    End Sub

    'MENU: Top Most
    Private Sub mnuTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click

        ' Keeps the menu check mark in step with the form's TopMost state.
        If Me.TopMost = True Then
            Me.TopMost = False
            mnuTopMost.Checked = False
        Else
            Me.TopMost = True
            mnuTopMost.Checked = True
        End If

    End Sub

    'MENU: GPX
    Private Sub mnuGPX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGPX.Click

        ' CoordType 6 is the track line case; it is recalculated and exported with Trackline(3)
        ' for style 0, Trackline_Offset(3) otherwise, outside any Try.
        If CoordType = 6 Then

            Calc_TL()

            If cmbTL_Style.SelectedIndex = 0 Then 'Track Line Leg
                Trackline(3)
            Else
                Trackline_Offset(3)

            End If
        Else
            ' Coordinates are refreshed before export; an unbounded search with zero track spacing
            ' is stopped with a message.
            RefreshCoords()
            If Bounded = False Then
                If TrkSpace = 0 Then
                    MsgBox("Please enter the track spacing before proceeding", MsgBoxStyle.Information, "SAR Calculator")
                    Exit Sub
                End If
            End If
            Try
                ' AreaShape 1 and 2 both use WPTStoTXT(5) and 3 uses SectorWPTStoFile(5); any
                ' other value writes nothing and shows no message.
                If AreaShape = 1 Then
                    WPTStoTXT(5)
                End If
                If AreaShape = 2 Then
                    WPTStoTXT(5)
                End If
                If AreaShape = 3 Then
                    SectorWPTStoFile(5)
                End If

            Catch ex As Exception
                ' The cursor is put back to default before the error message.
                Me.Cursor = Cursors.Default
                MsgBox("An error has occured. Please make sure that all fields are complete before proceeding", _
                       MsgBoxStyle.Critical, "SAR Calculator")
                Exit Sub
            End Try
        End If

    End Sub

    'MENU: Allocate Resources
    Private Sub mnuAllocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllocate.Click

        ' Only one allocation session at a time, since frmAllocation is a single shared form.
        If frmAllocation.Visible = True Then
            MsgBox("The Allocation module is already in use. Please close the Allocation Editor before proceeding.", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If

        Dim msg As Integer

        Try
            If CoordType = 6 Then 'Track Line
                Calc_TL()
            Else
                RefreshCoords()
            End If

            ' MsgBox returns 6 for Yes; No aborts, so Allocation only runs after a save, and it
            ' reads SavedFile from disk.
            If BoolDirty = True Then
                msg = MsgBox("Please save changes before proceeding. Do you want to save the changes now?", _
                             MsgBoxStyle.Information + MsgBoxStyle.YesNo, "SAR Calculator")
                If msg = 6 Then
                    Save()
                Else 'i.e. if no button has been pressed
                    Exit Sub
                End If
            End If

            Allocation()

        Catch ex As Exception
            MsgBox("An error has ocurred.", MsgBoxStyle.Critical, "SAR Calculator")

            Exit Sub
        End Try


    End Sub

    'Allocate
    Public Sub Allocation()

        Dim strReadLine As String
        Dim stream As System.IO.StreamReader
        Dim strType As String

        ' Track lines skip this Select and are set up after it; unbounded parallel and creeping
        ' searches both get "Parallel Leg" and leg counts, bounded ones get neither count.
        If CoordType = 6 Then 'Track Line
        Else 'Not Track Line
            Select Case AreaShape
                Case 1 'Parallel Leg

                    If Bounded = False Then 'Not Bounded area search
                        If TrkSpace = 0 Then
                            MsgBox("Please enter a track spacing before continuing", MsgBoxStyle.Information, "SAR Calculator")
                            Exit Sub
                        End If
                        frmAllocation.lblTotLegs.Text = NoOfLegs
                        frmAllocation.lblUnallocLegs.Text = NoOfLegs
                        frmAllocation.SrchType = "Parallel Leg"
                    Else 'Bounded area
                        frmAllocation.SrchType = "Bounded Area"
                    End If

                    WPTStoTXT(6)

                Case 2 'Creeping LIne

                    If Bounded = False Then 'Not Bounded area search
                        If TrkSpace = 0 Then
                            MsgBox("Please enter a track spacing before continuing", MsgBoxStyle.Information, "SAR Calculator")
                            Exit Sub
                        End If
                        frmAllocation.lblTotLegs.Text = NoOfLegs
                        frmAllocation.lblUnallocLegs.Text = NoOfLegs
                        frmAllocation.SrchType = "Parallel Leg"

                    Else 'Bounded area
                        frmAllocation.SrchType = "Bounded Area"
                    End If

                    WPTStoTXT(6)

                Case 3 'Sector
                    frmAllocation.lblTotLegs.Text = NoOfLegs
                    frmAllocation.lblUnallocLegs.Text = NoOfLegs
                    frmAllocation.SrchType = "Sector Search"
                    SectorWPTStoFile(6)

            End Select
        End If

        If CoordType = 6 Then 'Track Line
            frmAllocation.lblTotLegs.Text = NoOfLegs
            frmAllocation.lblUnallocLegs.Text = NoOfLegs
            frmAllocation.SrchType = "Trackline"
            If cmbTL_Style.SelectedIndex = 0 Then
                frmAllocation.SubSrchType = "1"
                Trackline(2)
            Else
                frmAllocation.SubSrchType = "2"
                Trackline_Offset(2)
            End If

        End If

        ' Finds the line "Allocation" and takes the next line as the resource type; because Peek
        ' is tested before comparing, the file's last line is never compared, and with no match
        ' strType stays Nothing.
        stream = My.Computer.FileSystem.OpenTextFileReader(SavedFile)
        strReadLine = stream.ReadLine
        Do While stream.Peek > 0
            If strReadLine = "Allocation" Then
                strType = stream.ReadLine 'i.e. resource type
                Exit Do
            End If
            strReadLine = stream.ReadLine
        Loop
        stream.Close()

        ' Nothing compared with "" is True in VB, so a file without the type line also opens the
        ' type prompt.
        If strType = "" Then
            ' A dialog closed with its window's X leaves 0: cancelled, not the last choice.
            frmAllocType.ExportType = 0
            If TopMost = True Then
                TopMost = False
                frmAllocType.ShowDialog()
                TopMost = True
            Else
                frmAllocType.ShowDialog()
            End If
            ' ExportType 1 gives Aviation and 2 Maritime; 0 means cancelled, and any other value
            ' leaves strType empty and ends at the next check.
            If frmAllocType.ExportType = 0 Then
                Exit Sub
            End If
            If frmAllocType.ExportType = 1 Then
                strType = "Aviation"
            End If
            If frmAllocType.ExportType = 2 Then
                strType = "Maritime"
            End If
        End If
        If strType = "" Then
            Exit Sub
        End If

        ' Values are handed to frmAllocation before Show; the leg waypoint count is passed only
        ' for track lines.
        frmAllocation.Alloc_Resource_Type = strType
        frmAllocation.AllocFileName = SavedFile
        If CoordType = 6 Then frmAllocation.TrkLine_LegWpts = NoOfLegs

        frmAllocation.Alloc_TrkSpace = TrkSpace

        ' TopMost is carried over when set, but never cleared on frmAllocation when this form is
        ' not topmost.
        If Me.TopMost = True Then
            frmAllocation.TopMost = True
            frmAllocation.mnuTopMost.Checked = True
        End If

        frmAllocation.Show()
    End Sub

#End Region

    'Wizard: Calculate Centre of Search
    Public Function Wizard_CoS() As String

        ' Indices start at corner 1, so the loop compares corners 2 to 4 against the current
        ' extremes.
        Dim LatMaxX As Integer = 1
        Dim LonMaxY As Integer = 1
        Dim LatMinX As Integer = 1
        Dim LonMinY As Integer = 1
        Dim x As Integer = 1

        Do While x <= 4
            If x > 1 Then
                If ManCoordsX(x) > ManCoordsX(LatMaxX) Then LatMaxX = x
                If ManCoordsX(x) < ManCoordsX(LatMinX) Then LatMinX = x
                If ManCoordsY(x) > ManCoordsY(LonMaxY) Then LonMaxY = x
                If ManCoordsY(x) < ManCoordsY(LonMinY) Then LonMinY = x
            End If
            x = x + 1
        Loop

        ' Returns the midpoint of the extremes, not the mean; e.g. X values 0.10, 0.12, 0.11, 0.13
        ' rad give (0.13+0.10)/2 = 0.115 rad before conversion to degrees, then latitude and
        ' longitude joined by two spaces.
        Wizard_CoS = ConvLatDecDeg(RadToDeg((ManCoordsX(LatMaxX) + ManCoordsX(LatMinX)) / 2)) & "  " & ConvLonDecDeg(RadToDeg((ManCoordsY(LonMaxY) + ManCoordsY(LonMinY)) / 2))

        Return Wizard_CoS

    End Function

#Region "TRACK LINE"
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' The new last row is numbered with RowCount, so numbers run 1-based with the row
        ' position.
        gridTrkLine.Rows.Add(1)
        gridTrkLine.Rows(gridTrkLine.RowCount - 1).Cells(0).Value = gridTrkLine.RowCount
        btnDelRow.Enabled = True

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelRow.Click

        Dim msg As Integer
        Dim i As Integer

        If gridTrkLine.RowCount = 0 Then
            Exit Sub
        End If

        ' A blank cell holds Nothing, which compares equal to "", so empty rows go without a
        ' prompt; rows with data ask first and turn Build red to show a rebuild is needed.
        If gridTrkLine.CurrentRow.Cells(1).Value = "" And _
           gridTrkLine.CurrentRow.Cells(2).Value = "" Then
            'dont show message
        Else
            msg = MsgBox("Confirm that you want to delete Waypoint " & gridTrkLine.Rows(gridTrkLine.CurrentRow.Index).Cells(0).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "SAR Calculator")
            ' MsgBox returns 7 for No.
            If msg = 7 Then 'i.e. NO
                Exit Sub
            End If
            btnBuild.ForeColor = Color.Red
        End If

        gridTrkLine.Rows.Remove(gridTrkLine.CurrentRow)
        If gridTrkLine.RowCount = 0 Then
            btnDelRow.Enabled = False
            Exit Sub
        End If

        ' Rows are renumbered so waypoint numbers stay consecutive after a removal.
        For i = 0 To gridTrkLine.RowCount - 1
            gridTrkLine.Rows(i).Cells(0).Value = i + 1
        Next

    End Sub

    Private Sub gridTrkLine_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridTrkLine.CellEndEdit
        Dim Latdec, Londec As Double

        Dim r As Integer
        Dim cCol As Integer
        'Store current row information otherwise the row index changes when a row is added
        r = gridTrkLine.CurrentRow.Index
        cCol = gridTrkLine.CurrentCell.ColumnIndex
        Dim Loc As New Point(gridTrkLine.CurrentCellAddress.X, gridTrkLine.CurrentCellAddress.Y)

        Try
            If cCol = 1 Then 'Latitude entered
                ' Latitude is normalised, formatted back into the same cell, and its first 8
                ' characters converted; a failed range check blanks the cell.
                gridTrkLine.CurrentCell.Value = AutoLatitude(gridTrkLine.CurrentCell.Value)
                gridTrkLine.Rows(Loc.Y).Cells(Loc.X).Value = FormatLAT(gridTrkLine.CurrentCell.Value)

                Latdec = ConvLatDegDec(Mid(gridTrkLine.CurrentCell.Value, 1, 8))

                If CheckLatitude(Latdec, gridTrkLine.CurrentCell.Value) = False Then
                    gridTrkLine.CurrentCell.Value = ""
                End If

            End If

            ' Longitude follows the same steps but converts its first 9 characters.
            If cCol = 2 Then 'Longitude entered
                gridTrkLine.CurrentCell.Value = AutoLongitude(gridTrkLine.CurrentCell.Value)
                gridTrkLine.Rows(Loc.Y).Cells(Loc.X).Value = FormatLONG(gridTrkLine.CurrentCell.Value)

                Londec = ConvLonDegDec(Mid(gridTrkLine.CurrentCell.Value, 1, 9))

                If CheckLongitude(Londec, gridTrkLine.CurrentCell.Value) = False Then
                    gridTrkLine.CurrentCell.Value = ""
                End If
            End If

            ' Build is offered only when both coordinates of the edited row are non-empty; any
            ' exception above blanks the edited cell.
            If gridTrkLine.Rows(r).Cells(1).Value > "" And gridTrkLine.Rows(r).Cells(2).Value > "" Then AllowBuild()
        Catch ex As Exception
            gridTrkLine.Rows(Loc.Y).Cells(Loc.X).Value = ""
        End Try

    End Sub

    Private Sub txtTLLegs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTLLegs.TextChanged

        ' Non-integers such as "2.5" are rejected and cleared; the clear re-enters this handler
        ' with "" which passes, and Val("") sets NoOfLegs to 0.
        Dim strNum As String = sender.Text
        Dim intLegs As Integer
        If sender.Text = "" Then
        ElseIf Integer.TryParse(strNum, intLegs) = True Then
        Else
            MsgBox("Only whole legs are permitted", MsgBoxStyle.Exclamation, "SAR Calculator")
            sender.Text = ""
        End If
        NoOfLegs = Val(sender.text)

        AllowBuild()
    End Sub
    Private Sub cmbTLTurn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTLTurn.SelectedIndexChanged


    End Sub

    Private Sub txtTLSpace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTLSpace.TextChanged

        ' Same clearing rule as the radius box; a lone "." gives Val(".") = 0, so TrkSpace is 0
        ' until a digit follows.
        If IsNumeric(sender.Text) Then
        Else
            If sender.Text <> "." Then
                sender.Text = ""
            Else
            End If
        End If

        TrkSpace = Val(sender.Text)
        AllowBuild()
    End Sub

    Private Sub btnInsWPT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsWPT.Click

        Dim r As Integer
        Dim i, j As Integer

        If gridTrkLine.CurrentRow Is Nothing Then
            Exit Sub
        End If

        r = gridTrkLine.CurrentRow.Index

        ' Inserts a blank waypoint above the current row: a row is added at the end, numbers are
        ' reset, values shift down one row from the end to r, then row r is cleared.
        gridTrkLine.Rows.Add(1)
        For i = 0 To gridTrkLine.RowCount - 1
            gridTrkLine.Rows(i).Cells(0).Value = i + 1
        Next

        For i = gridTrkLine.RowCount - 1 To r Step -1
            For j = 1 To 2
                gridTrkLine.Rows(i).Cells(j).Value = gridTrkLine.Rows(i - 1).Cells(j).Value
            Next j
            ' Stopping at i = 1 keeps row -1 from being read when r is 0; e.g. rows 0-2 with r = 0
            ' copy 1→2 and 0→1, then row 0 is cleared.
            If i = 1 Then
                Exit For
            End If
        Next i

        For j = 1 To 2
            gridTrkLine.Rows(r).Cells(j).Value = ""
        Next

        btnDelRow.Enabled = True

    End Sub

    Public Sub AllowBuild()

        Dim blnFlag As Boolean

        ' Only leg count and spacing are checked; waypoint rows do not affect whether Build is
        ' enabled.
        If txtTLLegs.Text = "" Then
            blnFlag = True
        ElseIf txtTLSpace.Text = "" Then
            blnFlag = True
        End If

        ' The enable branch turns Build red but does not re-enable the menus disabled below.
        If blnFlag = False Then
            btnBuild.ForeColor = Color.Red
            btnBuild.Enabled = True
        Else
            btnBuild.ForeColor = Color.Black
            btnBuild.Enabled = False
            lblBuilt.Visible = False

            mnuGMaps.Enabled = False
            mnuEditSearch.Enabled = False
            mnuWptTxt.Enabled = False
            mnuWptPDF.Enabled = False
            mnuWptPrt.Enabled = False
            mnuGPX.Enabled = False
            mnuAllocate.Enabled = False
        End If

        ' Every call marks the data unsaved, including calls from the text boxes' TextChanged
        ' handlers.
        BoolDirty = True

    End Sub

#End Region

End Class
