' Edits a two-point route (a start and an end latitude, longitude and date-time group) for
' whichever calling form Source names, and works out the leg between the two points. Load copies
' the caller's stored route, or its last known position, into gridRte. AddMask swaps three
' designer columns for masked columns, and the later string slicing relies on their layout.
' CellEndEdit and FormatDTG normalise edits, and Load and btnCalc feed Calculate, which either
' projects the second point from bearing and distance or derives bearing, distance and speed from
' the two points. btnApply writes the grid back into the caller's 1-based route arrays, switches
' the caller between route and datum plotting, and reruns its processing if it has already run.
Imports System.Globalization

Public Class frmRouteEditor

    ''' <summary>
    ''' Names the opening form: 1 reads and writes frmNWM, and 2 reads and writes frmSrchRad. It
    ''' must be set before Load runs; any other value makes Caller frmNWM but skips both
    ''' Source-specific blocks.
    ''' </summary>
    Public Source As Integer
    ''' <summary>
    ''' Set only at CalcExit in Calculate and read by btnApply, so the caller retitles itself only
    ''' when a calculation has run since the last apply. btnApply clears it again afterwards.
    ''' </summary>
    Private ChangesMade As Boolean
    Private Processed As Boolean

    ''' <summary>
    ''' Sizes the columns as shares of the grid width: 7% less 5 pixels for the point number, 17%
    ''' each for latitude, longitude and DTG, and 14% each for the three leg columns, so the seven
    ''' together fill the width. A 1000-pixel grid gives 65, 170 and 140. The two rows split the
    ''' height left under the header, less one pixel each.
    ''' </summary>
    Public Sub Gridset()

        Me.gridRte.Columns(0).Width = (Me.gridRte.Width * (7 / 100)) - 5

        Dim X As Integer
        For X = 1 To 3
            Me.gridRte.Columns(X).Width = Me.gridRte.Width * (17 / 100)
            Me.gridRte.Columns(X + 3).Width = (Me.gridRte.Width * (14 / 100))
        Next
        Me.gridRte.Rows(0).Height = (gridRte.Height - gridRte.ColumnHeadersHeight) / 2 - 1
        Me.gridRte.Rows(1).Height = (gridRte.Height - gridRte.ColumnHeadersHeight) / 2 - 1
    End Sub

    Private Sub frmRouteEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim X As Integer
        Dim Year As String
        Dim Month As String
        Dim Day As String
        Dim Min As String
        Dim Hour As String
        Dim DTGDate As Date

        ' Shows a wait cursor on the caller while the grid is filled and Calculate runs; the
        ' cursor is restored at the end of Load.
        If Source = 1 Then frmNWM.Cursor = Cursors.WaitCursor
        If Source = 2 Then frmSrchRad.Cursor = Cursors.WaitCursor

        ' The masked columns and locked cells are set up only the first time, when the grid has no
        ' rows. AddMask also sets SARC_DTG, and the DTG strings built below depend on it.
        If gridRte.Rows.Count = 0 Then
            AddMask()
            gridRte.Rows.Add(2)

            For X = 0 To 1
                ' Column 0 shows the point number, 1 or 2.
                gridRte.Rows(X).Cells(0).Value = X + 1
            Next

            Gridset()

            ' Speed, bearing and distance (columns 4 to 6) describe the leg and are held only on
            ' the first row, so the second row's copies are greyed and read-only.
            gridRte.Rows(1).Cells(4).Style.BackColor = Color.Gray
            gridRte.Rows(1).Cells(5).Style.BackColor = Color.Gray
            gridRte.Rows(1).Cells(6).Style.BackColor = Color.Gray
            gridRte.Rows(1).Cells(4).ReadOnly = True
            gridRte.Rows(1).Cells(5).ReadOnly = True
            gridRte.Rows(1).Cells(6).ReadOnly = True
        End If

        ' The route of the form that opened the editor.
        Dim Caller As Object = If(Source = 2, CObj(frmSrchRad), CObj(frmNWM))
        ' Index 1 of the caller's arrays is the start point and index 2 the end point. The
        ' Source-specific block below copies the same values again, but only when they are
        ' non-empty.
        gridRte.Rows(0).Cells(1).Value = Caller.DRteLats(1)
        gridRte.Rows(1).Cells(1).Value = Caller.DRteLats(2)
        gridRte.Rows(0).Cells(2).Value = Caller.DrteLons(1)
        gridRte.Rows(1).Cells(2).Value = Caller.DrteLons(2)
        gridRte.Rows(0).Cells(3).Value = Caller.DRteDTG(1)
        gridRte.Rows(1).Cells(3).Value = Caller.DRteDTG(2)

        ' Apply and the route box start disabled; they are re-enabled below or by Calculate once
        ' enough cells are filled or valid.
        btnApply.Enabled = False
        chkRte.Enabled = False

        Select Case Source
            Case 1
                chkRte.Text = "Drift as a Route"

                ' Comparing with "" is true only for a non-empty string, so a stored point
                ' overwrites the grid only when one is present.
                If frmNWM.DRteLats(1) > "" Then
                    gridRte.Rows(0).Cells(1).Value = frmNWM.DRteLats(1)
                    gridRte.Rows(0).Cells(2).Value = frmNWM.DrteLons(1)
                End If

                If frmNWM.DRteLats(2) > "" Then
                    gridRte.Rows(1).Cells(1).Value = frmNWM.DRteLats(2)
                    gridRte.Rows(1).Cells(2).Value = frmNWM.DrteLons(2)
                End If

                If frmNWM.DRteDTG(1) > "" Then gridRte.Rows(0).Cells(3).Value = frmNWM.DRteDTG(1)
                If frmNWM.DRteDTG(2) > "" Then gridRte.Rows(1).Cells(3).Value = frmNWM.DRteDTG(2)

                'If no route is held then start from the last known position.
                If gridRte.Rows(0).Cells(1).Value = "" Then
                    If Val(frmNWM.txtLat.Text) > "0" Then
                        gridRte.Rows(0).Cells(1).Value = frmNWM.txtLat.Text & frmNWM.cmbLat.Text
                        gridRte.Rows(0).Cells(2).Value = frmNWM.txtLong.Text & frmNWM.cmbLong.Text
                    End If

                    If gridRte.Rows(0).Cells(3).Value = "" Then
                        If Val(frmNWM.txtLKPDTG.Text) > 0 Then
                            ' CDate parses the DTG text with the current culture, and the date is
                            ' rebuilt in SARC_DTG order. Hour already carries the colon, so
                            ' setting 1 gives dd/MM/yyyy HH:mm.
                            DTGDate = CDate(frmNWM.txtLKPDTG.Text)

                            'Set the time in the appropriate format.
                            Hour = Format(DTGDate.Hour, "00") & ":"
                            Min = Format(DTGDate.Minute, "00")
                            Day = Format(DTGDate.Day, "00")
                            Month = Format(DTGDate.Month, "00")
                            Year = Format(DTGDate.Year, "0000")

                            Select Case SARC_DTG
                                Case 1
                                    gridRte.Rows(0).Cells(3).Value = Day & "/" & Month & "/" & Year & " " _
                                    & Hour & Min
                                Case 2
                                    gridRte.Rows(0).Cells(3).Value = Month & "/" & Day & "/" & Year & " " _
                                    & Hour & Min
                                Case 3
                                    gridRte.Rows(0).Cells(3).Value = Year & "/" & Month & "/" & Day & " " _
                                    & Hour & Min
                            End Select
                        End If
                    End If
                End If

                ' A caller already plotting a route (PlotType 2) opens with the route box ticked.
                ' For this source Apply stays disabled here; only Calculate enables it, once both
                ' points and both DTGs are valid.
                If frmNWM.PlotType = 2 Then chkRte.Checked = True

            Case 2
                chkRte.Text = "Calculate as a Route"

                ' The caller's tab caption doubles as its route state: "Route Trapezoid" means it
                ' is in route mode.
                If frmSrchRad.TabPage1.Text = "Route Trapezoid" Then chkRte.Checked = True

                If frmSrchRad.DRteLats(1) > "" Then
                    gridRte.Rows(0).Cells(1).Value = frmSrchRad.DRteLats(1)
                    gridRte.Rows(0).Cells(2).Value = frmSrchRad.DrteLons(1)
                End If

                If frmSrchRad.DRteLats(2) > "" Then
                    gridRte.Rows(1).Cells(1).Value = frmSrchRad.DRteLats(2)
                    gridRte.Rows(1).Cells(2).Value = frmSrchRad.DrteLons(2)
                End If

                If frmSrchRad.DRteDTG(1) > "" Then gridRte.Rows(0).Cells(3).Value = frmSrchRad.DRteDTG(1)
                If frmSrchRad.DRteDTG(2) > "" Then gridRte.Rows(1).Cells(3).Value = frmSrchRad.DRteDTG(2)

                'If no route is held then start from the last known position.
                If gridRte.Rows(0).Cells(1).Value = "" Then
                    If Val(frmSrchRad.txtLat.Text) > "0" Then
                        gridRte.Rows(0).Cells(1).Value = frmSrchRad.txtLat.Text & frmSrchRad.cmbLat.Text
                        gridRte.Rows(0).Cells(2).Value = frmSrchRad.txtLong.Text & frmSrchRad.cmbLong.Text
                    End If

                    If gridRte.Rows(0).Cells(3).Value = "" Then
                        If Val(frmSrchRad.txtLKPDTG.Text) > 0 Then
                            DTGDate = CDate(frmSrchRad.txtLKPDTG.Text)

                            'Set the time in the appropriate format.
                            Hour = Format(DTGDate.Hour, "00") & ":"
                            Min = Format(DTGDate.Minute, "00")
                            Day = Format(DTGDate.Day, "00")
                            Month = Format(DTGDate.Month, "00")
                            Year = Format(DTGDate.Year, "0000")

                            Select Case SARC_DTG
                                Case 1
                                    gridRte.Rows(0).Cells(3).Value = Day & "/" & Month & "/" & Year & " " _
                                    & Hour & Min
                                Case 2
                                    gridRte.Rows(0).Cells(3).Value = Month & "/" & Day & "/" & Year & " " _
                                    & Hour & Min
                                Case 3
                                    gridRte.Rows(0).Cells(3).Value = Year & "/" & Month & "/" & Day & " " _
                                    & Hour & Min
                            End Select
                        End If
                    End If
                End If

                ' For this source Apply and the route box need only both positions to be filled;
                ' the DTGs are optional.
                If gridRte.Rows(0).Cells(1).Value > "" And gridRte.Rows(0).Cells(2).Value > "" Then
                    If gridRte.Rows(1).Cells(1).Value > "" And gridRte.Rows(1).Cells(2).Value > "" Then
                        btnApply.Enabled = True
                        chkRte.Enabled = True
                    End If
                End If
        End Select

        ' Firstload stops Calculate from showing its missing-values message while the form opens
        ' with an incomplete route.
        Firstload = True
        Calculate()

        If Source = 1 Then frmNWM.Cursor = Cursors.Default
        If Source = 2 Then frmSrchRad.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Replaces the designer columns named Column1, Column4 and Column6 with masked-edit columns in
    ''' the same positions. The latitude mask holds eight characters of degrees and minutes with the
    ''' hemisphere letter at position 9. The longitude mask holds nine with the letter at position
    ''' 10. Calculate and CellEndEdit slice values at exactly these positions.
    ''' </summary>
    Public Sub AddMask()
        Dim Index As Integer
        Dim Column As DataGridViewMaskedEditColumn

        ' Each index is read before the designer column is removed, so the masked column is
        ' inserted where the old one stood.
        Index = Me.gridRte.Columns.IndexOf(gridRte.Columns("Column1"))
        Me.gridRte.Columns.RemoveAt(Index)
        Column = New DataGridViewMaskedEditColumn
        Column.Mask = "## ##.##L"
        Column.ValidatingType = GetType(String)
        Column.Name = "Latitude"
        Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.gridRte.Columns(Index).Width = 120
        Me.gridRte.Columns.Insert(Index, Column)

        Index = Me.gridRte.Columns.IndexOf(gridRte.Columns("Column4"))
        Me.gridRte.Columns.RemoveAt(Index)
        Column = New DataGridViewMaskedEditColumn
        Column.Mask = "### ##.##L"
        Column.ValidatingType = GetType(String)
        Column.Name = "Longitude"
        Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.gridRte.Columns.Insert(Index, Column)
        Me.gridRte.Columns(Index).Width = 120

        Index = Me.gridRte.Columns.IndexOf(gridRte.Columns("Column6"))
        Me.gridRte.Columns.RemoveAt(Index)
        Column = New DataGridViewMaskedEditColumn
        ' FormatGridDTG picks the DTG mask from the current culture and, for recognised patterns,
        ' sets SARC_DTG as a side effect. That fixes the date order used everywhere else in this
        ' form.
        Column.Mask = FormatGridDTG()
        Column.ValidatingType = GetType(String)
        Column.Name = "DTG"
        Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.gridRte.Columns(Index).Width = 120
        Me.gridRte.Columns.Insert(Index, Column)

    End Sub

    ''' <summary>
    ''' Double-clicking cell content blanks the cell. In the DTG column the cell is then refilled
    ''' with the current UTC time and committed, so the new value is not left as an uncommitted
    ''' edit.
    ''' </summary>
    Private Sub gridRte_CellContentDoubleClick(ByVal sender As System.Object, _
ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
Handles gridRte.CellContentDoubleClick
        Dim X As Integer
        X = gridRte.CurrentCell.ColumnIndex
        gridRte.CurrentCell.Value = ""
        If X = 3 Then
            SetDTG()
            gridRte.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub gridRte_CellDoubleClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles gridRte.CellDoubleClick
        Dim X As Integer

        'If the current cell content was modified then commit the value
        If gridRte.IsCurrentCellDirty Then
            gridRte.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

        'Obtain current cell
        X = gridRte.CurrentCell.ColumnIndex

        ' The cell is made editable whatever its column, so a double-click also unlocks the greyed
        ' leg cells on the second row.
        gridRte.CurrentCell.ReadOnly = False

        'If the current cell in the DTG column is double clicked then populate with current date-time.
        If X = 3 Then SetDTG()
    End Sub

    ''' <summary>
    ''' Normalises the edited cell according to its column. Coordinates go through the auto-format
    ''' and format helpers, are converted to decimal degrees and are range-checked, and a failed
    ''' check blanks the cell. Any exception along the way also blanks the cell, so no partial value
    ''' is left.
    ''' </summary>
    Private Sub gridRte_CellEndEdit(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles gridRte.CellEndEdit
        Dim Y As Integer
        Dim X As Integer
        Dim LatD As Double
        Dim LongD As Double
        Dim Coords As System.Drawing.Point

        Y = gridRte.CurrentRow.Index
        X = gridRte.CurrentCell.ColumnIndex
        ' The address is captured before the value is rewritten, so the catch block can still
        ' blank the right cell.
        Coords = New Drawing.Point(gridRte.CurrentCellAddress.X, gridRte.CurrentCellAddress.Y)

        Try

            If X = 1 Then

                Me.gridRte.CurrentCell.Value = AutoLatitude(gridRte.CurrentCell.Value) ' Automatically format the latitude input.
                gridRte.Rows(Coords.Y).Cells(Coords.X).Value = FormatLAT(gridRte.CurrentCell.Value)

                'Check latitude is valid and if not then reset the cell to null.
                LatD = ConvLatDegDec(Mid(gridRte.CurrentCell.Value, 1, 8))

                ' LatD comes from the first eight characters only, without the hemisphere letter;
                ' CheckLatitude also receives the full cell text.
                If Not CheckLatitude(LatD, gridRte.CurrentCell.Value) Then
                    gridRte.CurrentCell.Value = ""
                End If

            End If

            If X = 2 Then

                Me.gridRte.CurrentCell.Value = AutoLongitude(gridRte.CurrentCell.Value) ' Automatically format the longitude input.
                gridRte.Rows(Coords.Y).Cells(Coords.X).Value = FormatLONG(gridRte.CurrentCell.Value)

                'Check longitude is valid and if not reset the cell to null.
                LongD = ConvLonDegDec(Mid(gridRte.CurrentCell.Value, 1, 9))

                ' LongD comes from the first nine characters only, without the hemisphere letter
                ' at position 10.
                If Not CheckLongitude(LongD, gridRte.CurrentCell.Value) Then
                    gridRte.CurrentCell.Value = ""
                End If

            End If

            If X = 3 Then
                ' FormatDTG rebuilds the separators and validates the date, and returns an empty
                ' string when the result is not a valid date.
                gridRte.Rows(Coords.Y).Cells(Coords.X).Value = FormatDTG(gridRte.CurrentCell.Value)
            End If

            ' For the search-radius caller Apply depends only on both positions being present, so
            ' it is re-evaluated after every edit.
            If Source = 2 Then
                btnApply.Enabled = False
                chkRte.Enabled = False

                If gridRte.Rows(0).Cells(1).Value > "" And gridRte.Rows(0).Cells(2).Value > "" Then
                    If gridRte.Rows(1).Cells(1).Value > "" And gridRte.Rows(1).Cells(2).Value > "" Then
                        btnApply.Enabled = True
                        chkRte.Enabled = True
                    End If
                End If
            End If

        Catch ex As Exception
            gridRte.Rows(Coords.Y).Cells(Coords.X).Value = ""
        End Try

    End Sub

    ''' <summary>
    ''' Writes the current UTC date and time into the current cell in SARC_DTG order; setting 2, for
    ''' example, gives MM/dd/yyyy HH:mm. If SARC_DTG is not 1, 2 or 3, the cell is left unchanged.
    ''' </summary>
    Public Sub SetDTG()
        Dim Y As Integer
        Dim X As Integer
        Dim Year As String
        Dim Month As String
        Dim Day As String
        Dim Min As String
        Dim Hour As String

        'Obtain current cell
        Y = gridRte.CurrentRow.Index
        X = gridRte.CurrentCell.ColumnIndex

        Hour = Format(Date.UtcNow.Hour, "00")
        Min = Format(Date.UtcNow.Minute, "00")

        Day = Format(Date.UtcNow.Day, "00")
        Month = Format(Date.UtcNow.Month, "00")
        Year = Format(Date.UtcNow.Year, "0000")

        Select Case SARC_DTG
            Case 1
                gridRte.Rows(Y).Cells(X).Value = Day & "/" & Month & "/" & Year & " " & Hour & ":" & Min

            Case 2
                gridRte.Rows(Y).Cells(X).Value = Month & "/" & Day & "/" & Year & " " & Hour & ":" & Min
            Case 3
                gridRte.Rows(Y).Cells(X).Value = Year & "/" & Month & "/" & Day & " " & Hour & ":" & Min

        End Select

    End Sub

    ''' <summary>
    ''' Accepts a DTG with any punctuation and rebuilds it from its digits alone, so the mask's
    ''' separators or the user's own are discarded before new ones go in. A short input gives a
    ''' short string: 2512 becomes 25/12, which CheckDate2 then judges. A failed check or an
    ''' exception returns an empty string.
    ''' </summary>
    Public Function FormatDTG(ByVal DTG As String) As String
        Dim T As String
        Dim Z As String
        Dim V As String
        Dim RTGDLen As Integer
        Dim X As Integer

        'Strip out all the non-numeric characters
        RTGDLen = Len(DTG)
        For X = 1 To RTGDLen
            If Not IsNumeric(Mid(DTG, X, 1)) Then
            Else : V = V & Mid(DTG, X, 1)
            End If
        Next X

        'Add in "/" and ":" separators depending upon current DTG format setting
        For X = 1 To Len(V)
            ' A year-first SARC_DTG (3) groups the date 4-2-2, the others 2-2-4. For example, the
            ' twelve digits 123456789012 come back as 12/34/5678 90:12, or 1234/56/78 90:12.
            If (X = 3 Or X = 5) And SARC_DTG <> 3 Or (X = 5 Or X = 7) And SARC_DTG = 3 Then Z = "/"
            If X = 9 Then Z = " "
            If X = 11 Then Z = ":"
            T = T & Z & Mid(V, X, 1)
            Z = ""
        Next X

        ' An empty input skips CheckDate2 altogether and returns an empty string.
        If RTGDLen = 0 Then
            T = "" : FormatDTG = T
        Else
            Try
                If Not CheckDate2(T) Then T = "" : FormatDTG = T
            Catch ex As Exception
                T = ""
                FormatDTG = T
            End Try
            FormatDTG = T

        End If
    End Function

    Private Sub gridRte_CellFormatting(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
    Handles gridRte.CellFormatting
        ' Column 3 is the DTG column, which the double-click handlers fill with the current UTC
        ' time.
        If e.ColumnIndex = 3 Then
            gridRte.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = _
                "Double-Click to Auto Populate"
        End If
    End Sub

    ''' <summary>
    ''' Chooses one of two calculations from which cells are filled, testing the cases in a fixed
    ''' order. Coords 1 projects the second point from bearing and distance. Coords 2 derives
    ''' bearing and distance from the two points. Afterwards a speed or a second DTG is derived from
    ''' whatever time data is present.
    ''' </summary>
    Public Sub Calculate()
        Dim Coords As Integer 'Number of coordinate pairs.
        Dim DTGDiff As Single
        Dim DTGDate(2) As Date  'Array to hold the 2 DTG values.

        Dim LatSign1 As String 'Latitude Sign
        Dim LongSign1 As String 'Longitude Sign
        Dim LatSign2 As String 'Latitude Sign
        Dim LongSign2 As String 'Longitude Sign

        Dim Lat1 As Double 'Latitude 1
        Dim Long1 As Double
        Dim Lat2 As Double
        Dim Long2 As Double

        Dim Brg As Double
        Dim Dist As Single
        Dim Coord As Single
        Dim NewCoords As String
        Dim Year As String
        Dim Month As String
        Dim Day As String
        Dim Min As String
        Dim Hour As String


        Try

            Coords = 0

            If gridRte.Rows(0).Cells(1).Value > "" And gridRte.Rows(0).Cells(2).Value > "" Then
                If gridRte.Rows(1).Cells(1).Value > "" And gridRte.Rows(1).Cells(2).Value > "" Then
                    If gridRte.Rows(0).Cells(3).Value > Nothing And gridRte.Rows(1).Cells(3).Value > "" Then
                        Lat1 = ConvLatDegDec(Mid(gridRte.Rows(0).Cells(1).Value, 1, 8))
                        Long1 = ConvLonDegDec(Mid(gridRte.Rows(0).Cells(2).Value, 1, 9))

                        Lat2 = ConvLatDegDec(Mid(gridRte.Rows(1).Cells(1).Value, 1, 8))
                        Long2 = ConvLonDegDec(Mid(gridRte.Rows(1).Cells(2).Value, 1, 9))

                        LatSign1 = Mid(gridRte.Rows(0).Cells(1).Value, 9, 1)
                        LongSign1 = Mid(gridRte.Rows(0).Cells(2).Value, 10, 1)

                        LatSign2 = Mid(gridRte.Rows(1).Cells(1).Value, 9, 1)
                        LongSign2 = Mid(gridRte.Rows(1).Cells(2).Value, 10, 1)

                        Coords = 2
                        GoTo CalcProceed
                    End If
                End If
            End If

            ' Reached when the second DTG is missing: with a start DTG and a speed, the second DTG
            ' can be projected from the distance later.
            If gridRte.Rows(0).Cells(1).Value > "" And gridRte.Rows(0).Cells(2).Value > "" Then
                If gridRte.Rows(1).Cells(1).Value > "" And gridRte.Rows(1).Cells(2).Value > "" Then
                    If gridRte.Rows(0).Cells(3).Value > Nothing And gridRte.Rows(1).Cells(3).Value = "" _
                    And gridRte.Rows(0).Cells(4).Value > "" Then

                        Lat1 = ConvLatDegDec(Mid(gridRte.Rows(0).Cells(1).Value, 1, 8))
                        Long1 = ConvLonDegDec(Mid(gridRte.Rows(0).Cells(2).Value, 1, 9))

                        Lat2 = ConvLatDegDec(Mid(gridRte.Rows(1).Cells(1).Value, 1, 8))
                        Long2 = ConvLonDegDec(Mid(gridRte.Rows(1).Cells(2).Value, 1, 9))

                        LatSign1 = Mid(gridRte.Rows(0).Cells(1).Value, 9, 1)
                        LongSign1 = Mid(gridRte.Rows(0).Cells(2).Value, 10, 1)

                        LatSign2 = Mid(gridRte.Rows(1).Cells(1).Value, 9, 1)
                        LongSign2 = Mid(gridRte.Rows(1).Cells(2).Value, 10, 1)

                        Coords = 2
                        GoTo CalcProceed
                    End If
                End If
            End If

            ' With no complete second point, a start position plus positive speed, bearing and
            ' distance projects the second point. The speed is then used to project the second
            ' DTG.
            If gridRte.Rows(0).Cells(1).Value > "" And gridRte.Rows(0).Cells(2).Value > "" Then
                If Val(gridRte.Rows(0).Cells(4).Value) > 0 And Val(gridRte.Rows(0).Cells(5).Value) > 0 _
                And Val(gridRte.Rows(0).Cells(6).Value) > 0 Then

                    Lat1 = ConvLatDegDec(Mid(gridRte.Rows(0).Cells(1).Value, 1, 8))
                    Long1 = ConvLonDegDec(Mid(gridRte.Rows(0).Cells(2).Value, 1, 9))

                    LatSign1 = Mid(gridRte.Rows(0).Cells(1).Value, 9, 1)
                    LongSign1 = Mid(gridRte.Rows(0).Cells(2).Value, 10, 1)

                    Coords = 1
                    GoTo CalcProceed
                End If
            End If

            ' The search-radius caller accepts the same two calculations without DTGs or speed.
            ' Because of the order, these run only after the stricter cases above have failed.
            If Source = 2 Then
                If gridRte.Rows(0).Cells(1).Value > "" And gridRte.Rows(0).Cells(2).Value > "" Then
                    If gridRte.Rows(1).Cells(1).Value > "" And gridRte.Rows(1).Cells(2).Value > "" Then

                        Lat1 = ConvLatDegDec(Mid(gridRte.Rows(0).Cells(1).Value, 1, 8))
                        Long1 = ConvLonDegDec(Mid(gridRte.Rows(0).Cells(2).Value, 1, 9))

                        Lat2 = ConvLatDegDec(Mid(gridRte.Rows(1).Cells(1).Value, 1, 8))
                        Long2 = ConvLonDegDec(Mid(gridRte.Rows(1).Cells(2).Value, 1, 9))
                        LatSign1 = Mid(gridRte.Rows(0).Cells(1).Value, 9, 1)
                        LongSign1 = Mid(gridRte.Rows(0).Cells(2).Value, 10, 1)
                        LatSign2 = Mid(gridRte.Rows(1).Cells(1).Value, 9, 1)
                        LongSign2 = Mid(gridRte.Rows(1).Cells(2).Value, 10, 1)
                        Coords = 2
                        GoTo CalcProceed
                    End If
                End If
            End If
            If Source = 2 Then
                If gridRte.Rows(0).Cells(1).Value > "" And gridRte.Rows(0).Cells(2).Value > "" Then
                    If gridRte.Rows(0).Cells(5).Value > "" And gridRte.Rows(0).Cells(6).Value > "" Then

                        Lat1 = ConvLatDegDec(Mid(gridRte.Rows(0).Cells(1).Value, 1, 8))
                        Long1 = ConvLonDegDec(Mid(gridRte.Rows(0).Cells(2).Value, 1, 9))

                        LatSign1 = Mid(gridRte.Rows(0).Cells(1).Value, 9, 1)
                        LongSign1 = Mid(gridRte.Rows(0).Cells(2).Value, 10, 1)

                        Coords = 1
                        GoTo CalcProceed
                    End If
                End If
            End If

            ' On the first call from Load an incomplete grid is left without comment. Later calls
            ' report it, untick the route box and disable Apply.
            If Firstload Then
                Firstload = False
                Exit Sub
            Else
                MsgBox("Unable to perform the calculation. Please ensure that all of the " & _
                "necessary values are entered into the appropriate fields.", 16, "SAR Calculator")
                btnApply.Enabled = False
                chkRte.Checked = False
                chkRte.Enabled = False
            End If
            Exit Sub

CalcProceed:
            ' Once a calculation is selected, the first-load grace ends, so later failures show
            ' the message.
            Firstload = False
            Select Case Coords

                Case 1    'Calculate the second coordinate from bearing and distance.

                    ' Grid coordinates are stored unsigned with a hemisphere letter; south and
                    ' west are made negative before the range check and the conversion to radians.
                    If LatSign1 = "S" Then Lat1 = Lat1 * -1

                    If Not CheckLatitude(Lat1, gridRte.Rows(0).Cells(1).Value) Then
                        gridRte.Rows(0).Cells(1).Value = ""
                        Exit Sub
                    End If

                    Lat1 = DegToRad(Lat1)

                    If LongSign1 = "W" Then Long1 = Long1 * -1

                    If Not CheckLongitude(Long1, gridRte.Rows(0).Cells(2).Value) Then
                        gridRte.Rows(0).Cells(2).Value = ""
                        Exit Sub
                    End If

                    Long1 = DegToRad(Long1)

                    'Obtain the bearing and distance.
                    Brg = Val(gridRte.Rows(0).Cells(5).Value)

                    ' A bearing above 360 is reported and its cell cleared, and the calculation
                    ' stops.
                    If Brg > 360 Then
                        MsgBox("Bearings cannot be more than 360. Please rectify and try again.", 16, "SAR Calculator")
                        gridRte.Rows(0).Cells(5).Value = ""
                        Exit Sub
                    End If

                    Brg = DegToRad(Brg)

                    ' Distance is entered in nautical miles and converted by DistNMtoRad into the
                    ' unit that BrgDistToCoord takes.
                    Dist = gridRte.Rows(0).Cells(6).Value
                    Dist = DistNMtoRad(Dist)

                    NewCoords = BrgDistToCoord(Lat1, Long1, Brg, Dist)
                    ' The result is sliced into a nine-character latitude and, from position 12, a
                    ' ten-character longitude, matching the two mask layouts.
                    gridRte.Rows(1).Cells(1).Value = Mid(NewCoords, 1, 9)
                    gridRte.Rows(1).Cells(2).Value = Mid(NewCoords, 12, 10)

                    If Source = 2 Then

                        btnApply.Enabled = True
                        chkRte.Enabled = True

                        ' For the search-radius caller a route without a start DTG or a speed
                        ' stops here, skipping the time calculation, with Apply already enabled.
                        If gridRte.Rows(0).Cells(3).Value = "" Then GoTo CalcExit
                        If gridRte.Rows(0).Cells(4).Value = "" Then GoTo CalcExit
                    End If

                Case 2    'Calculate Bearing and Distance from two coordinates.

                    If LatSign1 = "S" Then Lat1 = Lat1 * -1

                    If Not CheckLatitude(Lat1, gridRte.Rows(0).Cells(1).Value) Then
                        gridRte.Rows(0).Cells(1).Value = ""
                        Exit Sub
                    End If

                    Lat1 = DegToRad(Lat1)

                    If LongSign1 = "W" Then Long1 = Long1 * -1

                    If Not CheckLongitude(Long1, gridRte.Rows(0).Cells(2).Value) Then
                        gridRte.Rows(0).Cells(2).Value = ""
                        Exit Sub
                    End If

                    Long1 = DegToRad(Long1)

                    If LatSign2 = "S" Then Lat2 = Lat2 * -1

                    If Not CheckLatitude(Lat2, gridRte.Rows(1).Cells(1).Value) Then
                        gridRte.Rows(1).Cells(1).Value = ""
                        Exit Sub
                    End If

                    Lat2 = DegToRad(Lat2)

                    If LongSign2 = "W" Then Long2 = Long2 * -1

                    If Not CheckLongitude(Long2, gridRte.Rows(1).Cells(2).Value) Then
                        gridRte.Rows(1).Cells(2).Value = ""
                        Exit Sub
                    End If

                    Long2 = DegToRad(Long2)

                    ' Bearing is written as three whole digits, so 45.3 degrees shows as 045.
                    ' Distance is converted back to nautical miles, and Dist keeps the radian
                    ' value for the DTG projection below.
                    gridRte.Rows(0).Cells(5).Value = Format(BrgPtToPt(Lat1, Lat2, Long1, Long2), "000")
                    gridRte.Rows(0).Cells(6).Value = DistRadtoNM(Distance(Lat1, Lat2, Long1, Long2))
                    Dist = Distance(Lat1, Lat2, Long1, Long2)
            End Select

            ' The search-radius caller needs no DTG, so a missing start DTG ends the calculation
            ' here with Apply enabled.
            If Source = 2 Then
                btnApply.Enabled = True
                chkRte.Enabled = True

                If gridRte.Rows(0).Cells(3).Value = "" Then GoTo CalcExit
            End If

            ' Two valid DTGs give a speed; a valid start DTG alone, together with a speed, gives
            ' the second DTG.
            If CheckDate2(gridRte.Rows(0).Cells(3).Value) Then

                If gridRte.Rows(1).Cells(3).Value > "" Then
                    If CheckDate2(gridRte.Rows(1).Cells(3).Value) Then
                        'Calculate the speed.
                        DTGDate(1) = gridRte.Rows(0).Cells(3).Value
                        DTGDate(2) = gridRte.Rows(1).Cells(3).Value

                        Dist = gridRte.Rows(0).Cells(6).Value
                        Dist = DistNMtoRad(Dist)

                        ' Speed is nautical miles per minute times 60, written only for a positive
                        ' interval: 25 nautical miles over 120 minutes gives 12.5. A second DTG at
                        ' or before the first leaves the speed cell unchanged.
                        DTGDiff = DateDiff(DateInterval.Minute, DTGDate(1), DTGDate(2))
                        If DTGDiff > 0 Then gridRte.Rows(0).Cells(4).Value = Format((DistRadtoNM(Dist) / _
                        DTGDiff * 60), "###.#")
                    End If

                Else 'Datum 2 DTG

                    If gridRte.Rows(0).Cells(4).Value > "" Then

                        ' Travel time in minutes is distance divided by speed, times 60; 30
                        ' nautical miles at 12 gives 150 minutes, which are added to the first
                        ' DTG.
                        Coord = (DistRadtoNM(Dist) / Val(gridRte.Rows(0).Cells(4).Value)) * 60

                        DTGDate(1) = gridRte.Rows(0).Cells(3).Value
                        DTGDate(2) = DateAdd(DateInterval.Minute, Coord, DTGDate(1))

                        'Set the time in the appropriate format.
                        Year = Format(DTGDate(2).Hour, "00") & ":"
                        Min = Format(DTGDate(2).Minute, "00")
                        Day = Format(DTGDate(2).Day, "00")
                        Month = Format(DTGDate(2).Month, "00")
                        Hour = Format(DTGDate(2).Year, "0000")

                        Select Case SARC_DTG
                            Case 1
                                gridRte.Rows(1).Cells(3).Value = Day & "/" & Month & "/" & Hour & " " _
                                & Year & Min

                            Case 2
                                gridRte.Rows(1).Cells(3).Value = Month & "/" & Day & "/" & Hour & " " _
                                & Year & Min
                            Case 3
                                gridRte.Rows(1).Cells(3).Value = Hour & "/" & Month & "/" & Day & " " _
                                & Year & Min
                        End Select

                    End If
                End If
            Else
                ' For frmNWM, a start DTG that fails CheckDate2 disables Apply and skips the
                ' checks below.
                If Source = 1 Then
                    btnApply.Enabled = False
                    chkRte.Enabled = False
                    GoTo CalcExit
                End If
            End If

            ' For frmNWM, Apply is re-enabled only when both positions are present and both DTGs
            ' pass CheckDate2; it then takes the focus.
            If Source = 1 Then

                btnApply.Enabled = False
                chkRte.Enabled = False

                If gridRte.Rows(0).Cells(1).Value > "" And gridRte.Rows(0).Cells(2).Value > "" _
                And gridRte.Rows(1).Cells(1).Value > "" And gridRte.Rows(1).Cells(2).Value > "" Then
                    If CheckDate2(gridRte.Rows(0).Cells(3).Value) And CheckDate2(gridRte.Rows(1).Cells(3).Value) = True Then
                        chkRte.Enabled = True
                        btnApply.Enabled = True
                        btnApply.Focus()
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any failure during parsing or calculation unticks the route box and disables Apply,
            ' and control still reaches CalcExit.
            chkRte.Checked = False
            btnApply.Enabled = False
        End Try
CalcExit:
        ' Reached by normal completion, by the jumps that skip the time calculation and by the
        ' catch block, but not by the Exit Sub paths above.
        ChangesMade = True

    End Sub

    ''' <summary>
    ''' Delete clears the current cell only when Val of its value is positive, so a zero or a value
    ''' that does not start with a number is kept. For frmNWM, clearing also disables Apply until
    ''' Calculate enables it again.
    ''' </summary>
    Private Sub gridRte_KeyDown(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridRte.KeyDown

        'The Delete key was pressed, the contents of the selected cell is to be deleted.
        If e.KeyCode = Keys.Delete Then
            If Val(gridRte.CurrentCell.Value) > 0 Then
                gridRte.CurrentCell.Value = Nothing
                If Source = 1 Then btnApply.Enabled = False
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds two empty rows with the same numbering and locked leg cells as the first load. The
    ''' masked columns and widths stay in place because only the rows are cleared.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        Dim X As Integer

        Me.gridRte.Rows.Clear()
        Me.gridRte.Rows.Add(2)

        For X = 0 To 1
            gridRte.Rows(X).Cells(0).Value = X + 1
        Next

        gridRte.Rows(1).Cells(4).Style.BackColor = Color.Gray
        gridRte.Rows(1).Cells(5).Style.BackColor = Color.Gray
        gridRte.Rows(1).Cells(6).Style.BackColor = Color.Gray
        gridRte.Rows(1).Cells(4).ReadOnly = True
        gridRte.Rows(1).Cells(5).ReadOnly = True
        gridRte.Rows(1).Cells(6).ReadOnly = True

        Me.btnApply.Enabled = True
        Me.chkRte.Checked = False
        chkRte.Enabled = False
    End Sub

    ''' <summary>
    ''' With the route box ticked, both positions, and for frmNWM both DTGs, must be filled before
    ''' anything is written back. The caller's plot mode, labels and route arrays are then updated,
    ''' this form closes, and a caller that has already processed results processes them again.
    ''' </summary>
    Private Sub btnApply_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Const RowMin = 0
        Const RowMax = 1
        Dim X As Integer
        Dim Blank As Boolean

        ' Commits the cell being edited so its typed value is seen by the checks below.
        If gridRte.IsCurrentCellDirty Then
            gridRte.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

        If chkRte.Checked = True Then
            For X = RowMin To RowMax
                If gridRte.Rows(X).Cells(1).Value = "" Then Blank = True
                If gridRte.Rows(X).Cells(2).Value = "" Then Blank = True
                If Source = 1 And gridRte.Rows(X).Cells(3).Value = "" Then Blank = True
            Next

            If Blank = True Then
                If Source = 1 Then
                    MsgBox("Route details are incomplete." & vbCrLf & "Please ensure that all " & _
                                      "Coordinates and DTG fields are valid or uncheck the Drift as Route checkbox " & _
                                      "before proceeding.", MsgBoxStyle.Critical, "SAR Calculator")
                Else
                    MsgBox("Route details are incomplete." & vbCrLf & "Please ensure that all " & _
                                      "Coordinates and DTG fields are valid or uncheck the Calculate as Route checkbox " & _
                                      "before proceeding.", MsgBoxStyle.Critical, "SAR Calculator")
                End If
                Exit Sub
            End If
        End If

        Select Case Source
            Case 1
                If chkRte.Checked = True Then
                    frmNWM.lblDriftType.Text = "Drifted Route"
                    frmNWM.btnRoute.ForeColor = Color.Red

                    If frmNWM.CalcType = 1 Then
                        frmNWM.numDre.Enabled = True
                        frmNWM.lblDre.Enabled = True
                    End If
                    frmNWM.PlotType = 2
                Else
                    frmNWM.lblDriftType.Text = "Drifted Datum"
                    frmNWM.btnRoute.ForeColor = Color.Black
                    frmNWM.numDre.Enabled = False
                    frmNWM.lblDre.Enabled = False
                    frmNWM.PlotType = 1
                End If
                ' Row 0 becomes index 1 and row 1 index 2 in the caller's arrays, the same mapping
                ' Load reads from.
                For X = 0 To 1
                    frmNWM.DRteLats(X + 1) = gridRte.Rows(X).Cells(1).Value
                    frmNWM.DrteLons(X + 1) = gridRte.Rows(X).Cells(2).Value
                    frmNWM.DRteDTG(X + 1) = gridRte.Rows(X).Cells(3).Value
                Next
                ' The caller is reprocessed after this form closes; its title is refreshed only if
                ' a calculation has run since the last apply.
                Me.Close()

                If frmNWM.Processed Then
                    If ChangesMade Then frmNWM.SetTitle()
                    frmNWM.GetProcessProcedure()
                End If

            Case 2
                If chkRte.Checked = True Then
                    frmSrchRad.TabPage1.Text = "Route Trapezoid"
                    frmSrchRad.btnRte.ForeColor = Color.Red
                    frmSrchRad.PlotType = 2

                    frmSrchRad.lblResult1.Text = "Route Distance:"
                    frmSrchRad.lblResult2.Text = "Search Area Size:"
                    frmSrchRad.lblResult3.Text = "Search Area Radius:"
                    frmSrchRad.lblDre.Visible = True
                    frmSrchRad.numDre.Visible = True
                Else
                    frmSrchRad.TabPage1.Text = "Datum Plot"
                    frmSrchRad.btnRte.ForeColor = Color.Black
                    frmSrchRad.PlotType = 1

                    frmSrchRad.lblResult1.Text = "Search Area Radius:"
                    frmSrchRad.lblResult2.Text = "Search Area SQNM:"
                    frmSrchRad.lblResult3.Text = "Search Radius Datum:"
                    frmSrchRad.lblDre.Visible = False
                    frmSrchRad.numDre.Visible = False


                End If

                For X = 0 To 1
                    frmSrchRad.DRteLats(X + 1) = gridRte.Rows(X).Cells(1).Value
                    frmSrchRad.DrteLons(X + 1) = gridRte.Rows(X).Cells(2).Value
                    frmSrchRad.DRteDTG(X + 1) = gridRte.Rows(X).Cells(3).Value
                Next

                Me.Close()

                If frmSrchRad.Processed Then
                    If ChangesMade Then frmSrchRad.SetTitle()
                    ' PlotType 1 reruns the datum processing and 2 the trapezoid processing,
                    ' matching the mode set above.
                    If frmSrchRad.PlotType = 1 Then
                        frmSrchRad.ProcessDatum()
                    Else
                        frmSrchRad.ProcessTrapezoid()
                    End If
                End If
        End Select

        ChangesMade = False

    End Sub

    ''' <summary>
    ''' Counts the filled position and DTG cells across both rows (up to 6) and the positive speed,
    ''' bearing and distance values on row 0 (up to 3), then clears whichever side Calculate should
    ''' derive. With all nine filled the user chooses. Yes clears the second point so that it and
    ''' its DTG are projected; No clears the leg so that it is recomputed from the two points.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Dim DatumPopulate As Integer
        Dim FieldPopulate2 As Integer
        Dim Response As Integer

        If gridRte.IsCurrentCellDirty Then
            gridRte.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

        For X = 0 To 1
            If gridRte.Rows(X).Cells(1).Value > "" Then DatumPopulate = DatumPopulate + 1
            If gridRte.Rows(X).Cells(2).Value > "" Then DatumPopulate = DatumPopulate + 1
            If gridRte.Rows(X).Cells(3).Value > Nothing Then DatumPopulate = DatumPopulate + 1
        Next

        For X = 4 To 6
            If Val(gridRte.Rows(0).Cells(X).Value) > 0 Then FieldPopulate2 = FieldPopulate2 + 1
        Next

        If DatumPopulate = 6 And FieldPopulate2 = 3 Then

            ' Style 3 is Yes/No/Cancel, and Cancel leaves the grid untouched.
            Response = MsgBox("Do you want to recalculate the Datum 2 Coordinate and DTG fields?" & vbCrLf & _
            "Press YES to accept or No to recalculate Dist/Track/Speed", 3, "SAR Calculator")

            Select Case Response
                Case vbCancel
                    Exit Sub
                Case vbYes
                    gridRte.Rows(1).Cells(1).Value = ""
                    gridRte.Rows(1).Cells(2).Value = ""
                    gridRte.Rows(1).Cells(3).Value = ""

                    Calculate()
                Case vbNo
                    gridRte.Rows(0).Cells(4).Value = ""
                    gridRte.Rows(0).Cells(5).Value = ""
                    gridRte.Rows(0).Cells(6).Value = ""
                    Calculate()
            End Select

        ElseIf FieldPopulate2 = 3 Then
            ' Only the leg is complete, so the second point and its DTG are cleared for
            ' projection. In the next branch, with all six position and DTG cells filled, the leg
            ' is cleared and recomputed instead.
            gridRte.Rows(1).Cells(1).Value = ""
            gridRte.Rows(1).Cells(2).Value = ""
            gridRte.Rows(1).Cells(3).Value = ""

            Calculate()
        ElseIf DatumPopulate = 6 Then

            gridRte.Rows(0).Cells(4).Value = ""
            gridRte.Rows(0).Cells(5).Value = ""
            gridRte.Rows(0).Cells(6).Value = ""

            Calculate()
        Else
            Calculate()
        End If
    End Sub

    Private Sub chkRte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRte.CheckedChanged

        Dim Blank As Boolean

        ' Commits a pending edit before the empty-cell checks on the three route columns.
        If gridRte.IsCurrentCellDirty Then
            gridRte.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

        If chkRte.Checked = True Then
            For X = 0 To 1
                If gridRte.Rows(X).Cells(1).Value = "" Then Blank = True
                If gridRte.Rows(X).Cells(2).Value = "" Then Blank = True
                If gridRte.Rows(X).Cells(3).Value = "" Then Blank = True
            Next
        End If
    End Sub

    Private Sub gridRte_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) _
    Handles gridRte.CellValidating

    End Sub

    ''' <summary>
    ''' Rejects non-numeric text in the leg columns as it changes. Speed (4) and distance (6) allow
    ''' a lone decimal point while typing; bearing (5) must be a whole number. Resetting a cell to
    ''' "" raises this event again, and the first test ends that call at once; any exception is
    ''' ignored.
    ''' </summary>
    Private Sub gridRte_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles gridRte.CellValueChanged
        Try
            If gridRte.CurrentCell.Value = "" Then Exit Sub

            Select Case gridRte.CurrentCell.ColumnIndex
                Case 4
                    If Not IsNumeric(gridRte.CurrentCell.Value) Then
                        If gridRte.CurrentCell.Value = "." Then Exit Sub
                        gridRte.CurrentCell.Value = ""
                        MsgBox("Enter a numeric value only", MsgBoxStyle.Information, "SAR Calculator")

                    End If

                Case 5
                    If Not IsNumeric(gridRte.CurrentCell.Value) Then
                        gridRte.CurrentCell.Value = ""
                        MsgBox("Enter a numeric value only", MsgBoxStyle.Information, "SAR Calculator")
                    End If

                    If gridRte.CurrentCell.Value.Contains(".") Then
                        gridRte.CurrentCell.Value = ""
                        MsgBox("Enter a whole number only", MsgBoxStyle.Information, "SAR Calculator")
                    End If
                Case 6
                    If Not IsNumeric(gridRte.CurrentCell.Value) Then
                        If gridRte.CurrentCell.Value = "." Then Exit Sub
                        gridRte.CurrentCell.Value = ""
                        MsgBox("Enter a numeric value only", MsgBoxStyle.Information, "SAR Calculator")
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps the culture's short date pattern to a DTG mask and the shared SARC_DTG order: 1 for day
    ''' first, 2 for month first, 3 for year first. In the mask 0 is a required digit and 9 an
    ''' optional digit or space, so an hour may be typed with one digit. A pattern not listed
    ''' returns Nothing and leaves SARC_DTG as it was.
    ''' </summary>
    Public Function FormatGridDTG() As String
        Select Case CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
            Case "d/MM/yyyy"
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
                FormatGridDTG = "00/00/0000 90:00"
                SARC_DTG = 1

            Case "dd-MMM-yy"
                FormatGridDTG = "00-00-0000 90:00"
                SARC_DTG = 1

            Case "dd-MMMM-yyyy"
                FormatGridDTG = "00-00-0000 90:00"
                SARC_DTG = 1

                '*******MDY*********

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

                '********YMD********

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

    Private Sub gridRte_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridRte.CellContentClick

    End Sub
End Class
