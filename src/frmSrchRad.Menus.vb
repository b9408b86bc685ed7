' Menu, button and dialog handlers for the search plot form, branching on PlotType (1 datum, 2
' two-datum trapezoid, 3 route buffer) to pick which processing, export, map-file or daylight
' logic runs. Each path reads the shared form state: DatumLat, DatumLong, SearchRadius, Lat/Lon,
' CoordX/CoordY and the buffer text boxes. The results are pushed into other forms (frmCoords,
' frmDaylight, frmTimeCalculator, frmWizard) or written as .scm text files. Whenever this form is
' TopMost, it clears TopMost before showing a modal child and restores it afterwards, or copies it
' onto modeless children, so the child is not hidden behind this window.
Imports System.Drawing.Printing.PrintDocument
Imports System.Security.Permissions
Imports System.Drawing.Printing

Partial Public Class frmSrchRad
    Inherits System.Windows.Forms.Form

    Private Sub btnProcess_Click(sender As Object, e As EventArgs) Handles btnProcess.Click
        ' The checks are independent Ifs, so a PlotType outside 1 to 3 runs no processing at all.
        If PlotType = 1 Then ProcessDatum()
        If PlotType = 2 Then ProcessTrapezoid()
        If PlotType = 3 Then ProcessRteBuffer()
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        'save vals
        Dim Name, ntitle As String
        ' FileName and MyTitle are saved before the reset and restored after it, so clearing the
        ' worksheet keeps the current file and title. The caption then falls back to the default
        ' only when no file name was set.
        Name = FileName
        ntitle = MyTitle
        If PlotType = 3 Then
            NewRteBuffer()
        Else
            NewWS()
        End If
        FileName = Name
        MyTitle = ntitle
        If FileName = "" Then
            Text = "Land Plot {WS 4}"
        Else
            Text = MyTitle
        End If
    End Sub

    Public Sub SendToCoords() 'divert to coords
        If PlotType = 1 Then
            'exportarea to coords 
            frmExportArea.Text = "Send to Coords"
            ' The export dialog is modal, and this form's TopMost would keep it above the dialog.
            ' TopMost is lowered for the dialog's lifetime and then put back.
            If TopMost Then
                TopMost = False
                frmExportArea.ShowDialog()
                TopMost = True
            Else
                frmExportArea.ShowDialog()
            End If
            ' An ExportType of 0 leaves without touching or showing frmCoords. Values 1 and 2 map
            ' to AreaShape 1 and 3. Any other value falls through with AreaShape left as it was.
            If frmExportArea.ExportType = 0 Then Exit Sub 'exit
            If frmExportArea.ExportType = 1 Then frmCoords.AreaShape = 1
            If frmExportArea.ExportType = 2 Then frmCoords.AreaShape = 3
            frmCoords.DatumLat = DatumLat(1)
            frmCoords.DatumLong = DatumLong(1)
            frmCoords.DriftLine = 0
            frmCoords.SA_Orientation = 0
            frmCoords.SearchRadius = SearchRadius(1)
            frmCoords.CoordType = 2 'datum
            frmCoords.Firstload = True
            frmCoords.Imported = False
        End If

        If PlotType = 2 Then
            'create route
            Dim x As Single
            Dim DTrapz As String
            frmCoords.AreaShape = 2
            frmCoords.CoordType = 4
            frmCoords.DriftLine = 0
            ' The bearing from datum 1 to datum 2 is computed once and used twice: it feeds
            ' DriftedRoute, and it is passed on to DriftedRouteArea. The final argument here is 2,
            ' while TrapezoidMap passes 1.
            x = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
            DTrapz = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), x, 2)
            frmCoords.DriftedRouteArea(DTrapz, x)
            frmCoords.Firstload = True
            frmCoords.Imported = False
        End If

        If PlotType = 3 Then
            'new route buffer
            frmCoords.CoordType = 5
            frmCoords.DriftLine = 0
            ' Only route points 1 and 2 are copied. Buffer(1..3) come from the buffer, before and
            ' after text boxes, and Val turns blank or non-numeric text into 0. All fields are
            ' filled before RouteBuffer is called, because that call works from them.
            For y As Integer = 1 To 2
                frmCoords.RteCoordsX(y) = CoordX(y)
                frmCoords.RteCoordsY(y) = CoordY(y)
            Next y
            frmCoords.Buffer(1) = Val(txtBuffer.Text)
            frmCoords.Buffer(2) = Val(txtBuffBefore.Text)
            frmCoords.Buffer(3) = Val(txtBuffAfter.Text)
            frmCoords.RouteBuffer()
            frmCoords.Firstload = True
            frmCoords.Imported = False
        End If

        ' The TopMost state is copied to frmCoords and its menu check before Show, so the
        ' coordinates window is not hidden behind this one.
        If Me.TopMost Then
            frmCoords.mnuTopMost.Checked = True
            frmCoords.TopMost = True
        End If
        frmCoords.Show()

    End Sub

    Private Sub pictSolution_Click(sender As Object, e As EventArgs)
        StartWizard()
    End Sub

    Public Sub StartWizard()
        ' Nothing happens when CheckWizard(2) is False. Otherwise the wizard button is shown only
        ' after processing, and lblType is set to 3 (converted to the text "3") before the wizard
        ' opens.
        If CheckWizard(2) = False Then
        Else
            If Processed = True Then btnWizard.Visible = True
            frmWizard.lblType.Text = 3
            frmWizard.Show()

        End If
    End Sub
    Public Sub TrapezoidMap()
        Dim strBuff() As String
        Dim MyBrg, MyDist As Single
        Dim i As Integer
        'buffer object
        Dim MyTrapz As String 'buffer data
        Dim Datum_Lat(2) As Double
        Dim Datum_Long(2) As Double
        Dim SearchRad(2) As Integer

        'buffer object
        Try
            ' Distance and bearing between the two datums are computed first. DriftedRoute builds
            ' the trapezoid text from both datums, their search radii and that bearing. Any
            ' exception in this chain or in the file write is caught and reported in a single
            ' message box.
            MyDist = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))
            MyBrg = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
            MyTrapz = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), MyBrg, 1)
            'write
            Me.SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
            Me.SaveFileDialog1.FilterIndex = 2
            Me.SaveFileDialog1.RestoreDirectory = True
            Me.SaveFileDialog1.FileName = "Stage 3 Route Trapezoid Plot.scm"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim objWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                ' The file layout is: the title line, the datum count 2, datum 1 as "lat, long" in
                ' degrees, radius 1, datum 2, radius 2, then the trapezoid text.
                objWriter.WriteLine("Route Trapezoid Plot")
                objWriter.WriteLine(2)
                objWriter.WriteLine((RadToDeg(DatumLat(1))) & ", " & (RadToDeg(DatumLong(1))))
                objWriter.WriteLine(SearchRadius(1))
                objWriter.WriteLine((RadToDeg(DatumLat(2))) & ", " & (RadToDeg(DatumLong(2))))
                objWriter.WriteLine(SearchRadius(2))
                objWriter.WriteLine(MyTrapz)
                objWriter.Close()
                MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
            End If
        Catch ex As Exception
            MsgBox("An error has occured generating the Mapping file.", MsgBoxStyle.Critical, "Maritime Drift")
        End Try

    End Sub

    Public Sub RteBufferMap()
        Dim MyBrg As Integer 'multiple lines dont need strings as returnwill always be crs and dist numberss
        Dim ln As Integer
        Dim strBuff() As String
        Dim i As Integer
        'buffer object
        Dim TmpLat(4) As Object
        Dim TmpLon(4) As Object
        Dim Corners(2) As Integer 'corners, complete
        Dim MyDist As Single
        Dim BuffConnex(4) As Object
        'buffer object
        Try
            ' MyBrg is an Integer, so the bearing is rounded to a whole number before the ±90
            ' offsets. For example, 45.6 becomes 46, giving offsets of -44 and 136.
            MyBrg = BrgPtToPt(Lat(1), Lat(2), Lon(1), Lon(2))
            'Corners(1) & Corners, get
            BuffConnex(1) = BrgDistToDeg(Lat(1), Lon(1), DegToRad(RevBrg(MyBrg - 90)), DistNMtoRad(Val(txtBuffer.Text)))
            BuffConnex(2) = BrgDistToDeg(Lat(1), Lon(1), DegToRad(RevBrg(MyBrg + 90)), DistNMtoRad(Val(txtBuffer.Text)))
            BuffConnex(3) = BrgDistToDeg(Lat(2), Lon(2), DegToRad(MyBrg - 90), DistNMtoRad(Val(txtBuffer.Text)))
            BuffConnex(4) = BrgDistToDeg(Lat(2), Lon(2), DegToRad(MyBrg + 90), DistNMtoRad(Val(txtBuffer.Text)))

            For i = 1 To 4
                ' Each corner string is scanned for a comma. The text before it becomes TmpLat and
                ' the text after it becomes TmpLon, both converted with DegToRad. If there are
                ' several commas, the last one decides.
                For ln = 1 To Len(BuffConnex(i))
                    If Mid(BuffConnex(i), ln, 1) = "," Then
                        TmpLat(i) = DegToRad(Mid(BuffConnex(i), 1, ln - 1))
                        TmpLon(i) = DegToRad(Mid(BuffConnex(i), ln + 1, Len(BuffConnex(i)) - ln))
                    End If
                Next ln
            Next i

            'write
            Me.SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
            Me.SaveFileDialog1.FilterIndex = 2
            Me.SaveFileDialog1.RestoreDirectory = True
            Me.SaveFileDialog1.FileName = "Stage 2 Route Buffer Plot.scm"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim objWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                ' Layout: the title line, the lblBuff2 text, the four corner strings in the order
                ' they were built, then the two datum positions in degrees.
                objWriter.WriteLine("Route Buffer Plot")
                objWriter.WriteLine(lblBuff2.Text)
                For i = 1 To 4
                    objWriter.WriteLine(BuffConnex(i))
                Next
                objWriter.WriteLine((RadToDeg(DatumLat(1))) & ", " & (RadToDeg(DatumLong(1))))
                objWriter.WriteLine((RadToDeg(DatumLat(2))) & ", " & (RadToDeg(DatumLong(2))))
                objWriter.Close()
                MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
            End If
        Catch ex As Exception
            MsgBox("An error has occured generating the Mapping file.", MsgBoxStyle.Critical, "Maritime Drift")
        End Try

    End Sub

    Private Sub mnuMaps_Click(sender As Object, e As EventArgs) Handles mnuMaps.Click
        Dim strURL As String
        Try
            ' The map address is built from the datum label text and opened with Process.Start,
            ' which uses the system's default handler. Any failure, including a URL that was never
            ' built, ends in the message box.
            If PlotType = 1 Then strURL = "https://www.google.com.au/maps/place/" & lblDatum.Text
            Process.Start(strURL)
        Catch ex As Exception
            MsgBox("Unable to process request", MsgBoxStyle.Information, "Google Maps")
        End Try
    End Sub


    Private Sub mnuPDF_Click(sender As Object, e As EventArgs) Handles mnuPDF.Click
        Try
            PDFPlot()
        Catch ex As Exception
            ' The cursor is reset here so a failure part-way through PDFPlot does not leave a busy
            ' cursor showing.
            Me.Cursor = Cursors.Default
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding and that the file isn't already open.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try

    End Sub

    Private Sub mnuTextFile_Click(sender As Object, e As EventArgs) Handles mnuTextFile.Click
        Try
            TxtPlot()
        Catch ex As Exception
            MsgBox("An error has occured creating the file.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try

    End Sub

    Private Sub mnuPrint_Click(sender As Object, e As EventArgs) Handles mnuPrint.Click
        Try
            PrtPreview.Document = PrtDoc
            ' frmMenu is lowered so the preview dialog can appear on top. Finally sets it back to
            ' True in every case, including an error or a cancelled preview.
            frmMenu.TopMost = False
            PrtPreview.ShowDialog()
        Catch ex As Exception
            MsgBox("An error has occured printing the solution", MsgBoxStyle.Critical, "SAR Calculator")
        Finally
            frmMenu.TopMost = True
        End Try
    End Sub
    Private Sub mnuWizard_Click(sender As Object, e As EventArgs) Handles mnuWizard.Click
        StartWizard()
    End Sub

    Private Sub btnRte_Click(sender As Object, e As EventArgs) Handles btnRte.Click
        ' Source = 2 is set before the editor opens, so the route editor knows which form called
        ' it.
        frmRouteEditor.Source = 2
        If TopMost Then
            TopMost = False
            frmRouteEditor.ShowDialog()
            TopMost = True
        Else
            frmRouteEditor.ShowDialog()
        End If

    End Sub

    Private Sub dtLKP_CloseUp(sender As Object, e As EventArgs) Handles dtLKP.CloseUp
        Dim myDay, myMonth, hr, min As String
        Dim myDate As Date = dtLKP.Value
        myDay = Format(myDate.Day, "00")
        myMonth = Format(myDate.Month, "00")
        Dim myYear As String = Format(myDate.Year, "0000")
        ' The whole date is compared with today's UTC date. On a match the current UTC hour and minute are
        ' used. Otherwise hr stays Nothing and joins as empty, so the time part is "0000".
        If myDate.Date = DateTime.UtcNow.Date Then
            hr = Format(DateTime.UtcNow.Hour, "00")
            min = Format(DateTime.UtcNow.Minute, "00")
        Else
            min = "0000"
        End If
        Select Case SARC_DTG
            Case 1
                txtLKPDTG.Text = myDay & myMonth & myYear & hr & min
            Case 2
                txtLKPDTG.Text = myMonth & myDay & myYear & hr & min
            Case 3
                txtLKPDTG.Text = myYear & myMonth & myDay & hr & min
        End Select
        txtLKPDTG.Focus()
    End Sub

    Private Sub frmSrchRad_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'call save
        CheckSave()
        frmRouteEditor.Dispose()

    End Sub

    Private Sub frmSrchRad_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'formats and gridviews
        gridBufferMask()
        ' FileName and MyTitle start empty, so btnClear shows the default caption until a file is
        ' associated.
        FileName = ""
        MyTitle = ""

        'datetimes
        FormatLKP(txtLKPDTG, ToolTip1)
        FormatLKP(txtLKPDTG2, ToolTip1)
        'initialise dates
        dtLKP.Value = Today
        dtLKP2.Value = Today

        'initialise position tools
        cmbLat.SelectedIndex = Hemi
        ' The hemisphere combos take their starting selection from the Hemi and Merid settings.
        cmbLong.SelectedIndex = Merid

    End Sub

    Private Sub mnuTimeCalc_Click(sender As Object, e As EventArgs) Handles mnuTimeCalc.Click
        TDcalc()

    End Sub
    Public Sub TDcalc()
        Dim MyDate As Date
        If Me.TopMost Then
            frmTimeCalculator.TopMost = True
            frmTimeCalculator.mnuTopMost.Checked = True
        End If
        ' The calculator is shown before it is filled in. If the DTG text cannot be converted to a
        ' Date, the exception is swallowed and the calculator stays open with its own defaults.
        frmTimeCalculator.Show()
        Try
            If PlotType = 3 Then
                ' The route buffer plot keeps its time in the second DTG box. The other plot types
                ' use the first.
                If txtLKPDTG2.Text > "" Then
                    MyDate = txtLKPDTG2.Text
                    frmTimeCalculator.DT1.Value = MyDate
                    frmTimeCalculator.cmbHr.SelectedItem = Format(MyDate.Hour, "00")
                    frmTimeCalculator.cmbMin.SelectedItem = Format(MyDate.Minute, "00")
                End If
            Else
                If txtLKPDTG.Text > "" Then
                    MyDate = txtLKPDTG.Text
                    frmTimeCalculator.DT1.Value = MyDate
                    frmTimeCalculator.cmbHr.SelectedItem = Format(MyDate.Hour, "00")
                    frmTimeCalculator.cmbMin.SelectedItem = Format(MyDate.Minute, "00")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub mnuLightCalc_Click(sender As Object, e As EventArgs) Handles mnuLightCalc.Click
        Dim MyPos As String
        Try
            If Me.TopMost Then
                frmDaylight.TopMost = True
                frmDaylight.mnuTopMost.Checked = True
            End If
            frmDaylight.Show()
            Select Case PlotType
                Case 1 'datum
                    ' For a processed datum, the stored radians are converted to degrees for the
                    ' text boxes. N/S and E/W come from the sign of the stored value: below zero
                    ' gives S or W.
                    If Processed = True Then
                        frmDaylight.txtLat.Text = ConvLatDecDeg(RadToDeg(DatumLat(1)))
                        frmDaylight.txtLong.Text = ConvLonDecDeg(RadToDeg(DatumLong(1)))
                        If DatumLat(1) < 0 Then
                            frmDaylight.cmbLat.Text = "S"
                        Else
                            frmDaylight.cmbLat.Text = "N"
                        End If
                        If DatumLong(1) < 0 Then
                            frmDaylight.cmbLong.Text = "W"
                        Else
                            frmDaylight.cmbLong.Text = "E"
                        End If
                        frmDaylight.Calculate()
                    Else
                        ' Before processing, the typed position is copied only when both fields
                        ' are non-empty. Otherwise frmDaylight is shown without running Calculate.
                        If txtLat.Text > "" And txtLong.Text > "" Then
                            frmDaylight.txtLat.Text = txtLat.Text
                            frmDaylight.txtLong.Text = txtLong.Text
                            frmDaylight.cmbLat.SelectedItem = cmbLat.SelectedItem
                            frmDaylight.cmbLong.SelectedItem = cmbLong.SelectedItem
                            frmDaylight.Calculate()
                        End If
                    End If
                Case 2 'trapz
                    ' A non-empty first route DTG counts as data being present. The midpoint
                    ' string is read by fixed positions: characters 1-8 are the latitude, 9 is its
                    ' hemisphere, 12-20 are the longitude and 21 is its meridian letter.
                    If DRteDTG(1) > "" Then
                        MyPos = MidPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                        frmDaylight.txtLat.Text = Mid(MyPos, 1, 8)
                        frmDaylight.txtLong.Text = Mid(MyPos, 12, 9)
                        frmDaylight.cmbLat.Text = Mid(MyPos, 9, 1)
                        frmDaylight.cmbLong.Text = Mid(MyPos, 21, 1)
                        frmDaylight.Calculate()
                    Else
                        If txtLat.Text > "" And txtLong.Text > "" Then
                            frmDaylight.txtLat.Text = txtLat.Text
                            frmDaylight.txtLong.Text = txtLong.Text
                            frmDaylight.cmbLat.SelectedItem = cmbLat.SelectedItem
                            frmDaylight.cmbLong.SelectedItem = cmbLong.SelectedItem
                            frmDaylight.Calculate()
                        End If
                    End If

                Case 3 'rteBuffer
                    If Processed = True Then
                        ' lblBuff3 is read with the same fixed positions as the midpoint string
                        ' above.
                        frmDaylight.txtLat.Text = Mid(lblBuff3.Text, 1, 8)
                        frmDaylight.txtLong.Text = Mid(lblBuff3.Text, 12, 9)
                        frmDaylight.cmbLat.Text = Mid(lblBuff3.Text, 9, 1)
                        frmDaylight.cmbLong.Text = Mid(lblBuff3.Text, 21, 1)
                        frmDaylight.Calculate()
                    Else
                        ' Without processing, the first grid row is used. In cell 1, characters
                        ' 1-8 are the latitude and 9 is the hemisphere; in cell 2, characters 1-9
                        ' are the longitude and 10 is the meridian letter.
                        If gridRteBuffer.Rows(0).Cells(1).Value > "" Then
                            frmDaylight.txtLat.Text = Mid(gridRteBuffer.Rows(0).Cells(1).Value, 1, 8)
                            frmDaylight.txtLong.Text = Mid(gridRteBuffer.Rows(0).Cells(2).Value, 1, 9)
                            frmDaylight.cmbLat.Text = Mid(gridRteBuffer.Rows(0).Cells(1).Value, 9, 1)
                            frmDaylight.cmbLong.Text = Mid(gridRteBuffer.Rows(0).Cells(2).Value, 10, 1)
                            frmDaylight.Calculate()
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' On any failure only the position fields are cleared. The hemisphere combos keep
            ' whatever was last set.
            frmDaylight.txtLat.Text = ""
            frmDaylight.txtLong.Text = ""
        End Try


    End Sub

    Public Sub SARC_Map()
        If PlotType = 2 Then
            ' Plot types 2 and 3 hand off to their own map writers. Only the datum plot is written
            ' inline here, and any other PlotType writes nothing.
            TrapezoidMap()
        ElseIf PlotType = 3 Then
            RteBufferMap()
        ElseIf PlotType = 1 Then
            ' This local variable shadows the Mid function inside this block. It starts as
            ' Nothing, which the first concatenation treats as empty.
            Dim Mid As String
            Me.SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
            Me.SaveFileDialog1.FilterIndex = 2
            Me.SaveFileDialog1.RestoreDirectory = True
            Me.SaveFileDialog1.FileName = "Stage 3 Datum Plot.scm"
            If Me.SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim objWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Me.SaveFileDialog1.FileName, False)
                objWriter.WriteLine("Search Radius Plot")
                objWriter.WriteLine(SearchRadius(1))
                objWriter.WriteLine((RadToDeg(DatumLat(1))) & ", " & (RadToDeg(DatumLong(1))))
                ' The four corners from CnrCoords are each followed by a newline. WriteLine then
                ' adds one more, so the file ends with a blank line.
                For i As Integer = 1 To 4
                    Mid = Mid & CnrCoords(DatumLat(1), DatumLong(1), SearchRadius(1), 0, i) & vbNewLine
                Next
                objWriter.WriteLine(Mid)
                objWriter.Close()
                MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
            End If
        End If
    End Sub

End Class
