' Turns the drift results held in form-level state into readable reports: TxtPlot writes a text
' file chosen through a save dialog, DriftPlot shows a summary in frmDriftPlot, and Button1_Click
' sends bounded-box corner coordinates to frmBox. CalcType (1 oceanic, 2 coastal) and PlotType (1
' datum, otherwise route) choose both the file name and which report sections are written. The
' reporting methods only read the shared position strings, bearings, distances, radii and datum
' arrays. Other handlers pass the process and clear buttons on to the oceanic or coastal routines,
' chosen again by CalcType.
Option Explicit On

Partial Public Class frmDriftarea
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gets focus after a file is saved or a plot is shown.
    ''' </summary>
    Friend WithEvents btnFocus As System.Windows.Forms.Button
    ''' <summary>
    ''' Only DriftPlot reads this, and only to choose which "Data Valid for" line to write.
    ''' </summary>
    Friend WithEvents txtDTG As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblArea As System.Windows.Forms.Label
    Friend WithEvents lblDatum As System.Windows.Forms.Label

    ''' <summary>
    ''' Builds a default file name, works out the date-time the drift is valid for, asks for a file,
    ''' and then writes an oceanic or coastal report. If the dialog is cancelled, nothing is
    ''' written.
    ''' </summary>
    Sub TxtPlot()
        'convert to Text Plot

        Dim i As Integer, DTG1 As Date, DTG2 As Date, Diff As Single
        Dim t1 As Single, t2 As Single, TimeLine As Integer, LKPDTG As Date
        Dim LatDec(2) As Double, LongDec(2) As Double
        Dim Line As String, x As Integer, fNam As String, JSF As IO.StreamWriter
        Dim X1 As Integer, X2 As Integer, X3 As Integer, Buffer As String
        Dim AltTitle() As String

        ' For example, CalcType 2 with PlotType 2 gives "Coastal Route Plot.txt".
        Select Case CalcType
            Case 1 'oceanic
                If PlotType = 1 Then
                    fNam = "Oceanic Datum Plot.txt"
                Else
                    fNam = "Oceanic Route Plot.txt"
                End If
            Case 2 'coastal
                If PlotType = 1 Then
                    fNam = "Coastal Datum Plot.txt"
                Else
                    fNam = "Coastal Route Plot.txt"
                End If
        End Select
        SaveFileDialog1.Filter = "SAR Calculator files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 2
        ' Restores the process's current directory after the dialog closes.
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.FileName = fNam

        'workout DTG Validity of Oceanic LKP/LRP Plot only
        If PlotType = 1 Then 'Datum
            ' Val reads the leading digits of the masked text, so any entry that starts with a
            ' non-zero number counts as a DTG. The hours are added as minutes, so 12.5 hours adds
            ' 750 minutes. If no DTG is given, LKPDTG stays Date.MinValue, which the oceanic
            ' writer tests for.
            If Val(txtLKPDTG.Text) > 0 Then
                LKPDTG = CDate(txtLKPDTG.Text)
                LKPDTG = DateAdd(DateInterval.Minute, (Val(txtHrs.Text) * 60), LKPDTG)
            Else 'no LKP DTG available
            End If
        End If

        ' Diff is the time in hours between the two route DTGs, so 0600 to 0930 gives 210 / 60 =
        ' 3.5. The valid time is the first route DTG plus the drift hours. CDate throws if either
        ' entry cannot be parsed as a date.
        If PlotType = 2 Then 'Route OCEANIC
            DTG1 = CDate(DRteDTG(1))
            DTG2 = CDate(DRteDTG(2))
            Diff = DateDiff(DateInterval.Minute, DTG1, DTG2) / 60
            'start reference DTG is LKP
            LKPDTG = CDate(DRteDTG(1))
            t1 = Val(txtHrs.Text)
            t2 = t1 - Diff 'total remaining time
            LKPDTG = DateAdd(DateInterval.Minute, (t1 * 60), LKPDTG)
        End If

        ' OpenTextFileWriter is called with append False, so an existing file of the chosen name
        ' is overwritten.
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then 'plot it

            JSF = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
            Select Case CalcType
                ' Item n of the first block reads Latitude(n-1) and Longitude(n-1), and its
                ' bearing/distance comes from PlotBrg(n-2) and PlotDist(n-2). The route's second
                ' block keeps the same pattern, using indices 6-11 and 5-9.
                Case 1  'oceanic
                    'calculate bounded area time at LKPDTG 
                    If PlotType = 1 Then
                        JSF.WriteLine("Calculation Type: Oceanic Drifted Datum")
                    Else
                        JSF.WriteLine("Calculation Type: Oceanic Drifted Route")
                    End If
                    JSF.WriteLine("Drifted Target Type: " & lblTarget.Text)
                    ' Date.MinValue is the sentinel for a valid time that was never set, which
                    ' only happens in datum mode without an LKP DTG.
                    If LKPDTG <> Date.MinValue Then 'put LKP DTG plus hours
                        JSF.WriteLine("Data Valid for: " & Format(LKPDTG, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)" & vbNewLine)
                    Else
                        JSF.WriteLine("Data Valid for: " & txtHrs.Text & "hr Drift Position - (LKP DTG not available)" & vbNewLine)
                    End If
                    'input drift plot detailsas txt file
                    If PlotType = 2 Then
                        JSF.WriteLine("1. Route Datum 1: " & Latitude(0) & " " & Longitude(0))
                    Else
                        JSF.WriteLine("1. Target LKP: " & Latitude(0) & " " & Longitude(0))
                    End If
                    JSF.WriteLine("2. Sea Current Position: " & Latitude(1) & " " & Longitude(1) & "; BD:" & PlotBrg(0) & "/" & PlotDist(0))
                    ' When wind current is off, item 3 keeps its number but its position is not
                    ' printed.
                    If chkWC.Checked = True Then 'write data
                        JSF.WriteLine("3. Wind Current Position: " & Latitude(2) & " " & Longitude(2) & "; BD:" & PlotBrg(1) & "/" & PlotDist(1))
                    Else
                        JSF.WriteLine("3. Wind Current Position: Not Applied")
                    End If
                    JSF.WriteLine("4. Leeway Drift Left Position: " & Latitude(3) & " " & Longitude(3) & "; BD:" & PlotBrg(2) & "/" & PlotDist(2))
                    JSF.WriteLine("5. Leeway Drift Right Position: " & Latitude(4) & " " & Longitude(4) & "; BD:" & PlotBrg(3) & "/" & PlotDist(3))
                    JSF.WriteLine("6. Search Area Datum Position: " & Latitude(5) & " " & Longitude(5) & "; BD:" & PlotBrg(4) & "/" & PlotDist(4))
                    ' The route area is a circle of the stored radius, truncated by Int: a radius
                    ' of 10 gives 314.159, which prints as 314. The datum case copies the label
                    ' texts instead.
                    If PlotType = 2 Then
                        JSF.WriteLine("7. Search Radius: " & SearchRadius(1))
                        JSF.WriteLine("8. Search Area SQNM: " & Int((SearchRadius(1) ^ 2) * Math.PI))
                    Else
                        JSF.WriteLine("7. Search Radius: " & lblRad.Text)
                        JSF.WriteLine("8. Search Area SQNM: " & lblArea.Text)
                    End If
                    JSF.WriteLine("Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)")

                    If PlotType = 2 Then
                        JSF.WriteLine("-----------------------------------------------")
                        JSF.WriteLine("9. Route Datum 2: " & Latitude(6) & " " & Longitude(6))
                        JSF.WriteLine("10. Sea Current Position: " & Latitude(7) & " " & Longitude(7) & "; BD:" & PlotBrg(5) & "/" & PlotDist(5))
                        If chkWC.Checked = True Then 'write data
                            JSF.WriteLine("11. Wind Current Position: " & Latitude(8) & " " & Longitude(8) & "; BD:" & PlotBrg(6) & "/" & PlotDist(6))
                        Else
                            JSF.WriteLine("11. Wind Current Position: Not Applied")
                        End If
                        JSF.WriteLine("12. Leeway Drift Left Position: " & Latitude(9) & " " & Longitude(9) & "; BD:" & PlotBrg(7) & "/" & PlotDist(7))
                        JSF.WriteLine("13. Leeway Drift Right Position: " & Latitude(10) & " " & Longitude(10) & "; BD:" & PlotBrg(8) & "/" & PlotDist(8))
                        JSF.WriteLine("14. Search Area Datum Position: " & Latitude(11) & " " & Longitude(11) & "; BD:" & PlotBrg(9) & "/" & PlotDist(9))
                        JSF.WriteLine("15. Search Radius: " & SearchRadius(2))
                        JSF.WriteLine("16. Search Area SQNM: " & Int((SearchRadius(2) ^ 2) * Math.PI))
                        JSF.WriteLine("Note: All Bearings & Distances (BD) are referenced from the Route Datum 2 coordinates (9)")

                    End If

                    ' BoxCoords is called with corners 1 to 4 and gives one line each. Buffer
                    ' starts as Nothing, which concatenation treats as empty. The area is a square
                    ' of side 2r, so r = 10 prints as 400. A zero radius prints an empty string
                    ' under "#,###".
                    If PlotType = 1 Then 'datum plot text output
                        X1 = 1 'full calculation of area coordinates
                        Do Until X1 > 4
                            Buffer = Buffer & BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), X1) & vbNewLine
                            X1 = X1 + 1
                        Loop

                        JSF.WriteLine(vbNewLine & "DATUM BOUNDED AREA" & vbNewLine & "Orientation: " & DriftLine(1) & " degrees (aligned with target drift)" & vbNewLine & _
                                      "Area (sqnm): " & Format(SearchRadius(1) * 2 * (SearchRadius(1) * 2), "#,###") & vbNewLine & "Coordinates;" & vbNewLine & Buffer)

                    Else 'route can only have 1 combined track
                        ' The loop runs twice: first for the datum position at index 5 (item 6),
                        ' then at index 11 (item 14). The lower-case x and upper-case X are the
                        ' same variable, because VB names ignore case. A trailing S or W negates
                        ' the converted radians, so southern and western values come out negative.
                        X1 = 5 'LKP1
                        X2 = 0
                        Do Until X2 > 1
                            LatDec(X2) = DegToRad(ConvLatDegDec(Latitude(X1)))
                            X = Len(Latitude(X1)) 'chk if S
                            If Mid(Latitude(X1), X, 1) = "S" Then LatDec(X2) = LatDec(X2) * -1
                            LongDec(X2) = DegToRad(ConvLonDegDec(Longitude(X1)))
                            X = Len(Longitude(X1)) 'check if W
                            If Mid(Longitude(X1), X, 1) = "W" Then LongDec(X2) = LongDec(X2) * -1
                            X1 = 11 'LKP2
                            X2 = X2 + 1
                        Loop

                        ' Diff is reused here as the nautical-mile distance between the two
                        ' datums. Distance takes its arguments as lat1, lat2, lon1, lon2. TimeLine
                        ' is (r1+r2)*(d+r1+r2), so r1 = 5, r2 = 7, d = 20 gives 12 * 32 = 384.
                        Buffer = DriftedRoute(LatDec(0), LongDec(0), LatDec(1), LongDec(1), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)
                        'calculate total area time
                        Diff = DistRadtoNM(Distance(LatDec(0), LatDec(1), LongDec(0), LongDec(1)))
                        TimeLine = (SearchRadius(1) + SearchRadius(2)) * (Diff + SearchRadius(1) + SearchRadius(2))
                        JSF.WriteLine(vbNewLine & "COMBINED DATUM BOUNDED AREA" & vbNewLine & "Orientation: " & DriftLine(1) & " degrees (aligned with target drift)" & vbNewLine & Buffer)
                    End If
                    JSF.Close()

                ' Coastal lines pad each label with Space to 25 characters, so "LKP: " (5
                ' characters) gets 20 spaces. "Search Area Size (SQNM): " is exactly 25 characters
                ' and gets none.
                Case 2 'coastal
                    If PlotType = 1 Then
                        JSF.WriteLine("Calculation Type: Coastal Drifted Datum")
                    Else
                        JSF.WriteLine("Calculation Type: Coastal Drifted Route")
                    End If
                    JSF.WriteLine("TARGET: " & Space(25 - Len("TARGET: ")) & lblTarget.Text)
                    JSF.WriteLine("LKP: " & Space(25 - Len("LKP: ")) & txtLat.Text & cmbLat.Text & "  " & txtLong.Text & cmbLong.Text)
                    JSF.WriteLine("LKP DTG: " & Space(25 - Len("LKP DTG: ")) & txtLKPDTG.Text & " UTC")
                    If Val(LKPDTG) > 0 Then 'put LKP DTG plus hours
                        JSF.WriteLine("Data Valid for: " & Space(25 - Len("Data Valid for: ")) & Format(LKPDTG, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)" & vbNewLine)
                    Else
                        JSF.WriteLine("Data Valid for: " & Space(25 - Len("Data Valid for: ")) & txtHrs.Text & "hr Drift Position - (LKP DTG not available)" & vbNewLine)
                    End If
                    ' Rate of drift is the drift distance divided by the drift hours, so 9 nm over
                    ' 6 hours prints as 1.5 under "#0.##".
                    If PlotType = 1 Then
                        'input drift plot detailsas txt file
                        JSF.WriteLine(UCase("Search Area Calculations"))
                        JSF.WriteLine("Search Area Datum: " & Space(25 - Len("Search Area Datum: ")) & lblDatum.Text)
                        JSF.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & lblRad.Text)
                        JSF.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & lblArea.Text & vbNewLine)
                        JSF.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(1) & " deg @ " & DriftDist(1) & " nm")
                        JSF.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & DriftLine(1) & " deg @ " & Format(DriftDist(1) / Val(txtHrs.Text), "#0.##") & " kts" & vbNewLine)
                        JSF.WriteLine("Bounded Area Coordinates; ")
                        ' Buffer is cleared explicitly before the four corners are collected.
                        Buffer = ""
                        X2 = 1 'full calculation of area coordinates
                        Do Until X2 > 4
                            Buffer = Buffer & BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), X2) & vbNewLine
                            X2 = X2 + 1
                        Loop
                        JSF.WriteLine(vbNewLine & "DATUM BOUNDED AREA" & vbNewLine & "Orientation: " & DriftLine(1) & " degrees (aligned with target drift)" & vbNewLine & _
                                     "Area (sqnm): " & Format(((SearchRadius(1) * 2 * (SearchRadius(1)) * 2)), "#,###") & vbNewLine & "Coordinates;" & vbNewLine & Buffer)
                    Else
                        ' The coastal route takes datum 1 from position index 2 and datum 2 from
                        ' index 5, which differs from the oceanic layout. The πr² area is rounded
                        ' by the format, so r = 3 gives 28.27, which prints as 28. Both datums
                        ' show DriftLine(1) with their own drift distance.
                        JSF.WriteLine(UCase("Search Area Calculations"))
                        JSF.WriteLine("Route Datum 1: " & Space(25 - Len("Route Datum 1: ")) & Latitude(2) & "  " & Longitude(2))
                        JSF.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & SearchRadius(1))
                        JSF.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format(((SearchRadius(1) ^ 2) * Math.PI), "#,###,###"))
                        JSF.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(1) & " deg ~ " & DriftDist(1) & " nm")
                        JSF.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & DriftLine(1) & " deg @ " & Format(DriftDist(1) / Val(txtHrs.Text), "#0.##") & " kts" & vbNewLine)
                        JSF.WriteLine("-----------------------------------------------")
                        JSF.WriteLine("Route Datum 2: " & Space(25 - Len("Route Datum 1: ")) & Latitude(5) & "  " & Longitude(5))
                        JSF.WriteLine("Search Area Radius: " & Space(25 - Len("Search Area Radius: ")) & SearchRadius(2))
                        JSF.WriteLine("Search Area Size (SQNM): " & Space(25 - Len("Search Area Size (SQNM): ")) & Format(((SearchRadius(2) ^ 2) * Math.PI), "#,###,###"))
                        JSF.WriteLine("Target Drift: " & Space(25 - Len("Target Drift: ")) & DriftLine(1) & " deg ~ " & DriftDist(2) & " nm")
                        JSF.WriteLine("Rate of Drift: " & Space(25 - Len("Rate of Drift: ")) & DriftLine(1) & " deg @ " & Format(DriftDist(2) / Val(txtHrs.Text), "#0.##") & " kts" & vbNewLine)
                        JSF.WriteLine("-----------------------------------------------")
                        JSF.WriteLine("Combined Datum Area; ")
                        ' Unlike the oceanic route, this passes DatumLat and DatumLong directly,
                        ' without parsing the position strings. The bearing is padded to three
                        ' digits, so 45 prints as 045.
                        Buffer = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)
                        'calculate total area time
                        Diff = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))
                        JSF.WriteLine("Bearing & Distance between Datums: " & Format(DriftLine(2), "000") & " (T) " & Diff & "nm")
                        JSF.WriteLine(Buffer)

                    End If
                    JSF.Close()
            End Select
            ' Runs for either calculation type once the file has been written.
            MsgBox("Your Drift Plot file has been created.", MsgBoxStyle.Information, "Drift Plot")
            btnFocus.Focus()
        End If
    End Sub

    Private Sub mnuTimeCalc_Click(sender As Object, e As EventArgs)
        ' Passes the time calculation on to TDcalc.
        TDcalc()
    End Sub

    Private Sub mnuLightCalc_Click(sender As Object, e As EventArgs)
        ' Passes the light calculation on to DLCalc.
        DLCalc()
    End Sub

    ''' <summary>
    ''' Builds the same numbered list as the oceanic datum file, but shows it in frmDriftPlot's
    ''' label instead of saving it. It uses the raw txtDTG text rather than a computed valid time,
    ''' and it always uses the label radius and area.
    ''' </summary>
    Sub DriftPlot()
        Dim Buffer As String
        Buffer = "Target: " & lblTarget.Text & vbNewLine
        If txtDTG.Text > "" Then
            Buffer = Buffer & "Data Valid for: " & txtHrs.Text & " hours from " & txtDTG.Text & "UTC" & vbNewLine
        Else
            Buffer = Buffer & "Data Valid for: " & txtHrs.Text & " hour period - (note no LKP DTG reference available)" & vbNewLine
        End If
        Buffer = Buffer & "1. Target LKP: " & Latitude(0) & " " & Longitude(0) & vbNewLine
        Buffer = Buffer & "2. Sea Current Position: " & Latitude(1) & " " & Longitude(1) & "; BD:" & PlotBrg(0) & "/" & PlotDist(0) & vbNewLine
        If chkWC.Checked = True Then 'write data
            Buffer = Buffer & "3. Wind Current Position: " & Latitude(2) & " " & Longitude(2) & "; BD:" & PlotBrg(1) & "/" & PlotDist(1) & vbNewLine
        Else
            Buffer = Buffer & "3. Wind Current Position: Not Applied" & vbNewLine
        End If
        Buffer = Buffer & "4. Leeway Drift Left Position: " & Latitude(3) & " " & Longitude(3) & "; BD:" & PlotBrg(2) & "/" & PlotDist(2) & vbNewLine
        Buffer = Buffer & "5. Leeway Drift Right Position: " & Latitude(4) & " " & Longitude(4) & "; BD:" & PlotBrg(3) & "/" & PlotDist(3) & vbNewLine
        Buffer = Buffer & "6. Search Area Datum Position: " & Latitude(5) & " " & Longitude(5) & "; BD:" & PlotBrg(4) & "/" & PlotDist(4) & vbNewLine
        Buffer = Buffer & "7. Search Radius: " & lblRad.Text & vbNewLine
        Buffer = Buffer & "8. Search Area SQNM: " & lblArea.Text & vbNewLine
        Buffer = Buffer & "Note: All Bearings & Distances (BD) are referenced from the LKP coordinates (1)"


        ' The form is shown modelessly before its label is filled, so the text appears once this
        ' assignment runs.
        frmDriftPlot.Show()
        frmDriftPlot.lblPlot.Text = Buffer
        btnFocus.Focus()
    End Sub

    Private Sub lblTarget_DoubleClick(sender As Object, e As EventArgs)
        ' Opens the target list modally, so this form waits until it closes.
        frmDriftTargets.ShowDialog()
    End Sub

    Private Sub btnProcess_Click(sender As Object, e As EventArgs)
        ' Only CalcType 1 or 2 starts any processing; any other value does nothing.
        If CalcType = 1 Then ProcessRoute()
        If CalcType = 2 Then ProcessCoastal()
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs)
        Dim OldFile As String, OldTitle As String
        ' The current file name and title are kept across the reset so they survive whatever the
        ' reset routine does to them.
        OldFile = FileName : OldTitle = MyTitle
        If CalcType = 1 Then NewDriftPlan()
        If CalcType = 2 Then NewDriftCotPlan()
        FileName = OldFile : MyTitle = OldTitle
        ' With no file name, the caption falls back to the fixed workspace title.
        If FileName = "" Then Me.Text = "Drift Planning (WS 1}" Else Me.Text = MyTitle
    End Sub

    ''' <summary>
    ''' Builds the same four-corner square box as the datum text report (side 2r, aligned with
    ''' DriftLine(1)) and shows it modally in frmBox under the caption "Maritime Drift".
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        'transfer data over to frmBox
        Dim Buffer As String = ""
        'calculate bounded area
        Dim X As Integer = 1 'full calculation of area coordinates
        Do Until X > 4
            Buffer = Buffer & BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), X) & vbNewLine
            X = X + 1
        Loop
        frmBox.txtCoords.Text = "BOUNDED AREA" & vbNewLine & "Orientation: " & DriftLine(1) & " degrees" & vbNewLine & _
                     "Area (sqnm): " & Format(((SearchRadius(1) * 2 * (SearchRadius(1)) * 2)), "#,###") & vbNewLine & "Coordinates;" & vbNewLine & Buffer
        frmBox.Text = "Maritime Drift"
        frmBox.ShowDialog()
    End Sub
End Class
