' Handles the route-buffer search area on the search form, and the text export and reset actions
' that follow it. ProcessRteBuffer reads two waypoints from gridRteBuffer and can extend the route
' at either end. It then shows the area's size, square miles and centre, sets the menus and sets
' the shared Processed flag. That flag gates cmbSF_SelectedIndexChanged, which re-runs the datum
' or trapezoid calculation only after a successful run. TxtPlot writes a report for the current
' PlotType from the Lat, Lon, DatumLat and DatumLong arrays left by the processing routines, so it
' must run after them.
Partial Public Class frmSrchRad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each early exit and the Catch leave the same state: labels cleared, output menus and wizard
    ''' button off, and Processed False.
    ''' </summary>
    Public Sub ProcessRteBuffer()
        'GET COORDS FROM GRID AND CALC SEARCH AREA
        Try
            Dim BrgSrch, Dist As Single
            Dim TmpDDDDS As String

            ' Rows 0 and 1 are the two waypoints, and cells 1 and 2 of each must be filled; a
            ' blank cell in any of the four stops processing.
            For X As Integer = 0 To 1
                If gridRteBuffer.Rows(X).Cells(1).Value = "" Then
                    MsgBox("Please complete the Route waypoint coordinate fields before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                    lblBuff1.Text = ""
                    lblBuff2.Text = ""
                    lblBuff3.Text = ""
                    mnuSave.Enabled = False
                    mnuSaveAs.Enabled = False
                    mnuTextFile.Enabled = False
                    mnuPrint.Enabled = False
                    mnuPDF.Enabled = False
                    mnuCoords.Enabled = False
                    mnuSARC_Map.Enabled = False
                    mnuMaps.Enabled = False
                    btnWizard.Visible = False
                    Processed = False
                    Exit Sub
                End If
                If gridRteBuffer.Rows(X).Cells(2).Value = "" Then
                    MsgBox("Please complete the Route waypoint coordinate fields for the search area before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                    lblBuff1.Text = ""
                    lblBuff2.Text = ""
                    lblBuff3.Text = ""
                    mnuSave.Enabled = False
                    mnuSaveAs.Enabled = False
                    mnuTextFile.Enabled = False
                    mnuPrint.Enabled = False
                    mnuPDF.Enabled = False
                    mnuCoords.Enabled = False
                    mnuSARC_Map.Enabled = False
                    mnuMaps.Enabled = False
                    btnWizard.Visible = False
                    Processed = False
                    Exit Sub
                End If
            Next

            ' Val returns 0 for blank or non-numeric text, so those also stop here along with an
            ' entered zero.
            If Val(txtBuffer.Text) = 0 Then
                MsgBox("Please enter a value for the distance either side of the route before proceeding.", MsgBoxStyle.Information, "SAR Calculator - Coords")
                lblBuff1.Text = ""
                lblBuff2.Text = ""
                lblBuff3.Text = ""
                mnuSave.Enabled = False
                mnuSaveAs.Enabled = False
                mnuTextFile.Enabled = False
                mnuPrint.Enabled = False
                mnuPDF.Enabled = False
                mnuCoords.Enabled = False
                mnuSARC_Map.Enabled = False
                mnuMaps.Enabled = False
                btnWizard.Visible = False
                Processed = False
                Exit Sub
            End If

            ' Grid rows 0 and 1 go into slots 1 and 2 of the shared coordinate arrays.
            CoordX(1) = gridRteBuffer.Rows(0).Cells(1).Value
            CoordY(1) = gridRteBuffer.Rows(0).Cells(2).Value

            CoordX(2) = gridRteBuffer.Rows(1).Cells(1).Value
            CoordY(2) = gridRteBuffer.Rows(1).Cells(2).Value

            For r As Integer = 1 To 2
                ' The coordinate text is read by fixed position: latitude from characters 1 to 8
                ' with its hemisphere letter at 9, and longitude from 1 to 9 with its letter at
                ' 10.
                Lat(r) = DegToRad(ConvLatDegDec(Mid(CoordX(r), 1, 8))) 'DEG
                Lon(r) = DegToRad(ConvLonDegDec(Mid(CoordY(r), 1, 9))) 'DEG

                ' Only "S" and "W" make a value negative; any other letter leaves it positive.
                If Mid(CoordX(r), 9, 1) = "S" Then
                    Lat(r) = Lat(r) * -1
                End If

                If Mid(CoordY(r), 10, 1) = "W" Then
                    Lon(r) = Lon(r) * -1
                End If

                ' DatumLat and DatumLong keep the waypoints as entered, because the buffer steps
                ' below overwrite Lat and Lon.
                DatumLat(r) = Lat(r)
                DatumLong(r) = Lon(r)
            Next
            ' The bearing from waypoint 1 to waypoint 2 drives both end extensions and is shared
            ' through DriftLine(2).
            BrgSrch = BrgPtToPt(Lat(1), Lat(2), Lon(1), Lon(2)) 'SRCH AREA BRG
            Dist = DistRadtoNM(Distance(Lat(1), Lat(2), Lon(1), Lon(2))) 'ROUTE DISTANCE

            DriftLine(2) = BrgSrch

            ' A non-empty before-buffer moves the start point back along the reversed route
            ' bearing. The "lat,lon" degree string returned is split at its comma and turned back
            ' into radians in Lat(1) and Lon(1).
            If txtBuffBefore.Text > "" Then
                TmpDDDDS = BrgDistToDeg(Lat(1), Lon(1), DegToRad(RevBrg(BrgSrch)), DistNMtoRad(txtBuffBefore.Text))
                For X As Integer = 1 To Len(TmpDDDDS)
                    If Mid(TmpDDDDS, X, 1) = "," Then
                        Lat(1) = DegToRad(Mid(TmpDDDDS, 1, X - 1))
                        Lon(1) = DegToRad(Mid(TmpDDDDS, X + 1, Len(TmpDDDDS) - X))
                    End If
                Next
            End If
            ' The after-buffer moves the end point forward along the route bearing itself, split
            ' the same way into Lat(2) and Lon(2).
            If txtBuffAfter.Text > "" Then
                TmpDDDDS = BrgDistToDeg(Lat(2), Lon(2), DegToRad(BrgSrch), DistNMtoRad(txtBuffAfter.Text))
                For X As Integer = 1 To Len(TmpDDDDS)
                    If Mid(TmpDDDDS, X, 1) = "," Then
                        Lat(2) = DegToRad(Mid(TmpDDDDS, 1, X - 1))
                        Lon(2) = DegToRad(Mid(TmpDDDDS, X + 1, Len(TmpDDDDS) - X))
                    End If
                Next
            End If
            ' Length is measured again after the extensions, so it includes them: a 20nm route
            ' with 2nm before and 3nm after gives 25nm.
            Dist = DistRadtoNM(Distance(Lat(1), Lat(2), Lon(1), Lon(2)))
            ' Width is twice the either-side buffer. With a 5nm buffer and 25nm length, this shows
            ' "25nm  x  10nm" and an area of 250.
            lblBuff1.Text = Format(Dist, "#,###.#") & "nm  x  " & Val(txtBuffer.Text) * 2 & "nm"
            lblBuff2.Text = Format(Val(txtBuffer.Text) * 2 * Dist, "#,###.#")
            lblBuff3.Text = MidPt(Lat(1), Lat(2), Lon(1), Lon(2))
            mnuSave.Enabled = True
            ' Save As is enabled only once SavedFile holds a name.
            If SavedFile > "" Then
                mnuSaveAs.Enabled = True
            End If
            mnuCoords.Enabled = True
            mnuSARC_Map.Enabled = True
            mnuTextFile.Enabled = True
            mnuPrint.Enabled = True
            mnuPDF.Enabled = True
            ' Processed lets the safety-factor handler re-run calculations, and BoolDirty marks
            ' the result as unsaved.
            Processed = True
            BoolDirty = True
            If FileName = "" Then
                Text = "Land Plot {WS 4}"
            Else
                Text = MyTitle
            End If
            If WizardActive = True Then
                btnWizard.Visible = True
            End If
        Catch ex As Exception
            ' Any failure while parsing or calculating resets to the same state as a failed field
            ' check, then warns the user.
            lblBuff1.Text = ""
            lblBuff2.Text = ""
            lblBuff3.Text = ""
            mnuSave.Enabled = False
            mnuSaveAs.Enabled = False
            mnuTextFile.Enabled = False
            mnuPrint.Enabled = False
            mnuPDF.Enabled = False
            mnuCoords.Enabled = False
            mnuSARC_Map.Enabled = False
            mnuMaps.Enabled = False
            btnWizard.Visible = False
            Processed = False
            MsgBox("There was an error processing the data." & vbNewLine & "Please check that all fields are completed and correct.", MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try

    End Sub
    ''' <summary>
    ''' Changing the safety factor does nothing until a plot has been processed. After that it
    ''' recalculates only plot types 1 and 2; the route buffer (type 3) is not re-run here.
    ''' </summary>
    Private Sub cmbSF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSF.SelectedIndexChanged
        If Processed = False Then Exit Sub
        If Processed = True Then SetTitle()
        If PlotType = 1 Then
            ProcessDatum()
        End If
        If PlotType = 2 Then
            ProcessTrapezoid()
        End If
    End Sub
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        TxtPlot()
    End Sub
    ''' <summary>
    ''' Builds the report for PlotType 1, 2 or 3, each with its own default file name and Select
    ''' Case branch.
    ''' </summary>
    Public Sub TxtPlot()
        Dim TmpLat, TmpDDDD As String
        Dim Brg As Integer
        Dim FileTitle As String
        Dim PlotName As String
        Dim Fact As String
        If PlotType = 1 Then FileTitle = "Stage 3 Datum Plot.txt"
        If PlotType = 2 Then FileTitle = "Route Trapezoid Plot.txt"
        If PlotType = 3 Then FileTitle = "Route Buffer Plot.txt"
        Me.SaveFileDialog1.Filter = "SAR Calculator files (*.txt)|*.txt"
        Me.SaveFileDialog1.FilterIndex = 2
        Me.SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.FileName = FileTitle
        Dim objWriter As System.IO.StreamWriter
        ' Cancelling the dialog writes nothing and shows no message.
        If Me.SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The False argument overwrites an existing file rather than appending.
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
            Try

            Select Case PlotType
                Case 1

                    objWriter.WriteLine("Type: Stage 3 Datum" & vbNewLine)
                    objWriter.WriteLine("Search Area Size (SQNM): " & lblArea.Text)
                    ' The LKP date-time value is written only when CheckDate2 accepts it;
                    ' otherwise the label appears with no value.
                    If CheckDate2(txtLKPDTG.Text) = True Then
                        objWriter.WriteLine("LKP DTG:                 " & txtLKPDTG.Text & " UTC" & vbNewLine)
                    Else
                        objWriter.WriteLine("LKP DTG:" & vbNewLine)
                    End If
                    ' Fact is a String, so the sum is re-read with CDbl, in the system's own
                    ' format, before formatting. For example, 1.5 + 2 gives "3.5".
                    Fact = Val(txtFEx.Text) + Val(txtFEy.Text)
                    objWriter.WriteLine("Factors;" & vbNewLine & "Combined Fixed Errors = " & Format(CDbl(Fact), "##.##") & "nm" & vbNewLine & "Search Safety Factor applied: " & cmbSF.SelectedItem & vbNewLine)
                    objWriter.WriteLine("Search Datum Plot;")
                    objWriter.WriteLine("Datum Position: " & lblDatum.Text)
                    objWriter.WriteLine("Search Radius:  " & lblRad.Text)
                    PlotName = "Stage 3 Datum Plot"

                Case 2

                    objWriter.WriteLine("Type: Route Trapezoid" & vbNewLine)
                    objWriter.WriteLine("LKP Position: " & txtLat.Text & cmbLat.SelectedItem & "  " & txtLong.Text & cmbLong.SelectedItem)
                    If CheckDate2(txtLKPDTG.Text) = True Then
                        objWriter.WriteLine("LKP DTG: " & txtLKPDTG.Text & " UTC" & vbNewLine)
                    Else
                        objWriter.WriteLine("LKP DTG:" & vbNewLine)
                    End If
                    Dim Dist As Single
                    ' The distance uses the stored datum positions, not Lat and Lon.
                    Dist = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))) 'ROUTE DISTANCE
                    objWriter.WriteLine("Number of Datum Plots: 2")
                    objWriter.WriteLine("Route Track Miles: " & Format(Dist, "#,##0.0") & " nm" & vbNewLine)
                    ' Fixed errors plus numDre percent of the distance: FEx 1, FEy 2, a 50nm route
                    ' and numDre 5 give 1 + 2 + 2.5 = 5.5nm.
                    Fact = Val(txtFEx.Text) + Val(txtFEy.Text) + (Dist * Convert.ToSingle(numDre.Value / 100))
                    objWriter.WriteLine("Factors;" & vbNewLine & "Combined Fixed Errors = " & Format(CDbl(Fact), "##.##") & "nm" & vbNewLine & "Search Safety Factor applied: " & cmbSF.SelectedItem & vbNewLine)
                    objWriter.WriteLine("Search Datum Plot;")
                    For X As Integer = 1 To 2
                        objWriter.WriteLine("Datum" & X & ": " & DRteLats(X) & "  " & DrteLons(X))
                        objWriter.WriteLine("Search Radius:  " & SearchRadius(X) & "nm" & vbNewLine)
                    Next
                    objWriter.WriteLine("Route Trapezoid;")
                    Brg = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                    Dim DrftLines As String
                    ' The DriftedRoute result is written to the file as returned.
                    DrftLines = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), Brg, 3)
                    objWriter.WriteLine(DrftLines)
                    PlotName = "Route Trapezoid Plot"
                Case 3


                    objWriter.WriteLine("Type: Route Buffer" & vbNewLine)
                    If CheckDate2(txtLKPDTG2.Text) = True Then
                        objWriter.WriteLine("LKP DTG: " & txtLKPDTG2.Text & " UTC" & vbNewLine)
                    Else
                        objWriter.WriteLine("LKP DTG:" & vbNewLine)
                    End If
                    Dim Dist As Single
                    ' Lat and Lon still hold the ends extended by ProcessRteBuffer. Subtracting
                    ' both buffers gives back the entered route: 25nm less 2 and 3 gives 20nm.
                    Dist = DistRadtoNM(Distance(Lat(1), Lat(2), Lon(1), Lon(2))) 'ROUTE DISTANCE
                    Dist = Dist - (Val(txtBuffBefore.Text) + Val(txtBuffAfter.Text))
                    ' Brg is an Integer, so the bearing is held in whole degrees and printed as
                    ' three digits.
                    Brg = BrgPtToPt(Lat(1), Lat(2), Lon(1), Lon(2))
                    objWriter.WriteLine("Route Bearing / Distance: " & Format(Brg, "000") & " (T) / " & Format(Dist, "#,###.#") & "nm")
                    objWriter.WriteLine("Buffer Either Side: " & txtBuffer.Text & "nm")
                    objWriter.WriteLine("Buffer Before:      " & Format(Val(txtBuffBefore.Text), "#0.#") & "nm")
                    objWriter.WriteLine("Buffer After:       " & Format(Val(txtBuffAfter.Text), "#0.#") & "nm" & vbNewLine)
                    objWriter.WriteLine("Search Area Dimensions: " & lblBuff1.Text)
                    objWriter.WriteLine("Search Area SQNM:       " & lblBuff2.Text)
                    objWriter.WriteLine("Centre of Search Area:  " & lblBuff3.Text & vbNewLine)
                    objWriter.WriteLine("Bounded Search Area Coordinates;")
                    Dim TmpDDDDS As String
                    ' The four corner lines are written in order: two offset from the start point,
                    ' then two from the end point, each the buffer width away. The start corners
                    ' pass Brg - 90 and Brg + 90 through RevBrg; the end corners use them
                    ' directly, unwrapped, so they can fall below 0 or above 360.
                    TmpDDDDS = BrgDistToDeg(Lat(1), Lon(1), DegToRad(RevBrg(Brg - 90)), DistNMtoRad(txtBuffer.Text))
                    ' The scan splits the result at its comma; with no comma, TmpLat and TmpDDDD
                    ' keep their previous values.
                    For X As Integer = 1 To Len(TmpDDDDS)
                        If Mid(TmpDDDDS, X, 1) = "," Then
                            TmpLat = ConvLatDecDeg(Mid(TmpDDDDS, 1, X - 1))
                            TmpDDDD = ConvLonDecDeg(Mid(TmpDDDDS, X + 1, Len(TmpDDDDS) - X))
                        End If
                    Next
                    objWriter.WriteLine(TmpLat & "   " & TmpDDDD)
                    TmpDDDDS = BrgDistToDeg(Lat(1), Lon(1), DegToRad(RevBrg(Brg + 90)), DistNMtoRad(txtBuffer.Text))
                    For X As Integer = 1 To Len(TmpDDDDS)
                        If Mid(TmpDDDDS, X, 1) = "," Then
                            TmpLat = ConvLatDecDeg(Mid(TmpDDDDS, 1, X - 1))
                            TmpDDDD = ConvLonDecDeg(Mid(TmpDDDDS, X + 1, Len(TmpDDDDS) - X))
                        End If
                    Next
                    objWriter.WriteLine(TmpLat & "   " & TmpDDDD)
                    TmpDDDDS = BrgDistToDeg(Lat(2), Lon(2), DegToRad(Brg - 90), DistNMtoRad(txtBuffer.Text))
                    For X As Integer = 1 To Len(TmpDDDDS)
                        If Mid(TmpDDDDS, X, 1) = "," Then
                            TmpLat = ConvLatDecDeg(Mid(TmpDDDDS, 1, X - 1))
                            TmpDDDD = ConvLonDecDeg(Mid(TmpDDDDS, X + 1, Len(TmpDDDDS) - X))

                        End If
                    Next
                    objWriter.WriteLine(TmpLat & "   " & TmpDDDD)
                    TmpDDDDS = BrgDistToDeg(Lat(2), Lon(2), DegToRad(Brg + 90), DistNMtoRad(txtBuffer.Text))
                    For X As Integer = 1 To Len(TmpDDDDS)
                        If Mid(TmpDDDDS, X, 1) = "," Then
                            TmpLat = ConvLatDecDeg(Mid(TmpDDDDS, 1, X - 1))
                            TmpDDDD = ConvLonDecDeg(Mid(TmpDDDDS, X + 1, Len(TmpDDDDS) - X))
                        End If
                    Next
                    objWriter.WriteLine(TmpLat & "   " & TmpDDDD)
                    PlotName = "Route Buffer Plot"

            End Select

            Finally
                ' The writer is closed even when a write fails. The exception still leaves
                ' TxtPlot, so the success message is skipped.
                objWriter.Close()
            End Try

            ' With a PlotType outside 1 to 3, no branch runs and PlotName is empty, yet this
            ' message still appears.
            MsgBox("Your Search " & PlotName & " file has been created.", MsgBoxStyle.Information, "SAR Calculator")


        End If
    End Sub
    ''' <summary>
    ''' CheckSave runs before anything is reset. The output menus and mnuNew itself are then
    ''' disabled, any visible wizard form is disposed, and the new-plot group is shown with the
    ''' default title.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        CheckSave()
        mnuTextFile.Enabled = False
        mnuPDF.Enabled = False
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        mnuNew.Enabled = False
        mnuPrint.Enabled = False
        mnuSARC_Map.Enabled = False
        mnuCoords.Enabled = False
        mnuWizard.Enabled = False
        If frmWizard.Visible Then
            frmWizard.Dispose()
        End If
        btnBack.Visible = True
        grpNew.Visible = True
        Me.Text = "Land Plot {WS 4}"
    End Sub
End Class
