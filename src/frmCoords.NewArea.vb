' Builds search-area geometry for the coordinates form and resets the form between searches.
' Calc_TL reads the track grid's waypoints into TLRoute as radians, with south and west made
' negative. It then passes them to Trackline or Trackline_Offset and turns the output menus on or
' off. ManualArea and DriftedRouteArea both fill slots 1 to 4 of ManCoordsX and ManCoordsY,
' reorder the corners, and derive BoxArea, RectTrap, AreaShape and the orientation bearing into
' fields the rest of the class reads. The paint handlers draw guide diagrams, and the new and
' cancel handlers reset panels, title and file fields depending on CoordType.
Imports System.IO
Imports System.Math
Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds TLRoute from scratch on every call. Only rows whose latitude and longitude cells
    ''' both give Val greater than zero are kept, so blank rows are skipped. Any exception, such as
    ''' bad spacing text, drops into the Catch, which disables the output menus.
    ''' </summary>
    Public Sub Calc_TL()
        Dim Rec As Integer
        Dim GoodCnt As Integer
        Dim Ptr As Integer
        Dim TempVal As Double
        Try
            ' Commits the cell still being edited so the loop below reads its typed value rather
            ' than the old one.
            gridTrkLine.EndEdit()
            Rec = 0
            With gridTrkLine
                ' Leaves a single empty element, so if no row qualifies the length stays 1 and the
                ' fewer-than-two check below still stops the build.
                ReDim TLRoute(0)
                For Ptr = 0 To .RowCount - 1
                    'Check for waypoints
                    If Val(.Rows(Ptr).Cells(1).Value) > 0 And Val(.Rows(Ptr).Cells(2).Value) > 0 Then
                        'Convert from wpts to track waypoints
                        TempVal = ConvLatDegDec(.Rows(Ptr).Cells(1).Value)
                        ' GoodCnt is reused here as the text length so Mid can read the last
                        ' character, the hemisphere letter. For example, a value ending in S that
                        ' converts to 12.5 becomes -12.5 before going to radians.
                        GoodCnt = Len(.Rows(Ptr).Cells(1).Value)
                        If (Mid(.Rows(Ptr).Cells(1).Value, GoodCnt, 1)) = "S" Then TempVal *= -1
                        ' Grows the array by one while keeping earlier waypoints. Rec is always
                        ' the index of the next free slot.
                        ReDim Preserve TLRoute(Rec)
                        TLRoute(Rec).X = DegToRad(TempVal)
                        TempVal = ConvLonDegDec(.Rows(Ptr).Cells(2).Value)
                        GoodCnt = Len(.Rows(Ptr).Cells(2).Value)
                        If (Mid(.Rows(Ptr).Cells(2).Value, GoodCnt, 1)) = "W" Then TempVal *= -1
                        TLRoute(Rec).Y = DegToRad(TempVal)
                        Rec += 1
                    End If
                Next Ptr
                'Are there enough ways
                If TLRoute.Length < 2 Then
                    ' Two waypoints are the minimum for a track, so with fewer the built marker is
                    ' hidden and the mileage cleared.
                    lblBuilt.Visible = False
                    lblTLMiles.Text = ""
                    Exit Sub
                End If

                'Calculate Track Spacing
                TrkSpace = CSng(txtTLSpace.Text)
                ' A zero spacing exits quietly, leaving labels and menus as they were. Non-numeric
                ' text makes CSng throw and lands in the Catch instead.
                If TrkSpace = 0 Then Exit Sub
                ' Index 0 of the style combo picks Trackline and any other index picks
                ' Trackline_Offset. Both are called with 1, and their result is shown as the
                ' mileage text.
                If cmbTL_Style.SelectedIndex = 0 Then
                    'Standard Track Line
                    lblTLMiles.Text = Trackline(1)
                Else
                    'Offset Track Line
                    lblTLMiles.Text = Trackline_Offset(1)
                End If
                ' These menus are enabled only after a track has been built, while editing the
                ' search is switched off.
                lblBuilt.Visible = True
                mnuGMaps.Enabled = True
                mnuEditSearch.Enabled = False
                mnuWptTxt.Enabled = True
                mnuWptPDF.Enabled = True
                mnuWptPrt.Enabled = True
                mnuGPX.Enabled = True
                mnuGMaps.Enabled = True
                mnuSave.Enabled = True
                ' The string comparison is true for any non-empty SavedFile, so Save As appears
                ' only once the work has a saved file.
                If SavedFile > "" Then
                    mnuSaveAs.Enabled = True
                End If
            End With
        Catch ex As Exception
            ' Unlike the success path, the failure path also disables mnuAllocate.
            lblBuilt.Visible = False
            mnuGMaps.Enabled = False
            mnuEditSearch.Enabled = False
            mnuWptTxt.Enabled = False
            mnuWptPDF.Enabled = False
            mnuWptPrt.Enabled = False
            mnuGPX.Enabled = False
            mnuAllocate.Enabled = False
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding", MsgBoxStyle.Critical, "SAR Calculator - Coords")
        End Try

    End Sub

    ''' <summary>
    ''' CheckSave runs first so that unsaved work is dealt with before the panels and combo are
    ''' reset.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        'Make sure last search calculation has been saved or dumped
        CheckSave()

        ' CoordType is read before the reset and written back below only when it was 6, so the
        ' track line mode value is kept through the reset steps.
        Dim OldType As Integer = CoordType
        '-----------
        'Reset form
        '-----------
        pnlRadius.Visible = False
        pnlManual.Visible = False
        pnlRteBuffer.Visible = False
        pnlTrack.Visible = False
        btnCancel.Text = "Cancel"
        btnBuild.Text = "Build"
        btnBuild.ForeColor = Color.Black
        cmbNewSearch.Enabled = True
        cmbNewSearch.SelectedIndex = -1

        If OldType = 6 Then CoordType = 6

        'Show menu
        pnlNew.Visible = True
        mnuAllocate.Enabled = False
        Me.Text = "Search Plan Coordinates"

    End Sub

    ''' <summary>
    ''' Draws a circle with a radius line from its centre to its right edge, labelled Radius and
    ''' Datum, on a Graphics it creates and disposes itself. For example, with width 400, txtRadLat
    ''' bottom at 40 and height 240: LeftBorder=52, TopBorder=52, GeoCircle=150 and Center=127.
    ''' </summary>
    Private Sub pnlRadius_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlRadius.Paint
        Dim SmallPen As New Pen(Brushes.Black, 1)
        Dim smallFont As New Font("Arial", 7)
        Dim Center As Integer
        Dim GeoCircle, LeftBorder, TopBorder As Integer
        Dim TextX, TextY As Integer
        Dim MyGraph As Graphics = pnlRadius.CreateGraphics

        pnlRadius.Visible = True
        With MyGraph
            LeftBorder = pnlRadius.Width * 0.13
            TopBorder = (txtRadLat.Top + txtRadLat.Height) * 1.3
            GeoCircle = (pnlRadius.Height - (txtRadLat.Top + txtRadLat.Height)) * 0.75
            .DrawArc(Pens.Navy, LeftBorder, TopBorder, GeoCircle, GeoCircle, 0, 360)
            SmallPen.StartCap = Drawing2D.LineCap.RoundAnchor
            Center = LeftBorder + GeoCircle / 2
            .DrawLine(SmallPen, Center, CSng(TopBorder + GeoCircle / 2), LeftBorder + GeoCircle, CSng(TopBorder + GeoCircle / 2))
            ' Centres the Radius label over the midpoint between Center and the circle's right
            ' edge, and TextY lifts it one text height above the line.
            TextX = LeftBorder + GeoCircle / 2 + (LeftBorder + GeoCircle - Center) / 2 - .MeasureString("Radius", smallFont).Width / 2
            TextY = CSng(CInt(TopBorder + GeoCircle / 2) - .MeasureString("Radius", smallFont).Height)
            ' Each label is drawn twice at the same spot, first in LightSteelBlue and then in
            ' black over it.
            .DrawString("Radius", smallFont, Brushes.LightSteelBlue, TextX, TextY)
            .DrawString("Radius", smallFont, Brushes.Black, TextX, TextY)
            TextX = LeftBorder + GeoCircle / 2 - .MeasureString("Datum", smallFont).Width / 2
            TextY = CSng(CInt(TopBorder + GeoCircle / 2) + .MeasureString("Datum", smallFont).Height / 2)
            .DrawString("Datum", smallFont, Brushes.LightSteelBlue, TextX, TextY)
            .DrawString("Datum", smallFont, Brushes.Black, TextX, TextY)
        End With
        MyGraph.Dispose()
        SmallPen.Dispose()
        smallFont.Dispose()
    End Sub

    ''' <summary>
    ''' Handles btnCancel. With CoordType 6 and the Cancel caption it returns to track line editing.
    ''' With CoordType 6 otherwise it confirms closing the calculation. Any other type just hides
    ''' the panels.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        'Check for return to Track Line Mode
        If CoordType = 6 And btnCancel.Text = "Cancel" Then
            ' Loading and ReLoading are held True only while the combo index and panels are
            ' switched back, and both are cleared before the early exit.
            Loading = True
            ReLoading = True
            'Return to edit menu
            cmbNewSearch.SelectedIndex = 3
            cmbNewSearch.Enabled = False
            pnlTrack.Visible = True
            btnCancel.Text = "Close"
            btnBuild.Text = "Process"
            Me.Text = MyTitle
            Loading = False
            ReLoading = False
            Exit Sub
        End If

        'Confirm if building search area 
        If CoordType = 6 Then
            Dim OKCancel As Integer
            ' Choosing No leaves everything unchanged. Otherwise dirty work goes through CheckSave
            ' before the file name, title and saved path are cleared.
            OKCancel = MsgBox("Confirm that you want to close this calculation.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "SAR Calculator")
            If OKCancel = MsgBoxResult.No Then Exit Sub
            If BoolDirty Then
                'Check to Save Search
                CheckSave()
            End If
            pnlRadius.Visible = False
            pnlManual.Visible = False
            pnlRteBuffer.Visible = False
            pnlTrack.Visible = False
            pnlNew.Visible = True
            cmbNewSearch.SelectedIndex = -1
            cmbNewSearch.Enabled = True
            Me.Text = "Search Plan Coordinates"
            FileName = ""
            MyTitle = ""
            SavedFile = ""
            Exit Sub
        End If

        ' A non-zero CoordType hides the new-search panel. With 0 the panel stays, and the file
        ' fields are emptied just below.
        If CoordType > 0 Then pnlNew.Visible = False
        pnlRadius.Visible = False
        pnlManual.Visible = False
        pnlRteBuffer.Visible = False
        pnlTrack.Visible = False
        cmbNewSearch.SelectedIndex = -1
        Editing = False
        If CoordType = 0 Then
            FileName = ""
            MyTitle = ""
            SavedFile = ""
        End If

        ' The title and the allocate menu follow whether a FileName is still set after the steps
        ' above.
        If FileName = "" Then
            Me.Text = "Search Plan Coordinates"
            mnuAllocate.Enabled = False
        Else
            Me.Text = MyTitle
            mnuAllocate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Draws a guide rectangle below gridManual with corner labels: 1 bottom-left, 2 top-left, 3
    ''' top-right and 4 bottom-right. DrawRectangle takes x, y, width, height, so Bottom is the
    ''' rectangle's top edge, Right its width and Top its height. For example, width 400 gives x=50
    ''' and width 140, so labels 3 and 4 sit at x=190.
    ''' </summary>
    Private Sub pnlManual_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlManual.Paint
        Dim SmallPen As New Pen(Brushes.Black, 1)
        Dim smallFont As New Font("Arial", 7)
        Dim Left, Right, Top, Bottom As Integer
        Dim TextX, TextY As Integer
        Dim MyGraph As Graphics = pnlManual.CreateGraphics

        With MyGraph
            Left = pnlManual.Width / 2 * 0.25
            Right = pnlManual.Width / 2 * 0.7
            Top = (pnlManual.Height - (gridManual.Height + gridManual.Top)) * 0.55
            Bottom = gridManual.Height + gridManual.Top + Top / 2
            pnlManual.Visible = True
            .DrawRectangle(Pens.Navy, Left, Bottom, Right, Top)
            TextX = CSng(Left - .MeasureString("1", smallFont).Width)
            TextY = Bottom + Top
            .DrawString("1", smallFont, Brushes.LightSteelBlue, TextX, TextY)
            .DrawString("1", smallFont, Brushes.Black, TextX, TextY)
            TextX = CSng(Left - .MeasureString("2", smallFont).Width)
            TextY = CSng(Bottom - .MeasureString("2", smallFont).Height)
            .DrawString("2", smallFont, Brushes.LightSteelBlue, TextX, TextY)
            .DrawString("2", smallFont, Brushes.Black, TextX, TextY)
            TextX = Left + Right
            TextY = CSng(Bottom - .MeasureString("3", smallFont).Height)
            .DrawString("3", smallFont, Brushes.LightSteelBlue, TextX, TextY)
            .DrawString("3", smallFont, Brushes.Black, TextX, TextY)
            TextX = Left + Right
            TextY = Bottom + Top
            .DrawString("4", smallFont, Brushes.LightSteelBlue, TextX, TextY)
            .DrawString("4", smallFont, Brushes.Black, TextX, TextY)
        End With
        MyGraph.Dispose()
        SmallPen.Dispose()
        smallFont.Dispose()
    End Sub

    ''' <summary>
    ''' Uses CurrentCell rather than the event arguments. Column 1 is latitude and column 2 is
    ''' longitude; each value is auto-completed and formatted, then converted and checked. An
    ''' invalid value or any exception blanks the cell.
    ''' </summary>
    Private Sub gridManual_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridManual.CellEndEdit
        Dim R, C As Integer
        Dim Lat As Double
        Dim Longi As Double
        Dim RowCol As Point

        R = gridManual.CurrentRow.Index
        C = gridManual.CurrentCell.ColumnIndex
        RowCol = New Point(gridManual.CurrentCellAddress.X, gridManual.CurrentCellAddress.Y)
        Try
            'Format and check
            If C = 1 Then
                gridManual.CurrentCell.Value = AutoLatitude(gridManual.CurrentCell.Value)
                gridManual.Rows(RowCol.Y).Cells(RowCol.X).Value = FormatLAT(gridManual.CurrentCell.Value)
                ' Only the first 8 characters are converted for latitude (9 for longitude below),
                ' leaving out the hemisphere letter that follows them.
                Lat = ConvLatDegDec(Mid(gridManual.CurrentCell.Value, 1, 8))
                If Not CheckLatitude(Lat, gridManual.CurrentCell.Value) Then
                    gridManual.CurrentCell.Value = ""
                End If
            End If
            If C = 2 Then
                gridManual.CurrentCell.Value = AutoLongitude(gridManual.CurrentCell.Value)
                gridManual.Rows(RowCol.Y).Cells(RowCol.X).Value = FormatLONG(gridManual.CurrentCell.Value)
                Longi = ConvLonDegDec(Mid(gridManual.CurrentCell.Value, 1, 9))
                If Not CheckLongitude(Longi, gridManual.CurrentCell.Value) Then
                    gridManual.CurrentCell.Value = ""
                End If
            End If
        Catch ex As Exception
            gridManual.Rows(RowCol.Y).Cells(RowCol.X).Value = ""
        End Try
    End Sub

    ''' <summary>
    ''' Reads the first four rows of gridManual as corners into slots 1 to 4; slot 0 is never used.
    ''' Save holds X values at 1 to 4 and Y values at 5 to 8 whenever corners are reordered.
    ''' </summary>
    Public Sub ManualArea()
        Dim Save() As Double
        Dim SCnt As Integer
        Dim Lat1 As Double
        Dim Lat2 As Double
        Dim Lon1 As Double
        Dim Lon2 As Double
        Dim Ptr, Rows As Integer

        ReDim ManCoordsX(4)
        ReDim ManCoordsY(4)
        ReDim Save(8)
        SCnt = 0
        For Rows = 0 To 3
            ' SCnt indexes the grid row and the target slot, and it advances with Rows, so rows 0
            ' to 3 fill slots 1 to 4. A letter S in character 9 or W in character 10 negates the
            ' value.
            ManCoordsX(SCnt + 1) = DegToRad(ConvLatDegDec(Mid(gridManual.Rows(SCnt).Cells(1).Value, 1, 8)))
            ManCoordsY(SCnt + 1) = DegToRad(ConvLonDegDec(Mid(gridManual.Rows(SCnt).Cells(2).Value, 1, 9)))
            If Mid(gridManual.Rows(SCnt).Cells(1).Value, 9, 1) = "S" Then ManCoordsX(SCnt + 1) = ManCoordsX(SCnt + 1) * -1
            If Mid(gridManual.Rows(SCnt).Cells(2).Value, 10, 1) = "W" Then ManCoordsY(SCnt + 1) = ManCoordsY(SCnt + 1) * -1
            SCnt += 1
        Next


        'Convert to a rectangular shape
        If ManCoordsY(1) > ManCoordsY(4) Then
            ' When corner 1's longitude is greater than corner 4's, the corner order is reversed
            ' so that old 4, 3, 2, 1 become 1, 2, 3, 4.
            For SCnt = 1 To 4
                Save(SCnt) = ManCoordsX(SCnt)
                Save(SCnt + 4) = ManCoordsY(SCnt)
            Next
            ManCoordsX(1) = Save(4)
            ManCoordsY(1) = Save(8)
            ManCoordsX(2) = Save(3)
            ManCoordsY(2) = Save(7)
            ManCoordsX(3) = Save(2)
            ManCoordsY(3) = Save(6)
            ManCoordsX(4) = Save(1)
            ManCoordsY(4) = Save(5)
        End If
        ' Side lengths in nautical miles: Lat1 is side 1-2, Lat2 is side 2-3, Lon2 is side 3-4 and
        ' Lon1 is side 1-4.
        Lat1 = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(2), ManCoordsY(1), ManCoordsY(2)))
        Lat2 = DistRadtoNM(Distance(ManCoordsX(2), ManCoordsX(3), ManCoordsY(2), ManCoordsY(3)))
        Lon2 = DistRadtoNM(Distance(ManCoordsX(3), ManCoordsX(4), ManCoordsY(3), ManCoordsY(4)))
        Lon1 = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(4), ManCoordsY(1), ManCoordsY(4)))
        ' If sides 1-2 and 3-4 add up to more than sides 2-3 and 1-4, the corners are rotated so
        ' that old 2, 3, 4, 1 become 1 to 4. The side variables keep their values from before the
        ' rotation.
        If Lat1 + Lon2 > Lat2 + Lon1 Then
            For SCnt = 1 To 4
                Save(SCnt) = ManCoordsX(SCnt)
                Save(SCnt + 4) = ManCoordsY(SCnt)
            Next

            Ptr = 2
            For Rows = 1 To 4
                ManCoordsX(Rows) = Save(Ptr)
                ManCoordsY(Rows) = Save(Ptr + 4)
                Ptr += 1
                If Ptr > 4 Then Ptr = 1
            Next
        End If

        ' Area is the mean of one pair of opposite sides times the mean of the other. For example,
        ' sides 10, 4, 10, 4 give BoxArea "40", "10" and "4"; 1234.56 would format as "1,234.6".
        BoxArea(1) = Format(((Lat1 + Lon2) / 2 * ((Lat2 + Lon1) / 2)), "#,###,###.#")
        BoxArea(2) = Format(((Lat1 + Lon2) / 2), "#,###,###.#")
        BoxArea(3) = Format(((Lat2 + Lon1) / 2), "#,###,###.#")
        ' The opposite sides are compared as exact Doubles, so any difference between Lat1 and
        ' Lon2 gives RectTrap 2.
        If Lat1 <> Lon2 Then
            RectTrap = 2
        Else
            RectTrap = 1
        End If

        ' Adjacent sides are compared after rounding up. For example, 9.2 and 9.9 both give 10, so
        ' AreaShape is 1, while 10 and 4 give 2.
        If Int(Ceiling(Lat1)) = Int(Ceiling(Lat2)) Then
            'Rectangular
            AreaShape = 1
        Else
            'Parallelogram
            AreaShape = 2
        End If

        cmbSize.SelectedIndex = 1
        ' The bearing from corner 1 to corner 2 is formatted to three digits, so 45.6 becomes
        ' "046". ManOrienate is then brought into range by a single add or subtract of 360.
        SA_Orientation = Format(BrgPtToPt(ManCoordsX(1), ManCoordsX(2), ManCoordsY(1), ManCoordsY(2)), "000")
        ManOrienate = SA_Orientation
        If ManOrienate > 360 Then ManOrienate -= 360
        If ManOrienate < 0 Then ManOrienate += 360
    End Sub

    ''' <summary>
    ''' Runs the same corner and area pipeline as ManualArea, but takes its corners from MyCoords
    ''' lines in the form "lat,lon" in signed decimal degrees, with no hemisphere letters.
    ''' </summary>
    Public Sub DriftedRouteArea(ByVal MyCoords As String, ByVal DatBrg As String)
        Dim Save() As Double
        Dim InputStr As String
        Dim Ptr As Integer
        Dim SCnt As Integer
        Dim Lat1 As Double
        Dim Lat2 As Double
        Dim Lon1 As Double
        Dim Lon2 As Double
        Dim Rec As Integer

        ReDim ManCoordsX(4)
        ReDim ManCoordsY(4)
        ReDim Save(8)
        Dim reader As New StringReader(MyCoords)
        ' Sets the first slot filled: 1 when the bearing is over 180, otherwise 3, which also
        ' covers non-numeric text because Val gives 0 for it. Each line then fills the next slot
        ' down, wrapping from 1 to 4, so bearing 90 fills slots 3, 2, 1 and 4.
        If Val(DatBrg) > 180 Then
            Rec = 1
        Else
            Rec = 3
        End If
        Do While True
            InputStr = reader.ReadLine
            ' ReadLine returns Nothing at the end of the text, and VB treats that as equal to "",
            ' so the end of the text stops the loop just as a blank line does.
            If InputStr = "" Then Exit Do
            For SCnt = 1 To Len(InputStr)
                'Break apart record into x and y
                If Mid(InputStr, SCnt, 1) = "," Then
                    ' The text before the comma is converted as the latitude and the text after it
                    ' as the longitude.
                    ManCoordsX(Rec) = DegToRad(CDbl(Mid(InputStr, 1, SCnt - 1)))
                    Ptr = Len(InputStr) - SCnt
                    ManCoordsY(Rec) = DegToRad(CDbl(Mid(InputStr, SCnt + 1, Ptr)))
                End If
            Next
            Rec -= 1
            ' A fifth or later line keeps cycling through the slots and overwrites an earlier
            ' corner.
            If Rec < 1 Then Rec = 4
        Loop
        reader.Close()


        'Convert to a rectangular shape
        If ManCoordsY(1) > ManCoordsY(4) Then
            For SCnt = 1 To 4
                Save(SCnt) = ManCoordsX(SCnt)
                Save(SCnt + 4) = ManCoordsY(SCnt)
            Next
            ManCoordsX(1) = Save(4)
            ManCoordsY(1) = Save(8)
            ManCoordsX(2) = Save(3)
            ManCoordsY(2) = Save(7)
            ManCoordsX(3) = Save(2)
            ManCoordsY(3) = Save(6)
            ManCoordsX(4) = Save(1)
            ManCoordsY(4) = Save(5)
        End If
        Lat1 = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(2), ManCoordsY(1), ManCoordsY(2)))
        Lat2 = DistRadtoNM(Distance(ManCoordsX(2), ManCoordsX(3), ManCoordsY(2), ManCoordsY(3)))
        Lon2 = DistRadtoNM(Distance(ManCoordsX(3), ManCoordsX(4), ManCoordsY(3), ManCoordsY(4)))
        Lon1 = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(4), ManCoordsY(1), ManCoordsY(4)))
        If Lat1 + Lon2 > Lat2 + Lon1 Then
            For SCnt = 1 To 4
                Save(SCnt) = ManCoordsX(SCnt)
                Save(SCnt + 4) = ManCoordsY(SCnt)
            Next

            Ptr = 2
            ' Rec is reused as the rotation counter here, after reading has finished with it.
            For Rec = 1 To 4
                ManCoordsX(Rec) = Save(Ptr)
                ManCoordsY(Rec) = Save(Ptr + 4)
                Ptr += 1
                If Ptr > 4 Then Ptr = 1
            Next
        End If

        BoxArea(1) = Format(((Lat1 + Lon2) / 2 * ((Lat2 + Lon1) / 2)), "#,###,###.#")
        BoxArea(2) = Format(((Lat1 + Lon2) / 2), "#,###,###.#")
        BoxArea(3) = Format(((Lat2 + Lon1) / 2), "#,###,###.#")
        If Lat1 <> Lon2 Then
            RectTrap = 2
        Else
            RectTrap = 1
        End If

        'Is this a rectangle
        If Int(Ceiling(Lat1)) = Int(Ceiling(Lat2)) Then
            'Rectangular
            AreaShape = 1
        Else
            'Parallelogram
            AreaShape = 2
        End If


        ' From here the size index, bearing and ManOrienate wrapping are set exactly as in
        ' ManualArea.
        cmbSize.SelectedIndex = 1
        SA_Orientation = Format(BrgPtToPt(ManCoordsX(1), ManCoordsX(2), ManCoordsY(1), ManCoordsY(2)), "000")
        ManOrienate = SA_Orientation
        If ManOrienate > 360 Then ManOrienate -= 360
        If ManOrienate < 0 Then ManOrienate += 360
    End Sub

End Class
