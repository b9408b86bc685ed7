' Builds a one-page A4 PDF worksheet from the drift results already held in the form's shared
' arrays, saves it under the Templates folder and opens it, and also handles edits to the target,
' position and time fields. PDFCotPlot either shows a single drifted datum (PlotType 1) or the two
' waypoints of a drifted route (PlotType 2) side by side, reading Latitude, Longitude,
' SearchRadius, DriftLine, DriftDist, DatumLat, DatumLong and DRteDTG, which must be filled before
' it runs. The text and selection handlers refresh the title only once Processed is set. The
' lost-focus handlers normalise and check entries, and numDe_ValueChanged reruns the calculation
' chosen by CalcType.
Partial Public Class frmDriftPlan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays text out in rows from N downward in 20-point steps, in a label column at EE, a value
    ''' column at Eps and, for routes only, a second-waypoint column at ColMid. Everything goes on
    ''' page 1, so CurrentPage and the literal 1 used in later calls both refer to the same page.
    ''' </summary>
    Public Sub PDFCotPlot()
        ' *** Writes a coastal drift plot in PDF format
        ' ***************************************************************
        ' *** Create document
        Dim BL As Single
        Dim BR As Single
        Dim Cnt As Integer
        Dim ColMid As Single
        Dim Ctr As Integer
        Dim CurrentPage As Integer
        Dim DDate As Date
        Dim DDatum As Single
        Dim DFix As Single
        Dim DPath As Single
        Dim DTG1 As Date
        Dim DTG2 As Date
        Dim EE As Single
        Dim Eps As Single
        Dim Hut As Date
        Dim I As Single
        Dim J As Integer
        Dim k As Integer
        Dim M As Integer
        Dim N As Single
        Dim NN(2) As Double
        Dim NNa As String
        Dim NNb As String
        Dim Ptr As Integer
        Dim R As Single
        Dim SS(2) As Double
        Dim SSa As String
        Dim SSb As String
        Dim Tdrift As Single
        Dim Text As String
        Dim Text2 As String
        Dim TGuide As String
        Dim TRoute As String
        Dim Trte As Integer
        Dim TT As Single
        Dim V As String
        ' 595 x 842 points is the A4 page size chosen below, so these define the drawing area,
        ' with a 50-point margin used for the border lines.
        Dim Wid As Integer = 595
        Dim Hgt As Integer = 842
        Dim FName As String
        Dim Pdf As New clsPdfWriter      ' Create PDF document object

        With Pdf
            .CommentFile = False
            .pdfTitle = "Coastal Drift Plot"
            .pdfSubject = "Worksheet 1"
            .pdfCreator = "SAR Calculator"
            .pdfAuthor = "SAR Calculator"
            .pdfProducer = "Example Software"
            .PageCount = 1
            .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4
        End With
        ' Shows the busy cursor while the document is built; it is reset only just before the file
        ' is saved.
        Me.Cursor = Cursors.WaitCursor
        ' *****************************************************************
        ' *** Page border and info and graded scale
        Ptr = 0 : Cnt = 0 : N = Hgt - 150
        EE = 50 : Eps = Wid / 3 + 50      ' Distance from LHS to 2nd column
        CurrentPage += 1
        With Pdf
            .LineHorizontal(CurrentPage, Wid - 50, 50, Wid - 100, Color.Black, 0)
            .LineHorizontal(CurrentPage, Wid - 50, Hgt - 50, Wid - 100, Color.Black, 0)
            If STA Then
                .ShowingText(CurrentPage, 50, Hgt - 45, "Example Rescue Academy", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(CurrentPage, 50, 40, "Worksheet 1     Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            Else
                .ShowingText(CurrentPage, 50, Hgt - 45, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            End If
            .ShowingText(CurrentPage, 60, Hgt - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
            If Not STA Then .ShowingText(CurrentPage, 50, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' PageCount was set to 1 above, so this always prints "Page: 1 of 1".
            .ShowingText(CurrentPage, 35, 40, "Page: " & CurrentPage & " of " & .PageCount, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
        End With
        ' The value column sits at 595 / 3 + 20, about 218 points from the left edge, and
        ' overrides the earlier setting before any value is drawn.
        Eps = Wid / 3 + 20      ' Distance from LHS to 2nd column
        With Pdf
            ' *****************************************************************
            ' *** Search Area Title & Drifted Target Type
            If PlotType = 1 Then
                .ShowingText(1, EE, Hgt - 100, "COASTAL DRIFT PLOT {Drifted Datum}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            Else
                .ShowingText(1, EE, Hgt - 100, "COASTAL DRIFT PLOT {Drifted Route}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            End If
            .ShowingText(1, EE, N, "Drifted Target Type: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, Eps, N, lblTarget.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' *****************************************************************
            ' *** Lat, Long, LKP & LKP DTG
            .ShowingText(1, EE, N - 20, "LKP: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, Eps, N - 20, txtLat.Text & cmbLat.Text & "  " & txtLong.Text & cmbLong.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, EE, N - 40, "LKP DTG: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' The comparison is true for any non-empty entry, so CDate runs only when some date
            ' text is present, and it will throw if that text is not a valid date.
            If txtLKPDTG.Text > "" Then
                Hut = CDate(txtLKPDTG.Text)
                .ShowingText(1, Eps, N - 40, txtLKPDTG.Text & " UTC", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            End If
            ' *****************************************************************
            ' *** Data valid for
            .ShowingText(1, EE, N - 60, "Data Valid for: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        End With
        If PlotType = 1 Then
            If txtLKPDTG.Text > "" Then
                Hut = CDate(txtLKPDTG.Text)
                ' The drift hours are converted to minutes before adding. For example, an LKP of
                ' 10 Jan 1200 with txtHrs "12.5" adds 750 minutes, giving a valid-for time of 11
                ' Jan 0030.
                Hut = DateAdd(DateInterval.Minute, Val(txtHrs.Text) * 60, Hut)
                Pdf.ShowingText(1, Eps, N - 60, Format(Hut, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            Else
                Pdf.ShowingText(1, Eps, N - 60, txtHrs.Text & "hr Drift Position - (LKP DTG not available)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            End If
        End If
        TT = Val(txtHrs.Text)
        ' Route timing is as follows. Tdrift is the gap between the two waypoint times in hours;
        ' for example, 90 minutes gives 1.5. DDatum is the drift time left for waypoint 2, so TT
        ' 12 gives 10.5. Any parse failure is swallowed here, which leaves DDatum at 0 and
        ' suppresses the second rate of drift further down.
        If PlotType = 2 Then
            Try
                DTG1 = CDate(DRteDTG(1))
                DTG2 = CDate(DRteDTG(2))
                Tdrift = CSng(DateDiff(DateInterval.Minute, DTG1, DTG2) / 60)
                ' CurrentPage is 1 at this point, so the valid-for time is counted from the first
                ' waypoint's time.
                Hut = CDate(DRteDTG(CurrentPage))
                TT = Val(txtHrs.Text)
                DDatum = TT - Tdrift
                Hut = DateAdd(DateInterval.Minute, TT * 60, Hut)
                Pdf.ShowingText(CurrentPage, Eps, N - 60, Format(Hut, "dd MMM yyyy HHmm") & " UTC (" & Format(TT, "###.#") & " hours of Drift)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            Catch ex As Exception

            End Try
        End If
        ' Starts the second-waypoint column at 595 / 1.5, about 397 points.
        ColMid = CSng(Wid / 1.5)
        Pdf.ShowingText(1, EE, N - 100, "Search Area Calculations", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        ' Underlines the "Search Area Calculations" heading just below its baseline.
        Pdf.LineHorizontal(1, 185, N - 102, 135, Color.Black, 0)
        If PlotType = 2 Then
            Pdf.ShowingText(1, Eps + 10, N - 100, "{Route Waypoint 1}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            Pdf.ShowingText(1, ColMid + 10, N - 100, "(Route Waypoint 2)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        End If
        Pdf.ShowingText(1, EE, N - 120, "Search Area Datum: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        ' Index 2 of Latitude and Longitude holds the first datum, and index 5 holds the route's
        ' second datum.
        Pdf.ShowingText(1, Eps, N - 120, Latitude(2) & "   " & Longitude(2), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        If PlotType = 2 Then
            Pdf.ShowingText(1, ColMid, N - 120, Latitude(5) & "   " & Longitude(5), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        End If
        Pdf.ShowingText(1, EE, N - 140, "Search Area Radius: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        Pdf.ShowingText(1, Eps, N - 140, SearchRadius(1) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        If PlotType = 2 Then
            Pdf.ShowingText(1, ColMid, N - 140, SearchRadius(2) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        End If
        Pdf.ShowingText(1, EE, N - 160, "Search Area Size: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        ' The area is that of a circle, pi times r squared, with the formatting dropping the
        ' decimals. For example, a 10nm radius gives 314.159, shown as "314sqnm".
        Pdf.ShowingText(1, Eps, N - 160, Format((SearchRadius(1) ^ 2) * Math.PI, "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        If PlotType = 2 Then Pdf.ShowingText(1, ColMid, N - 160, Format((SearchRadius(2) ^ 2) * Math.PI, "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        ' *****************************************************************
        ' *** Write Drift Bearing & Distance
        TGuide = Format(Val(DriftLine(1)), "000")
        With Pdf
            .ShowingText(1, EE, N - 190, "Target Drift: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, Eps, N - 190, TGuide & " deg  -  " & DriftDist(1) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            If PlotType = 2 Then .ShowingText(1, ColMid, N - 190, TGuide & " deg  -  " & DriftDist(2) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' The rate is distance over drift hours, in knots. For example, 18nm over TT = 12
            ' gives "1.5kts".
            SSa = Format(DriftDist(1) / TT, "#0.##")
            .ShowingText(1, EE, N - 210, "Rate of Drift: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            .ShowingText(1, Eps, N - 210, TGuide & " deg @ " & SSa & "kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            If PlotType = 2 Then
                ' Waypoint 2 has drifted only DDatum hours, so its rate divides by that figure
                ' instead of TT. The row is skipped when DDatum stayed 0.
                If DDatum <> 0 Then
                    SSa = Format(DriftDist(2) / DDatum, "#0.##")
                    .ShowingText(1, ColMid, N - 210, TGuide & " deg  @  " & SSa & "kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                End If
            End If
            ' *****************************************************************
            ' *** Write Datum Box
            .ShowingText(1, EE, N - 250, "Datum Bounded Coordinates: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            ' Writes four rows, one per index 1 to 4 passed to BoxCoords, stepping down 20 points
            ' from the label row.
            For Ctr = 0 To 3
                Call BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), Ctr + 1)
                .ShowingText(1, Eps, N - (250 + Ctr * 20), BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), Ctr + 1), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            Next Ctr
            If PlotType = 2 Then
                ' *****************************************************************
                ' *** Write Drift Route Datum Box
                For Ctr = 0 To 3
                    ' The second box is built around the second datum and radius, but with the
                    ' first drift line's bearing.
                    .ShowingText(1, ColMid, N - (250 + Ctr * 20), BoxCoords(DatumLat(2), DatumLong(2), SearchRadius(2), DriftLine(1), Ctr + 1), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                Next Ctr
                ' *****************************************************************
                ' *** Write Route Drift Distance
                .ShowingText(1, EE, N - 340, "Combined Datum Area: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' DriftedRoute returns multi-line text that the loop below prints one line at a
                ' time.
                Text = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)
                DPath = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))
                TGuide = Format(Val(DriftLine(2)), "000")
                ' Uses the second drift line's bearing, and DPath, the separation of the two
                ' datums, expressed in nm.
                .ShowingText(CurrentPage, Eps, N - 340, "Bearing & Distance between Datums: " & TGuide & " (T) " & DPath & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                Trte = (SearchRadius(1) + SearchRadius(2)) * (DPath + SearchRadius(1) + SearchRadius(2))
                ' The listing starts 360 points below the first row, beneath the "Combined Datum
                ' Area" label.
                Dim Reader As New System.IO.StringReader(Text)
                N = N - 360
                Ctr = 0
                Do While True
                    Text2 = Reader.ReadLine
                    ' ReadLine returns Nothing at the end of the text, and Nothing equals "" in
                    ' this comparison. So the loop ends there, or earlier at the first blank line
                    ' in the text.
                    If Text2 = "" Then Exit Do
                    Ctr = Ctr + 1
                    ' The first two lines print without numbers, and from the third line on they
                    ' are numbered 1., 2., and so on. For example, the fifth line is prefixed "3.
                    ' ".
                    If Ctr > 2 Then Text2 = CStr(Ctr - 2) & ".  " & Text2
                    Pdf.ShowingText(CurrentPage, Eps, N, Text2, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    If Ctr = 2 Then                      ' *** Adjust for plotting
                        N = N - 25                       ' *** second datum bounding
                        EE = EE + 10                     ' *** box for a drifted route.
                    Else                                 ' ************************
                        N = N - 20
                    End If
                Loop
            End If
        End With
        ' *****************************************************************
        ' *** Save PDF File to App Folder
        Me.Cursor = Cursors.Default
        ' Output always goes to the Templates subfolder of MyPath, which is created if absent.
        If Not System.IO.Directory.Exists(MyPath & "\Templates") Then System.IO.Directory.CreateDirectory(MyPath & "\Templates")
        FName = MyPath & "\Templates"      ' Ensure local folder exists
        If Not System.IO.Directory.Exists(FName) Then System.IO.Directory.CreateDirectory(FName)
        ' The file name depends only on the plot type, so each run of the same type writes to the
        ' same path.
        If PlotType = 1 Then                                       ' Create filename stem
            FName += "\Coastal Datum Drift Plot.pdf"
        Else
            FName += "\Coastal Route Drift Plot.pdf"
        End If
        Pdf.WritePDF(FName)                '  Write the PDF File
        ' Starts a process on the PDF's path so the system opens the new file for viewing.
        Dim pr As New Process()
        Dim psi As New ProcessStartInfo()                         ' Open file in application
        psi.FileName = FName
        pr.StartInfo = psi
        pr.Start()
        Pdf = Nothing
    End Sub
    ''' <summary>
    ''' Opening Coords is refused while the wizard runs or while the Coords form is already visible;
    ''' only otherwise is the data passed on through SendToCoords.
    ''' </summary>
    Private Sub mnuCoords_Click(sender As System.Object, e As System.EventArgs)
        If WizardActive = True Then
            MsgBox("This feature is not available while the Wizard is active", MsgBoxStyle.Information, "SAR Calculator")
        Else
            If frmCoords.Visible = True Then
                MsgBox("The Coords module is already in use. Please close Coords before proceeding.", MsgBoxStyle.Information, "SAR Calculator")
            Else
                SendToCoords()
            End If
        End If
    End Sub
    Private Sub mnuSARCMap_Click(sender As System.Object, e As System.EventArgs)
        SARC_Map_File()
    End Sub
    Private Sub lblTarget_TextChanged(sender As System.Object, e As System.EventArgs)
        ' Processed gates every title refresh, so edits made before the first calculation leave
        ' the title alone.
        If Processed = True Then SetTitle()
    End Sub
    Private Sub txtLat_LostFocus(sender As System.Object, e As System.EventArgs)
        ' sender is used late-bound, so the handler rewrites whichever box raised it with the
        ' AutoLatitude result before CheckLat validates that result.
        sender.text = AutoLatitude(sender.text)
        CheckLat(sender.text, sender)
    End Sub
    Private Sub txtLat_TextChanged(sender As System.Object, e As System.EventArgs)
        If Processed = True Then SetTitle()
    End Sub
    Private Sub cmbLat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        If Processed = True Then SetTitle()
    End Sub
    Private Sub txtLong_LostFocus(sender As System.Object, e As System.EventArgs)
        ' Normalises the entry with AutoLongitude first, so CheckLon validates the rewritten text
        ' and not the raw input.
        sender.text = AutoLongitude(sender.text)
        CheckLon(sender.text, sender)
    End Sub
    Private Sub txtLong_TextChanged(sender As System.Object, e As System.EventArgs)
        If Processed = True Then SetTitle()
    End Sub
    Private Sub cmbLong_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        If Processed = True Then SetTitle()
    End Sub
    Private Sub txtLKPDTG_LostFocus(sender As System.Object, e As System.EventArgs)
        ' Validates the date text only; it is not rewritten.
        CheckDate(sender.text, sender)
    End Sub
    Private Sub txtLKPDTG_TextChanged(sender As System.Object, e As System.EventArgs)
        If Processed = True Then SetTitle()
    End Sub
    Private Sub numDe_ValueChanged(sender As System.Object, e As System.EventArgs)
        ' Any change to this value after a calculation refreshes the title and recalculates,
        ' choosing the route or coastal process by CalcType.
        If Processed = True Then
            SetTitle()
            If CalcType = 1 Then ProcessRoute()        ' Plot Line of Drift.
            If CalcType = 2 Then ProcessCoastal()      ' Plot Cone of Drift.
        End If
    End Sub
End Class
