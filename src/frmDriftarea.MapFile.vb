' Takes the drift-area results held in shared state and sends them onward: to the coordinates
' form, to the solution wizard, to a ".scm" mapping text file, to a map search, or to text, PDF
' and print outputs. Every path branches on PlotType: a value of 1 uses one datum (index 1 of
' DatumLat, DatumLong, SearchRadius and DriftLine), and any other value uses a route between
' datums 1 and 2. CalcType picks the oceanic (1) or coastal (2) layout. Before showing a modal
' dialog, the code clears this form's TopMost and restores it afterwards, so the form cannot sit
' over the dialog.
Partial Public Class frmDriftarea
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Hidden until StartWizard runs with Processed set.
  ''' </summary>
  Friend WithEvents btnWizard As System.Windows.Forms.Button
  Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents dtTarget As System.Windows.Forms.DateTimePicker
  Friend WithEvents PrtPreview As System.Windows.Forms.PrintPreviewDialog

  ''' <summary>
  ''' Copies the current plot into frmCoords and then shows that form without blocking.
  ''' frmExportArea's answer sets the area shape for a single datum. A route sends frmCoords the
  ''' drifted-route string and the distance between the two datums instead.
  ''' </summary>
  Public Sub SendToCoords()

    If PlotType = 1 Then

      frmExportArea.Text = "Send to Coords"
      If TopMost = True Then
        TopMost = False
        frmExportArea.ShowDialog()
        TopMost = True
      Else
        frmExportArea.ShowDialog()
      End If

      ' ExportType 0 means no choice was made, so the method returns before frmCoords is changed.
      ' A value of 1 gives AreaShape 1 and 2 gives AreaShape 3; any other value leaves AreaShape
      ' as it was.
      If frmExportArea.ExportType = 0 Then Exit Sub
      If frmExportArea.ExportType = 1 Then frmCoords.AreaShape = 1
      If frmExportArea.ExportType = 2 Then frmCoords.AreaShape = 3

      frmCoords.DatumLat = DatumLat(1)
      frmCoords.DatumLong = DatumLong(1)
      frmCoords.DriftLine = DriftLine(1)
      ' The single drift line value serves both as the drift direction and as the search area
      ' orientation.
      frmCoords.SA_Orientation = DriftLine(1)
      frmCoords.SearchRadius = SearchRadius(1)
      frmCoords.CoordType = 1
      frmCoords.Firstload = True
      frmCoords.Imported = True

    Else
      Dim TDist As Single
      Dim Routebrgs As String
      Dim RouteDSR As Integer
      frmCoords.AreaShape = 2
      frmCoords.CoordType = 4
      frmCoords.DriftLine = DriftLine(1)
      ' BrgPtToPt takes both latitudes and then both longitudes, which is a different argument
      ' order from DriftedRoute.
      TDist = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
      RouteDSR = DriftLine(2)
      ' This is the same DriftedRoute call that writes the map file's Bounds block, with final
      ' argument 2. The wizard passes 4.
      Routebrgs = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 2)
      frmCoords.DriftedRouteArea(Routebrgs, TDist)
      frmCoords.Firstload = True
      frmCoords.Imported = True
    End If

    ' Only a topmost state is copied across; if this form is not topmost, frmCoords keeps whatever
    ' state it already had.
    If TopMost = True Then
      frmCoords.mnuTopMost.Checked = True
      frmCoords.TopMost = True
    End If
    frmCoords.Show()

  End Sub

  Private Sub pictSolution_Click(sender As System.Object, e As System.EventArgs)
    StartWizard()
  End Sub

  ''' <summary>
  ''' CheckWizard(1) must pass before anything happens. The shortcut button is revealed only once
  ''' Processed is set, and frmWizard is told type 1 before it opens.
  ''' </summary>
  Sub StartWizard()

    If CheckWizard(1) = False Then Exit Sub

    If Processed = True Then btnWizard.Visible = True

    frmWizard.lblType.Text = 1
    frmWizard.Show()

  End Sub

  ''' <summary>
  ''' Packs the plot into the shared Solution_One slots. Slots 1–4 hold the first datum, radius and
  ''' drift line, and slots 5–8 hold the second set. Slots 9 and 10 hold the coordinate type and
  ''' area shape, using the same codes SendToCoords gives frmCoords. Slots 11–16 hold the last known
  ''' position and entry fields. The form then marks only wizard step 1 as done and opens the input
  ''' dialog.
  ''' </summary>
  Private Sub btnWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Dim XLat As Double, XLong As Double

    If PlotType = 1 Then
      frmExportArea.Text = "Solution Wizard"
      If TopMost = True Then
        TopMost = False
        frmExportArea.ShowDialog()
        TopMost = True
      Else
        frmExportArea.ShowDialog()
      End If
      If frmExportArea.ExportType = 0 Then Exit Sub
      ' The export choice maps to area shape 1 or 3. A value of 0 returns above, before any slot
      ' is written.
      If frmExportArea.ExportType = 1 Then Solution_One(10) = 1
      If frmExportArea.ExportType = 2 Then Solution_One(10) = 3
      Solution_One(9) = 1
    Else
      Solution_One(10) = 2
      Solution_One(9) = 4
      ' Slot 17 is only written for routes, so on the single-datum path it keeps any earlier
      ' value.
      Solution_One(17) = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 4)  ''Storing Drift Route
    End If

    Solution_One(1) = DatumLat(1)
    Solution_One(2) = DatumLong(1)
    Solution_One(3) = SearchRadius(1)
    Solution_One(4) = DriftLine(1)
    Solution_One(5) = DatumLat(2)
    Solution_One(6) = DatumLong(2)
    Solution_One(7) = SearchRadius(2)
    Solution_One(8) = DriftLine(2)

    ' The hemisphere combos give the sign. If the conversion returns 30 and "S" is selected, slot
    ' 11 gets DegToRad(-30).
    XLat = ConvLatDegDec(txtLat.Text)
    If cmbLat.SelectedItem = "S" Then XLat = XLat * -1
    XLong = ConvLonDegDec(txtLong.Text)
    If cmbLong.SelectedItem = "W" Then XLong = XLong * -1

    Solution_One(11) = DegToRad(XLat)
    Solution_One(12) = DegToRad(XLong)
    Solution_One(13) = txtLKPDTG.Text
    Solution_One(14) = txtHrs.Text
    Solution_One(15) = lblTarget.Text
    Solution_One(16) = CalcType

    With frmWizard
      .lblSearchArea.ForeColor = Color.ForestGreen
      .pictTick1.Visible = True
      .pictTick2.Visible = False
      .pictTick3.Visible = False
      .pictTick4.Visible = False
      .pictTick5.Visible = False
      .lblTrkSpace.ForeColor = Color.DarkRed
      .lblTrkSpace.Cursor = Cursors.No
      .lblCompromise.ForeColor = Color.DarkRed
      .lblCompromise.Cursor = Cursors.No
      .lblLegs.ForeColor = Color.DarkRed
      .lblLegs.Cursor = Cursors.No
      .lblSolution.ForeColor = Color.DarkRed

      ' This form is hidden before the modal input dialog opens, and this method never shows it
      ' again.
      Me.Hide()

      frmWizardInput.ShowDialog()

    End With

  End Sub

  ''' <summary>
  ''' Writes a line-based text file with these sections in order: a title line, PlotType, then a
  ''' radius line and a "lat, long" line for each datum. Next come the area vertices, then a
  ''' "Bounds" line and the computed boundary. With a single datum, two "blank" lines stand in for
  ''' the second datum's pair, so later sections start on the same line as in a route file.
  ''' </summary>
  Public Sub SARC_Map_File()

    Dim X As Integer
    Dim Y As Integer


    Dim FileName As String
    Dim PlotSta As Double
    Dim TempCoords As Double
    Dim OpenWriter As System.IO.StreamWriter = Nothing
    ' For a CalcType other than 1 or 2, FileName stays unset, and the second Select writes
    ' nothing.
    Select Case CalcType
      Case 1
        If PlotType = 1 Then
          FileName = "Oceanic Datum Plot.scm"
        Else
          FileName = "Oceanic Route Plot.scm"
        End If
      Case 2
        If PlotType = 1 Then
          FileName = "Coastal Datum Plot.scm"
        Else
          FileName = "Coastal Route Plot.scm"
        End If
    End Select

    Try
      Select Case CalcType
        Case 1
          With SaveFileDialog1
            .Filter = "SAR Calculator files (*scm)|*.scm"
            .FilterIndex = 2
            .RestoreDirectory = True
            .FileName = FileName

            Dim MyFile2 As System.IO.StreamWriter
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
              MyFile2 = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
              OpenWriter = MyFile2
              MyFile2.WriteLine("Maritime Drift Plot")
              MyFile2.WriteLine(PlotType)
              ' In the oceanic layout, Latitude and Longitude index 5 hold the first datum and
              ' index 11 holds the second. The loop below sets X to 11 after its first pass.
              X = 5
            Else
              Exit Sub
            End If

            For Y = 1 To PlotType

              MyFile2.WriteLine(SearchRadius(Y))

              PlotSta = ConvLatDegDec(Latitude(X))
              ' The hemisphere is read from the string's last character. A trailing "S" or "W"
              ' negates the converted value.
              If Mid(Latitude(X), Len(Latitude(X)), 1) = "S" Then PlotSta = PlotSta * -1
              TempCoords = ConvLonDegDec(Longitude(X))
              If Mid(Longitude(X), Len(Longitude(X)), 1) = "W" Then TempCoords = TempCoords * -1
              MyFile2.WriteLine(PlotSta & ", " & TempCoords)
              X = 11
            Next Y

            If PlotType = 1 Then
              MyFile2.WriteLine("blank")
              MyFile2.WriteLine("blank")
            End If

            ' Collects five vertices for each area, read from indices 0–4 and then, after X is
            ' reset to 6, indices 6–10. Only the very first point has no leading newline, so the
            ' points are joined one per line with no leading or trailing blank line.
            Dim temp1 As String = ""
            X = 0
            Dim J As Integer
            For Y = 1 To PlotType
              For J = 1 To 5
                PlotSta = ConvLatDegDec(Latitude(X))
                If Mid(Latitude(X), Len(Latitude(X)), 1) = "S" Then PlotSta = PlotSta * -1
                TempCoords = ConvLonDegDec(Longitude(X))
                If Mid(Longitude(X), Len(Longitude(X)), 1) = "W" Then TempCoords = TempCoords * -1
                If J = 1 Then
                  If Y = 1 Then
                    temp1 = temp1 & PlotSta & ", " & TempCoords
                  ElseIf Y = 2 Then
                    temp1 = temp1 & vbNewLine & PlotSta & ", " & TempCoords
                  End If

                Else
                  temp1 = temp1 & vbNewLine & PlotSta & ", " & TempCoords
                End If

                X = X + 1
              Next J
              X = 6
            Next Y
            MyFile2.WriteLine(temp1)

            MyFile2.WriteLine("Bounds")

            temp1 = ""
            If PlotType = 1 Then
              ' Four corners from CnrCoords, each followed by a newline, so the written block ends
              ' with an extra empty line. The route branch writes the DriftedRoute string
              ' unchanged.
              For X = 1 To 4
                temp1 = temp1 & CnrCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), X) & vbNewLine
              Next X
            Else
              temp1 = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 2)
            End If

            MyFile2.WriteLine(temp1)

            MyFile2.Close()

            MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
          End With

        Case 2
          With SaveFileDialog1
            .Filter = "SAR Calculator files (*scm)|*.scm"
            .FilterIndex = 2
            .RestoreDirectory = True
            .FileName = FileName

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
              Dim MyFile2 As System.IO.StreamWriter
              MyFile2 = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
              OpenWriter = MyFile2
              MyFile2.WriteLine("Coastal Drift Plot")
              MyFile2.WriteLine(PlotType)

              ' The coastal datums come from the radian arrays converted back to degrees, not from
              ' the Latitude and Longitude strings.
              For X = 1 To PlotType
                MyFile2.WriteLine(SearchRadius(X))
                MyFile2.WriteLine(RadToDeg(DatumLat(X)) & ", " & RadToDeg(DatumLong(X)))
              Next X

              If PlotType = 1 Then
                MyFile2.WriteLine("blank")
                MyFile2.WriteLine("blank")
              End If

              Dim temp1 As String = ""
              X = 0
              Dim J As Integer
              For Y = 1 To PlotType
                ' Coastal areas use three vertices each, read from indices 0–2 and then 3–5.
                For J = 1 To 3
                  PlotSta = ConvLatDegDec(Latitude(X))
                  If Mid(Latitude(X), Len(Latitude(X)), 1) = "S" Then PlotSta = PlotSta * -1
                  TempCoords = ConvLonDegDec(Longitude(X))
                  If Mid(Longitude(X), Len(Longitude(X)), 1) = "W" Then TempCoords = TempCoords * -1
                  If J = 1 Then
                    If Y = 1 Then
                      temp1 = temp1 & PlotSta & ", " & TempCoords
                    ElseIf Y = 2 Then
                      temp1 = temp1 & vbNewLine & PlotSta & ", " & TempCoords
                    End If
                  Else
                    temp1 = temp1 & vbNewLine & PlotSta & ", " & TempCoords
                  End If
                  X = X + 1
                Next J
                X = 3
              Next Y
              MyFile2.WriteLine(temp1)

              MyFile2.WriteLine("Bounds")

              temp1 = ""
              If PlotType = 1 Then
                For X = 1 To 4
                  temp1 = temp1 & CnrCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), X) & vbNewLine
                Next X
              Else
                temp1 = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 2)
              End If

              MyFile2.WriteLine(temp1)

              MyFile2.Close()

              MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
            End If

          End With
      End Select
    Catch ex As Exception
      ' The writer is closed here if it was opened, and any error from closing is ignored, so the
      ' file handle is released. Content written before the failure stays in the file.
      If OpenWriter IsNot Nothing Then
        Try
          OpenWriter.Close()
        Catch
        End Try
      End If
      MsgBox("An error has occured generating the Mapping file.", MsgBoxStyle.Critical, "SAR Calculator")
    End Try

  End Sub

  Private Sub GoogleMapsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' The datum label text is appended to the place URL as-is, and the shell opens it. Any failure
    ' is reported rather than thrown.
    Dim mLink As String = "https://www.google.com.au/maps/place/" & lblDatum.Text

    Try
      Process.Start(mLink)
    Catch ex As Exception
      MsgBox("Unable to process request", MsgBoxStyle.Information, "Google Maps")
    End Try
  End Sub

  Private Sub mnuTxtPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
      TxtPlot()
    Catch ex As Exception
      MsgBox("An error has occured creating the file.", MsgBoxStyle.Critical, "SAR Calculator")
    End Try
  End Sub


  ''' <summary>
  ''' Oceanic plots choose between the datum and route PDFs based on PlotType. Coastal plots always
  ''' use PDFCotPlot, whatever the PlotType.
  ''' </summary>
  Private Sub mnuPDFPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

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
      MsgBox("An error has occured. Please make sure that all fields are complete before proceeding and that the file isn't already open.", MsgBoxStyle.Critical, "SAR Calculator")
    End Try

  End Sub


  Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
      PrtPreview.Document = PrtDoc
      ' The preview clears frmMenu's TopMost, not this form's, and sets it back to True after the
      ' preview closes.
      frmMenu.TopMost = False
      PrtPreview.ShowDialog()
      frmMenu.TopMost = True
    Catch ex As Exception
      MsgBox("An error has occured printing the solution", MsgBoxStyle.Critical, "SAR Calculator")
    End Try
  End Sub

  Private Sub mnuWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    StartWizard()
  End Sub

  ''' <summary>
  ''' Builds a 12-character date-time group from the picked date: two-digit day and month and a
  ''' four-digit year, in the order SARC_DTG selects, followed by four time digits.
  ''' </summary>
  Private Sub dtTarget_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Dim mDate As Date = dtTarget.Value

    Dim mDays As String = Format(mDate.Day, "00")
    Dim mMonth As String = Format(mDate.Month, "00")
    Dim mYear As String = Format(mDate.Year, "0000")

    Dim mTime As String

    ' The time is the current UTC hours and minutes only when the picked date equals today's UTC
    ' date; otherwise it is midnight. An SARC_DTG value other than 1–3 leaves the text box
    ' unchanged.
    If mDate.Date <> System.DateTime.UtcNow.Date Then
      mTime = "0000"
    Else
      mTime = Format(System.DateTime.UtcNow.Hour, "00") & Format(System.DateTime.UtcNow.Minute, "00")
    End If

    Select Case SARC_DTG
      Case 1
        txtLKPDTG.Text = mDays & mMonth & mYear & mTime
      Case 2
        txtLKPDTG.Text = mMonth & mDays & mYear & mTime
      Case 3 ''ISO Date format
        txtLKPDTG.Text = mYear & mMonth & mDays & mTime
    End Select

    txtLKPDTG.Focus()

  End Sub


  Private Sub btnRoute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' Source is set to 1 before the route editor opens modally, with the same TopMost handling
    ' used elsewhere in this form.
    frmRouteEditor.Source = 1
    If TopMost = True Then
      TopMost = False
      frmRouteEditor.ShowDialog()
      TopMost = True
    Else
      frmRouteEditor.ShowDialog()
    End If
  End Sub


End Class
