' Saves, opens, resets and calculates the land-plot worksheet in its three forms: datum plot,
' route trapezoid and route buffer. Opening a file first resets the sheet with NewWS. It then
' loads the file through modFiles and reruns ProcessDatum, ProcessTrapezoid or ProcessRteBuffer,
' so the result labels are rebuilt from the loaded inputs. The processing methods fill the shared
' SearchRadius, DatumLat and DatumLong arrays, enable the output menus and set Processed and
' BoolDirty. SaveNew does nothing until Processed is True. PlotType 3 is saved as .scx through
' SaveFile6, and the other types are saved as .scb through SaveFile4.
Partial Public Class frmSrchRad
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Form Functions"
    Public Sub SaveNew()
        ' An unprocessed or failed calculation has nothing valid to write, so saving is refused
        ' without a message.
        If Processed = False Then Exit Sub
        ' Route buffers use their own .scx format and save routine, and return early so they never
        ' reach the .scb path below.
        If PlotType = 3 Then
            ' The default name is used only when the sheet has never been named; a loaded or saved
            ' name is offered again.
            If FileName = "" Then FileName = "Stage 2 Route Buffer.scx"
            SaveFileDialog1.Filter = "SAR Calculator files (*.scx)|*.scx"
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.RestoreDirectory = True
            SaveFileDialog1.FileName = FileName
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                Threading.Thread.Sleep(1000)
                modFiles.SaveFile6(SaveFileDialog1.FileName)
                SavedFile = SaveFileDialog1.FileName
                Dim iLen As Integer
                iLen = Len(SaveFileDialog1.FileName)
                Dim i As Integer = iLen
                ' Scans backwards for the last backslash so that only the file's own name is kept,
                ' e.g. "C:\Plots\Buffer.scx" gives "Buffer.scx". If no backslash is found,
                ' FileName keeps its earlier value.
                Do While i >= 1
                    If Mid(SaveFileDialog1.FileName, i, 1) = "\" Then
                        FileName = Mid(SaveFileDialog1.FileName, i + 1, iLen - i)
                        Exit Do
                    End If
                    i -= 1
                Loop

                iLen = Len(FileName)
                ' Drops the last four characters, the dot and three-letter extension, so
                ' "Buffer.scx" becomes the title "Buffer".
                MyTitle = Mid(FileName, 1, iLen - 4)
                Me.Text = MyTitle
                ' Clearing the dirty flag after a successful write lets CheckSave treat the sheet
                ' as saved.
                BoolDirty = False
                mnuSaveAs.Enabled = True
                Me.Cursor = Cursors.Default
            End If
            Exit Sub

        End If

        ' Plot types 1 and 2 share the .scb format and differ only in the suggested default name.
        If PlotType = 1 Then
            If FileName = "" Then FileName = "Stage 3 Datum Plot.scb"
        End If
        If PlotType = 2 Then
            If FileName = "" Then FileName = "Stage 3 Route Trapezoid.scb"
        End If

        SaveFileDialog1.Filter = "SAR Calculator files (*.scb)|*.scb"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.FileName = FileName
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            Threading.Thread.Sleep(1000)
            modFiles.SaveFile4(SaveFileDialog1.FileName)
            SavedFile = SaveFileDialog1.FileName
            Dim iLen As Integer
            iLen = Len(SaveFileDialog1.FileName)
            Dim i As Integer = iLen
            Do While i >= 1
                If Mid(SaveFileDialog1.FileName, i, 1) = "\" Then
                    ' Same backward scan as the route-buffer branch: the text after the last
                    ' backslash becomes FileName.
                    FileName = Mid(SaveFileDialog1.FileName, i + 1, iLen - i)
                    Exit Do
                End If
                i -= 1
            Loop
            iLen = Len(FileName)
            MyTitle = Mid(FileName, 1, iLen - 4)
            Me.Text = MyTitle
            mnuSaveAs.Enabled = True
            BoolDirty = False
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click

        ' Gives the user the chance to save current work before it is replaced by the file being
        ' opened.
        CheckSave()

        OpenFileDialog1.Filter = "Compatible files (*.scb;*scx)|*.scb;*.scx"
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        Try
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The extension decides the loader. Only ".scb", in any letter case, takes the
                ' datum/trapezoid path, and every other extension is read as a route buffer.
                Dim Extension As Object = System.IO.Path.GetExtension(OpenFileDialog1.FileName)

                If LCase(Extension) = ".scb" Then
                    ' The reset must come before SavedFile is set and the file is read, because
                    ' NewWS clears SavedFile and FileName and sets PlotType back to 1.
                    NewWS()
                    SavedFile = OpenFileDialog1.FileName
                    modFiles.OpenFile4(OpenFileDialog1.FileName)
                    FileName = OpenFileDialog1.SafeFileName

                    ' PlotType is read after OpenFile4 has run, so the loaded file's contents
                    ' decide which calculation rebuilds the results.
                    If PlotType = 1 Then
                        ProcessDatum()
                    End If
                    If PlotType = 2 Then
                        ' The drift-percentage control is shown only for trapezoids, since NewWS
                        ' hid it.
                        lblDre.Visible = True
                        numDre.Visible = True
                        ProcessTrapezoid()
                    End If


                    grpBuffer.Visible = False
                    grpNew.Visible = False

                Else
                    NewRteBuffer()
                    SavedFile = OpenFileDialog1.FileName
                    modFiles.OpenFile6(OpenFileDialog1.FileName)
                    FileName = OpenFileDialog1.SafeFileName
                    ' Recomputes the buffer from the loaded inputs so the labels match the file.
                    ProcessRteBuffer()

                    tabSR.TabPages(0).Text = "Route Buffer"

                    grpBuffer.Visible = True
                    grpNew.Visible = False

                End If

                Dim iLen As Integer = Len(FileName)
                ' SafeFileName has no folder part, so only the four-character extension is removed
                ' to make the title.
                MyTitle = Mid(FileName, 1, iLen - 4)
                Me.Text = MyTitle
                BoolDirty = False
                mnuSaveAs.Enabled = True
            End If

        Catch ex As Exception
            ' Any failure in the dialog, the loader or the recalculation ends here. The names are
            ' cleared so that a later save cannot overwrite the file that failed to open.
            MsgBox("There was a problem opening the file", MsgBoxStyle.Critical, "SAR Calculator")
            FileName = ""
            SavedFile = ""
            mnuSaveAs.Enabled = False
        End Try


    End Sub

    Public Sub NewWS()
        ' Closes SaveNew until the next successful calculation; cleared first, so that the reset
        ' safety factor below does not process the emptied sheet.
        Processed = False
        txtLat.Text = ""
        txtLong.Text = ""
        txtDTG.Text = ""
        txtFEx.Text = ""
        txtFEy.Text = ""
        lblArea.Text = ""
        lblRad.Text = ""
        lblDatum.Text = ""
        ' Resets the safety factor to the first list entry.
        cmbSF.SelectedIndex = 0

        mnuNew.Enabled = True
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        btnExport.Enabled = False
        mnuTextFile.Enabled = False
        mnuPrint.Enabled = False
        mnuPDF.Enabled = False
        mnuCoords.Enabled = False
        mnuSARC_Map.Enabled = False
        mnuWizard.Enabled = True

        btnWizard.Visible = False
        lblDre.Visible = False
        numDre.Visible = False
        numDre.Value = 10
        TabPage1.Text = "Search Datum Plot"
        btnRte.ForeColor = Color.Black
        txtLKPDTG.Text = ""

        lblResult1.Text = "Search Area Radius:"
        lblResult2.Text = "Search Area SQNM:"
        lblResult3.Text = "Search Area Datum:"

        ' Index 1 holds the datum or route start and index 2 the route end. Both are zeroed so
        ' stale values cannot leak into a new plot.
        SearchRadius(1) = 0
        SearchRadius(2) = 0
        DatumLat(1) = 0
        DatumLong(1) = 0
        DatumLat(2) = 0
        DatumLong(2) = 0
        DRteLats(1) = ""
        DrteLons(1) = ""
        DRteDTG(1) = ""
        DRteLats(2) = ""
        DrteLons(2) = ""
        DRteDTG(2) = ""

        ' Closes any open route editor so its points do not carry over into the new sheet.
        frmRouteEditor.Dispose()

        Me.Text = "Land Plot {WS 4}"
        ' A fresh sheet is always a datum plot, and the trapezoid and buffer modes are entered
        ' from here.
        PlotType = 1
        FileName = ""
        SavedFile = ""
        MyTitle = ""

    End Sub

    Public Sub ProcessDatum()
        ' Skips calculation while the form is still loading, when control events fire before the
        ' inputs are ready.
        If Firstload Then Exit Sub

        Dim area As Integer
        Dim tempRad As Single
        Dim StageRad As Single

        lblResult1.Text = "Search Area Radius:"

        Try
            ' A lone "." counts as an empty coordinate, so the user is asked to complete the
            ' fields.
            If Trim(txtLat.Text) = "." Or Trim(txtLong.Text) = "." Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo NoValues
            End If

            If txtFEx.Text = "" Or txtFEy.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo NoValues
            End If

            ' The hemisphere sign is applied and the range checked while the value is still in
            ' degrees. It is converted to radians only after it passes, and a failed check clears
            ' the field.
            DatumLat(1) = ConvLatDegDec(txtLat.Text)
            If cmbLat.SelectedItem = "S" Then DatumLat(1) *= -1
            If Not CheckLatitude(DatumLat(1), txtLat.Text) Then
                txtLat.Text = ""
                GoTo NoValues
            End If
            DatumLat(1) = DegToRad(DatumLat(1))

            DatumLong(1) = ConvLonDegDec(txtLong.Text)
            If cmbLong.SelectedItem = "W" Then DatumLong(1) *= -1
            If Not CheckLongitude(DatumLong(1), txtLong.Text) Then
                txtLong.Text = ""
                GoTo NoValues
            End If
            DatumLong(1) = DegToRad(DatumLong(1))
            lblDatum.Text = txtLat.Text & cmbLat.SelectedItem & "   " & txtLong.Text & cmbLong.SelectedItem

            'Calculate radius

            StageRad = CSng(Math.Sqrt(Val(txtFEx.Text) ^ 2 + Val(txtFEy.Text) ^ 2))
            ' The radius combines both error components as a right-triangle hypotenuse and is
            ' scaled by the chosen safety factor. For example, FEx 3 and FEy 4 give 5, and a
            ' factor of 1.5 gives 7.5, which rounds up to 8.
            tempRad = StageRad * Val(cmbSF.SelectedItem)
            SearchRadius(1) = Math.Ceiling(tempRad)
            ' With a radius of 8, π·64 ≈ 201.06 is stored in an Integer as 201. The bounded figure
            ' below is the enclosing square, 16 × 16 = 256.
            area = SearchRadius(1) ^ 2 * Math.PI

            lblRad.Text = SearchRadius(1) & "nm"
            lblArea.Text = Format(area, "#,###") & " (" & Format(SearchRadius(1) * 2 * (SearchRadius(1) * 2), "#,###") & " Bounded)"

            mnuSave.Enabled = True
            ' Save As is offered only once the sheet already has a file on disk.
            If SavedFile > "" Then mnuSaveAs.Enabled = True
            btnExport.Enabled = True
            mnuTextFile.Enabled = True
            mnuPrint.Enabled = True
            mnuPDF.Enabled = True
            mnuMaps.Enabled = True
            mnuSARC_Map.Enabled = True
            mnuCoords.Enabled = True
            btnProcess.Enabled = True
            If Wizard(3) Then btnWizard.Visible = True

            If FileName = "" Then
                Me.Text = "Land Plot {WS 4}"
            Else
                Me.Text = MyTitle
            End If
            ' Processed unlocks SaveNew, and BoolDirty marks the new result as unsaved.
            Processed = True

            BoolDirty = True


        Catch ex As Exception
            lblRad.Text = ""
            lblArea.Text = ""
            lblDatum.Text = ""
            mnuSave.Enabled = False
            mnuSaveAs.Enabled = False
            btnExport.Enabled = False
            mnuTextFile.Enabled = False
            mnuPrint.Enabled = False
            mnuPDF.Enabled = False
            mnuMaps.Enabled = False
            mnuSARC_Map.Enabled = False
            mnuCoords.Enabled = False
            btnWizard.Visible = False
            Processed = False
            MsgBox("There was an error processing the data." & vbNewLine & "Please check that all fields are completed and correct.", MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try
        ' Stops a successful or caught run from falling into the NoValues cleanup below.
        Exit Sub

' Shared cleanup for missing or invalid input. It blanks the results, disables every output and
' clears Processed so nothing stale can be saved or exported.
NoValues:
        lblRad.Text = ""
        lblArea.Text = ""
        lblDatum.Text = ""
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        btnExport.Enabled = False
        mnuTextFile.Enabled = False
        mnuPrint.Enabled = False
        mnuPDF.Enabled = False
        mnuMaps.Enabled = False
        mnuSARC_Map.Enabled = False
        mnuCoords.Enabled = False
        btnWizard.Visible = False
        Processed = False



    End Sub

    ''' <summary>
    ''' Unlike ProcessDatum, there is no Firstload guard, and every validation failure ends at
    ''' NoValues, which shows the message itself.
    ''' </summary>
    Public Sub ProcessTrapezoid()
        lblResult1.Text = "Search Area Dimensions:"

        Try
            If Trim(txtLat.Text) = "." Or Trim(txtLong.Text) = "." Then
                GoTo NoValues
            End If

            Dim iRet As Integer
            Dim ShortRad, LongRad As Single
            Dim area As Integer
            Dim srchBrg As Integer

            'get decimals & add values to datum arrays
            Dim iLen As Integer
            ' Each route point is stored as text ending in its hemisphere letter. It is converted
            ' to radians first, then negated when that last letter is "S" or "W".
            DatumLat(1) = DegToRad(ConvLatDegDec(DRteLats(1)))
            iLen = Len(DRteLats(1))
            If Mid(DRteLats(1), iLen, 1) = "S" Then DatumLat(1) = DatumLat(1) * -1
            DatumLong(1) = DegToRad(ConvLonDegDec(DrteLons(1)))
            iLen = Len(DrteLons(1))
            If Mid(DrteLons(1), iLen, 1) = "W" Then DatumLong(1) = DatumLong(1) * -1

            DatumLat(2) = DegToRad(ConvLatDegDec(DRteLats(2)))
            iLen = Len(DRteLats(2))
            If Mid(DRteLats(2), iLen, 1) = "S" Then DatumLat(2) = DatumLat(2) * -1
            DatumLong(2) = DegToRad(ConvLonDegDec(DrteLons(2)))
            iLen = Len(DrteLons(2))
            If Mid(DrteLons(2), iLen, 1) = "W" Then DatumLong(2) = DatumLong(2) * -1

            If txtFEx.Text = "" Or txtFEy.Text = "" Then
                GoTo NoValues
            End If

            ' The longitude check expects degrees, so each stored radian value is converted back
            ' before checking.
            If Not CheckLongitude(RadToDeg(DatumLong(1)), DrteLons(1)) Then GoTo NoValues
            If Not CheckLongitude(RadToDeg(DatumLong(2)), DrteLons(2)) Then GoTo NoValues

            If txtLKPDTG.Text = "" Then
                GoTo NoValues
            End If

            ' The separation between the two route points in nautical miles, used to lengthen the
            ' far radius.
            Dim Dre As Single = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))

            'Calculate radius
            'ShortRad,LongRad as Single

            ShortRad = CSng(Math.Sqrt(Val(txtFEx.Text) ^ 2 + Val(txtFEy.Text) ^ 2))
            ' The drift percentage of the route length is added to the x error before the
            ' hypotenuse is taken. For example, FEx 3, FEy 4, a 20nm route and 10% give √(5² + 4²)
            ' ≈ 6.4, against a near radius of 5.
            LongRad = CSng(Math.Sqrt(Val(txtFEx.Text + Val(Dre) * (numDre.Value / 100)) ^ 2 + Val(txtFEy.Text) ^ 2))

            ' Both radii are scaled by the safety factor and rounded up. Using 1.5 on the example
            ' gives 8 for the near end and 10 for the far end.
            SearchRadius(1) = Math.Ceiling(CSng(ShortRad * Val(cmbSF.SelectedItem)))
            SearchRadius(2) = Math.Ceiling(CSng(LongRad * Val(cmbSF.SelectedItem)))

            ' The bearing is stored as a whole number before being passed to DriftedRoute.
            srchBrg = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
            ' The three DriftedRoute calls share the same points, radii and bearing and differ
            ' only in the last argument. Each result fills one of the three result labels.
            lblRad.Text = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), srchBrg, 6)

            area = CInt((SearchRadius(1) + SearchRadius(2)) * (Dre + SearchRadius(1) + SearchRadius(2)))
            Dim Cent As String = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), srchBrg, 4)
            lblArea.Text = Cent

            Dim s As String = ""
            If iRet = 2 Then s = "2nd"
            If iRet = 3 Then s = "3rd"
            If iRet = 4 Then s = "4th"
            lblDatum.Text = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), srchBrg, 5)

            mnuSave.Enabled = True
            If SavedFile > "" Then mnuSaveAs.Enabled = True
            btnExport.Enabled = True
            mnuTextFile.Enabled = True
            mnuPrint.Enabled = True
            mnuPDF.Enabled = True
            mnuMaps.Enabled = True
            mnuCoords.Enabled = True
            mnuSARC_Map.Enabled = True
            btnProcess.Enabled = True
            If Wizard(3) Then btnWizard.Visible = True

            If FileName = "" Then
                Me.Text = "Land Plot {WS 4}"
            Else
                Me.Text = MyTitle
            End If
            Processed = True

            ' Renames the tab and recolours the route button so the sheet shows it is in trapezoid
            ' mode; NewWS restores both.
            TabPage1.Text = "Route Trapezoid"
            btnRte.ForeColor = Color.Red

            BoolDirty = True

        Catch ex As Exception
            lblRad.Text = ""
            lblArea.Text = ""
            lblDatum.Text = ""
            mnuSave.Enabled = False
            mnuSaveAs.Enabled = False
            btnExport.Enabled = False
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

        Exit Sub

' Unlike ProcessDatum's cleanup, this one shows the missing-value message for every failed check
' that jumps here.
NoValues:
        lblRad.Text = ""
        lblArea.Text = ""
        lblDatum.Text = ""
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        btnExport.Enabled = False
        mnuTextFile.Enabled = False
        mnuPrint.Enabled = False
        mnuPDF.Enabled = False
        mnuCoords.Enabled = False
        mnuSARC_Map.Enabled = False
        mnuMaps.Enabled = False
        btnWizard.Visible = False
        Processed = False
        MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")

    End Sub

#End Region

End Class
