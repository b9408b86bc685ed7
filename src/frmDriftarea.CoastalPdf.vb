' Builds and opens the coastal drift worksheet PDF, and handles the input events of the drift
' form. PDFCotPlot reads the form's text fields and drift results already held outside the method
' (datum positions, radii, drift lines, distances and route times). It places them as text at
' fixed point positions on one A4 page, adding a second column for the route case when PlotType is
' 2. It then saves the page in the Templates folder under MyPath and opens it. The event handlers
' normalise and check coordinate and date entries when a field is left, refresh the title after
' edits once Processed is set, and rerun the route or coastal calculation when numDe changes.
Imports System.IO


Partial Public Class frmDriftarea
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Expects the drift calculation to have run first: it only reads DatumLat, DatumLong,
  ''' SearchRadius, DriftLine, DriftDist, Latitude, Longitude and, for routes, DRteDTG, and never
  ''' recomputes them. Positions are in points with y growing upward, so the header sits at
  ''' pageheight - 45 and the footer at 40.
  ''' </summary>
  Public Sub PDFCotPlot()
    Dim PDF As New clsPdfWriter
    Dim dblOrigin(2) As Double
    Dim dblTarget(2) As Double
    ' A4 size in PDF points (1/72 inch), matching the pdfA4 paper size set below.
    Dim pagewidth As Integer = 595
    Dim pageheight As Integer = 842
    Dim aspect As String
    Dim n, m As Integer
    Dim FileText As String
    Dim p As Process
    Dim StartInfo As ProcessStartInfo
    Dim File As String
    Dim faz As String
    Dim dep, lat1, long1, xOur, yOur, xDat, yDat, xIPP, yIPP As Single
    Dim xOur2 As Single
    Dim LKP, LKP2, DD As Date
    Dim bsp As String
    Dim MD, OD As Single
    Dim hrs, hrs2 As Single
    Dim DtaVal As Single
    Dim DateLine As String
    Dim dblArea As Integer
    Dim Line As Integer


    PDF.CommentFile = False
    PDF.pdfTitle = "Coastal Drift Plot"
    PDF.pdfSubject = "Worksheet 1"
    PDF.pdfCreator = "SAR Calculator"
    PDF.pdfAuthor = "SAR Calculator"
    PDF.pdfProducer = "IxvaVel Solutions"

    ' Only one page is produced, and the footer reads PageCount, so it prints "Page: 1 of 1".
    PDF.PageCount = 1
    PDF.PaperSize = clsPdfWriter.pdfPaperSize.pdfA4


    Me.Cursor = Cursors.WaitCursor

    n = 0
    m = 0
    'Calculate Page setups
    yOur = pageheight - 150
    xOur = 50
    xDat = (pagewidth / 3) + 50
    Dim Page As Integer

    Page += 1
    ' Horizontal rules at heights 50 and 792 separate the header and footer text from the body.
    PDF.LineHorizontal(Page, pagewidth - 50, 50, pagewidth - 100, Color.Black, 0)
    PDF.LineHorizontal(Page, pagewidth - 50, pageheight - 50, pagewidth - 100, Color.Black, 0)

    ' With STA set, the top left shows an organisation banner and the worksheet name moves into
    ' the footer with the creation date; otherwise the header names the worksheet and the date is
    ' printed by itself further down.
    If STA Then
      PDF.ShowingText(Page, 50, pageheight - 45, "Northwind Rescue School", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
      PDF.ShowingText(Page, 50, 40, "Worksheet 1    Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    Else
      PDF.ShowingText(Page, 50, pageheight - 45, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    End If
    PDF.ShowingText(Page, 60, pageheight - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
    If Not STA Then PDF.ShowingText(Page, 50, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    PDF.ShowingText(Page, 35, 40, "Page: " & Page & " of " & PDF.PageCount, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
    ' End of Header

    xDat = (pagewidth / 3) + 20

    'DriftRateDatumPlot Title
    If PlotType = 1 Then
      ' PlotType 1 titles a drifted datum; any other value is titled as a drifted route.
      PDF.ShowingText(1, xOur, pageheight - 100, "COASTAL DRIFT PLOT {Drifted Datum}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    Else
      PDF.ShowingText(1, xOur, pageheight - 100, "COASTAL DRIFT PLOT {Drifted Route}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    End If

    'Insert Particulars
    PDF.ShowingText(1, xOur, yOur, "Drifted Target Type: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    PDF.ShowingText(1, xDat, yOur, lblTarget.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    PDF.ShowingText(1, xOur, yOur - (20 * 1), "LKP: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    PDF.ShowingText(1, xDat, yOur - (20 * 1), txtLat.Text & cmbLat.Text & "  " & txtLong.Text & cmbLong.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

    PDF.ShowingText(1, xOur, yOur - (20 * 2), "LKP DTG: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

    ' The LKP time is only parsed and printed when the field holds text; DD relies on VB's
    ' implicit string-to-Date conversion.
    If txtLKPDTG.Text > "" Then
      DD = txtLKPDTG.Text
      PDF.ShowingText(1, xDat, yOur - (20 * 2), txtLKPDTG.Text & " UTC", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    End If

    PDF.ShowingText(1, xOur, yOur - (20 * 3), "Data Valid for: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

    ' For a datum plot, the validity time is LKP plus the drift hours, added as minutes: an LKP of
    ' 1200 with txtHrs "6.5" adds 390 minutes and prints 1830.
    If PlotType = 1 Then
      If txtLKPDTG.Text > "" Then
        DD = txtLKPDTG.Text
        DD = DateAdd(DateInterval.Minute, Val(txtHrs.Text) * 60, DD)
        PDF.ShowingText(1, xDat, yOur - (20 * 3), Format(DD, "dd MMM yyyy HHmm") & " UTC (" & txtHrs.Text & " hours of Drift)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
      Else
        PDF.ShowingText(1, xDat, yOur - (20 * 3), txtHrs.Text & "hr Drift Position - (LKP DTG not available)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

      End If
    End If
    ' hrs is read here for both plot types because the rate of drift further down divides by it;
    ' Val turns blank or unparsable text into 0.
    hrs = Val(txtHrs.Text)

    If PlotType = 2 Then
      Try

        Dim DteInt As DateTime
        Dim DteNow As DateTime

        ' hrs2 is the time from the first to the second route waypoint: waypoint times of 1000 and
        ' 1300 give 180 minutes, so hrs2 = 3.
        LKP = DRteDTG(1)
        LKP2 = DRteDTG(2)
        hrs2 = DateDiff(DateInterval.Minute, LKP, LKP2) / 60

        ' Page is still 1 here, so the validity time counts from the first waypoint's time.
        DD = DRteDTG(Page)


        hrs = Val(txtHrs.Text)
        ' DtaVal is the drift time left after the second waypoint: with txtHrs 8 and hrs2 3 it is
        ' 5. If anything above throws, DtaVal keeps its default 0 and the second-column rate later
        ' prints "--".
        DtaVal = hrs - hrs2

        DD = DateAdd(DateInterval.Minute, hrs * 60, DD)
        PDF.ShowingText(Page, xDat, yOur - (20 * 3), Format(DD, "dd MMM yyyy HHmm") & " UTC (" & Format(hrs, "###.#") & " hours of Drift)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

      Catch ex As Exception
        ' Any exception while reading or adding the route times lands here and prints the hours
        ' without a time.
        PDF.ShowingText(Page, xDat, yOur - (20 * 3), txtHrs.Text & "hr Drift Position - (Route DTG not available)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
      End Try
    End If


    ' Search Area Calculations

    xOur2 = pagewidth / 1.5
    PDF.ShowingText(1, xOur, yOur - (20 * 5), "Search Area Calculations", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

    PDF.LineHorizontal(1, xOur + 135, yOur - (20 * 5.1), 135, Color.Black, 0)
    ' The second column sits at xOur2 = 595 / 1.5, about 397 points, to the right of the first
    ' datum's column at xDat.
    If PlotType = 2 Then

      PDF.ShowingText(1, xDat + 10, yOur - (20 * 5), "{Route Waypoint 1}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
      PDF.ShowingText(1, xOur2 + 10, yOur - (20 * 5), "(Route Waypoint 2)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    End If

    PDF.ShowingText(1, xOur, yOur - (20 * 6), "Search Area Datum: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    ' The first column reads index 2 of Latitude and Longitude, and the second column reads index
    ' 5.
    PDF.ShowingText(1, xDat, yOur - (20 * 6), Latitude(2) & "   " & Longitude(2), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

    If PlotType = 2 Then
      PDF.ShowingText(1, xOur2, yOur - (20 * 6), Latitude(5) & "   " & Longitude(5), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    End If

    PDF.ShowingText(1, xOur, yOur - (20 * 7), "Search Area Radius: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    PDF.ShowingText(1, xDat, yOur - (20 * 7), SearchRadius(1) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

    If PlotType = 2 Then
      PDF.ShowingText(1, xOur2, yOur - (20 * 7), SearchRadius(2) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    End If

    PDF.ShowingText(1, xOur, yOur - (20 * 8), "Search Area Size: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    ' The area is a circle of the search radius: a 5nm radius gives 78.54, shown as "79". The
    ' "#,###" pattern rounds to a whole number with thousands separators and shows a zero area as
    ' empty text.
    PDF.ShowingText(1, xDat, yOur - (20 * 8), Format(3.141592653589793 * (SearchRadius(1) ^ 2), "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

    If PlotType = 2 Then
      PDF.ShowingText(1, xOur2, yOur - (20 * 8), Format(3.141592653589793 * (SearchRadius(2) ^ 2), "#,###") & "sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    End If

    'Drift Rate and Plot
    faz = Format(Val(DriftLine(1)), "000")

    ' faz is DriftLine(1) forced to three digits, so 45 prints "045"; the route column reuses this
    ' same bearing.
    PDF.ShowingText(1, xOur, yOur - (20 * 9.5), "Target Drift: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    PDF.ShowingText(1, xDat, yOur - (20 * 9.5), faz & " deg  -  " & DriftDist(1) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

    If PlotType = 2 Then
      PDF.ShowingText(1, xOur2, yOur - (20 * 9.5), faz & " deg  -  " & DriftDist(2) & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    End If

    ' The rate is total drift distance over total drift hours: 12nm over 6 hours gives "2", and
    ' 10nm over 4 gives "2.5".
    bsp = Format(DriftDist(1) / hrs, "#0.##")
    PDF.ShowingText(1, xOur, yOur - (20 * 10.5), "Rate of Drift: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    PDF.ShowingText(1, xDat, yOur - (20 * 10.5), faz & " deg @ " & bsp & "kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

    If PlotType = 2 Then
      ' The waypoint-2 rate divides by the hours remaining after that waypoint, not the total:
      ' 10nm over a DtaVal of 5 shows "2", and a zero DtaVal shows "--" instead of dividing.
      If DtaVal <> 0 Then bsp = Format(DriftDist(2) / DtaVal, "#0.##") Else bsp = "--"
      PDF.ShowingText(1, xOur2, yOur - (20 * 10.5), faz & " deg  @  " & bsp & "kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    End If


    'Datum Rotated Coords
    PDF.ShowingText(1, xOur, yOur - (20 * 12.5), "Datum Bounded Coordinates: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

    ' Four rows, one for each index 1 to 4 passed to BoxCoords, start 250 points below yOur and
    ' are 20 points apart; each uses the first datum, its radius and DriftLine(1).
    For n = 0 To 3
      BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), n + 1)
      PDF.ShowingText(1, xDat, yOur - (250 + (n * 20)), BoxCoords(DatumLat(1), DatumLong(1), SearchRadius(1), DriftLine(1), n + 1), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
    Next

    If PlotType = 2 Then
      ' Plot Second Datum Area
      For n = 0 To 3
        ' The second datum's rows are also passed DriftLine(1), not DriftLine(2).
        PDF.ShowingText(1, xOur2, yOur - (250 + (n * 20)), BoxCoords(DatumLat(2), DatumLong(2), SearchRadius(2), DriftLine(1), n + 1), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
      Next

      'Insert Rectangle Data
      PDF.ShowingText(1, xOur, yOur - 340, "Combined Datum Area: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)


      ' DriftedRoute receives both datums, both radii and DriftLine(2), the bearing shown on the
      ' "between Datums" line; its multi-line text is printed by the loop below.
      FileText = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DriftLine(2), 3)

      ' Distance takes both latitudes and then both longitudes; its result goes through
      ' DistRadtoNM to give the nautical-mile figure printed next.
      MD = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))
      faz = Format(Val(DriftLine(2)), "000")
      PDF.ShowingText(Page, xDat, yOur - 340, "Bearing & Distance between Datums: " & faz & " (T) " & MD & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

      ' dblArea is an Integer: the sum of the radii times the datum separation plus both radii.
      ' Radii of 3 and 4 with MD 10 give 7 * 17 = 119, rounded to a whole number.
      dblArea = (SearchRadius(1) + SearchRadius(2)) * (MD + SearchRadius(1) + SearchRadius(2))

      Dim oRead As IO.StringReader
      Dim LineText As String

      oRead = New IO.StringReader(FileText)
      ' The route text starts 360 points below the particulars baseline, level with the "Combined
      ' Datum Area" label's following row.
      yOur = yOur - 360
      Line = 0

      ' ReadLine returns Nothing at the end, which VB treats as equal to an empty string, so the
      ' loop stops at the end or at the first blank line.
      Do
        LineText = oRead.ReadLine
        If LineText = "" Then Exit Do
        Line = Line + 1
        If Line > 2 Then LineText = Line - 2 & ".  " & LineText
        PDF.ShowingText(Page, xDat, yOur, LineText, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
        If Line = 2 Then
          yOur = yOur - 25
          xOur = xOur + 10
        Else
          yOur = yOur - 20
        End If
      Loop
    End If

    Me.Cursor = Cursors.Default

    ' Output goes to a fixed file name in the Templates folder under MyPath, so each run replaces
    ' the previous plot of the same type.
    If Not Directory.Exists(MyPath & "\Templates") Then Directory.CreateDirectory(MyPath & "\Templates")
    File = MyPath & "\Templates"

    If Not Directory.Exists(File) Then Directory.CreateDirectory(File)

    If PlotType = 1 Then
      File = File & "\Coastal Datum Drift Plot.pdf"
    Else
      File = File & "\Coastal Route Drift Plot.pdf"
    End If

    ' The file is written before it is opened. Process.Start with the PDF path relies on the shell
    ' opening it with its associated application, and Dispose only releases the process handle.
    PDF.WritePDF(File)
    p = New Process()
    StartInfo = New ProcessStartInfo()
    StartInfo.FileName = File
    p.StartInfo = StartInfo
    p.Start()
    p.Dispose()

    PDF = Nothing

  End Sub
  ''' <summary>
  ''' Sends this form's data to Coords through SendToCoords, but refuses with a message while the
  ''' wizard runs or while Coords is already visible.
  ''' </summary>
  Private Sub mnuCoords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    If WizardActive Then
      MsgBox("This feature is not available while the Wizard is active", vbInformation, "SAR Calculator")
      Exit Sub
    End If

    If frmCoords.Visible Then
      MsgBox("The Coords module is already in use. Please close Coords before proceeding.", vbInformation, "SAR Calculator")
      Exit Sub
    End If

    SendToCoords()

  End Sub

  Private Sub mnuSARCMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    SARC_Map_File()
  End Sub

  ''' <summary>
  ''' Until Processed is set, edits leave the title alone; afterwards, each change to the target,
  ''' position or DTG fields calls SetTitle.
  ''' </summary>
  Private Sub lblTarget_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    If Processed Then SetTitle()
  End Sub

  ''' <summary>
  ''' On leaving the field, the entry is first rewritten by AutoLatitude, then CheckLat checks the
  ''' rewritten text along with the control; sender is reached through late-bound .text.
  ''' </summary>
  Private Sub txtLat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    sender.text = AutoLatitude(sender.text)
    CheckLat(sender.text, sender)
  End Sub

  Private Sub txtLat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    If Processed Then SetTitle()
  End Sub

  Private Sub cmbLat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If Processed Then SetTitle()
  End Sub

  Private Sub txtLong_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    ' Longitude follows the same rewrite-then-check order as latitude, using the longitude
    ' helpers.
    sender.text = AutoLongitude(sender.text)
    CheckLon(sender.text, sender)
  End Sub

  Private Sub txtLong_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    If Processed Then SetTitle()
  End Sub

  Private Sub cmbLong_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If Processed Then SetTitle()
  End Sub

  Private Sub txtLKPDTG_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    ' Dates are only checked when the field is left, not rewritten.
    CheckDate(sender.text, sender)
  End Sub

  Private Sub txtLKPDTG_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If Processed Then SetTitle()
  End Sub

  ''' <summary>
  ''' After processing, a change to numDe reruns the calculation that matches CalcType (1 route, 2
  ''' coastal); other CalcType values only update the title.
  ''' </summary>
  Private Sub numDe_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    If Processed Then
      SetTitle()
      If CalcType = 1 Then ProcessRoute()
      If CalcType = 2 Then ProcessCoastal()
    End If
  End Sub
End Class
