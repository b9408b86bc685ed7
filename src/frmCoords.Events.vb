Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A changed turn direction recalculates the pattern through RefreshCoords and marks the plan
    ''' unsaved, except while the form is being filled.
    ''' </summary>
    Private Sub cmbSectorTurn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSectorTurn.SelectedIndexChanged
        If Loading Then Exit Sub
        RefreshCoords()
        BoolDirty = True
    End Sub

    Private Sub cmbTL_Style_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTL_Style.SelectedValueChanged
        ' Only a track line (CoordType 6) has a style to apply, so Calc_TL rebuilds it and Refresh
        ' repaints the form.
        If Loading Or CoordType <> 6 Then Exit Sub
        Calc_TL()
        Me.Refresh()
    End Sub

    ''' <summary>Formats and checks a typed route waypoint, as Land Plot's route buffer does.</summary>
    Private Sub gridRteBuffer_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridRteBuffer.CellEndEdit
        Dim c As Integer = gridRteBuffer.CurrentCell.ColumnIndex
        ' The cell's address is taken before any edit so the Catch can still blank the same cell.
        Dim currloc As Point = New Point(gridRteBuffer.CurrentCellAddress.X, gridRteBuffer.CurrentCellAddress.Y)
        Try
            If c = 1 Then
                gridRteBuffer.CurrentCell.Value = AutoLatitude(gridRteBuffer.CurrentCell.Value)
                gridRteBuffer.Rows(currloc.Y).Cells(currloc.X).Value = FormatLAT(gridRteBuffer.CurrentCell.Value)
                ' Only the first 8 characters of the formatted latitude are converted to decimal
                ' for the range check.
                Dim DecLat As Double = ConvLatDegDec(Mid(gridRteBuffer.CurrentCell.Value, 1, 8))
                ' A latitude that fails the range check is blanked, so btnBuild will report the
                ' field as incomplete.
                If CheckLatitude(DecLat, gridRteBuffer.CurrentCell.Value) = False Then gridRteBuffer.CurrentCell.Value = ""
            End If
            If c = 2 Then
                gridRteBuffer.CurrentCell.Value = AutoLongitude(gridRteBuffer.CurrentCell.Value)
                gridRteBuffer.Rows(currloc.Y).Cells(currloc.X).Value = FormatLONG(gridRteBuffer.CurrentCell.Value)
                ' Longitude has three degree digits, so 9 characters are converted instead of 8.
                Dim DecLon As Double = ConvLonDegDec(Mid(gridRteBuffer.CurrentCell.Value, 1, 9))
                If CheckLongitude(DecLon, gridRteBuffer.CurrentCell.Value) = False Then gridRteBuffer.CurrentCell.Value = ""
            End If
        Catch ex As Exception
            ' Any conversion error blanks the cell instead of leaving unreadable text in the grid.
            gridRteBuffer.Rows(currloc.Y).Cells(currloc.X).Value = ""
        End Try
    End Sub

    Private Sub gridTrkLine_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridTrkLine.CellContentClick
        ' Clicking any cell except the row-number column opens it for editing at once.
        If e.ColumnIndex > 0 Then gridTrkLine.BeginEdit(True)
    End Sub

    ''' <summary>A changed waypoint leaves the built track line out of date until it is built again.</summary>
    Private Sub gridTrkLine_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridTrkLine.CellValueChanged
        ' Column 0 holds only the row number, so changes to it, and changes made while loading,
        ' are ignored.
        If Loading Or e.ColumnIndex < 1 Then Exit Sub
        lblBuilt.Visible = False
        AllowBuild()
    End Sub

    Private Sub txtBuffer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuffer.TextChanged, txtBuffBefore.TextChanged, txtBuffAfter.TextChanged
        ' This one handler serves all three buffer boxes, so sender is used rather than a named
        ' box.
        If Not IsNumeric(sender.Text) And sender.Text <> "." Then sender.Text = ""
    End Sub

    Private Sub mnuMapping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMapping.Click
        ' Clicking the menu item itself opens its drop-down.
        mnuMapping.ShowDropDown()
    End Sub

    ''' <summary>The route buffer's diagram: the route from waypoint 1 to 2 and the buffer either side.</summary>
    Private Sub pnlRteBuffer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlRteBuffer.Paint
        Dim smallFont As New Font("Arial", 7)
        ' The diagram sits 70 pixels below the grid and spans one eighth to five eighths of the
        ' panel width, for example 50 to 250 on a 400-pixel panel.
        Dim Top As Integer = gridRteBuffer.Top + gridRteBuffer.Height + 70
        Dim Left As Integer = pnlRteBuffer.Width \ 8, Right As Integer = pnlRteBuffer.Width * 5 \ 8
        e.Graphics.DrawRectangle(Pens.Navy, Left, Top, Right - Left, 40)
        ' The route line runs through the middle of the 40-pixel box, inset 20 pixels at each end,
        ' with waypoint numbers under its ends.
        e.Graphics.DrawLine(Pens.Black, Left + 20, Top + 20, Right - 20, Top + 20)
        e.Graphics.DrawString("1", smallFont, Brushes.Black, Left + 14, Top + 22)
        e.Graphics.DrawString("2", smallFont, Brushes.Black, Right - 24, Top + 22)
        e.Graphics.DrawString("Buffer", smallFont, Brushes.Black, Right + 4, Top + 2)
        smallFont.Dispose()
    End Sub

    ''' <summary>Opens the New panel on the current area, so that it is changed and built again.</summary>
    Private Sub mnuEditSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSearch.Click
        Dim Pos As String
        ' ReLoading stops cmbNewSearch's handler from resetting CoordType, and for track lines
        ' from clearing the grid, while the panel is refilled.
        ReLoading = True
        Select Case CoordType
            Case 1, 2, 3
                ' The index is set before the fields are filled because its handler clears them.
                cmbNewSearch.SelectedIndex = 0
                ' The substrings assume fixed widths: latitude digits at 1–8 with the hemisphere
                ' at 9, two spaces, then longitude digits at 12–20 with the hemisphere at 21.
                Pos = ConvLatDecDeg(RadToDeg(DatumLat)) & "  " & ConvLonDecDeg(RadToDeg(DatumLong))
                txtRadLat.Text = Mid(Pos, 1, 8)
                cmbRadLat.Text = Mid(Pos, 9, 1)
                txtRadLong.Text = Mid(Pos, 12, 9)
                cmbRadLong.Text = Mid(Pos, 21, 1)
                txtNewRadius.Text = SearchRadius
                rbRadBA.Checked = Bounded
                ' A sector is AreaShape 3, and every other unbounded shape is shown as parallel.
                rbRadSec.Checked = Not Bounded And AreaShape = 3
                rbRadPar.Checked = Not Bounded And AreaShape <> 3
            Case 4
                cmbNewSearch.SelectedIndex = 1
                For i As Integer = 0 To 3
                    ' ManCoords are 1-based, while grid rows are 0-based.
                    gridManual.Rows(i).Cells(1).Value = ConvLatDecDeg(RadToDeg(ManCoordsX(i + 1)))
                    gridManual.Rows(i).Cells(2).Value = ConvLonDecDeg(RadToDeg(ManCoordsY(i + 1)))
                Next
                rbManBA.Checked = Bounded
                rbManPar.Checked = Not Bounded
            Case 5
                cmbNewSearch.SelectedIndex = 2
                For i As Integer = 0 To 1
                    gridRteBuffer.Rows(i).Cells(1).Value = RteCoordsX(i + 1)
                    gridRteBuffer.Rows(i).Cells(2).Value = RteCoordsY(i + 1)
                Next
                txtBuffer.Text = Buffer(1)
                txtBuffBefore.Text = Buffer(2)
                txtBuffAfter.Text = Buffer(3)
                rbRteBA.Checked = Bounded
                rbRtePar.Checked = Not Bounded
            ' Any other CoordType, including 6 for a track line, has no panel to refill.
            Case Else
                ReLoading = False
                Exit Sub
        End Select
        ReLoading = False
        ' Editing makes the next btnBuild keep the shared state, and the disabled combo makes it
        ' build from the current CoordType.
        Editing = True
        cmbNewSearch.Enabled = False
        btnBuild.Enabled = True
        pnlNew.Visible = True
    End Sub
End Class
