' Turns drift plan results already held in shared arrays (Latitude, Longitude, PlotBrg, PlotDist,
' SearchRadius, DriftLine, DriftDist, DatumLat, DatumLong) into text. TxtPlot writes a saved
' report file, DriftPlot shows an on-screen summary, and Button1_Click lists a bounded box.
' CalcType picks the oceanic (1) or coastal (2) layout, and PlotType picks a single datum (1) or a
' two-datum route (2). The arrays must be filled by the processing step that btnProcess_Click
' starts before any output is asked for. Box corners come from four BoxCoords calls, route areas
' come from DriftedRoute, and btnClear_Click resets the plan while keeping the file name and
' title.
Partial Public Class frmDriftPlan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Window caption that btnClear_Click restores after a reset when a file name is set.
    ''' </summary>
    Dim MyTitle As String
    ''' <summary>
    ''' Class-level counter; TxtPlot and Button1_Click each declare their own n, which hides this
    ''' one inside them.
    ''' </summary>
    Dim n As Integer

    Friend WithEvents lblDatum As System.Windows.Forms.Label
    Friend WithEvents txtDTG As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblArea As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnFocus As System.Windows.Forms.Button

    ''' <summary>
    ''' Asks the user for a file and writes the full plot report to it; nothing is written if the
    ''' dialog is cancelled. The valid-for time is worked out before the dialog opens. Which array
    ''' slots are read and how lines are laid out depend on CalcType and PlotType, as traced at each
    ''' branch.
    ''' </summary>
    Sub TxtPlot()
        Dim n, DisplayOrd As Integer
        Dim RouteStart, RouteEnd As Date
        Dim DiffHrs, PlotTime, TimeDiff As Single
        Dim DisplayDTG As Date
        Dim RhumbDist As Single
        ' Slots 0 and 1 hold the two search-area datums of a route; ReDim (2) gives indices 0 to
        ' 2.
        Dim RadLKPLat, RadLKPLong As Double()
        ReDim RadLKPLat(2)
        ReDim RadLKPLong(2)
        Dim PlotText As String
        Dim DisplayMSR As Integer
        Dim DStr As String
        ' Only CalcType 1 and 2 choose a default file name; any other value leaves DStr unset.
        Select Case CalcType
            Case 1
                If PlotType = 1 Then
                    DStr = "Oceanic Datum Plot.txt"
                Else
                    DStr = "Oceanic Route Plot.txt"
                End If
            Case 2
                If PlotType = 1 Then
                    DStr = "Coastal Datum Plot.txt"
                Else
                    DStr = "Coastal Route Plot.txt"
                End If
        End Select
        Dim plotFile As System.IO.StreamWriter       'Allows for IO writing of the data plot file

        'Set the file dialog defaults for save of plot file information from Drift plan calculations
        '================================================================================================
        SaveFileDialog1.Filter = "SAR Calculator files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True
        ' This is only the offered name; the writer below opens whatever SaveFileDialog1.FileName
        ' holds after the user closes the dialog.
        SaveFileDialog1.FileName = DStr
        '================================================================================================

        'Code to calculate current Drift time
        If PlotType = 1 Then
            ' Val reads only the leading number of the text, so an empty or non-numeric LKP time
            ' leaves DisplayDTG at its default Date.MinValue, and the report later prints the "not
            ' available" wording instead of a time.
            If Val(txtLKPDTG.Text) > 0 Then
                DisplayDTG = CDate(txtLKPDTG.Text)      'Set the current viewable time of drift from LKP
                ' Hours are turned into minutes so part hours are kept: 2.5 hours adds 150
                ' minutes, so an LKP of 0600 gives 0830.
                DisplayDTG = DateAdd(DateInterval.Minute, Val(txtHrs.Text) * 60, DisplayDTG)
            End If
        End If

        'Extract the drift position time reference for a route calculation
        '================================================================================================
        If PlotType = 2 Then
            ' Route start and end times come from DRteDTG slots 1 and 2; CDate throws if either
            ' does not parse as a date.
            RouteStart = CDate(DRteDTG(1))                  'Datum start time of drift
            RouteEnd = CDate(DRteDTG(2))                    'Datum ending time of drift
            ' Dividing minutes by 60 keeps part hours: a route from 0600 to 0930 gives 210 / 60 =
            ' 3.5 hours.
            DiffHrs = CSng(DateDiff(DateInterval.Minute, RouteStart, RouteEnd) / 60)
            DisplayDTG = CDate(DRteDTG(1))                  'Set the current viewable time of drift from LKP
            PlotTime = CSng(Val(txtHrs.Text))               'Time of drift for the plot position
            TimeDiff = PlotTime - DiffHrs
            ' The shown time counts the typed drift hours from the route start, e.g. a 0600 start
            ' plus 4 hours gives 1000.
            DisplayDTG = DateAdd(DateInterval.Minute, PlotTime * 60, DisplayDTG)
        End If
        '================================================================================================

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' False overwrites an existing file rather than appending to it.
            plotFile = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
            ' Finally closes the writer even if a write throws; the exception then carries on, so
            ' the success message below is not shown.
            Try
            Select Case CalcType
                Case 1
                    'All text for the asthetics in presenting the data and plot information for the oceanic drift plot calculations
                    '====================================================================================================================================
                    If PlotType = 1 Then
                        plotFile.WriteLine("Calculation Type: Oceanic Drifted Datum")
                    Else
                        plotFile.WriteLine("Calculation Type: Oceanic Drifted Route")
                    End If
                    plotFile.WriteLine("Drifted Target Type: " & lblTarget.Text)
                    ' DisplayDTG is still Date.MinValue when no time was set above, and that
                    ' selects the fallback wording.
                    If DisplayDTG > Date.MinValue Then
                        plotFile.WriteLine("Data Valid for: " & Format(DisplayDTG, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)" & VbCrLf)
                    Else
                        plotFile.WriteLine("Data Valid for: " & txtHrs.Text & "hr Drift Position - (LKP DTG not available)" & VbCrLf)
                    End If

                    ' Latitude/Longitude slots 0 to 5 and PlotBrg/PlotDist slots 0 to 4 describe
                    ' the first (or only) datum; a route's second datum uses slots 6 to 11 and 5
                    ' to 9.
                    If PlotType = 2 Then
                        plotFile.WriteLine("1. Route Datum 1: " & Latitude(0) & " " & Longitude(0))
                    Else
                        plotFile.WriteLine("1. Target LKP: " & Latitude(0) & " " & Longitude(0))
                    End If
                    plotFile.WriteLine("2. Sea Current Position: " & Latitude(1) & " " & Longitude(1) & "; BD:" & PlotBrg(0) & "/" & PlotDist(0))
                    ' With wind current off, position slot 2 and bearing slot 1 are not printed.
                    If chkWC.Checked Then
                        plotFile.WriteLine("3. Wind Current Position: " & Latitude(2) & " " & Longitude(2) & "; BD:" & PlotBrg(1) & "/" & PlotDist(1))
                    Else
                        plotFile.WriteLine("3. Wind Current Position: Not Applied")
                    End If
                    plotFile.WriteLine("4. Leeway Drift Left Position: " & Latitude(3) & " " & Longitude(3) & "; BD:" & PlotBrg(2) & "/" & PlotDist(2))
                    plotFile.WriteLine("5. Leeway Drift Right Position: " & Latitude(4) & " " & Longitude(4) & "; BD:" & PlotBrg(3) & "/" & PlotDist(3))
                    plotFile.WriteLine("6. Search Area Datum Position: " & Latitude(5) & " " & Longitude(5) & "; BD:" & PlotBrg(4) & "/" & PlotDist(4))
                    ' For a route the area is worked as a circle from the stored radius and
                    ' truncated by Int: radius 5 gives 25 × π = 78.54, printed as 78. A single
                    ' datum prints the form's own radius and area labels instead.
                    If PlotType = 2 Then
                        plotFile.WriteLine("7. Search Radius: " & CStr(SearchRadius(1)))
                        plotFile.WriteLine("8. Search Area SQNM: " & CStr(Int(SearchRadius(1) ^ 2 * Math.PI)))
                    Else
                        plotFile.WriteLine("7. Search Radius: " & lblRad.Text)
                        plotFile.WriteLine("8. Search Area SQNM: " & lblArea.Text)
                    End If
                    plotFile.WriteLine("Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)")

                    If PlotType = 2 Then
                        ' For a second route datum position show the data in the report file
                        plotFile.WriteLine("-----------------------------------------------")
                        plotFile.WriteLine("9. Route Datum 2: " & Latitude(6) & " " & Longitude(6))
                        plotFile.WriteLine("10. Sea Current Position: " & Latitude(7) & " " & Longitude(7) & "; BD:" & PlotBrg(5) & "/" & PlotDist(5))
                        If chkWC.Checked Then
                            plotFile.WriteLine("11. Wind Current Position: " & Latitude(8) & " " & Longitude(8) & "; BD:" & PlotBrg(6) & "/" & PlotDist(6))
                        Else
                            plotFile.WriteLine("11. Wind Current Position: Not Applied")
                        End If
                        plotFile.WriteLine("12. Leeway Drift Left Position: " & Latitude(9) & " " & Longitude(9) & "; BD:" & PlotBrg(7) & "/" & PlotDist(7))
                        plotFile.WriteLine("13. Leeway Drift Right Position: " & Latitude(10) & " " & Longitude(10) & "; BD:" & PlotBrg(8) & "/" & PlotDist(8))
                        plotFile.WriteLine("14. Search Area Datum Position: " & Latitude(11) & " " & Longitude(11) & "; BD:" & PlotBrg(9) & "/" & PlotDist(9))
                        plotFile.WriteLine("15. Search Radius: " & CStr(SearchRadius(2)))
                        plotFile.WriteLine("16. Search Area SQNM: " & CStr(Int(SearchRadius(2) ^ 2 * Math.PI)))
                        plotFile.WriteLine("Note: All Bearings & Distances (BD) are referenced from the Route Datum 2 coordinates (9)")
                    End If
                    'End of data input to file information text
                    '=============================================================================================================================================

                    'Code to determine the datum drift coordinates
                    '=============================================================================================================================================
                    If PlotType = 1 Then
                        ' BoxCoords is called once per corner, n = 1 to 4, around datum 1 using
                        ' the radius and drift direction; each call adds one line.
                        For n = 1 To 4
                            PlotText = PlotText & BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), n) & VbCrLf
                        Next n
                        ' The box side is twice the radius, so the area is (2r)²: radius 5 gives
                        ' 100 sqnm. The heading reports the box as turned to DriftLine(1).
                        plotFile.WriteLine(vbCrLf & "DATUM BOUNDED AREA" & vbCrLf & "Orientation: " & CStr(DriftLine(1)) & " degrees (aligned with target drift)" & vbCrLf & "Area (sqnm): " & Format((SearchRadius(1) * 2) * (SearchRadius(1) * 2), "#,###") & vbCrLf & "Coordinates;" & vbCrLf & PlotText)
                    Else
                        ' Slot 5 holds the first route datum's search-area position and slot 11
                        ' the second's; the loop reads 5 on its first pass and 11 on its second.
                        DisplayOrd = 5
                        For n = 0 To 1
                            ' Text positions are turned into decimal degrees and then radians. The
                            ' hemisphere letter at the end of the string sets the sign, so S
                            ' latitudes and W longitudes become negative.
                            RadLKPLat(n) = DegToRad(ConvLatDegDec(Latitude(DisplayOrd)))
                            DisplayMSR = Len(Latitude(DisplayOrd))
                            If Mid(Latitude(DisplayOrd), DisplayMSR, 1) = "S" Then
                                RadLKPLat(n) = (RadLKPLat(n)) * -1
                            End If
                            RadLKPLong(n) = DegToRad(ConvLonDegDec(Longitude(DisplayOrd)))
                            DisplayMSR = Len(Longitude(DisplayOrd))
                            If Mid(Longitude(DisplayOrd), DisplayMSR, 1) = "W" Then
                                RadLKPLong(n) = (RadLKPLong(n)) * -1
                            End If
                            DisplayOrd = 11
                        Next n

                        ' DriftedRoute gets both datums in radians, both radii and DriftLine(2),
                        ' and returns the text of the combined area.
                        PlotText = DriftedRoute(RadLKPLat(0), RadLKPLong(0), RadLKPLat(1), RadLKPLong(1), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)
                        RhumbDist = DistRadtoNM(Distance(RadLKPLat(0), RadLKPLat(1), RadLKPLong(0), RadLKPLong(1)))
                        DisplayMSR = CInt((SearchRadius(1) + SearchRadius(2)) * (RhumbDist + SearchRadius(1) + SearchRadius(2)))
                        plotFile.WriteLine(vbCrLf & "COMBINED DATUM BOUNDED AREA" & vbCrLf & "Orientation: " & CStr(DriftLine(1)) & " degrees (aligned with target drift)" & vbCrLf & PlotText)
                    End If
                    'End of code to write the datum drift coordinates
                Case 2
                    ' Text information for the coastal drift plot calculated positions
                    '================================================================================================================
                    If PlotType = 1 Then
                        plotFile.WriteLine("Calculation Type: Coastal Drifted Datum")
                    Else
                        plotFile.WriteLine("Calculation Type: Coastal Drifted Route")
                    End If
                    ' Each label is padded with Space(25 - Len(label)) so values line up at column
                    ' 26: "LKP: " is 5 characters and gets 20 spaces.
                    plotFile.WriteLine("TARGET: " & Space(25 - Len("TARGET: ")) & lblTarget.Text)
                    ' The LKP here is printed from the input boxes and their hemisphere picks, not
                    ' from Latitude(0).
                    plotFile.WriteLine("LKP: " & Space(25 - Len("LKP: ")) & txtLat.Text & cmbLat.Text & "  " & txtLong.Text & cmbLong.Text)
                    plotFile.WriteLine("LKP DTG: " & Space(25 - Len("LKP DTG: ")) & txtLKPDTG.Text & " UTC")
                    If DisplayDTG > Date.MinValue Then
                        plotFile.WriteLine("Data Valid for: " & Space(25 - Len("Data Valid for: ")) & Format(DisplayDTG, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)" & VbCrLf)
                    Else
                        plotFile.WriteLine("Data Valid for: " & Space(25 - Len("Data Valid for: ")) & txtHrs.Text & "hr Drift Position - (LKP DTG not available)" & VbCrLf)
                    End If
                    'End of text information for the coastal drift plot calculation
                    '================================================================================================================

                    ' Text information for the coastal drift plot search area coordinates
                    '================================================================================================================
                    If PlotType = 1 Then
                        plotFile.WriteLine(UCase("Search Area Calculations"))
                        plotFile.WriteLine("Search Area Datum: " & Space(25 - Len("Search Area Datum: ")) & lblDatum.Text)
                        plotFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & lblRad.Text)
                        plotFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & lblArea.Text & vbCrLf)
                        plotFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & CStr(DriftLine(1)) & " deg @ " & CStr(DriftDist(1)) & " nm")
                        ' Rate is drift distance over the typed hours: 12 nm over 6 hours prints 2
                        ' kts under the "#0.##" format.
                        plotFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & CStr(DriftLine(1)) & " deg @ " & Format(DriftDist(1) / Val(txtHrs.Text), "#0.##") & " kts" & vbCrLf)

                        plotFile.WriteLine("Bounded Area Coordinates; ")
                        ' PlotText is cleared before the corner loop, so only the four corners
                        ' from this run are listed.
                        PlotText = ""
                        For n = 1 To 4
                            PlotText = PlotText & BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), n) & VbCrLf
                        Next n
                        ' (r × 2) × r × 2 is the same 4r² as the oceanic box: radius 3 gives 36.
                        plotFile.WriteLine(vbCrLf & "DATUM BOUNDED AREA" & vbCrLf & "Orientation: " & CStr(DriftLine(1)) & " degrees (aligned with target drift)" & vbCrLf & "Area (sqnm): " & Format((SearchRadius(1) * 2) * SearchRadius(1) * 2, "#,###") & vbCrLf & "Coordinates;" & vbCrLf & PlotText)
                    Else
                        plotFile.WriteLine(UCase("Search Area Calculations"))
                        ' The coastal route layout takes Route Datum 1 from slot 2 and Route Datum
                        ' 2 from slot 5, not from slots 0 and 6 as the oceanic layout does.
                        plotFile.WriteLine("Route Datum 1: " & Space(25 - Len("Route Datum 1: ")) & Latitude(2) & "  " & Longitude(2))
                        plotFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & CStr(SearchRadius(1)))
                        ' Circle area r²π is rounded by the format: radius 4 gives 50.27, printed
                        ' as 50.
                        plotFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format((SearchRadius(1) ^ 2) * Math.PI, "#,###,###"))
                        plotFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & CStr(DriftLine(1)) & " deg ~ " & CStr(DriftDist(1)) & " nm")
                        plotFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & CStr(DriftLine(1)) & " deg @ " & Format(DriftDist(1) / Val(txtHrs.Text), "#0.##") & " kts" & vbCrLf)

                        plotFile.WriteLine("-----------------------------------------------")
                        ' Both datum labels are 15 characters, so padding by the "Route Datum 1: "
                        ' length still lines up.
                        plotFile.WriteLine("Route Datum 2: " & Space(25 - Len("Route Datum 1: ")) & Latitude(5) & "  " & Longitude(5))
                        plotFile.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & CStr(SearchRadius(2)))
                        plotFile.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format((SearchRadius(2) ^ 2) * Math.PI, "#,###,###"))
                        ' The second datum's distance comes from DriftDist(2), while the shown
                        ' direction stays DriftLine(1).
                        plotFile.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & CStr(DriftLine(1)) & " deg ~ " & CStr(DriftDist(2)) & " nm")
                        plotFile.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & CStr(DriftLine(1)) & " deg @ " & Format(DriftDist(2) / Val(txtHrs.Text), "#0.##") & " kts" & vbCrLf)

                        plotFile.WriteLine("-----------------------------------------------")
                        plotFile.WriteLine("Combined Datum Area; ")
                        ' DatumLat/DatumLong go straight into DriftedRoute and Distance. The
                        ' oceanic branch, by contrast, first builds radians from the text
                        ' positions.
                        PlotText = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)
                        RhumbDist = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))
                        ' The "000" format pads the bearing to three digits: 45 prints as 045.
                        plotFile.WriteLine("Bearing & Distance between Datums: " & Format(DriftLine(2), "000") & " (T) " & CStr(RhumbDist) & "nm")
                        plotFile.WriteLine(PlotText)
                    End If
                    'End of text information for the coastal drift plot search area coordinates
                    '================================================================================================================
            End Select
            Finally
                plotFile.Close()
            End Try
            ' This is reached only when every write finished without an exception.
            MsgBox("Your Drift Plot file has been created.", MsgBoxStyle.Information, "Drift Plot")
            btnFocus.Focus()
        End If
    End Sub

    Private Sub mnuTimeCalc_Click(sender As Object, e As EventArgs)
        Call TDcalc()
    End Sub
    Private Sub mnuLightCalc_Click(sender As Object, e As EventArgs)
        Call DLCalc()
    End Sub
    'Drift Route Plot 
    Sub DriftPlot()
        ' Builds the same numbered lines as the oceanic single-datum report, but shows them in
        ' frmDriftPlot instead of writing a file.
        Dim dataPlot As String

        dataPlot = "Target: " & lblTarget.Text & vbCrLf
        ' Comparing with "" is true for any non-empty text, so any typed time selects the first
        ' wording.
        If txtDTG.Text > "" Then
            dataPlot = dataPlot & "Data Valid for: " & txtHrs.Text & " hours from " & txtDTG.Text & "UTC" & vbCrLf
        Else
            dataPlot = dataPlot & "Data Valid for: " & txtHrs.Text & " hour period - (note no LKP DTG reference available)" & vbCrLf
        End If

        dataPlot = dataPlot & "1. Target LKP: " & Latitude(0) & " " & Longitude(0) & vbCrLf
        dataPlot = dataPlot & "2. Sea Current Position: " & Latitude(1) & " " & Longitude(1) & "; BD:" & PlotBrg(0) & "/" & PlotDist(0) & vbCrLf
        If chkWC.Checked = True Then
            dataPlot = dataPlot & "3. Wind Current Position: " & Latitude(2) & " " & Longitude(2) & "; BD:" & PlotBrg(1) & "/" & PlotDist(1) & vbCrLf
        Else
            dataPlot = dataPlot & "3. Wind Current Position: Not Applied" & vbCrLf
        End If
        dataPlot = dataPlot & "4. Leeway Drift Left Position: " & Latitude(3) & " " & Longitude(3) & "; BD:" & PlotBrg(2) & "/" & PlotDist(2) & vbCrLf
        dataPlot = dataPlot & "5. Leeway Drift Right Position: " & Latitude(4) & " " & Longitude(4) & "; BD:" & PlotBrg(3) & "/" & PlotDist(3) & vbCrLf
        dataPlot = dataPlot & "6. Search Area Datum Position: " & Latitude(5) & " " & Longitude(5) & "; BD:" & PlotBrg(4) & "/" & PlotDist(4) & vbCrLf
        dataPlot = dataPlot & "7. Search Radius: " & lblRad.Text & vbCrLf
        dataPlot = dataPlot & "8. Search Area SQNM: " & lblArea.Text & vbCrLf
        dataPlot = dataPlot & "Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)"

        ' The form is shown before its label is filled; the new text replaces whatever an earlier
        ' call left there.
        frmDriftPlot.Show()
        frmDriftPlot.lblPlot.Text = dataPlot
        btnFocus.Focus()
    End Sub

    Private Sub lblTarget_DoubleClick(sender As Object, e As EventArgs)
        frmDriftTargets.ShowDialog()
    End Sub
    Private Sub btnProcess_Click(sender As Object, e As EventArgs)

        ' Only CalcType 1 and 2 start processing; any other value does nothing.
        If CalcType = 1 Then Call ProcessRoute()
        If CalcType = 2 Then Call ProcessCoastal()
    End Sub
    Private Sub btnClear_Click(sender As Object, e As EventArgs)
        Dim Temp, Temp2 As String

        ' The file name and title are saved before the reset calls and put back afterwards, so
        ' clearing a plan keeps the current file's name and caption.
        Temp = FileName
        Temp2 = MyTitle

        If CalcType = 1 Then Call NewDriftPlan()
        If CalcType = 2 Then Call NewDriftCotPlan()

        FileName = Temp
        MyTitle = Temp2
        ' With no file name the caption goes back to the default text; otherwise the saved title
        ' is shown.
        If FileName = "" Then
            Text = "Drift Planning (WS 1}"
        Else
            Text = MyTitle
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim n As Integer
        Dim msg As String
        ' msg starts as Nothing, which concatenation treats as empty, so the first corner starts
        ' the text.
        For n = 1 To 4
            msg = msg & BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), n) & VbCrLf
        Next n
        ' This is the same box and area as the report: side 2r, area 4r².
        frmBox.txtCoords.Text = "BOUNDED AREA" & vbCrLf & "Orientation: " & CStr(DriftLine(1)) & " degrees" & vbCrLf & "Area (sqnm): " & Format((SearchRadius(1) * 2) * (SearchRadius(1) * 2), "#,###") & vbCrLf & "Coordinates;" & vbCrLf & msg
        frmBox.Text = "Maritime Drift"
        ' The box is shown modally, so this handler waits until that window closes.
        frmBox.ShowDialog()
    End Sub

End Class
