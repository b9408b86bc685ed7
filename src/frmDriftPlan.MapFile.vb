' Turns a finished drift plot into its outputs. It hands datum, radius and drift-line values to
' the coordinates form or to the solution wizard, writes a text mapping file, and sends menu
' commands to the plot, print and wizard routines. The private arrays are filled elsewhere and
' read here: index 1 is the first datum and index 2 is the second, which is used when the plot is
' a route. PlotType 1 selects single-datum handling and any other value selects route handling;
' CalcType 1 selects oceanic output and 2 selects coastal output. Modal dialogs are shown with
' TopMost cleared and then restored, and the date picker builds the LKP date-time group in the
' order set by SARC_DTG.
Partial Public Class frmDriftPlan
    Inherits System.Windows.Forms.Form

    Friend WithEvents PrtPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents btnWizard As System.Windows.Forms.Button
    Friend WithEvents dtTarget As System.Windows.Forms.DateTimePicker
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Latitude and Longitude hold coordinate text whose last character is the hemisphere letter.
    ''' DatumLat and DatumLong are in radians, since the coastal file passes them through RadToDeg.
    ''' SearchRadius and DriftLine are read at indices 1 and 2.
    ''' </summary>
    Private Latitude() As String, Longitude() As String, DatumLat() As Double, DatumLong() As Double, _
            SearchRadius() As Integer, DriftLine() As Integer
    ''' <summary>
    ''' When True, StartWizard also reveals btnWizard, so the wizard can be fed from this form.
    ''' </summary>
    Public Processed As Boolean
#Region "Sub Routines"
#Region "Send to Coords"
    ''' <summary>
    ''' For an area plot, asks the export-area dialog for a shape and copies the first datum into
    ''' frmCoords. For a route, builds the drifted route area from both datums. In both cases it
    ''' then shows frmCoords, passing on this form's TopMost state.
    ''' </summary>
    Public Sub SendToCoords()
        Dim IntendedLeg(2) As Double, Bearing As Single, ReturnCourse As Integer, DType As String, DBrg As Double, RCourse As Integer,
            DisplayCoords As String, Drifted As Boolean, Counter As Integer, Dtemp As Double,
            DATD(2) As Double, SRtemp As Integer, tpos1 As Integer, GPX_DataLine As String, SearchRadius_1 As Integer, FileLength As Integer

        ''Type 1 Area
        If PlotType = 1 Then
            frmExportArea.Text = "Send to Coords"
            ' TopMost is dropped while the modal dialog is open so the dialog is not kept
            ' underneath this form, and is set back afterwards.
            If TopMost = True Then
                TopMost = False
                frmExportArea.ShowDialog()
                TopMost = True
            Else
                frmExportArea.ShowDialog()
            End If
            ' ExportType 0 ends here without opening frmCoords. Type 1 maps to AreaShape 1 and
            ' type 2 to AreaShape 3; any other value leaves AreaShape as it was.
            If frmExportArea.ExportType = 0 Then Exit Sub
            If frmExportArea.ExportType = 1 Then frmCoords.AreaShape = 1
            If frmExportArea.ExportType = 2 Then frmCoords.AreaShape = 3

            frmCoords.DatumLat = DatumLat(1)
            frmCoords.DatumLong = DatumLong(1)
            frmCoords.DriftLine = DriftLine(1)
            ' The area orientation is given the same value as the first drift line.
            frmCoords.SA_Orientation = DriftLine(1)
            frmCoords.SearchRadius = SearchRadius(1)
            frmCoords.CoordType = 1
            frmCoords.Firstload = True
            frmCoords.Imported = True
        Else
            ''Route Area
            frmCoords.AreaShape = 2
            frmCoords.CoordType = 4
            frmCoords.DriftLine = DriftLine(1)
            ' BrgPtToPt takes both latitudes and then both longitudes, unlike DriftedRoute below,
            ' which takes latitude/longitude pairs per datum.
            Bearing = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
            RCourse = DriftLine(2)

            ' Mode 2 is passed here and in the mapping file; the wizard path passes 4. Both radii
            ' are used, but only the second drift line.
            DType = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 2)
            frmCoords.DriftedRouteArea(DType, Bearing)
            frmCoords.Firstload = True
            frmCoords.Imported = True
        End If
        If TopMost = True Then
            frmCoords.mnuTopMost.Checked = True
            frmCoords.TopMost = True
        End If
        frmCoords.Show()
    End Sub
#End Region
#Region "Solution Wizard"
    Private Sub pictSolution_Click(sender As Object, e As EventArgs)
        StartWizard()
    End Sub
    ''' <summary>
    ''' CheckWizard(1) gates the wizard, and a False result leaves everything unchanged. lblType
    ''' receives the number 1, which is converted to the text "1".
    ''' </summary>
    Public Sub StartWizard()
        If CheckWizard(1) = False Then Exit Sub
        If Processed = True Then btnWizard.Visible = True
        frmWizard.lblType.Text = 1
        frmWizard.Show()
    End Sub
    ''' <summary>
    ''' Packs the plot into Solution_One before opening the wizard input. Slots 1–8 hold datum
    ''' latitude, longitude, radius and drift line for datums 1 and 2; slot 9 is the coordinate
    ''' type; slot 10 is the shape; slots 11–12 hold the LKP in radians; slots 13–16 hold the DTG,
    ''' hours, target and CalcType. Slot 17 is filled only for a route.
    ''' </summary>
    Private Sub btnWizard_Click(sender As Object, e As EventArgs)
        Dim dLat As Double, dLong As Double
        If PlotType = 1 Then
            frmExportArea.Text = "Solution Wizard"
            If TopMost = True Then
                TopMost = False
                frmExportArea.ShowDialog()
                TopMost = True
            Else
                frmExportArea.ShowDialog()
            End If
            ' Cancelling the shape choice (ExportType 0) exits before any slot is written.
            If frmExportArea.ExportType = 0 Then Exit Sub
            If frmExportArea.ExportType = 1 Then Solution_One(10) = 1
            If frmExportArea.ExportType = 2 Then Solution_One(10) = 3
            Solution_One(9) = 1
        Else
            Solution_One(10) = 2
            Solution_One(9) = 4
            Solution_One(17) = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 4)
        End If

        Solution_One(1) = DatumLat(1)
        Solution_One(2) = DatumLong(1)
        Solution_One(3) = SearchRadius(1)
        Solution_One(4) = DriftLine(1)
        Solution_One(5) = DatumLat(2)
        Solution_One(6) = DatumLong(2)
        Solution_One(7) = SearchRadius(2)
        Solution_One(8) = DriftLine(2)

        ' The magnitude comes from the text and the sign from the combo box. For example, a
        ' latitude that converts to 35.5 with "S" selected becomes -35.5, and DegToRad then gives
        ' about -0.6196.
        dLat = ConvLatDegDec(txtLat.Text)
        If cmbLat.SelectedItem = "S" Then dLat *= -1
        dLong = ConvLonDegDec(txtLong.Text)
        If cmbLong.SelectedItem = "W" Then dLong *= -1

        Solution_One(11) = DegToRad(dLat)
        Solution_One(12) = DegToRad(dLong)
        Solution_One(13) = txtLKPDTG.Text
        Solution_One(14) = txtHrs.Text
        Solution_One(15) = lblTarget.Text
        Solution_One(16) = CalcType

        ' Marks the wizard at step one: only the first tick is visible, and the later steps are
        ' shown dark red with a No cursor.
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

        ' This form is hidden first, so only the modal input form is on screen until it closes.
        Me.Hide()
        frmWizardInput.ShowDialog()
    End Sub
#End Region
#Region "Mapping File"
    ''' <summary>
    ''' Writes the mapping text file. The layout is a title line, the PlotType, then a radius line
    ''' and a "lat, lon" line for each datum, then the drift-line points one per line, then "Bounds"
    ''' followed by the area outline. Every coordinate is written in signed decimal degrees.
    ''' </summary>
    Public Sub SARC_Map_File()
        Dim PlotDesc As String, fsize As Single, i As Integer, j As Integer, X As String, fsize1 As Single,
            AreaDescription As String, File_Name As String, Lat As Double, Lon As Double, CharLen As Integer, Counter As Integer,
            Dsx As Double, Dsy As Double, SRtemp As Integer, Dtemp As Double, LegCounter As Integer, HalfLeg As Boolean,
            TLat As Integer, DINT As String, ReturnCourse As Integer, CPASignalTime As Boolean, CurrentTime As Date,
            DisplayCoords As String, DTG As Integer, LOPArray() As String, Frstline As Integer, DType As String, cnrcount As Integer,
            DrawSym As Double

        ' PlotDesc becomes the suggested file name. For a CalcType other than 1 or 2, neither
        ' Select below runs and no file is written.
        Select Case CalcType
            Case = 1
                If PlotType = 1 Then PlotDesc = "Oceanic Datum Plot.scm" Else PlotDesc = "Oceanic Route Plot.scm"
            Case = 2
                If PlotType = 1 Then PlotDesc = "Coastal Datum Plot.scm" Else PlotDesc = "Coastal Route Plot.scm"
        End Select

        Try
            Select Case CalcType

                Case = 1
                    ''Oceanic
                    SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
                    SaveFileDialog1.FilterIndex = 2
                    SaveFileDialog1.RestoreDirectory = True
                    SaveFileDialog1.FileName = PlotDesc
                    If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        ' The append argument is False, so an existing file of the chosen name is
                        ' overwritten. Using closes the writer before the success message.
                        Using objWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                        objWriter.WriteLine("Maritime Drift Plot")
                        objWriter.WriteLine(PlotType)

                        ''Add Search Radius 
                        i = 5
                        ' The datum text sits at index 5 for the first datum and at index 11 for
                        ' the second, so i is set to 5 and then jumps to 11 after the first pass.
                        For j = 1 To PlotType
                            objWriter.WriteLine(SearchRadius(j))

                            ''Add Lat/Long Coordinates
                            Lat = ConvLatDegDec(Latitude(i))
                            CharLen = Len(Latitude(i))
                            ' A trailing "S" or "W" negates the converted value, giving southern
                            ' and western positions negative decimals.
                            If Mid(Latitude(i), CharLen, 1) = "S" Then Lat = Lat * -1
                            Lon = ConvLonDegDec(Longitude(i))
                            CharLen = Len(Longitude(i))
                            If Mid(Longitude(i), CharLen, 1) = "W" Then Lon = Lon * -1

                            objWriter.WriteLine(Lat & ", " & Lon)
                            i = 11
                        Next

                        ''Add Blank Lines if required
                        If PlotType = 1 Then
                            objWriter.WriteLine("blank")
                            objWriter.WriteLine("blank")
                        End If

                        ''Add DRift Lines
                        i = 0
                        ' Oceanic drift lines have five points per datum: indices 0–4 for the
                        ' first datum and 6–10 for the second, skipping the datum text at 5.
                        For j = 1 To PlotType
                            For Counter = 1 To 5

                                ''Get Lat/Long 
                                Lat = ConvLatDegDec(Latitude(i))
                                CharLen = Len(Latitude(i))
                                If Mid(Latitude(i), CharLen, 1) = "S" Then Lat = Lat * -1
                                Lon = ConvLonDegDec(Longitude(i))
                                CharLen = Len(Longitude(i))
                                If Mid(Longitude(i), CharLen, 1) = "W" Then Lon = Lon * -1

                                ' Only the very first point goes in without a leading line break,
                                ' so the accumulated points come out one per line with no empty
                                ' line before them.
                                If Counter = 1 Then
                                    If j = 1 Then X = X & Lat & ", " & Lon
                                    If j = 2 Then X = X & vbNewLine & Lat & ", " & Lon
                                Else
                                    X = X & vbNewLine & Lat & ", " & Lon
                                End If
                                i += 1
                            Next
                            i = 6
                        Next
                        objWriter.WriteLine(X)

                        ''Write Bounds
                        objWriter.WriteLine("Bounds")
                        ' X still holds the drift points, so it is reset before the bounds are
                        ' collected.
                        X = ""
                        If PlotType = 1 Then
                            ' Each of the four corners is followed by a line break, and WriteLine
                            ' adds one more, so the bounds block ends with an empty line.
                            For cnrcount = 1 To 4
                                X = X & CnrCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), cnrcount) & vbNewLine
                            Next
                        Else
                            ' For a route, the bounds are the drifted route area text from
                            ' DriftedRoute in mode 2, the same call used by SendToCoords.
                            X = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 2)
                        End If
                        objWriter.WriteLine(X)

                        End Using
                        MsgBox("Your Mapping file has been created.", vbInformation, "SAR Calculator")
                    End If
                ' The coastal format differs from the oceanic one in two ways. Datum positions
                ' come from the radian arrays converted to degrees instead of from the text
                ' arrays, and each datum has three drift points.
                Case = 2
                    ''Coastal
                    SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
                    SaveFileDialog1.FilterIndex = 2
                    SaveFileDialog1.RestoreDirectory = True
                    SaveFileDialog1.FileName = PlotDesc
                    If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        Using objWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                        objWriter.WriteLine("Coastal Drift Plot")
                        objWriter.WriteLine(PlotType)

                        ''Add Search Radius and Coordinates
                        For j = 1 To PlotType
                            objWriter.WriteLine(SearchRadius(j))
                            objWriter.WriteLine(RadToDeg(DatumLat(j)) & ", " & RadToDeg(DatumLong(j)))
                        Next

                        ''Add Blank Lines if required
                        If PlotType = 1 Then
                            objWriter.WriteLine("blank")
                            objWriter.WriteLine("blank")
                        End If

                        ''Add DRift Lines
                        i = 0
                        For j = 1 To PlotType
                            For Counter = 1 To 3

                                ''Get Lat/Long 
                                Lat = ConvLatDegDec(Latitude(i))
                                CharLen = Len(Latitude(i))
                                If Mid(Latitude(i), CharLen, 1) = "S" Then Lat = Lat * -1
                                Lon = ConvLonDegDec(Longitude(i))
                                CharLen = Len(Longitude(i))
                                If Mid(Longitude(i), CharLen, 1) = "W" Then Lon = Lon * -1

                                If Counter = 1 Then
                                    If j = 1 Then X = X & CStr(Lat) & ", " & CStr(Lon)
                                    If j = 2 Then X = X & vbNewLine & CStr(Lat) & ", " & CStr(Lon)
                                Else
                                    X = X & vbNewLine & CStr(Lat) & ", " & CStr(Lon)
                                End If
                                i += 1
                            Next
                            ' The second datum's three points start at index 3, directly after the
                            ' first datum's points at 0–2, with no gap as in the oceanic layout.
                            i = 3
                        Next
                        objWriter.WriteLine(X)

                        ''Write Bounds
                        objWriter.WriteLine("Bounds")
                        X = ""
                        If PlotType = 1 Then
                            For cnrcount = 1 To 4
                                X = X & CnrCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), cnrcount) & vbNewLine
                            Next
                        Else
                            X = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 2)
                        End If

                        objWriter.WriteLine(X)

                        End Using
                        MsgBox("Your Mapping file has been created.", vbInformation, "SAR Calculator")
                    End If
            End Select
        Catch ex As Exception
            MsgBox("An error has occured generating the Mapping file.", vbCritical, "SAR Calculator")
        End Try
    End Sub
#End Region
#End Region
#Region "Events"
#Region "Menu"
    Private Sub GoogleMapsToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim Datum As String
        ' The datum label text is appended to a maps place address, and Process.Start hands that
        ' address to the system's default handler. A failure to launch shows a message rather than
        ' raising an error.
        Datum = "https://www.google.com.au/maps/place/" & lblDatum.Text
        Try
            Process.Start(Datum)
        Catch ex As Exception
            MsgBox("Unable to process request", vbInformation, "Google Maps")
        End Try
    End Sub
#Region "Plot"
    Private Sub mnuTxtPlot_Click(sender As Object, e As EventArgs)
        Try
            TxtPlot()
        Catch ex As Exception
            MsgBox("An error has occured creating the file.", vbCritical, "SAR Calculator")
        End Try
    End Sub
    ''' <summary>
    ''' Oceanic plots choose between the single-datum and route PDFs by PlotType. Coastal plots
    ''' always go to PDFCotPlot, whatever the PlotType.
    ''' </summary>
    Private Sub mnuPDFPlot_Click(sender As Object, e As EventArgs)
        Try
            If CalcType = 1 Then
                If PlotType = 1 Then
                    PDFPlot()
                Else
                    PDFRoutePlot()
                End If
            End If
            If CalcType = 2 Then
                PDFCotPlot()
            End If
        Catch ex As Exception
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding and that the file isn't already open.", vbCritical, "SAR Calculator")
        End Try
    End Sub
#End Region
    Private Sub mnuPrint_Click(sender As Object, e As EventArgs)

        Try
            PrtPreview.Document = PrtDoc
            ' Here it is the menu form's TopMost that is lowered, not this form's. It is set to
            ' True after the preview closes, regardless of its earlier value.
            frmMenu.TopMost = False
            PrtPreview.ShowDialog()
            frmMenu.TopMost = True
        Catch ex As Exception
            MsgBox("An error has occured printing the solution", vbCritical, "SAR Calculator")
        End Try
    End Sub
#Region "Wizards"
    Private Sub mnuWizard_Click(sender As Object, e As EventArgs)
        StartWizard()
    End Sub
#End Region
#End Region
#Region "Last Known Position"
    ''' <summary>
    ''' Fills the LKP date-time group from the picked date. Each part is zero padded, so day 7 and
    ''' month 3 give "0703" under order 1 and "0307" under order 2. Order 3 puts the four-digit year
    ''' first, and the group always ends with the four-digit hhmm.
    ''' </summary>
    Private Sub dtTarget_CloseUp(sender As Object, e As EventArgs)
        Dim TDate As Date, day As String, month As String, year As String, hhmm As String

        TDate = dtTarget.Value

        day = Format(TDate.Day, "00")
        month = Format(TDate.Month, "00")
        year = Format(TDate.Year, "0000")

        ' The whole date is compared with the UTC date. On a match the current UTC hhmm
        ' is used, otherwise 0000.
        If TDate.Date = Date.UtcNow.Date Then
            hhmm = Format(Date.UtcNow.Hour, "00") & Format(Date.UtcNow.Minute, "00")
        Else
            hhmm = "0000"
        End If

        ' A SARC_DTG value outside 1–3 leaves the text box unchanged, but focus still moves to it.
        Select Case SARC_DTG
            Case = 1
                txtLKPDTG.Text = day & month & year & hhmm
            Case = 2
                txtLKPDTG.Text = month & day & year & hhmm
            Case = 3
                txtLKPDTG.Text = year & month & day & hhmm
        End Select
        txtLKPDTG.Focus()
    End Sub
#End Region
#Region "Route Editor"
    Private Sub btnRoute_Click(sender As Object, e As EventArgs)
        ' Source is set to 1 before the editor opens. The same TopMost handling is used as for the
        ' other modal dialogs.
        frmRouteEditor.Source = 1
        If TopMost = True Then
            TopMost = False
            frmRouteEditor.ShowDialog()
            TopMost = True
        Else
            frmRouteEditor.ShowDialog()
        End If
    End Sub
#End Region
#End Region
End Class
