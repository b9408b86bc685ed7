' Builds a two-datum coastal drift plan and writes the results to the form, then exports drift
' data as a map file. CoastalMultiDatum checks the inputs and drifts the LKP along two vectors
' over a great circle. It does this once for the start-of-search time and once for the
' end-of-search time, picks a datum and a radius for each, and classifies how the two search
' circles overlap. It fills the form-level arrays Latitude, Longitude, DatumLat, DatumLong,
' SearchRadius and DriftLine. Window_SARC_Map_File later reads those arrays, so its coastal output
' reflects the last CoastalMultiDatum run.
Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Produces the coastal plan from the text boxes and writes it into the form-level arrays and
    ''' the result labels. On success it enables the output menus. Every failure path ends with the
    ''' labels cleared and Processed set False.
    ''' </summary>
    Public Sub CoastalMultiDatum()
        Try
            ' Each of the four text fields must be non-empty, and the LKP time must give a nonzero
            ' Val. Val reads only the leading number, so a date string passes when it starts with
            ' a nonzero digit. Any failure shows the message and jumps to Invalid.
            If txtStartSearch.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo Invalid
            End If
            If txtEndSearch.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo Invalid
            End If
            If txtFEx.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo Invalid
            End If
            If txtFEy.Text = "" Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo Invalid
            End If
            If Val(txtLKPDTG.Text) = 0 Then
                MsgBox("Please check that all fields have a value.", MsgBoxStyle.Exclamation, "SAR Calculator")
                GoTo Invalid
            End If
            ' Clearing these labels first keeps a failed or unclassified run from showing results
            ' left over from an earlier one.
            lblDatum.Text = ""
            lblRad.Text = ""
            Dim index1, i, index3, j As Integer              'three dimensions for each datum (0) loc (1) start (2) finish
            Dim DatePDTG, SearchDate, EndDate As Date
            Dim Time(0 To 2), DriftTime(0 To 2) As Single
            index1 = 1
            DatePDTG = CDate(txtLKPDTG.Text)
            SearchDate = CDate(txtStartSearch.Text)
            EndDate = CDate(txtEndSearch.Text)
            ' Times are elapsed hours from the LKP, counted in whole minutes. For example, an LKP
            ' at 10:00 and a search start at 13:30 give 210 minutes, which is 3.5 hours.
            Time(1) = CSng(DateDiff(DateInterval.Minute, DatePDTG, SearchDate) / 60)
            Time(2) = CSng(DateDiff(DateInterval.Minute, DatePDTG, EndDate) / 60)
            ' DriftTime(0) drives the first pass (the search start) and DriftTime(1) the second
            ' pass (the search end).
            DriftTime(0) = CSng(DateDiff(DateInterval.Minute, DatePDTG, SearchDate) / 60)
            DriftTime(1) = CSng(DateDiff(DateInterval.Minute, DatePDTG, EndDate) / 60)
            ' Slots 0 and 3 both hold the LKP. Each pass writes its two drifted points into the
            ' next two slots, so pass j uses slots 3j to 3j+2.
            Latitude(0) = txtLat.Text & cmbLat.SelectedItem
            Longitude(0) = txtLong.Text & cmbLong.SelectedItem
            Latitude(3) = txtLat.Text & cmbLat.SelectedItem
            Longitude(3) = txtLong.Text & cmbLong.SelectedItem
            Dim LatR(0 To 12), LongR(0 To 12) As Double
            Dim z, y As Integer
            Dim BoolCalcNoTime As Boolean
            Dim AddSpeed As Single
            z = 1
            i = 0
            ' i is the base slot of the current pass. It is 0 on the first iteration and set to 3
            ' at the end of it. Both passes parse the start point from Latitude(0) and
            ' Longitude(0).
            For j = 0 To 1
                ' The hemisphere letter is read at fixed character positions: 9 for latitude and
                ' 10 for longitude. S or W makes the decimal value negative.
                LatR(i) = modFunctions.ConvLatDegDec(Latitude(0))
                If Mid(Latitude(0), 9, 1) = "S" Then LatR(i) = LatR(i) * -1
                ' A position that fails the check is cleared from the box and the array, and the
                ' run stops at Invalid.
                If modFunctions.CheckLatitude(LatR(i), Latitude(0)) = False Then
                    If Latitude(0) = txtLat.Text Then txtLat.Text = ""
                    Latitude(0) = ""
                    If j = 0 Then txtLat.Text = ""
                    GoTo Invalid
                End If
                LongR(i) = modFunctions.ConvLonDegDec(Longitude(0))
                If Mid(Longitude(0), 10, 1) = "W" Then LongR(i) = LongR(i) * -1
                If modFunctions.CheckLongitude(LongR(i), Longitude(j * 3)) = False Then
                    If Longitude(0) = txtLong.Text Then txtLong.Text = ""
                    Longitude(0) = ""
                    If j = 0 Then txtLong.Text = ""
                    GoTo Invalid
                End If
                ' Degrees are converted to radians because the spherical trigonometry below works
                ' in radians.
                LatR(i) = LatR(i) * Math.PI / 180
                LongR(i) = LongR(i) * Math.PI / 180
                Dim SumLat, SumLong As Double
                SumLat = LatR(i)
                SumLong = LongR(i)
                ' A blank bearing is written back as 000. A zero speed is written back as 0 and
                ' marks the first drift vector as no movement.
                If txtBrg2.Text = "" Then txtBrg2.Text = "000"
                If Val(txtKts2.Text) = 0 Then
                    txtKts2.Text = "0"
                    BoolCalcNoTime = True
                End If
                Dim Dist As Single
                Dim Run As Double
                Dim DriftLat, DriftLong As Double
                ' BoolCalcNoTime is declared outside the loop and is never reset. Once it is set
                ' on the first pass it also holds on the second.
                If BoolCalcNoTime = True Then
                    DriftLat = LatR(i)
                    DriftLong = LongR(i)
                Else
                    ' 0.000290888… equals π/10800 and converts nautical miles to radians of arc,
                    ' since one nautical mile is one minute of arc. 0.0174532… is π/180. For
                    ' example, 2 knots for 3.5 hours gives 7 nm, which is about 0.00204 rad.
                    Dist = CSng(0.0002908882086657216 * Val(CDbl(txtKts2.Text) * DriftTime(j)))
                    Run = 0.017453292519943295 * Val(txtBrg2.Text)
                    If CheckLatitude(LatR(i), Latitude(0)) = False Then Exit Sub
                    If CheckLongitude(LongR(i), Longitude(0)) = False Then Exit Sub
                    ' This is the great-circle destination formula: start latitude, angular
                    ' distance Dist and true course Run give the new latitude. The longitude then
                    ' comes from asin(sin Run·sin Dist / cos newLat).
                    DriftLat = Math.Asin((Math.Sin(SumLat) * Math.Cos(Dist)) + (Math.Cos(SumLat) * Math.Sin(Dist) * Math.Cos(Run)))
                    ' At a pole cos(DriftLat) is zero, so the longitude is kept rather than
                    ' divided by zero. The +PI and −PI terms cancel each other.
                    If Math.Cos(DriftLat) = 0 Then
                        DriftLong = SumLong
                    Else
                        DriftLong = SumLong + Math.Asin(Math.Sin(Run) * Math.Sin(Dist) / Math.Cos(DriftLat)) + Math.PI - Math.PI
                    End If
                End If
                ' Slot i+1 holds the end of the first vector, which becomes the start of the
                ' second vector.
                LatR(i + 1) = DriftLat
                LongR(i + 1) = DriftLong
                SumLat = LatR(i + 1)
                SumLong = LongR(i + 1)
                Latitude(i + 1) = ConvLatDecDeg(DriftLat * 180 / Math.PI)
                Longitude(i + 1) = ConvLonDecDeg(DriftLong * 180 / Math.PI)
                If txtBrg.Text = "" Then txtBrg.Text = "000"
                ' VB keeps a local declared inside a loop without an initializer alive across
                ' iterations. As a result, a True set on the first pass is still True on the
                ' second.
                Dim BoolPlotNoTime As Boolean
                If Val(txtKts.Text) = 0 Then
                    txtKts.Text = "0"
                    BoolPlotNoTime = True
                End If
                If BoolPlotNoTime = True Then
                    DriftLat = LatR(i + 1)
                    DriftLong = LongR(i + 1)
                Else
                    Dim SpeedAdjustment As Single
                    ' The second vector's speed is linear in the entered knots, using LR(0) as the
                    ' factor and LR(1) as the offset. That speed is multiplied by the drift hours
                    ' and converted to radians of arc as above.
                    SpeedAdjustment = CSng((CDbl(Val(txtKts.Text)) * CDbl(LR(0))) + CDbl(LR(1)))
                    Dist = CSng(Val(DriftTime(j)) * SpeedAdjustment)
                    Dist = CSng(0.0002908882086657216 * Dist)
                    ' The entered bearing is passed through modFunctions.RevBrg before it becomes
                    ' the course in radians. CInt rounds a fractional Val.
                    Run = 0.017453292519943295 * modFunctions.RevBrg(CInt(Val(txtBrg.Text)))
                    DriftLat = Math.Asin((Math.Sin(SumLat) * Math.Cos(Dist)) + (Math.Cos(SumLat) * Math.Sin(Dist) * Math.Cos(Run)))
                    If Math.Cos(DriftLat) = 0 Then
                        DriftLong = SumLong
                    Else
                        DriftLong = SumLong + Math.Asin(Math.Sin(Run) * Math.Sin(Dist) / Math.Cos(DriftLat)) + Math.PI - Math.PI
                    End If
                End If
                ' Slot i+2 is the fully drifted position for this pass.
                LatR(i + 2) = DriftLat
                LongR(i + 2) = DriftLong
                Latitude(i + 2) = ConvLatDecDeg(DriftLat * 180 / Math.PI)
                Longitude(i + 2) = ConvLonDecDeg(DriftLong * 180 / Math.PI)
                ' The bearing and distance are measured from the LKP to the drifted point. The
                ' drift rate is the distance divided by the drift hours, formatted to two
                ' decimals.
                DriftLine(j + 1) = CInt(Format(modFunctions.BrgPtToPt(LatR(i + 0), LatR(i + 2), LongR(i + 0), LongR(i + 2)), "000"))
                DriftDist(j + 1) = modFunctions.DistRadtoNM(modFunctions.Distance(LatR(i + 0), LatR(i + 2), LongR(i + 0), LongR(i + 2)))
                DriftRate(j + 1) = CSng(Format((DriftDist(j + 1) / Val(DriftTime(j))), "##.##"))
                Dim AddRadiusDe As Single
                ' numDe is a percentage of the drift distance. For example, 20 nm at 30 gives 6
                ' nm.
                AddRadiusDe = DriftDist(j + 1) * CSng(numDe.Value) / 100
                ' The datum defaults to the fully drifted point.
                DatumLat(j + 1) = LatR(i + 2)
                DatumLong(j + 1) = LongR(i + 2)
                ' If the drift time is 4 hours or less and the drift distance is 4 nm or less, the
                ' datum stays at the LKP and the label shows the LKP text. Under 6 hours the
                ' radius is 6. From 6 hours on, the percentage part is added. A negative time,
                ' meaning a search before the LKP, takes the first branch.
                If Val(DriftTime(j)) <= 4 Then
                    If DriftDist(j + 1) <= 4 Then
                        AddSpeed = 6.0!
                        lblDatum.Text = Latitude(i) & "  " & Longitude(i)
                        DatumLat(j + 1) = LatR(i)
                        DatumLong(j + 1) = LongR(i)
                    Else
                        AddSpeed = 6.0!
                    End If
                ElseIf Val(DriftTime(j)) < 6 Then
                    AddSpeed = 6.0!
                ElseIf Val(DriftTime(j)) >= 6 Then
                    AddSpeed = AddRadiusDe + 6.0!
                End If
                ' The radius is rounded up to whole miles. For example, 8 hours, a 10 nm drift and
                ' numDe 25 give 2.5 + 6 = 8.5, which becomes 9.
                SearchRadius(j + 1) = CInt(Math.Ceiling(AddSpeed))
                ' The drift line is measured again to the datum actually chosen, which may be the
                ' LKP.
                DriftLine(j + 1) = CInt(Format(modFunctions.BrgPtToPt(LatR(i + 0), DatumLat(j + 1), LongR(i + 0), DatumLong(j + 1)), "000"))
                index1 = index1 + 2
                z = 7
                i = 3
            Next
            ' DatBrg, the bearing from datum 1 to datum 2, orients the area figure in cases 0 and
            ' 2.
            DatBrg = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
            Dim MyType As Integer
            ' Only results 0 to 2 are handled. Any other value leaves lblRad and lblArea as they
            ' were after the clearing above.
            MyType = SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), SearchRadius(1), SearchRadius(2))
            Select Case MyType
                Case 0
                    'Nonoverlapping Rectangle (Squares next to each other), Trapezoid
                    If SearchRadius(1) = SearchRadius(2) Then
                        lblRad.Text = "Rectangle"
                    Else
                        lblRad.Text = "Trapezoid"
                    End If
                    ' The text DriftedRoute returns, called here with 4 as its last argument,
                    ' becomes the area label.
                    lblArea.Text = modFunctions.DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DatBrg, 4)
                    ' The datum shown for two separate areas is the midpoint between the two
                    ' datums.
                    lblDatum.Text = MidPt(DatumLat(2), DatumLat(1), DatumLong(2), DatumLong(1))
                Case 1
                    'Single Circle or Square of sectors
                    Dim Area As Integer = SearchRadius(2) ^ 2 * Math.PI
                    lblRad.Text = "Circle or Square"
                    ' The area is the second circle's, pi r², and the bounded figure the square
                    ' around it, (2r)². A radius of 8 gives 201 (256 Bounded).
                    lblArea.Text = Format(Area, "#,###") & " (" & Format(SearchRadius(2) * 2 * (SearchRadius(2) * 2), "#,###") & " Bounded)"
                    ' The datum label shows the second datum, converted from radians to degree
                    ' text.
                    lblDatum.Text = modFunctions.ConvLatDecDeg(modFunctions.RadToDeg(DatumLat(2))) & "  " & modFunctions.ConvLonDecDeg(modFunctions.RadToDeg(DatumLong(2)))
                Case 2
                    'Constracting Rectangles (Circle in Square)
                    Dim cen As String
                    Dim lat, lng As Double
                    ' The first circle's centre is moved from datum 1 along DriftLine(2) by the
                    ' difference in radii. For example, radii of 6 and 9 move it 3 nm.
                    cen = modFunctions.BrgDistToCoord(DatumLat(1), DatumLong(1), modFunctions.DegToRad(DriftLine(2)), modFunctions.DistNMtoRad(SearchRadius(2) - SearchRadius(1)))
                    ' The returned coordinate is parsed by fixed position. Latitude is characters
                    ' 1 to 9, with the hemisphere at character 9. Longitude runs from character 12
                    ' up to the next-to-last character, with the hemisphere at character 21.
                    lat = modFunctions.ConvLatDegDec(Mid(cen, 1, 9))
                    If Mid(cen, 9, 1) = "S" Then lat *= -1
                    lng = modFunctions.ConvLonDegDec(Mid(cen, 12, Len(cen) - 12))
                    If Mid(cen, 21, 1) = "W" Then lng *= -1
                    lblRad.Text = "Rectangle"
                    ' Both ends use the second radius, so the figure is a rectangle from the moved
                    ' centre to datum 2.
                    lblArea.Text = modFunctions.DriftedRoute(modFunctions.DegToRad(lat), modFunctions.DegToRad(lng), DatumLat(2), DatumLong(2), SearchRadius(2), SearchRadius(2), DatBrg, 4)
                    lblDatum.Text = modFunctions.MidPt(DatumLat(2), modFunctions.DegToRad(lat), DatumLong(2), modFunctions.DegToRad(lng))
            End Select
            ' Save As is enabled only when SavedFile is a non-empty string.
            mnuSave.Enabled = True
            If Me.SavedFile > "" Then mnuSaveAs.Enabled = True
            btnProcess.Enabled = True
            mnuTxtPlot.Enabled = True
            mnuPrint.Enabled = True
            mnuPDFPlot.Enabled = True
            mnuCoords.Enabled = True
            mnuSARCMap.Enabled = True
            If Wizard(1) = True Then btnWizard.Visible = True
            If FileName = "" Then
                Me.Text = "Drift Planning (WS 1}"
            Else
                Me.Text = MyTitle
            End If
            ' Processed and BoolDirty are set only on this success path.
            Processed = True
            BoolDirty = True
        Catch ex As Exception
            ' The reset matches the one at Invalid, with an added message for the unexpected
            ' error.
            lblRad.Text = ""
            lblArea.Text = ""
            lblDatum.Text = ""
            mnuSave.Enabled = False
            mnuSaveAs.Enabled = False
            mnuTxtPlot.Enabled = False
            mnuPrint.Enabled = False
            mnuPDFPlot.Enabled = False
            mnuCoords.Enabled = False
            mnuSARCMap.Enabled = False
            btnWizard.Visible = False
            Processed = False
            MsgBox("There was an error processing the drift plan." & vbNewLine & "Please check that all fields are completed and correct.", MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try
        ' This exit keeps a successful run from falling through into the reset below.
        Exit Sub
' Reached through GoTo from the checks above. The validation message, if any, has already been
' shown.
Invalid:
        lblRad.Text = ""
        lblArea.Text = ""
        lblDatum.Text = ""
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        mnuTxtPlot.Enabled = False
        mnuPrint.Enabled = False
        mnuPDFPlot.Enabled = False
        mnuCoords.Enabled = False
        mnuSARCMap.Enabled = False
        btnWizard.Visible = False
        Processed = False
    End Sub

    ''' <summary>
    ''' Asks for a file name and writes a map file. The file contains a title line and a datum
    ''' count, then each datum's radius and decimal position, then the track points, then a Bounds
    ''' block from DriftedRoute. CalcType selects the oceanic (1) or coastal (2) layout. Any other
    ''' value writes nothing.
    ''' </summary>
    Sub Window_SARC_Map_File()
        Dim i As Integer
        Select Case CalcType
            Case 1
                Dim DefaultName As String
                If PlotType = 1 Then
                    DefaultName = "Oceanic Datum Plot.scm"
                Else
                    DefaultName = "Oceanic Route Plot.scm"
                End If
                Try
                    SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
                    SaveFileDialog1.FilterIndex = 2
                    SaveFileDialog1.RestoreDirectory = True
                    SaveFileDialog1.FileName = DefaultName
                    If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                        Dim fSC As System.IO.StreamWriter
                        ' Passing False overwrites an existing file instead of appending to it.
                        fSC = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                        fSC.WriteLine("Maritime Drift Area")
                        ' The 2 is the number of radius-and-datum blocks that follow.
                        fSC.WriteLine(2)
                        Dim j, k, mylength, mylen As Integer
                        Dim Lat As Double
                        Dim Lon As Double
                        Dim line As String
                        ' The oceanic datums are read from the text slots 5 and 11. Each is
                        ' written as its radius line, followed by a "lat, lon" line in signed
                        ' decimal degrees.
                        i = 5
                        j = 1
                        Do Until j = 3
                            fSC.WriteLine(SearchRadius(j))
                            Lat = modFunctions.ConvLatDegDec(Latitude(i))
                            mylength = Len(Latitude(i))
                            ' Here the hemisphere letter is taken as the last character of the
                            ' string.
                            If Mid(Latitude(i), mylength, 1) = "S" Then Lat = Lat * -1
                            Lon = modFunctions.ConvLonDegDec(Longitude(i))
                            mylength = Len(Longitude(i))
                            If Mid(Longitude(i), mylength, 1) = "W" Then Lon = Lon * -1
                            fSC.WriteLine(Lat & ", " & Lon)
                            i = 11
                            j = j + 1
                        Loop
                        ' The track is five points per pass: slots 0 to 4, then 6 to 10. Points
                        ' are joined with newlines, so the last point has no trailing newline.
                        ' line starts unassigned and concatenates as an empty string.
                        i = 0
                        k = 1
                        Do Until k = 3
                            mylen = 1
                            Do Until mylen = 6
                                Lat = modFunctions.ConvLatDegDec(Latitude(i))
                                mylength = Len(Latitude(i))
                                If Mid(Latitude(i), mylength, 1) = "S" Then Lat = Lat * -1
                                Lon = modFunctions.ConvLonDegDec(Longitude(i))
                                mylength = Len(Longitude(i))
                                If Mid(Longitude(i), mylength, 1) = "W" Then Lon = Lon * -1
                                If mylen = 1 Then
                                    If k = 1 Then line = line & Lat & ", " & Lon
                                    If k = 2 Then line = line & vbNewLine & Lat & ", " & Lon
                                Else
                                    line = line & vbNewLine & Lat & ", " & Lon
                                End If
                                i = i + 1
                                mylen = mylen + 1
                            Loop
                            i = 6
                            k = k + 1
                        Loop
                        fSC.WriteLine(line)
                        fSC.WriteLine("Bounds")
                        line = ""
                        ' The Bounds block comes from DriftedRoute with 2 as its last argument.
                        ' The bearing is DriftLine(2), not the DatBrg used for the on-screen area.
                        line = modFunctions.DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 2)
                        fSC.WriteLine(line)
                        fSC.Close()
                        MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
                    End If
                Catch ex As Exception
                    ' The full exception text is shown before the general message.
                    MsgBox(ex.ToString)
                    MsgBox("An error has occured generating the Mapping file.", MsgBoxStyle.Critical, "SAR Calculator")
                End Try
            Case 2
                Dim DefaultName As String
                If PlotType = 1 Then
                    DefaultName = "Coastal Datum Plot.scm"
                Else
                    DefaultName = "Coastal Route Plot.scm"
                End If
                Try
                    SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
                    SaveFileDialog1.FilterIndex = 2
                    SaveFileDialog1.RestoreDirectory = True
                    SaveFileDialog1.FileName = DefaultName
                    If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                        Dim fSC As System.IO.StreamWriter
                        fSC = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                        fSC.WriteLine("Coastal Drift Area")
                        fSC.WriteLine(2)
                        Dim j, k, mylength, mylen As Integer
                        Dim Lat As Double
                        Dim Lon As Double
                        Dim line As String
                        ' The coastal datums come from the radian arrays, converted to decimal
                        ' degrees, instead of from the text slots.
                        For j = 1 To 2
                            fSC.WriteLine(SearchRadius(j))
                            fSC.WriteLine(modFunctions.RadToDeg(DatumLat(j)) & ", " & modFunctions.RadToDeg(DatumLong(j)))
                        Next
                        i = 0
                        k = 1
                        ' Coastal track is slots 0 to 2 then 3 to 5, the LKP and the two drifted
                        ' points of each pass. These are filled only by a successful
                        ' CoastalMultiDatum, which is the only place this menu item is enabled.
                        Do Until k = 3
                            mylen = 1
                            Do Until mylen = 4
                                Lat = modFunctions.ConvLatDegDec(Latitude(i))
                                mylength = Len(Latitude(i))
                                If Mid(Latitude(i), mylength, 1) = "S" Then Lat = Lat * -1
                                Lon = modFunctions.ConvLonDegDec(Longitude(i))
                                mylength = Len(Longitude(i))
                                If Mid(Longitude(i), mylength, 1) = "W" Then Lon = Lon * -1
                                If mylen = 1 Then
                                    If k = 1 Then line = line & Lat & ", " & Lon
                                    If k = 2 Then line = line & vbNewLine & Lat & ", " & Lon
                                Else
                                    line = line & vbNewLine & Lat & ", " & Lon
                                End If
                                i = i + 1
                                mylen = mylen + 1
                            Loop
                            i = 3
                            k = k + 1
                        Loop
                        fSC.WriteLine(line)
                        fSC.WriteLine("Bounds")
                        line = ""
                        ' The bounds are built the same way as in the oceanic case, from the
                        ' coastal datums and radii.
                        line = modFunctions.DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 2)
                        fSC.WriteLine(line)
                        fSC.Close()
                        MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                    MsgBox("An error has occured generating the Mapping file.", MsgBoxStyle.Critical, "SAR Calculator")
                End Try
        End Select
    End Sub
End Class
