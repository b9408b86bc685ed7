' Writes the current drift results to a text file the user chooses. TxtPlot builds a default file
' name from CalcType (1 writes Oceanic headers, 2 writes Coastal) and PlotType (1 drifted datum, 2
' drifted route), plus SearchWindow. It then writes a header and one of several position layouts,
' closes the file and tells the user. It calculates no drift itself: it reads form controls and
' class-level arrays such as Latitude, Longitude, PlotBrg, PlotDist, SearchRadius, DatumLat and
' DatumLong, so the calculation that fills them must already have run. The bounded-area section at
' the end passes those datums to BoxCoords, DriftedRoute, SrchRad_Overlap and BrgDistToCoord and
' writes the text they return.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form
	''' <summary>
	''' If the user cancels the dialog, the method only sets up the dialog and works out Hours. The
	''' file is created, overwritten and closed only when the user confirms.
	''' </summary>
	Public Sub TxtPlot()
		
		Dim Datum, AreaBound As String
		Dim i As Integer
		Dim x, y As Double
		Dim LatTmp(2), LongTmp(2) As Double
		Dim FileKC, DatumText As String
        Dim RadTmp As Integer
		Dim SendIt As Boolean 'Send to Printer/File
        Dim NewFile As IO.StreamWriter
		Dim DTG As Date 'Time from LKP to Datum Plot
		Dim DTG1, DTG2, DTG3, LKPDTG As Date
        Dim Hours As Single
		    Dim n As Integer 'Number of Hours from start of LKP time to end of search
		    Dim Z As Integer 'Looping Variable
		    Dim area As String
		
		Dim savefiledlg As String
		Dim RadFlag As Boolean
		Dim Line2 As String
		Dim Line3 As String
		Dim k As Integer
		
		' The suggested name depends on CalcType and PlotType, and SearchWindow switches to the
		' Area variant. For example, CalcType 2, PlotType 1 and SearchWindow True give Coastal
		' Datum Area Plot.txt. Any other CalcType leaves the name unset.
		Select Case CalcType
			Case 1
				If PlotType = 1 Then
					savefiledlg = "Oceanic Datum Plot.txt"
                    If SearchWindow Then savefiledlg = "Oceanic Datum Area Plot.txt"
				Else
					savefiledlg = "Oceanic Route Plot.txt"
                    If SearchWindow Then savefiledlg = "Oceanic Route Area Plot.txt"
				End If
			Case 2
				If PlotType = 1 Then
					savefiledlg = "Coastal Datum Plot.txt"
                    If SearchWindow Then savefiledlg = "Coastal Datum Area Plot.txt"
				Else
					savefiledlg = "Coastal Route Plot.txt"
                    If SearchWindow Then savefiledlg = "Coastal Route Area Plot.txt"
				End If
		End Select
		
		' The dialog lists only .txt files and reopens in the folder used last time. It starts
		' with the name chosen above.
		SaveFileDialog1.Filter = "SAR Calculator files (*.txt)|*.txt"
		SaveFileDialog1.FilterIndex = 2
		SaveFileDialog1.RestoreDirectory = True
		SaveFileDialog1.FileName = savefiledlg
		
		' For a datum plot, Hours is the time from the LKP to the search start. It is counted in
		' whole minutes and divided by 60, so 06:00 to 09:30 is 210 minutes, giving 3.5. The Val
		' test calls CDate only when the LKP text begins with a positive number.
		If PlotType = 1 Then 'Drifted Datum
			If Val(txtLKPDTG.Text) > 0 Then
				DTG1 = CDate(txtLKPDTG.Text)
				DTG2 = CDate(txtStartSearch.Text)
                Hours = DateDiff(DateInterval.Minute, DTG1, DTG2) / 60
			End If
		End If
		
		' For a route plot, the first route time DRteDTG(1) is the reference time instead. Both
		' route times and the search start must be readable by CDate, or the conversion raises an
		' error.
		If PlotType = 2 Then 'Drifted Route
			DTG1 = CDate(DRteDTG(1))
			DTG2 = CDate(DRteDTG(2))
            DTG3 = CDate(txtStartSearch.Text)
            Hours = DateDiff(DateInterval.Minute, DTG1, DTG3) / 60
		End If
		
		' area is the validity text written in each header: the search start alone, or start to
		' end when a search window is in use. UTC is appended to each time.
		If Not SearchWindow Then
			area = txtStartSearch.Text & "UTC"
		Else
			area = txtStartSearch.Text & "UTC to " & txtEndSearch.Text & "UTC"
		End If
		
		' Everything below runs only on OK. The writer is opened with append set to False, so any
		' existing file of that name is replaced.
		If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            NewFile = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)

			Select Case CalcType
				Case 1
					If PlotType = 1 Then
						NewFile.WriteLine("Calculation Type: Oceanic Drifted Datum")
					Else
						NewFile.WriteLine("Calculation Type: Oceanic Drifted Route")
					End If
					' The target label text and the validity period head every oceanic file. The
					' trailing vbNewLine leaves a blank line before the positions.
					NewFile.WriteLine("Drifted Target Type: " & lblTarget.Text)
					NewFile.WriteLine("Data Valid for: " & area & vbNewLine)
					'Positions of each object or plots of direction and distance
                    If PlotType = 2 And SearchWindow Then
                    Else
                        ' Every oceanic layout except a route with a search window is written
                        ' here. The first block uses positions 0 to 5, PlotBrg/PlotDist 0 to 4 and
                        ' SearchRadius(1). A route or a window adds a second block with positions
                        ' 6 to 11, PlotBrg/PlotDist 5 to 9 and SearchRadius(2).
                        NewFile.WriteLine("-----------------------------------------------")
                        If PlotType = 2 Then
                            ' Position 0 is labelled as the first route datum for a route and as
                            ' the LKP for a datum plot. The numbers that follow are the same in
                            ' both cases.
                            NewFile.WriteLine("1. Route Datum 1: " & Latitude(0) & " " & Longitude(0))
                        Else
                            If SearchWindow Then NewFile.WriteLine("Datum Plot for Start of Search Time")
                            NewFile.WriteLine("1. Target LKP: " & Latitude(0) & " " & Longitude(0))
                        End If
                        ' Each drifted position is followed by the bearing and distance from the
                        ' same step, written as bearing/distance. The PlotBrg and PlotDist index
                        ' runs one behind the Latitude index.
                        NewFile.WriteLine("2. Sea Current Position: " & Latitude(1) & " " & Longitude(1) & "; BD:" & PlotBrg(0) & "/" & PlotDist(0))
                        ' The wind current position is written only when chkWC is checked. Item 3
                        ' keeps its number either way, so items 4 to 8 never move.
                        If chkWC.Checked Then
                            NewFile.WriteLine("3. Wind Current Position: " & Latitude(2) & " " & Longitude(2) & "; BD:" & PlotBrg(1) & "/" & PlotDist(1))
                        Else
                            NewFile.WriteLine("3. Wind Current Position: Not Applied")
                        End If
                        NewFile.WriteLine("4. Leeway Drift Left Position: " & Latitude(3) & " " & Longitude(3) & "; BD:" & PlotBrg(2) & "/" & PlotDist(2))
                        NewFile.WriteLine("5. Leeway Drift Right Position: " & Latitude(4) & " " & Longitude(4) & "; BD:" & PlotBrg(3) & "/" & PlotDist(3))
                        NewFile.WriteLine("6. Search Area Datum Position: " & Latitude(5) & " " & Longitude(5) & "; BD:" & PlotBrg(4) & "/" & PlotDist(4))
                        NewFile.WriteLine("7. Search Radius: " & SearchRadius(1))
                        ' The area is the circle area pi times radius squared, cut to a whole
                        ' number by Int. A radius of 10 gives 314.159..., written as 314.
                        NewFile.WriteLine("8. Search Area SQNM: " & Int(((SearchRadius(1) ^ 2) * Math.PI)))
                        NewFile.WriteLine("Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)")
                        NewFile.WriteLine("-----------------------------------------------")
                        ' The second block is the second route datum for a route, or the
                        ' end-of-search datum for a datum plot with a window. It follows the same
                        ' pattern at positions 6 to 11.
                        If PlotType = 2 Or SearchWindow Then
                            If SearchWindow Then NewFile.WriteLine("Datum Plot for End of Search Time")
                            If PlotType = 2 Then
                                NewFile.WriteLine("9. Route Datum 2: " & Latitude(6) & " " & Longitude(6))
                            Else
                                NewFile.WriteLine("9. Target LKP: " & Latitude(6) & " " & Longitude(6))
                            End If
                            NewFile.WriteLine("10. Sea Current Position: " & Latitude(7) & " " & Longitude(7) & "; BD:" & PlotBrg(5) & "/" & PlotDist(5))
                            If chkWC.Checked Then
                                NewFile.WriteLine("11. Wind Current Position: " & Latitude(8) & " " & Longitude(8) & "; BD:" & PlotBrg(6) & "/" & PlotDist(6))
                            Else
                                NewFile.WriteLine("11. Wind Current Position: Not Applied")
                            End If
                            NewFile.WriteLine("12. Leeway Drift Left Position: " & Latitude(9) & " " & Longitude(9) & "; BD:" & PlotBrg(7) & "/" & PlotDist(7))
                            NewFile.WriteLine("13. Leeway Drift Right Position: " & Latitude(10) & " " & Longitude(10) & "; BD:" & PlotBrg(8) & "/" & PlotDist(8))
                            NewFile.WriteLine("14. Search Area Datum Position: " & Latitude(11) & " " & Longitude(11) & "; BD:" & PlotBrg(9) & "/" & PlotDist(9))
                            NewFile.WriteLine("15. Search Radius: " & SearchRadius(2))
                            NewFile.WriteLine("16. Search Area SQNM: " & Int(((SearchRadius(2) ^ 2) * Math.PI)))
                            If PlotType = 2 Then
                                NewFile.WriteLine("Note: All Bearings & Distances (BD) are referenced from the Route Datum 2 coordinates (9)")
                            Else
                                NewFile.WriteLine("Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (9)")
                            End If
                            NewFile.WriteLine("-----------------------------------------------")
                        End If
                        ' Skips the four-block route-with-window layout and goes straight to the
                        ' bounded-area section, which all oceanic layouts share.
                        GoTo JumpHere
                    End If

                    ' Reached only for an oceanic route with a search window. It writes four
                    ' blocks: the two route datums at the search start (positions 0 to 11, PlotBrg
                    ' 0 to 9, SearchRadius 1 and 2), then again at the search end.
                    NewFile.WriteLine("-----------------------------------------------")
                    NewFile.WriteLine("Datum Plot for Start of Search Time")
                    NewFile.WriteLine("1. Route Datum 1: " & Latitude(0) & " " & Longitude(0))
                    NewFile.WriteLine("2. Sea Current Position: " & Latitude(1) & " " & Longitude(1) & "; BD:" & PlotBrg(0) & "/" & PlotDist(0))
                    If chkWC.Checked Then
                        NewFile.WriteLine("3. Wind Current Position: " & Latitude(2) & " " & Longitude(2) & "; BD:" & PlotBrg(1) & "/" & PlotDist(1))
                    Else
                        NewFile.WriteLine("3. Wind Current Position: Not Applied")
                    End If
                    NewFile.WriteLine("4. Leeway Drift Left Position: " & Latitude(3) & " " & Longitude(3) & "; BD:" & PlotBrg(2) & "/" & PlotDist(2))
                    NewFile.WriteLine("5. Leeway Drift Right Position: " & Latitude(4) & " " & Longitude(4) & "; BD:" & PlotBrg(3) & "/" & PlotDist(3))
                    NewFile.WriteLine("6. Search Area Datum Position: " & Latitude(5) & " " & Longitude(5) & "; BD:" & PlotBrg(4) & "/" & PlotDist(4))
                    NewFile.WriteLine("7. Search Radius: " & SearchRadius(1))
                    NewFile.WriteLine("8. Search Area SQNM: " & Int(((SearchRadius(1) ^ 2) * Math.PI)))
                    NewFile.WriteLine("Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)")
                    ' A blank line separates the first route datum's block from the second within
                    ' the same search time.
                    NewFile.WriteLine()
                    NewFile.WriteLine("9. Route Datum 2: " & Latitude(6) & " " & Longitude(6))
                    NewFile.WriteLine("10. Sea Current Position: " & Latitude(7) & " " & Longitude(7) & "; BD:" & PlotBrg(5) & "/" & PlotDist(5))
                    If chkWC.Checked Then
                        NewFile.WriteLine("11. Wind Current Position: " & Latitude(8) & " " & Longitude(8) & "; BD:" & PlotBrg(6) & "/" & PlotDist(6))
                    Else
                        NewFile.WriteLine("11. Wind Current Position: Not Applied")
                    End If
                    NewFile.WriteLine("12. Leeway Drift Left Position: " & Latitude(9) & " " & Longitude(9) & "; BD:" & PlotBrg(7) & "/" & PlotDist(7))
                    NewFile.WriteLine("13. Leeway Drift Right Position: " & Latitude(10) & " " & Longitude(10) & "; BD:" & PlotBrg(8) & "/" & PlotDist(8))
                    NewFile.WriteLine("14. Search Area Datum Position: " & Latitude(11) & " " & Longitude(11) & "; BD:" & PlotBrg(9) & "/" & PlotDist(9))
                    NewFile.WriteLine("15. Search Radius: " & SearchRadius(2))
                    NewFile.WriteLine("16. Search Area SQNM: " & Int(((SearchRadius(2) ^ 2) * Math.PI)))
                    NewFile.WriteLine("Note: All Bearings & Distances (BD) are referenced from the Route Datum 2 coordinates (9)")
                    NewFile.WriteLine("-----------------------------------------------")

                    ' The end-of-search blocks repeat the numbers 1 to 16 but read positions 12 to
                    ' 23, PlotBrg/PlotDist 10 to 19 and SearchRadius 3 and 4.
                    NewFile.WriteLine("Datum Plot for End of Search Time")
                    NewFile.WriteLine("1. Route Datum 1: " & Latitude(12) & " " & Longitude(12))
                    NewFile.WriteLine("2. Sea Current Position: " & Latitude(13) & " " & Longitude(13) & "; BD:" & PlotBrg(10) & "/" & PlotDist(10))
                    If chkWC.Checked Then
                        NewFile.WriteLine("3. Wind Current Position: " & Latitude(14) & " " & Longitude(14) & "; BD:" & PlotBrg(11) & "/" & PlotDist(11))
                    Else
                        NewFile.WriteLine("3. Wind Current Position: Not Applied")
                    End If
                    NewFile.WriteLine("4. Leeway Drift Left Position: " & Latitude(15) & " " & Longitude(15) & "; BD:" & PlotBrg(12) & "/" & PlotDist(12))
                    NewFile.WriteLine("5. Leeway Drift Right Position: " & Latitude(16) & " " & Longitude(16) & "; BD:" & PlotBrg(13) & "/" & PlotDist(13))
                    NewFile.WriteLine("6. Search Area Datum Position: " & Latitude(17) & " " & Longitude(17) & "; BD:" & PlotBrg(14) & "/" & PlotDist(14))
                    NewFile.WriteLine("7. Search Radius: " & SearchRadius(3))
                    NewFile.WriteLine("8. Search Area SQNM: " & Int(((SearchRadius(3) ^ 2) * Math.PI)))
                    NewFile.WriteLine("Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)")
                    NewFile.WriteLine()
                    NewFile.WriteLine("9. Route Datum 2: " & Latitude(18) & " " & Longitude(18))
                    NewFile.WriteLine("10. Sea Current Position: " & Latitude(19) & " " & Longitude(19) & "; BD:" & PlotBrg(15) & "/" & PlotDist(15))
                    If chkWC.Checked Then
                        NewFile.WriteLine("11. Wind Current Position: " & Latitude(20) & " " & Longitude(20) & "; BD:" & PlotBrg(16) & "/" & PlotDist(16))
                    Else
                        NewFile.WriteLine("11. Wind Current Position: Not Applied")
                    End If
                    NewFile.WriteLine("12. Leeway Drift Left Position: " & Latitude(21) & " " & Longitude(21) & "; BD:" & PlotBrg(17) & "/" & PlotDist(17))
                    NewFile.WriteLine("13. Leeway Drift Right Position: " & Latitude(22) & " " & Longitude(22) & "; BD:" & PlotBrg(18) & "/" & PlotDist(18))
                    NewFile.WriteLine("14. Search Area Datum Position: " & Latitude(23) & " " & Longitude(23) & "; BD:" & PlotBrg(19) & "/" & PlotDist(19))
                    NewFile.WriteLine("15. Search Radius: " & SearchRadius(4))
                    NewFile.WriteLine("16. Search Area SQNM: " & Int(((SearchRadius(4) ^ 2) * Math.PI)))
                    NewFile.WriteLine("Note: All Bearings & Distances (BD) are referenced from the Route Datum 2 coordinates (9)")
                    NewFile.WriteLine("-----------------------------------------------")
JumpHere:

                    ' In the oceanic case Datum has not been assigned before this point. VB's &
                    ' treats its Nothing value as empty text, so the appending loops start from
                    ' nothing.
                    If PlotType = 1 And Not SearchWindow Then
                        ' A datum without a window gets a box: BoxCoords is called for i = 1 to 4
                        ' with the datum, radius and drift line, and each result goes on its own
                        ' line. The area written is the diameter squared, so a radius of 10 gives
                        ' 20 * 20 = 400.
                        For i = 1 To 4
                            Datum = Datum & BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), i) & vbNewLine
                        Next i
                        NewFile.WriteLine(vbNewLine & "DATUM BOUNDED AREA" & vbNewLine & "Area (sqnm): " & Format(SearchRadius(1) * 2 * (SearchRadius(1) * 2), "#,###") & vbNewLine & Datum)
                    ElseIf PlotType = 1 And SearchWindow Then
                        ' With a window, SrchRad_Overlap compares the start and end datums and
                        ' their two radii. Its result of 0, 1 or 2 decides how the combined area
                        ' is built; any other result writes no combined area.
                        Select Case SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), SearchRadius(1), SearchRadius(2))
                            Case 0
                                ' Both datums and both radii go to DriftedRoute with the end drift
                                ' line DriftLine(2) as the bearing. Its returned text is written
                                ' unchanged.
                                Datum = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)
                                NewFile.WriteLine(vbNewLine & "COMBINED DATUM BOUNDED AREA" & vbNewLine & Datum)
                            Case 1
                                For i = 1 To 4
                                    ' Only the end datum is boxed, using its own radius but the
                                    ' start drift line DriftLine(1). RadTmp is that diameter
                                    ' squared, so a radius of 12 gives 24 * 24 = 576.
                                    Datum = Datum & BoxCoords(DatumLat(2), DatumLong(2), SearchRadius(2), DriftLine(1), i) & vbNewLine
                                Next i
                                RadTmp = (SearchRadius(2) + SearchRadius(2)) * (SearchRadius(2) + SearchRadius(2))
                                NewFile.WriteLine(vbNewLine & "COMBINED DATUM BOUNDED AREA" & vbNewLine & "Area (sqnm): " & RadTmp & vbNewLine & Datum)
                            Case 2
                                ' The start point is moved from datum 1 along DriftLine(2) by the
                                ' difference between the radii; radii of 5 and 8 give a 3 nm move.
                                ' DriftedRoute then runs from that point to datum 2, using the end
                                ' radius for both ends.
                                Datum = BrgDistToCoord(DatumLat(1), DatumLong(1), DegToRad(DriftLine(2)), DistNMtoRad(SearchRadius(2) - SearchRadius(1)))
                                ' BrgDistToCoord returns text, so the position is parsed from
                                ' fixed character positions. Latitude comes from the first nine
                                ' characters and is made negative if character 9 is S. Longitude
                                ' comes from character 12 onward and is made negative if character
                                ' 21 is W. Both are then converted back to radians for
                                ' DriftedRoute.
                                y = ConvLatDegDec(Mid(Datum, 1, 9))
                                If Mid(Datum, 9, 1) = "S" Then y = y * -1
                                x = ConvLonDegDec(Mid(Datum, 12, Len(Datum) - 12))
                                If Mid(Datum, 21, 1) = "W" Then x = x * -1
                                Datum = DriftedRoute(DegToRad(y), DegToRad(x), DatumLat(2), DatumLong(2), SearchRadius(2), SearchRadius(2), DriftLine(2), 3)
                                NewFile.WriteLine(vbNewLine & "COMBINED DATUM BOUNDED AREA" & vbNewLine & Datum)
                        End Select
                    Else
                        ' For route plots, a window uses datums 5 and 6 with the SearchRad_New
                        ' radii. Otherwise datums 1 and 2 are used with SearchRadius 1 and 2. Both
                        ' cases use DatBrg as the bearing.
                        If PlotType = 2 And SearchWindow Then
                            Datum = DriftedRoute(DatumLat(5), DatumLong(5), DatumLat(6), DatumLong(6), SearchRad_New(1), SearchRad_New(2), DatBrg, 3)
                        Else
                            Datum = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DatBrg, 3)
                        End If
                        NewFile.WriteLine(vbNewLine & "COMBINED DATUM BOUNDED AREA" & vbNewLine & Datum)
                    End If
                    ' Closing the writer flushes the text to disk before the message box reports
                    ' that the file exists.
                    NewFile.Close()

				Case 2 'Coastal Datum
					If PlotType = 1 Then
						' The coastal file begins with a different header: target, LKP as typed,
						' LKP time and validity period.
						NewFile.WriteLine("Calculation Type: Coastal Drifted Datum")
					Else 'Drifted Route
						NewFile.WriteLine("Calculation Type: Coastal Drifted Route")
					End If
					' Each label is padded with Space(25 - Len(label)) so the values line up. For
					' example, TARGET: is 8 characters, gets 17 spaces, and its value starts at
					' character 26.
					NewFile.WriteLine("TARGET: " & Space(25 - Len("TARGET: ")) & lblTarget.Text)
					' The LKP is taken from the input boxes as typed, each number followed by the
					' hemisphere chosen in its combo box. No conversion is done.
					NewFile.WriteLine("LKP: " & Space(25 - Len("LKP: ")) & txtLat.Text & cmbLat.Text & "  " & txtLong.Text & cmbLong.Text)
					NewFile.WriteLine("LKP DTG: " & Space(25 - Len("LKP DTG: ")) & txtLKPDTG.Text & "UTC")
					NewFile.WriteLine("Data Valid for: " & Space(25 - Len("Data Valid for: ")) & area & vbNewLine)
					' Coastal output has four layouts: datum without a window, datum with a
					' window, route without a window, and route with a window in the final Else.
					If PlotType = 1 And Not SearchWindow Then
                        NewFile.WriteLine(UCase("Search Area Calculations"))
                        ' DatumLat and DatumLong hold radians, so each is converted to degrees
                        ' with RadToDeg and then to text before writing.
                        NewFile.WriteLine("Search Area Datum: " & Space(25 - Len("Search Area Datum: ")) & ConvLatDecDeg(RadToDeg(DatumLat(1))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(1))))
                        NewFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & SearchRadius(1))
                        NewFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Int(((SearchRadius(1) ^ 2) * Math.PI)) & vbNewLine)
                        NewFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(1) & " deg @ " & DriftDist(1) & " nm")
                        ' The format #0.## keeps at most two decimals and at least one whole
                        ' digit. A rate of 0.333 prints as 0.33 and 1.5 as 1.5.
                        NewFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & Format(DriftRate(1), "#0.##") & " kts" & vbNewLine)

						' Datum is cleared before the four BoxCoords calls append their lines to
						' it.
						Datum = ""
						For i = 1 To 4
							Datum = Datum & BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), i) & vbNewLine
						Next i
                        ' This area is the diameter squared, not the circle area printed above. A
                        ' radius of 10 gives 400 here against 314 above.
                        NewFile.WriteLine(vbNewLine & "DATUM BOUNDED AREA" & vbNewLine & "Area (sqnm): " & Format(SearchRadius(1) * 2 * SearchRadius(1) * 2, "#,###") & vbNewLine & Datum)
					ElseIf PlotType = 1 And SearchWindow Then
                        ' A datum with a window writes one block for the search start and one for
                        ' the search end. The combined area follows after this If block.
                        NewFile.WriteLine(UCase("Search Area Calculations"))
                        NewFile.WriteLine("-----------------------------------------------")
                        NewFile.WriteLine("Datum Plot for Start of Search Time")
                        NewFile.WriteLine("Search Datum: " & Space(25 - Len("Search Datum: ")) & ConvLatDecDeg(RadToDeg(DatumLat(1))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(1))))
                        NewFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & SearchRadius(1))
                        ' The format #,###,### rounds to a whole number with thousands separators.
                        ' A radius of 40 gives 5026.55..., printed as 5,027.
                        NewFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format(((SearchRadius(1) ^ 2) * Math.PI), "#,###,###"))
                        NewFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(1) & " deg ~ " & DriftDist(1) & " nm")
                        NewFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & Format(DriftRate(1), "#0.##") & " kts" & vbNewLine)
                        NewFile.WriteLine("-----------------------------------------------")

                        NewFile.WriteLine("Datum Plot for End of Search Time")
                        NewFile.WriteLine("Search Datum: " & Space(25 - Len("Search Datum: ")) & ConvLatDecDeg(RadToDeg(DatumLat(2))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(2))))
                        NewFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & SearchRadius(2))
                        NewFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format(((SearchRadius(2) ^ 2) * Math.PI), "#,###,###"))
                        ' The end drift lines appear only when DriftRate(2) is positive. A zero
                        ' rate leaves the end block with just the datum, radius and size.
                        If Val(DriftRate(2)) > 0 Then
                            NewFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(2) & " deg ~ " & DriftDist(2) & " nm")
                            NewFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & Format(DriftRate(2), "#0.##") & " kts" & vbNewLine)
                        End If
                        NewFile.WriteLine("-----------------------------------------------")

					ElseIf PlotType = 2 And Not SearchWindow Then
                        ' A route without a window writes its two search datums with their radii,
                        ' sizes and drift. The second drift pair is again written only for a
                        ' positive rate.
                        NewFile.WriteLine("-----------------------------------------------")
                        NewFile.WriteLine("Search Datum 1: " & Space(25 - Len("Search Datum 1: ")) & ConvLatDecDeg(RadToDeg(DatumLat(1))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(1))))
                        NewFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & SearchRadius(1))
                        NewFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format(((SearchRadius(1) ^ 2) * Math.PI), "#,###,###"))
                        NewFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(1) & " deg ~ " & DriftDist(1) & " nm")
                        NewFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & Format(DriftRate(1), "#0.##") & " kts" & vbNewLine)
                        NewFile.WriteLine("-----------------------------------------------")

                        NewFile.WriteLine("Search Datum 2: " & Space(25 - Len("Search Datum 2: ")) & ConvLatDecDeg(RadToDeg(DatumLat(2))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(2))))
                        NewFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & SearchRadius(2))
                        NewFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format(((SearchRadius(2) ^ 2) * Math.PI), "#,###,###"))
                        If Val(DriftRate(2)) > 0 Then
                            NewFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(2) & " deg ~ " & DriftDist(2) & " nm")
                            NewFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & Format(DriftRate(2), "#0.##") & " kts" & vbNewLine)
                        End If
                        NewFile.WriteLine("-----------------------------------------------")

					Else
                        ' A route with a window writes datums 1 and 2 for the search start and
                        ' datums 3 and 4 for the end, each with the matching SearchRadius. The
                        ' drift lines for datum 3 are always written; those for datums 2 and 4
                        ' depend on their rates.
                        NewFile.WriteLine("-----------------------------------------------")
                        NewFile.WriteLine("Datum Plot for Start of Search Time")

                        NewFile.WriteLine("Search Datum 1: " & Space(25 - Len("Search Datum 1: ")) & ConvLatDecDeg(RadToDeg(DatumLat(1))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(1))))
                        NewFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & SearchRadius(1))
                        NewFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format(((SearchRadius(1) ^ 2) * Math.PI), "#,###,###"))
                        NewFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(1) & " deg ~ " & DriftDist(1) & " nm")
                        NewFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & Format(DriftRate(1), "#0.##") & " kts" & vbNewLine)

                        NewFile.WriteLine("Search Datum 2: " & Space(25 - Len("Search Datum 2: ")) & ConvLatDecDeg(RadToDeg(DatumLat(2))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(2))))
                        NewFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & SearchRadius(2))
                        NewFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format(((SearchRadius(2) ^ 2) * Math.PI), "#,###,###"))
                        If Val(DriftRate(2)) > 0 Then
                            NewFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(2) & " deg ~ " & DriftDist(2) & " nm")
                            NewFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & Format(DriftRate(2), "#0.##") & " kts" & vbNewLine)
                        End If
                        NewFile.WriteLine("-----------------------------------------------")
                        NewFile.WriteLine("Datum Plot for End of Search Time")

                        ' Datum 3 is padded using the length of the Search Datum 1 label. The
                        ' labels have the same length, so the value still lines up.
                        NewFile.WriteLine("Search Datum 3: " & Space(25 - Len("Search Datum 1: ")) & ConvLatDecDeg(RadToDeg(DatumLat(3))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(3))))
                        NewFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & SearchRadius(3))
                        NewFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format(((SearchRadius(3) ^ 2) * Math.PI), "#,###,###"))
                        NewFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(3) & " deg ~ " & DriftDist(3) & " nm")
                        NewFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & Format(DriftRate(3), "#0.##") & " kts" & vbNewLine)


                        NewFile.WriteLine("Search Datum 4: " & Space(25 - Len("Search Datum 2: ")) & ConvLatDecDeg(RadToDeg(DatumLat(4))) & "  " & ConvLonDecDeg(RadToDeg(DatumLong(4))))
                        NewFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & SearchRadius(4))
                        NewFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format(((SearchRadius(4) ^ 2) * Math.PI), "#,###,###"))
                        If Val(DriftRate(4)) > 0 Then
                            NewFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(4) & " deg ~ " & DriftDist(4) & " nm")
                            NewFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & Format(DriftRate(4), "#0.##") & " kts" & vbNewLine)
                        End If
                        NewFile.WriteLine("-----------------------------------------------")

					End If
					
					' For a datum with a window, the combined area uses the same overlap handling
					' as the oceanic case. A datum without a window already wrote its box above
					' and adds nothing here.
					If PlotType = 1 And SearchWindow Then
                        Select Case SrchRad_Overlap(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2), SearchRadius(1), SearchRadius(2))
                            Case 0
                                Datum = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)
                                NewFile.WriteLine(vbNewLine & "COMBINED DATUM BOUNDED AREA" & vbNewLine & Datum)
                            Case 1
                                ' Datum was never assigned in the coastal datum-with-window
                                ' branch, so this loop also starts from empty text.
                                For i = 1 To 4
                                    Datum = Datum & BoxCoords(DatumLat(2), DatumLong(2), SearchRadius(2), DriftLine(1), i) & vbNewLine
                                Next i
                                RadTmp = (SearchRadius(2) + SearchRadius(2)) * (SearchRadius(2) + SearchRadius(2))
                                NewFile.WriteLine(vbNewLine & "COMBINED DATUM BOUNDED AREA" & vbNewLine & "Area (sqnm): " & RadTmp & vbNewLine & Datum)
                            Case 2
                                Datum = BrgDistToCoord(DatumLat(1), DatumLong(1), DegToRad(DriftLine(2)), DistNMtoRad(SearchRadius(2) - SearchRadius(1)))
                                y = ConvLatDegDec(Mid(Datum, 1, 9))
                                If Mid(Datum, 9, 1) = "S" Then y = y * -1
                                x = ConvLonDegDec(Mid(Datum, 12, Len(Datum) - 12))
                                If Mid(Datum, 21, 1) = "W" Then x = x * -1
                                Datum = DriftedRoute(DegToRad(y), DegToRad(x), DatumLat(2), DatumLong(2), SearchRadius(2), SearchRadius(2), DriftLine(2), 3)
                                NewFile.WriteLine(vbNewLine & "COMBINED DATUM BOUNDED AREA" & vbNewLine & Datum)
                        End Select
                    ElseIf PlotType = 2 Or SearchWindow Then
                        NewFile.WriteLine("COMBINED DATUM BOUNDED AREA")
						If PlotType = 2 And SearchWindow Then
						    ' Same choice as the oceanic route case: a window uses datums 5 and 6
						    ' with SearchRad_New, otherwise datums 1 and 2 with SearchRadius.
						    Datum = DriftedRoute(DatumLat(5), DatumLong(5), DatumLat(6), DatumLong(6), SearchRad_New(1), SearchRad_New(2), DatBrg, 3)
					    Else
						    Datum = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DatBrg, 3)
					    End If
                        NewFile.WriteLine(Datum)
					End If
                    ' The coastal output is closed here, before the confirmation message.
                    NewFile.Close()
			End Select
			
			' The message appears only after a confirmed save. Focus then moves to btnFocus.
			MsgBox("Your Drift Plot file has been created.", MsgBoxStyle.Information, "Drift Plot")
			btnFocus.Focus()
		End If
		
	End Sub
End Class
