' Packages the search-plot inputs on this form into the shared Solution_One array and hands them
' to the wizard, and also validates and reformats what the user types. The plot kind is chosen by
' PlotType: 1 is a single datum, 2 is a trapezoid between two datums, and 3 is a two-point route
' buffer; each kind fills its own set of slots. Once Processed is true, edits to coordinates,
' date-time groups, buffer widths, grid cells or the drift control call SetTitle, which appends "
' *" to the title. The form's TextChanged handler sees that asterisk and turns the Process button
' red. NewRteBuffer resets the grid, fields, menus and the PlotType, Processed, FileName,
' SavedFile and MyTitle state to start a fresh route buffer.
Partial Public Class frmSrchRad
    Inherits System.Windows.Forms.Form

#Region "Global Parameters"
#End Region

#Region " Control Box "
#Region "Process the Wizard"
    ''' <summary>
    ''' Slots 1-8 hold the geometry, 9 and 10 hold codes, 11-12 hold the LKP position in radians, 13
    ''' holds the LKP date-time group, 15-16 hold a label and a stage number, and 18 holds the UTC
    ''' time of the call. frmWizard is then reset so only the first step shows as done. This form
    ''' hides itself while frmWizardInput runs modally and is not shown again here.
    ''' </summary>
    Private Sub btnWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWizard.Click
        If PlotType = 1 Then
            'Display the window verifying the type of solution being carried out
            frmExportArea.Text = "Solution Wizard"
            ' TopMost is cleared while the export dialog is open so this form cannot sit above it,
            ' and is restored afterwards.
            If TopMost = True Then
                TopMost = False
                frmExportArea.ShowDialog()
                TopMost = True
            Else
                frmExportArea.ShowDialog()
            End If
            ' ExportType 0 ends the handler before any slot is written, so Solution_One is left as
            ' it was and the wizard does not open.
            If frmExportArea.ExportType = 0 Then Exit Sub

            ' ExportType 1 stores code 1 and ExportType 2 stores code 3 in slot 10; any other
            ' value leaves slot 10 unchanged.
            If frmExportArea.ExportType = 1 Then Solution_One(10) = 1
            If frmExportArea.ExportType = 2 Then Solution_One(10) = 3

            'Get parameters from the data
            Solution_One(9) = 1
            Solution_One(15) = "Stage 3 Search Datum"
            Solution_One(16) = 3
            Solution_One(1) = DatumLat(1)
            Solution_One(2) = DatumLong(1)
            Solution_One(3) = SearchRadius(1)
            Solution_One(4) = DriftLine(1)
            Solution_One(5) = DatumLat(2)
            Solution_One(6) = DatumLong(2)
            Solution_One(7) = SearchRadius(2)
            ' A datum plot has no second drift line, so slot 8 is empty; the trapezoid case puts
            ' DriftLine(2) there.
            Solution_One(8) = ""

            ' The sign is applied in degrees before conversion: text that parses to 30 with "S"
            ' selected becomes -30, and the same holds for "W" on the longitude.
            Dim Lat As Double = ConvLatDegDec(txtLat.Text)
            If cmbLat.SelectedItem = "S" Then Lat *= -1
            Dim Lon As Double = ConvLonDegDec(txtLong.Text)
            If cmbLong.SelectedItem = "W" Then Lon *= -1
            Solution_One(11) = DegToRad(Lat)
            Solution_One(12) = DegToRad(Lon)
            Solution_One(13) = txtLKPDTG.Text
            ' Slot 14 is 0 for datum and trapezoid plots; the route buffer stores lblBuff3's text
            ' there.
            Solution_One(14) = 0
        End If

        ' DriftLine(2) is overwritten by the bearing below, so this handler changes that shared
        ' value as a side effect before it is passed to DriftedRoute and copied to slot 8.
        If PlotType = 2 Then
            Solution_One(10) = 2
            Solution_One(9) = 4
            ' The trapezoid's own bearing, between the two datums, goes to DriftedRoute.
            ' The arguments are ordered lat1, lat2, lon1, lon2, not as latitude/longitude pairs.
            DriftLine(2) = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
            ' The DriftedRoute result is kept in slot 17, which the datum case never writes.
            Solution_One(17) = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 4)
            Solution_One(15) = "Stage 3 Route Trapezoid"
            Solution_One(16) = 3
            Solution_One(1) = DatumLat(1)
            Solution_One(2) = DatumLong(1)
            Solution_One(3) = SearchRadius(1)
            Solution_One(4) = DriftLine(1)
            Solution_One(5) = DatumLat(2)
            Solution_One(6) = DatumLong(2)
            Solution_One(7) = SearchRadius(2)
            Solution_One(8) = DriftLine(2)

            Dim Lat As Double = ConvLatDegDec(txtLat.Text)
            If cmbLat.SelectedItem = "S" Then Lat *= -1
            Dim Lon As Double = ConvLonDegDec(txtLong.Text)
            If cmbLong.SelectedItem = "W" Then Lon *= -1
            Solution_One(11) = DegToRad(Lat)
            Solution_One(12) = DegToRad(Lon)
            Solution_One(13) = txtLKPDTG.Text
            Solution_One(14) = 0
        End If

        ' Slots 1-4 take the two route points' CoordX/CoordY values. Slots 5-7 take the buffer
        ' widths through Val, so blank or non-numeric text gives 0. Slot 8 takes whatever
        ' DriftLine(2) currently holds.
        If PlotType = 3 Then
            Solution_One(1) = CoordX(1)
            Solution_One(2) = CoordY(1)
            Solution_One(3) = CoordX(2)
            Solution_One(4) = CoordY(2)
            Solution_One(5) = Val(txtBuffer.Text)
            Solution_One(6) = Val(txtBuffBefore.Text)
            Solution_One(7) = Val(txtBuffAfter.Text)
            Solution_One(8) = DriftLine(2)
            Solution_One(9) = 5
            Solution_One(10) = 2

            ' The first grid row supplies the LKP. Characters 1-8 of the latitude cell and 1-9 of
            ' the longitude cell are parsed, and the hemisphere letter is read from character 9 or
            ' 10 respectively.
            Dim Lat As Double = DegToRad(ConvLatDegDec(Mid(gridRteBuffer.Rows(0).Cells(1).Value, 1, 8)))
            Dim Lon As Double = DegToRad(ConvLonDegDec(Mid(gridRteBuffer.Rows(0).Cells(2).Value, 1, 9)))
            If Mid(gridRteBuffer.Rows(0).Cells(1).Value, 9, 1) = "S" Then Lat *= -1
            If Mid(gridRteBuffer.Rows(0).Cells(2).Value, 10, 1) = "W" Then Lon *= -1
            Solution_One(11) = Lat
            Solution_One(12) = Lon
            Solution_One(13) = txtLKPDTG2.Text
            Solution_One(14) = lblBuff3.Text
            Solution_One(15) = "Route Buffer"
            Solution_One(16) = 4
            Solution_One(17) = lblBuff2.Text
        End If
        ' The time part is written with a 24-hour clock, so 14:05 UTC appears as "14:05 UTC" after
        ' the short date.
        Solution_One(18) = Format(Date.UtcNow.ToShortDateString, "") & " " & Format(Date.UtcNow, "HH:mm") & " UTC"
        ' Only the search-area step is shown green with its tick; the later steps are shown red
        ' with a No cursor.
        frmWizard.lblSearchArea.ForeColor = Color.ForestGreen
        frmWizard.pictTick1.Visible = True
        frmWizard.pictTick2.Visible = False
        frmWizard.pictTick3.Visible = False
        frmWizard.pictTick4.Visible = False
        frmWizard.pictTick5.Visible = False
        frmWizard.lblTrkSpace.ForeColor = Color.DarkRed
        frmWizard.lblTrkSpace.Cursor = Cursors.No
        frmWizard.lblCompromise.ForeColor = Color.DarkRed
        frmWizard.lblCompromise.Cursor = Cursors.No
        frmWizard.lblLegs.ForeColor = Color.DarkRed
        frmWizard.lblLegs.Cursor = Cursors.No
        frmWizard.lblSolution.ForeColor = Color.DarkRed
        Hide()
        frmWizardInput.ShowDialog()
    End Sub
#End Region
#Region "Copy to Coords"
    ''' <summary>
    ''' If the wizard is active or the Coords window is already visible, a message is shown and the
    ''' handler stops; otherwise the data are sent to Coords.
    ''' </summary>
    Private Sub mnuCoords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCoords.Click
        If WizardActive = True Then
            MsgBox("This feature is not available while the Wizard is active", vbInformation, "SAR Calculator")
            Exit Sub
        End If
        If frmCoords.Visible = True Then
            MsgBox("The Coords module is already in use. Please close Coords before proceeding.", vbInformation, "SAR Calculator")
            Exit Sub
        End If

        SendToCoords()
    End Sub
#End Region

#Region "Using SARC to find boxed area"
    Private Sub mnuSARC_Map_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSARC_Map.Click
        SARC_Map()
    End Sub
#End Region
#End Region

#Region "Process Input Parameters Datum"
#Region "Latitude of Search Datum"
    ''' <summary>
    ''' AutoLatitude reformats the text, then CheckLat validates it; sender is late-bound, so .text
    ''' resolves at run time.
    ''' </summary>
    Private Sub txtLat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLat.LostFocus
        sender.text = AutoLatitude(sender.text)
        CheckLat(sender.text, sender)
    End Sub
    ''' <summary>
    ''' Title marking waits until a plot has been processed, so typing before the first run does not
    ''' flag results as out of date.
    ''' </summary>
    Private Sub txtLat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLat.TextChanged
        If Processed = True Then SetTitle()
    End Sub
    Private Sub cmbLat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLat.SelectedIndexChanged
        If Processed = True Then SetTitle()
    End Sub
#End Region
#Region "Longitude of the Search Datum"
    Private Sub txtLong_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLong.LostFocus
        sender.text = AutoLongitude(sender.text)
        CheckLon(sender.text, sender)
    End Sub
    Private Sub txtLong_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLong.TextChanged
        If Processed = True Then SetTitle()
    End Sub
    Private Sub cmbLong_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLong.SelectedIndexChanged
        If Processed = True Then SetTitle()
    End Sub
#End Region
#Region "Date-Time Group LKP"
    ''' <summary>
    ''' The date-time group is validated only when the box loses focus, not on every keystroke.
    ''' </summary>
    Private Sub txtLKPDTG_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLKPDTG.LostFocus
        CheckDate(sender.text, sender)
    End Sub
    Private Sub txtLKPDTG_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLKPDTG.TextChanged
        If Processed = True Then SetTitle()
    End Sub
    ''' <summary>
    ''' An empty title gives i = 0, and Mid with a start of 0 throws; the Try swallows that and
    ''' leaves the button colour unchanged.
    ''' </summary>
    Private Sub frmSrchRad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Dim i As Integer = Len(Text)
        Try
            'If there is an * at the end of the form title then show the Process button in red
            If Mid(Text, i, 1) = "*" Then
                btnProcess.ForeColor = Color.Red
            Else
                btnProcess.ForeColor = Color.Black
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region
#End Region

#Region "Repeater Functions"
    ''' <summary>
    ''' Nothing happens before the first run. After it, a change to this value reprocesses datum or
    ''' trapezoid plots; route buffers (PlotType 3) are not reprocessed here.
    ''' </summary>
    Private Sub numDre_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numDre.ValueChanged
        If Processed = False Then Exit Sub
        If Processed Then SetTitle()

        If PlotType = 1 Then ProcessDatum()
        If PlotType = 2 Then ProcessTrapezoid()
    End Sub
#End Region

#Region "Plot Route Buffer"
#Region "Setup Route Buffer"
    ''' <summary>
    ''' Column 1 holds latitude and column 2 longitude, while column 0 holds the point number and is
    ''' left untouched. The value is auto-formatted, written back through FormatLAT/FormatLONG, and
    ''' then the numeric part is checked. A failed check, or any exception, empties the cell.
    ''' </summary>
    Private Sub gridRteBuffer_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridRteBuffer.CellEndEdit
        Dim n As Integer = gridRteBuffer.CurrentRow.Index
        Dim c As Integer = gridRteBuffer.CurrentCell.ColumnIndex
        Dim currloc As Point = New Point(gridRteBuffer.CurrentCellAddress.X, gridRteBuffer.CurrentCellAddress.Y)

        Try

            If c = 1 Then
                gridRteBuffer.CurrentCell.Value = AutoLatitude(gridRteBuffer.CurrentCell.Value)
                gridRteBuffer.Rows(currloc.Y).Cells(currloc.X).Value = FormatLAT(gridRteBuffer.CurrentCell.Value)
                Dim DecLat As Double = ConvLatDegDec(Mid(gridRteBuffer.CurrentCell.Value, 1, 8))
                If CheckLatitude(DecLat, gridRteBuffer.CurrentCell.Value) = False Then gridRteBuffer.CurrentCell.Value = ""
            End If
            If c = 2 Then
                gridRteBuffer.CurrentCell.Value = AutoLongitude(gridRteBuffer.CurrentCell.Value)
                gridRteBuffer.Rows(currloc.Y).Cells(currloc.X).Value = FormatLONG(gridRteBuffer.CurrentCell.Value)
                Dim DecLon As Double = ConvLonDegDec(Mid(gridRteBuffer.CurrentCell.Value, 1, 9))
                If CheckLongitude(DecLon, gridRteBuffer.CurrentCell.Value) = False Then gridRteBuffer.CurrentCell.Value = ""
            End If

            If Processed Then SetTitle()
        Catch ex As Exception
            gridRteBuffer.Rows(currloc.Y).Cells(currloc.X).Value = ""
        End Try
    End Sub

    ''' <summary>
    ''' Output menus return only if a plot has been processed, and Save As only when SavedFile is
    ''' non-empty. The title is restored without the asterisk.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If Processed = True Then
            mnuTextFile.Enabled = True
            mnuPDF.Enabled = True
            mnuSave.Enabled = True
            If SavedFile > "" Then mnuSaveAs.Enabled = True
            mnuPrint.Enabled = True
            mnuSARC_Map.Enabled = True
            mnuCoords.Enabled = True
        End If
        mnuWizard.Enabled = True
        mnuNew.Enabled = True

        grpNew.Visible = False

        If FileName = "" Then
            Text = "Land Plot {WS 4}"
        Else
            Text = MyTitle
        End If
    End Sub

    ''' <summary>
    ''' Both buttons reset the form for a new plot kind and rename the first tab to match, then hide
    ''' the chooser group.
    ''' </summary>
    Private Sub btnBuffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuffer.Click
        NewRteBuffer()
        tabSR.TabPages(0).Text = "Route Buffer"
        grpBuffer.Visible = True
        grpNew.Visible = False
    End Sub
    Private Sub btnCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCircle.Click
        NewWS()
        tabSR.TabPages(0).Text = "Search Datum Plot"
        grpBuffer.Visible = False
        grpNew.Visible = False
    End Sub
    ''' <summary>
    ''' Two rows are created and numbered 1 and 2. The output menus are disabled because nothing has
    ''' been processed yet, and btnWizard is hidden.
    ''' </summary>
    Public Sub NewRteBuffer()
        gridRteBuffer.Rows.Clear()
        gridRteBuffer.Rows.Add(2)

        ' Number the route points
        For i As Integer = 0 To 1
            gridRteBuffer.Rows(i).Cells(0).Value = i + 1
        Next
        txtBuffer.Text = ""
        txtBuffBefore.Text = ""
        txtBuffAfter.Text = ""
        lblBuff1.Text = ""
        lblBuff2.Text = ""
        lblBuff3.Text = ""
        txtLKPDTG2.Text = ""

        mnuNew.Enabled = True
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        mnuTextFile.Enabled = False
        mnuPrint.Enabled = False
        mnuPDF.Enabled = False

        mnuCoords.Enabled = False
        mnuSARC_Map.Enabled = False
        mnuWizard.Enabled = True
        btnWizard.Visible = False

        ' The title is set after the boxes are cleared, because clearing them can call SetTitle
        ' while Processed is still true.
        Text = "Land Plot {WS 4}"

        Processed = False
        PlotType = 3
        FileName = ""
        SavedFile = ""
        MyTitle = ""
    End Sub
#End Region
#End Region

#Region "Text Box Changes"
    ''' <summary>
    ''' Numeric text is kept. A lone "." is allowed so a decimal can be started, but it returns
    ''' without marking the title. Anything else, such as "1a", clears the box.
    ''' </summary>
    Private Sub txtBuffer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuffer.TextChanged
        If IsNumeric(txtBuffer.Text) Then
        ElseIf txtBuffer.Text = "." Then
            Exit Sub
        Else
            txtBuffer.Text = ""
        End If
        If Processed = True Then SetTitle()
    End Sub
    Private Sub txBuffBefore_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuffBefore.TextChanged
        If IsNumeric(txtBuffBefore.Text) Then
        ElseIf txtBuffBefore.Text = "." Then
            Exit Sub
        Else
            txtBuffBefore.Text = ""
        End If
        If Processed = True Then SetTitle()
    End Sub
    Private Sub txtBuffAfter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuffAfter.TextChanged
        If IsNumeric(txtBuffAfter.Text) Then
        ElseIf txtBuffAfter.Text = "." Then
            Exit Sub
        Else
            txtBuffAfter.Text = ""
        End If
        If Processed = True Then SetTitle()
    End Sub
#End Region

#Region "Date-Time Last Known Position with Drift"
    ''' <summary>
    ''' Builds a twelve-character group of date digits followed by HHMM. The time is 0000 unless the
    ''' picked date is today's UTC date, in which case the current UTC hour and minute are used.
    ''' </summary>
    Private Sub dtLKP2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtLKP2.CloseUp
        Dim d As String
        Dim m As String
        Dim y As String
        Dim t As String

        With dtLKP2.Value
            d = Format(.Day, "00")
            m = Format(.Month, "00")
            y = Format(.Year, "0000")
            If .Date <> Date.UtcNow.Date Then
                t = "0000"
            Else
                t = Format(Date.UtcNow.Hour, "00") & Format(Date.UtcNow.Minute, "00")
            End If
        End With

        ' SARC_DTG picks the order: 1 gives DDMMYYYY, 2 gives MMDDYYYY and 3 gives YYYYMMDD, each
        ' followed by the time. Any other value leaves the box unchanged.
        Select Case SARC_DTG
            Case 1
                txtLKPDTG2.Text = d & m & y & t
            Case 2
                txtLKPDTG2.Text = m & d & y & t
            Case 3
                txtLKPDTG2.Text = y & m & d & t
        End Select


        ' Focus moves to the box so that leaving it later runs CheckDate on the generated group.
        txtLKPDTG2.Focus()
    End Sub
#End Region

#Region "Route Grid Buffer"
    ''' <summary>
    ''' Delete clears the cell only when Val of its value is above 0. Text that does not start with
    ''' a number gives 0 and is not cleared here.
    ''' </summary>
    Private Sub gridRteBuffer_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridRteBuffer.KeyDown
        If e.KeyCode = Keys.Delete Then
            If Val(gridRteBuffer.CurrentCell.Value) > 0 Then
                gridRteBuffer.CurrentCell.Value = vbNullString
            End If
        End If
    End Sub
#End Region

    Private Sub txtLKPDTG2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLKPDTG2.LostFocus
        CheckDate(sender.text, sender)
    End Sub

    ''' <summary>
    ''' Changing Text fires frmSrchRad_TextChanged, which turns the Process button red because of
    ''' the trailing asterisk.
    ''' </summary>
    Public Sub SetTitle()
        If FileName = "" Then
            Text = "Land Plot {WS 4} *"
        Else
            Text = MyTitle & " *"
        End If
    End Sub

    ''' <summary>
    ''' TopMost and the menu check mark are flipped together so they stay in step.
    ''' </summary>
    Private Sub mnuTopMost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        If TopMost = True Then
            TopMost = False
            mnuTopMost.Checked = False
        Else
            TopMost = True
            mnuTopMost.Checked = True
        End If
    End Sub
End Class
