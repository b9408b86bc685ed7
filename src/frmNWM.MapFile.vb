' Writes the results of a drift calculation to a user-chosen .scm text file, and handles several
' menu and control events of the form. SARC_Map_File reads form-level state: CalcType, PlotType,
' SearchWindow, the datum arrays (held in radians), SearchRadius and the Latitude/Longitude text
' tables. It must therefore run after all of these have been filled. The file holds a title line,
' a plot code, a status table of radius and datum lines, placeholder or extra-datum lines, the
' grid polygon points, a "Bounds" line and a boundary polygon built by CnrCoords, DriftedRoute or
' RouteArea. The other handlers start the PDF and text exports, the print preview, a map lookup
' and the route editor, and fill txtLKPDTG from the date picker.
Imports System.Math
Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    'Variables
    Dim t As Integer

    'Controls
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dtTarget As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDatum As System.Windows.Forms.Label
    Friend WithEvents PrtPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrtDoc As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Does nothing when CalcType is neither 1 nor 2, or when the user cancels the save dialog.
    ''' Both branches write the same layout. They differ only in the title line, in how many grid
    ''' points they read and in how they step through the Latitude and Longitude tables.
    ''' </summary>
    Sub SARC_Map_File()
        'Established variables
        Dim VarCount, GetFile, i, GridCount, MapCorner, Deg1, Deg2, BrgDistPos, Deg1Pos, Deg2Pos, grid As Integer
        Dim SaveFileName As String
        ' Starts as Nothing so the Catch block can tell whether the file was opened before it
        ' tries to close it.
        Dim MyMapFile As IO.StreamWriter = Nothing
        ' Coastline is appended to before it is ever assigned; VB's & operator treats the
        ' unassigned (Nothing) string as empty, so the first point simply starts the text.
        Dim Coastline As String
        Dim Lat, [Long] As Double

        'Set default file name
        Select Case CalcType
            ' If CalcType is outside 1 and 2, SaveFileName stays unset, but the second Select
            ' below has no matching case either, so the dialog never uses it.
            Case 1
                If PlotType = 1 Then
                    SaveFileName = "Oceanic Datum Plot.scm"
                Else
                    SaveFileName = "Oceanic Route Plot.scm"
                End If
            Case 2
                If PlotType = 1 Then
                    SaveFileName = "Coastal Datum Plot.scm"
                Else
                    SaveFileName = "Coastal Route Plot.scm"
                End If
        End Select


        ' All file work sits inside one Try, so an exception from the dialog, the writer or any
        ' calculation helper ends in the same error message.
        Try
            Select Case CalcType
                Case 1
                    With SaveFileDialog1
                        .Filter = "SAR Calculator files (*scm)|*.scm"
                        .FilterIndex = 2
                        .RestoreDirectory = True
                        .FileName = SaveFileName
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' The False argument overwrites an existing file rather than appending
                            ' to it.
                            MyMapFile = My.Computer.FileSystem.OpenTextFileWriter(.FileName, False)
                            MyMapFile.WriteLine("Maritime Drift Plot")
                            ' The plot code and VarCount go together. A datum plot gives code 1
                            ' with one datum, or code 3 with two when a search window is used. A
                            ' route plot gives code 2 with two datums, or 4 with four. A PlotType
                            ' other than 1 or 2 leaves VarCount at 0, so the loops below write
                            ' nothing.
                            If PlotType = 1 Then   'Datum plot
                                If SearchWindow Then
                                    MyMapFile.WriteLine("3")
                                    VarCount = 2
                                Else
                                    MyMapFile.WriteLine("1")
                                    VarCount = 1
                                End If
                            End If
                            If PlotType = 2 Then   'Route Plot
                                If SearchWindow Then
                                    MyMapFile.WriteLine("4")
                                    VarCount = 4
                                Else
                                    MyMapFile.WriteLine("2")
                                    VarCount = 2
                                End If
                            End If

                            'Status Table
                            GetFile = 5             'Position of first DatumLat in table
                            ' Each pass writes two lines: the search radius, then "lat, long" for
                            ' that datum in degrees. A code 3 file therefore gets four lines here.
                            For i = 1 To VarCount
                                MyMapFile.WriteLine(SearchRadius(i))        'SearchRadius
                                Lat = ConvLatDegDec(Latitude(GetFile))      'Lat 1
                                Deg1Pos = Len(Latitude(GetFile))
                                ' Coordinate text ends in a hemisphere letter; south latitudes and
                                ' west longitudes are made negative so the values are signed
                                ' decimal degrees.
                                If Mid(Latitude(GetFile), Deg1Pos, 1) = "S" Then Lat = Lat * -1
                                [Long] = ConvLonDegDec(Longitude(GetFile))          'Long 1
                                Deg1Pos = Len(Longitude(GetFile))
                                If Mid(Longitude(GetFile), Deg1Pos, 1) = "W" Then [Long] = [Long] * -1

                                ' The values actually written come from DatumLat and DatumLong,
                                ' which are stored in radians and converted here to degrees.
                                Lat = RadToDeg(DatumLat(i))
                                [Long] = RadToDeg(DatumLong(i))

                                MyMapFile.WriteLine(Lat & ", " & [Long])
                                GetFile = 11     'Next DatumLat in table
                            Next

                            'Area variables
                            If (PlotType = 1) And (SearchWindow = False) Then
                                ' These two placeholder lines are written only for a single-datum
                                ' plot. Route plots with a search window write their two extra
                                ' datums instead, and the two cases never both apply.
                                MyMapFile.WriteLine("blank")         'Drift1_Var1 (not used)
                                MyMapFile.WriteLine("blank")       'CalcType variables 1 (not used)
                            End If
                            ' Datum slots 5 and 6 and the two SearchRad_New radii are written only
                            ' in the four-datum route case.
                            If PlotType = 2 Then
                                If SearchWindow Then
                                    MyMapFile.WriteLine(SearchRad_New(1))        'SearchRad_New(1)
                                    MyMapFile.WriteLine(RadToDeg(DatumLat(5)) & ", " & RadToDeg(DatumLong(5)))    'DatumLat(5), DatumLong(5)
                                    MyMapFile.WriteLine(SearchRad_New(2))        'SearchRad_New(2)
                                    MyMapFile.WriteLine(RadToDeg(DatumLat(6)) & ", " & RadToDeg(DatumLong(6)))    'DatumLat(6) DatumLong(6)
                                End If
                            End If

                            'Polygon Area Coordinates (Grids) - (degdec, degdec)
                            GetFile = 0
                            GridCount = 0
                            ' GridCount counts the points read. On every sixth pass it equals 5,
                            ' so nothing is read and GetFile steps over one slot. Trace for
                            ' VarCount 1: passes 1 to 5 read indices 0 to 4, and pass 6 moves
                            ' GetFile to 5, giving five points. With VarCount 2, index 5 is
                            ' skipped and the second group reads indices 6 to 10.
                            For i = 1 To (VarCount * 6)
                                If GridCount = 5 Then
                                    GridCount = 0
                                    GetFile = GetFile + 1
                                Else

                                    Lat = ConvLatDegDec(Latitude(GetFile))
                                    Deg1Pos = Len(Latitude(GetFile))
                                    If Mid(Latitude(GetFile), Deg1Pos, 1) = "S" Then Lat = Lat * -1

                                    [Long] = ConvLonDegDec(Longitude(GetFile))
                                    Deg1Pos = Len(Longitude(GetFile))
                                    If Mid(Longitude(GetFile), Deg1Pos, 1) = "W" Then [Long] = [Long] * -1


                                    ' Points are separated by line breaks, with none before the
                                    ' first or after the last, so the block ends where WriteLine
                                    ' adds its own newline.
                                    If i = 1 Then
                                        Coastline = Coastline & Lat & ", " & [Long]
                                    Else
                                        Coastline = Coastline & vbNewLine & Lat & ", " & [Long]
                                    End If
                                    GetFile = GetFile + 1
                                    GridCount = GridCount + 1
                                End If
                            Next
                            MyMapFile.WriteLine(Coastline)

                            'Polygon Bounds (brg From grid, Distance, SearchRadius, DriftLine, Grid)
                            MyMapFile.WriteLine("Bounds")        'Line Break
                            ' Coastline is reused for the boundary polygon, so it must be cleared
                            ' here; otherwise the grid points would be written a second time.
                            Coastline = ""     'Empty variable to recreate new polygon next line

                            ' The boundary shape is chosen from PlotType and SearchWindow. Each
                            ' CnrCoords result carries its own trailing line break, so after
                            ' WriteLine this text is followed by an empty line.
                            If PlotType = 1 And SearchWindow = False Then
                                'Drift Circle
                                For grid = 1 To 4
                                    'Calculate next grid corner
                                    Coastline = Coastline & CnrCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), grid) & vbNewLine
                                Next
                            ElseIf PlotType = 1 And SearchWindow = True Then
                                'Search Window
                                Select Case (SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), SearchRadius(1), SearchRadius(2)))

                                    ' The case labels cover SrchRad_Overlap results 0, 1 and 2.
                                    ' Any other value leaves Coastline empty, so only an empty
                                    ' line follows "Bounds".
                                    Case 0   'Overlap
                                        'Calculate next grid corner
                                        Coastline = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 2)
                                    ' The corners are built around the second datum with its
                                    ' radius but oriented by DriftLine(1).
                                    Case 1   'SRad1 in SRad2
                                        For grid = 1 To 4
                                            'Calculate next grid corner
                                            Coastline = Coastline & CnrCoords(DatumLat(2), DatumLong(2), SearchRadius(2), DriftLine(1), grid) & vbNewLine
                                        Next
                                    Case 2   'SRad2 > (SRad1 + D)
                                        ' A point is projected from datum 1 along the DriftLine(2)
                                        ' bearing (converted from degrees to radians), by the
                                        ' difference of the two radii in nautical miles; for
                                        ' example, radii 3 and 8 give a 5 NM offset. The text
                                        ' result is parsed back into signed degrees and converted
                                        ' to radians for DriftedRoute, which gets SearchRadius(2)
                                        ' for both ends.
                                        Dim NewCoord As String = BrgDistToCoord(DatumLat(1), DatumLong(1), DegToRad(DriftLine(2)), DistNMtoRad(SearchRadius(2) - SearchRadius(1)))
                                        ' Parsing assumes a fixed layout. Latitude is in the first
                                        ' nine characters, with its hemisphere letter at position
                                        ' 9. Longitude starts at position 12, with its hemisphere
                                        ' letter at position 21. A different layout from
                                        ' BrgDistToCoord would give wrong signs or values.
                                        Lat = ConvLatDegDec(Mid(NewCoord, 1, 9))
                                        If Mid(NewCoord, 9, 1) = "S" Then Lat = Lat * -1
                                        [Long] = ConvLonDegDec(Mid(NewCoord, 12, Len(NewCoord) - 12))
                                        If Mid(NewCoord, 21, 1) = "W" Then [Long] = [Long] * -1

                                        'Plot coordinates
                                        Coastline = DriftedRoute(DegToRad(Lat), DegToRad([Long]), DatumLat(2), DatumLong(2), SearchRadius(2), SearchRadius(2), DriftLine(2), 2)
                                End Select
                            ElseIf PlotType = 2 And SearchWindow = False Then
                                'Route Area
                                Dim Brg1To2 As Integer : Brg1To2 = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                                'Calculate coordinates for area
                                Coastline = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), Brg1To2, 2)
                            Else
                                ' The remaining case is a route plot with a search window, whose
                                ' boundary comes from RouteArea.
                                Coastline = RouteArea(2)
                            End If

                            'Print polygon coordinates
                            MyMapFile.WriteLine(Coastline)
                            ' Closing flushes the buffered lines to disk; if that throws, the
                            ' Catch message appears instead of this confirmation.
                            MyMapFile.Close()   'Close file
                            MsgBox("Your Mapping file has been created.", 64, "SAR Calculator")
                        End If

                    End With
                ' The coastal branch writes the status table straight from the datum arrays and
                ' reads the grid tables without skipping any slot.
                Case 2
                    With SaveFileDialog1
                        .Filter = "SAR Calculator files (*scm)|*.scm"
                        .FilterIndex = 2
                        .RestoreDirectory = True
                        .FileName = SaveFileName
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            MyMapFile = My.Computer.FileSystem.OpenTextFileWriter(.FileName, False)
                            MyMapFile.WriteLine("Coastal Drift Plot")
                            ' Plot codes and VarCount follow the same mapping as in the oceanic
                            ' branch.
                            If PlotType = 1 Then
                                If SearchWindow Then
                                    MyMapFile.WriteLine("3")
                                    VarCount = 2
                                Else
                                    MyMapFile.WriteLine("1")
                                    VarCount = 1
                                End If
                            End If

                            If PlotType = 2 Then
                                If SearchWindow Then
                                    MyMapFile.WriteLine("4")
                                    VarCount = 4
                                Else
                                    MyMapFile.WriteLine("2")
                                    VarCount = 2
                                End If
                            End If

                            'Status Table
                            For i = 1 To VarCount
                                MyMapFile.WriteLine(SearchRadius(i))        'SearchRadius
                                MyMapFile.WriteLine(RadToDeg(DatumLat(i)) & ", " & RadToDeg(DatumLong(i)))
                            Next
                            ' Here the extra route datums come before the placeholder lines, but
                            ' since the two blocks never both apply, the file layout matches the
                            ' oceanic branch.
                            If PlotType = 2 Then
                                If SearchWindow Then
                                    MyMapFile.WriteLine(SearchRad_New(1))        'SearchRad_New(1)
                                    MyMapFile.WriteLine(RadToDeg(DatumLat(5)) & ", " & RadToDeg(DatumLong(5)))    'DatumLat(5), DatumLong(5)
                                    MyMapFile.WriteLine(SearchRad_New(2))        'SearchRad_New(2)
                                    MyMapFile.WriteLine(RadToDeg(DatumLat(6)) & ", " & RadToDeg(DatumLong(6)))    'DatumLat(6) DatumLong(6)
                                End If
                            End If
                            'Area variables
                            If PlotType = 1 And SearchWindow = False Then
                                MyMapFile.WriteLine("blank")         'Drift1_Var1 (not used)
                                MyMapFile.WriteLine("blank")       'CalcType variables 1 (not used)
                            End If

                            'Polygon Area Coordinates (Grids) - (degdec, degdec)
                            GetFile = 0
                            GridCount = 0
                            ' Three consecutive points are read per datum; for example, VarCount 2
                            ' gives six passes reading indices 0 to 5. Unlike the oceanic loop, no
                            ' slot is stepped over.
                            For i = 1 To (VarCount * 3)
                                Lat = ConvLatDegDec(Latitude(GetFile))
                                Deg1Pos = Len(Latitude(GetFile))
                                If Mid(Latitude(GetFile), Deg1Pos, 1) = "S" Then Lat = Lat * -1

                                [Long] = ConvLonDegDec(Longitude(GetFile))
                                Deg1Pos = Len(Longitude(GetFile))
                                If Mid(Longitude(GetFile), Deg1Pos, 1) = "W" Then [Long] = [Long] * -1


                                If i = 1 Then
                                    Coastline = Coastline & Lat & ", " & [Long]
                                Else
                                    Coastline = Coastline & vbNewLine & Lat & ", " & [Long]
                                End If
                                GetFile = GetFile + 1
                                GridCount = GridCount + 1
                            Next
                            MyMapFile.WriteLine(Coastline)

                            'Polygon Bounds (brg From grid, Distance, SearchRadius, DriftLine, Grid)
                            MyMapFile.WriteLine("Bounds")        'Line Break
                            Coastline = ""     'Empty variable to recreate new polygon next line

                            ' The boundary selection is the same as in the oceanic branch above.
                            If PlotType = 1 And SearchWindow = False Then
                                'Drift Circle
                                For grid = 1 To 4
                                    'Calculate next grid corner
                                    Coastline = Coastline & CnrCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), grid) & vbNewLine
                                Next
                            ElseIf PlotType = 1 And SearchWindow = True Then
                                'Search Window
                                Select Case (SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), SearchRadius(1), SearchRadius(2)))

                                    Case 0   'Overlap
                                        'Calculate next grid corner
                                        Coastline = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 2)
                                    Case 1   'SRad1 in SRad2
                                        For grid = 1 To 4
                                            'Calculate next grid corner
                                            Coastline = Coastline & CnrCoords(DatumLat(2), DatumLong(2), SearchRadius(2), DriftLine(1), grid) & vbNewLine
                                        Next
                                    ' Uses the same projection and fixed-position parsing as
                                    ' oceanic case 2.
                                    Case 2   'SRad2 > (SRad1 + D)
                                        Dim NewCoord As String = BrgDistToCoord(DatumLat(1), DatumLong(1), DegToRad(DriftLine(2)), DistNMtoRad(SearchRadius(2) - SearchRadius(1)))
                                        Lat = ConvLatDegDec(Mid(NewCoord, 1, 9))
                                        If Mid(NewCoord, 9, 1) = "S" Then Lat = Lat * -1
                                        [Long] = ConvLonDegDec(Mid(NewCoord, 12, Len(NewCoord) - 12))
                                        If Mid(NewCoord, 21, 1) = "W" Then [Long] = [Long] * -1

                                        'Plot coordinates
                                        Coastline = DriftedRoute(DegToRad(Lat), DegToRad([Long]), DatumLat(2), DatumLong(2), SearchRadius(2), SearchRadius(2), DriftLine(2), 2)
                                End Select
                            ElseIf PlotType = 2 And SearchWindow = False Then
                                'Route Area
                                Dim Brg1To2 As Integer : Brg1To2 = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                                'Calculate coordinates for area
                                Coastline = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), Brg1To2, 2)
                            Else
                                Coastline = RouteArea(2)
                            End If

                            'Print polygon coordinates
                            MyMapFile.WriteLine(Coastline)
                            MyMapFile.Close()   'Close file
                            MsgBox("Your Mapping file has been created.", 64, "SAR Calculator")
                        End If

                    End With
            End Select

        Catch ex As Exception
            ' On any failure the writer is closed if it was opened, and a critical-style (16)
            ' message is shown; the exception is not rethrown.
            If MyMapFile IsNot Nothing Then MyMapFile.Close()
            MsgBox("An error has occured generating the Mapping file.", 16, "SAR Calculator")
        End Try


    End Sub


    ''' <summary>
    ''' Opens the default web browser on a map search for the text currently shown in lblDatum.
    ''' </summary>
    Private Sub GoogleMapsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GoogleMapsToolStripMenuItem.Click
        Dim MyVar As String

        'Create the populated URL.
        MyVar = "https://www.google.com.au/maps/place/" & lblDatum.Text
        ' A failure to launch the browser is shown as an information message instead of leaving
        ' the handler with an exception.
        Try
            'Open url with browser.
            System.Diagnostics.Process.Start(MyVar)
        Catch ex As Exception
            MsgBox("Unable to process request", MsgBoxStyle.Information, "Google Maps")
        End Try

    End Sub

    ''' <summary>
    ''' Errors from TxtPlot are reported as a critical message rather than propagating out of the
    ''' menu event.
    ''' </summary>
    Private Sub mnuTxtPlot_Click(sender As Object, e As EventArgs) Handles mnuTxtPlot.Click
        Try
            Call TxtPlot()
        Catch ex As Exception
            MsgBox("An error has occured creating the file.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub

    ''' <summary>
    ''' Oceanic results go to PDFPlot for a datum plot and to PDFRoutePlot otherwise. Coastal
    ''' results go to PDFCotPlot. Any other CalcType does nothing.
    ''' </summary>
    Private Sub mnuPDFPlot_Click(sender As Object, e As EventArgs) Handles mnuPDFPlot.Click
        Try
            If CalcType = 1 Then
                If PlotType = 1 Then
                    Call PDFPlot()
                Else
                    Call PDFRoutePlot()
                End If
            End If
            If CalcType = 2 Then Call PDFCotPlot()
        Catch ex As Exception
            ' The cursor is set back to the default before the message, so it does not stay in
            ' whatever state the export left it.
            Cursor = Cursors.Default
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding and that the file isn't already open.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub

    Private Sub mnuPrint_Click(sender As Object, e As EventArgs) Handles mnuPrint.Click
        Try
            ' The preview is shown modally for PrtDoc, whose print events produce the pages.
            PrtPreview.Document = PrtDoc
            'Keep the menu form from staying above the preview.
            frmMenu.TopMost = False
            PrtPreview.ShowDialog()
        Catch ex As Exception
            MsgBox("An error has occured printing the solution", MsgBoxStyle.Critical, "SAR Calculator")
        Finally
            ' Finally makes frmMenu topmost again once the preview closes or fails; it is set to
            ' True whatever its earlier value was.
            frmMenu.TopMost = True
        End Try
    End Sub

    Private Sub mnuWizard_Click(sender As Object, e As EventArgs) Handles mnuWizard.Click
        Call StartWizard()
    End Sub

    ''' <summary>
    ''' Builds a twelve-character date-time group from the date picked in dtTarget and writes it
    ''' into txtLKPDTG, in the order chosen by SARC_DTG.
    ''' </summary>
    Private Sub dtTarget_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTarget.CloseUp
        Dim R_Date, R_Month, R_Year, R_Time As String
        Dim inputvar As Date = dtTarget.Value

        ' Zero-padded formats keep each part at a fixed width: day 5 becomes "05", month 3 becomes
        ' "03", and the year has four digits.
        R_Date = Format(inputvar.Day, "00")
        R_Month = Format(inputvar.Month, "00")
        R_Year = Format(inputvar.Year, "0000")
        ' The picked date is compared with today's UTC date. A picked date equal to today gets
        ' the current UTC hour and minute, and every other date gets 0000.
        If inputvar.Date = DateTime.UtcNow.Date Then
            R_Time = Format(DateTime.UtcNow.Hour, "00") & Format(DateTime.UtcNow.Minute, "00") 'Zulu Time 
        Else
            R_Time = "0000"
        End If

        'Insert DTG according to SARC_DTG variable
        Select Case SARC_DTG
            ' Order 1 is day-month-year, order 2 is month-day-year and order 3 is year-month-day,
            ' each followed by the four-digit time. For example, day 5, month 3 at 0000 in order 1
            ' gives "0503", then the year, then "0000". Any other SARC_DTG value leaves the text
            ' box unchanged.
            Case 1
                txtLKPDTG.Text = R_Date & R_Month & R_Year & R_Time
            Case 2
                txtLKPDTG.Text = R_Month & R_Date & R_Year & R_Time
            Case 3
                txtLKPDTG.Text = R_Year & R_Month & R_Date & R_Time
        End Select
        ' Focus moves to the text box so the user can edit the inserted value at once.
        txtLKPDTG.Focus()
    End Sub

    ''' <summary>
    ''' Opens the route editor modally, with Source set to 1 before it is shown.
    ''' </summary>
    Private Sub btnRoute_Click(sender As Object, e As EventArgs) Handles btnRoute.Click
        'Move form according to condition
        frmRouteEditor.Source = 1
        ' A topmost form would sit above the modal editor, so it is lowered while the dialog is
        ' open and made topmost again afterwards. If the form was not topmost, the editor is shown
        ' without any change.
        If TopMost = True Then
            TopMost = False
            frmRouteEditor.ShowDialog()
            'Return the form to the top
            TopMost = True
        Else
            frmRouteEditor.ShowDialog()
        End If

    End Sub

End Class
