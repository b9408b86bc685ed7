' Builds and opens a multi-page PDF worksheet for a drifted route, and resets the form for a new
' coastal drift plan. PDFRoutePlot only reads form-level arrays that an earlier calculation must
' already have filled: Latitude/Longitude in blocks of six per page, PlotBrg/PlotDist in blocks of
' five, plus SearchRadius, the datum arrays and DatBrg. NewDriftCotPlan blanks those same arrays
' and the input controls, disables the output menus and sets CalcType to 2. The coastal button
' calls it; the maritime button sets CalcType to 1 and calls NewDriftPlan. Both buttons then hide
' the grpNew chooser.
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so Handles clauses can bind to them; NewDriftCotPlan enables, greys or
    ''' relabels several of these.
    ''' </summary>
    Friend WithEvents mnuLightCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTimeCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpNew As System.Windows.Forms.GroupBox
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents lblDre As System.Windows.Forms.Label
    Friend WithEvents lblFE As System.Windows.Forms.Label
    Friend WithEvents lblSF As System.Windows.Forms.Label
    Friend WithEvents lblFEx As System.Windows.Forms.Label
    Friend WithEvents lblFEy As System.Windows.Forms.Label
    Friend WithEvents lblDriftPlanType As System.Windows.Forms.Label
    Friend WithEvents lblDriftType As System.Windows.Forms.Label
    Friend WithEvents btnRoute As System.Windows.Forms.Button
    Friend WithEvents tabDrift As System.Windows.Forms.TabControl

    ''' <summary>
    ''' Each page shows one waypoint's six positions with bearings and distances, its search radius
    ''' and the circle area. The last page also lists the combined datum area text returned by
    ''' DriftedRoute. The result is saved under a fixed name, so each run replaces the previous
    ''' file, and is then opened.
    ''' </summary>
    Public Sub PDFRoutePlot()
        Dim MyText, TText As String
        Dim RowOffSet As Integer
        Dim r, i, CMark, InMark, qMark As Integer
        Dim MySngY As Single, MySngX As Single
        Dim SDTG, EDTG, daxTime As Date
        Dim WantedHeight, LaneSpg As Single, InitLn As Single
        Dim sDTG_Old As Date
        Dim LaneLines, lineCount As Integer
        Dim Y As Integer, Xtra As String, Lane1, Lane2 As Single
        Dim StartBrg, EndBrg As Single, Title As String
        Dim scrnHeight, MyLines, iLoop As Integer
        Dim Category As String
        Dim hValue, VValue As Double()
        Dim pdf As New clsPdfWriter
        ReDim hValue(2), VValue(2)
        ' 21 cm is about 8.27 in, and 8.27 × 72 ≈ 595; 29.7 cm gives 842 the same way.
        Dim paperWidth As Integer = CInt(595)   'This is A4 in 72ths per inch
        scrnHeight = 842                         'This is A4 in 72ths per inch
        'A4 is 21*29.7 (x,y) size
        Dim pg, CordPos, DCordPos As Integer
        Dim PText, sText, MyTxt1 As String, MyArr() As String
        Dim srInt, srStart, Pages As Integer
        Dim yp, xp, dxp, dyp As Integer
        Dim p As Process, s As ProcessStartInfo
        Dim MyFile, MyFolder As String, sr As StringReader
        Dim tt As clsPdfWriter.pdfTrueTypeFonts

        ' Four pages with a search window, two without. Waypoint numbers alternate 1,2,1,2, so
        ' with four pages each waypoint appears once for the start time and once for the finish
        ' time.
        srInt = If(SearchWindow = True, 4, 2)
        Pages = srInt
        '
        'Document header
        '
        With pdf
            .CommentFile = False
            .pdfTitle = "Oceanic Drift Plot"
            .pdfSubject = "Worksheet 1"
            .pdfCreator = "SAR Calculator"
            .pdfAuthor = "SAR Calculator"
            .pdfProducer = "Harbor Light Software"
            ' Set before any drawing because the footer of every page prints "of " & PageCount.
            .PageCount = Pages
            .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4
        End With    'pdf
        ' The wait cursor covers only the page building and is restored before the file is
        ' written.
        Me.Cursor = Cursors.WaitCursor
        CordPos = 0
        DCordPos = 0
        qMark = 1
        sText = If(SearchWindow = False, txtStartSearch.Text & "UTC", txtStartSearch.Text & "UTC to " & txtEndSearch.Text & "UTC")
        If SearchWindow = True Then SDTG = txtEndSearch.Text
        ' i starts at 0 and is incremented first, so pages run 1..Pages. The exit test comes
        ' before the offsets advance, so after the loop i equals Pages and the combined-area text
        ' lands on the last page.
        Do
            '
            'Vertical Detail;
            '
            MySngY = scrnHeight - 150
            MySngX = 50
            i += 1 'increment the line position for this data
            'outline page
            '
            pdf.LineHorizontal(i, paperWidth - 50, 50, paperWidth - 100, Color.Black, 0)                'Top
            pdf.LineHorizontal(i, paperWidth - 50, scrnHeight - 50, paperWidth - 100, Color.Black, 0) 'Bottom
            'Print header text
            With pdf
                ' The first argument of every drawing call is the page number i.
                .ShowingText(i, 50, scrnHeight - 45, "Worksheet 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, 50, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, 60, scrnHeight - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)
                .ShowingText(i, 35, 40, "Page: " & i & " of " & pdf.PageCount, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)

                .ShowingText(i, MySngX, scrnHeight - 100, "OCEANIC DRIFT PLOT {Drifted Route}", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
                .ShowingText(i, MySngX, MySngY, "Drifted Target Type: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 30, "Data Valid for: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, CInt(paperWidth / 2.5), MySngY, lblTarget.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, CInt(paperWidth / 2.5), MySngY - 30, sText, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                If SearchWindow = True Then
                    ' On page 2 neither test matches, so MyText keeps the page-1 start-time note.
                    If i < 2 Then MyText = "**Note: Datum Calculation for Search Start Time**"
                    If i > 2 Then MyText = "**Note: Datum Calculation for Search Finish Time**"
                    .ShowingText(i, MySngX, MySngY - 60, MyText, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter, 0)
                    ' Moves every following row down 10 points to make room for the note line.
                    MySngY = MySngY - 10
                End If

                .ShowingText(i, MySngX, MySngY - 80, "1. Route WPT " & qMark & ":", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 110, "2. Sea Current Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 140, "3. Wind Current Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 170, "4. Leeway Drift Left Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 200, "5. Leeway Drift Right Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 230, "6. Search Area Datum Position: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 260, "7. Search Radius: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 290, "8. Search Area SQNM: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 320, "Note: All Bearings & Distances (BD) are referenced from the Route WPT " & qMark & " coordinates (1)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                MySngX = paperWidth / 2.5

                'Point Coordinates
                MySngX = paperWidth / 2.5
                ' Slot CordPos is the waypoint, and slots +1..+5 are sea, wind, leeway left,
                ' leeway right and datum. Their bearings/distances come from DCordPos..+4, one
                ' fewer slot because the waypoint itself has no BD.
                .ShowingText(i, MySngX, MySngY - 80, Latitude(CordPos) & " " & Longitude(CordPos), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                'Drift Point Coordinates
                .ShowingText(i, MySngX, MySngY - 110, Latitude(CordPos + 1) & " " & Longitude(CordPos + 1) & "  (BD:" & PlotBrg(DCordPos) & "/" & PlotDist(DCordPos) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' When wind current is off, only the text changes; slots +2 and DCordPos+1 are
                ' still skipped, so the later rows keep their offsets.
                If chkWC.Checked = True Then
                    .ShowingText(i, MySngX, MySngY - 140, Latitude(CordPos + 2) & " " & Longitude(CordPos + 2) & "  (BD:" & PlotBrg(DCordPos + 1) & "/" & PlotDist(DCordPos + 1) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                Else
                    .ShowingText(i, MySngX, MySngY - 140, "Not Applied", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                End If
                .ShowingText(i, MySngX, MySngY - 170, Latitude(CordPos + 3) & " " & Longitude(CordPos + 3) & "  (BD:" & PlotBrg(DCordPos + 2) & "/" & PlotDist(DCordPos + 2) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 200, Latitude(CordPos + 4) & " " & Longitude(CordPos + 4) & "  (BD:" & PlotBrg(DCordPos + 3) & "/" & PlotDist(DCordPos + 3) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 230, Latitude(CordPos + 5) & " " & Longitude(CordPos + 5) & "  (BD:" & PlotBrg(DCordPos + 4) & "/" & PlotDist(DCordPos + 4) & ")", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' SearchRadius is indexed by page number, so pages 1..4 read SearchRadius(1..4).
                ' The area line is πr²: r = 10 gives 314.159…, printed as "314" because "#,###"
                ' drops decimals and groups thousands.
                .ShowingText(i, MySngX, MySngY - 260, Format(SearchRadius(i), "#,###"), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                .ShowingText(i, MySngX, MySngY - 290, Format(Math.PI * (SearchRadius(i) ^ 2), "#,###"), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                MySngX = 50
            End With
            If i >= Pages Then Exit Do
            ' Worked offsets for four pages: CordPos 0, 6, 12, 18 and DCordPos 0, 5, 10, 15. Page
            ' 4 therefore reads Latitude 18..23 and PlotBrg 15..19, inside the ranges
            ' NewDriftCotPlan clears.
            CordPos = CordPos + 6
            DCordPos = DCordPos + 5
            qMark += 1
            ' Keeps the waypoint label cycling 1,2,1,2 across pages.
            If qMark > 2 Then qMark = 1
        Loop
        With pdf
            ' Placed on the last page, below that page's last row, using its final MySngY (already
            ' 10 lower when a search window is shown).
            .ShowingText(i, MySngX, MySngY - 370, "COMBINED DATUM BOUNDED AREA", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
            If SearchWindow = True Then
                ' A search window uses datum indexes 5 and 6 with SearchRad_New; otherwise indexes
                ' 1 and 2 with SearchRadius. The trailing 3 is passed as it stands.
                PText = DriftedRoute(DatumLat(5), DatumLong(5), DatumLat(6), DatumLong(6), SearchRad_New(1), SearchRad_New(2), DatBrg, 3)
            Else
                PText = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), DatBrg, 3)
            End If
            sr = New StringReader(PText)
            MySngY = MySngY - 390
            srStart = 0
            ' Stops at the first blank line or at end of text, because ReadLine returns Nothing
            ' there and VB treats Nothing = "" as True.
            Do
                sText = sr.ReadLine
                If sText = "" Then Exit Do
                srStart += 1
                If srStart > 2 Then sText = CStr(srStart - 2) & ".  " & sText
                .ShowingText(i, MySngX, MySngY, sText, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                ' After the second line the gap grows to 25 points and later lines are indented 10
                ' points as a numbered list.
                If srStart = 2 Then
                    MySngY = MySngY - 25
                    MySngX += 10
                Else
                    MySngY = MySngY - 20
                End If
            Loop
        End With
        Me.Cursor = Cursors.Default 'Normal mouse pointer
        '
        'See if there is a directory to work with
        '
        If Directory.Exists(MyPath & "\Templates") = False Then
            Directory.CreateDirectory(MyPath & "\Templates")
        End If
        '
        'Write the document to path location
        '
        MyFolder = MyPath & "\Templates"
        If Directory.Exists(MyFolder) = False Then
            Directory.CreateDirectory(MyFolder)
        End If
        MyFile = MyFolder & "\" & "Oceanic Route Drift Plot.pdf"
        ' Always the same file name, so an existing worksheet there is replaced.
        pdf.WritePDF(MyFile)
        '
        'Open the PDF document
        '
        p = New Process
        s = New ProcessStartInfo
        s.FileName = MyFile
        p.StartInfo = s
        p.Start()
        p.Dispose()
        'Release the PDF writer
        pdf = Nothing
    End Sub
    'Reset the form for a new coastal drift plan
    Public Sub NewDriftCotPlan()
        Dim Cnt1, Cnt2 As Integer
        Dim cOffSet, iOffset, pOffSet, dOffSet, sOffSet As Integer
        Dim OldClr As Color
        Dim rowCount1, RowCount2 As Integer
        ' Cleared so output actions wait for a new calculation; the menus below are disabled to
        ' match.
        Processed = False
        lblTarget.Text = ""
        lblArea.Text = ""
        lblDatum.Text = ""
        lblRad.Text = ""
        txtLat.Text = ""
        txtLong.Text = ""
        txtLKPDTG.Text = ""
        txtStartSearch.Text = ""
        txtEndSearch.Text = ""
        txtHrs.Text = ""
        txtBrg.Text = ""
        txtBrg2.Text = ""
        txtKts.Text = ""
        txtKts2.Text = ""
        ' Default inputs for a fresh plan; cmbSF index 0 requires the list to hold at least one
        ' item.
        numDe.Value = 12.5D
        cmbSF.SelectedIndex = 0
        txtFEx.Text = "5"
        txtFEy.Text = "1"
        ' Save, print and plot menus stay off until a plan is processed; the light and time
        ' calculators stay available.
        btnProcess.Enabled = False
        mnuWind.Enabled = False
        mnuLightCalc.Enabled = True
        mnuTimeCalc.Enabled = True
        mnuTxtPlot.Enabled = False
        mnuPDFPlot.Enabled = False
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        mnuNew.Enabled = True
        mnuPrint.Enabled = False
        btnDriftPlot.Visible = False
        btnCoords.Visible = False
        mnuSARCMap.Enabled = False
        mnuCoords.Enabled = False
        mnuWizard.Enabled = True
        btnWizard.Visible = False
        'Clear the Drift Search Area if its active
        frmRouteEditor.Dispose()
        ' Relabels the shared form for coastal mode and greys out the controls this mode does not
        ' use.
        lblDriftType.Text = "Drifted Datum"
        btnRoute.ForeColor = Color.Black
        lblDre.Enabled = False
        numDre.Enabled = False
        lblSF.ForeColor = Color.Gray
        cmbSF.Enabled = False
        lblFEx.ForeColor = Color.Gray
        txtFEx.Enabled = False
        lblFEy.ForeColor = Color.Gray
        txtFEy.Enabled = False
        lblFE.ForeColor = Color.Gray
        lblDriftPlanType.Text = "COASTAL DRIFT PLOT"
        chkWC.Visible = False
        Me.Text = "Drift Planning (WS 1}"
        'Declare Environment Variables
        FileName = ""
        SavedFile = ""
        MyTitle = ""
        ' Each loop clears exactly the index range shown. PlotDist/PlotBrg 0..22 and
        ' Latitude/Longitude 0..26 cover every slot PDFRoutePlot reads for four pages.
        For Cnt1 = 0 To 2
            LR(Cnt1) = ""
        Next
        For Cnt1 = 1 To 2
            DRteLats(Cnt1) = ""
            DrteLons(Cnt1) = ""
            DRteDTG(Cnt1) = ""
        Next
        For Cnt1 = 0 To 22
            PlotDist(Cnt1) = ""
            PlotBrg(Cnt1) = ""
        Next
        For Cnt1 = 0 To 26
            Latitude(Cnt1) = ""
            Longitude(Cnt1) = ""
        Next
        ' Datum, drift and radius arrays are reset only for indexes 1..4; index 0 is not touched.
        For Cnt1 = 1 To 4
            DatumLat(Cnt1) = 0
            DatumLong(Cnt1) = 0
            DriftLine(Cnt1) = 0
            SearchRadius(Cnt1) = 0
            DriftDist(Cnt1) = 0
            DriftRate(Cnt1) = 0
        Next
        DatBrg = 0
        'Clear variables
        PlotType = 1
        'Close this (Drift Editor Page)
        frmRouteEditor.Dispose()
        tabDrift.TabPages(0).Text = "Coastal Drift"
        ' Marks the form as a coastal calculation, matching the value the coastal button sets
        ' before calling here.
        CalcType = 2
    End Sub
    Private Sub btnMaritime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaritime.Click
        ' Sets the maritime calculation type before NewDriftPlan resets the form.
        CalcType = 1
        NewDriftPlan()
        grpNew.Visible = False
    End Sub
    Private Sub btnCoastal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCoastal.Click
        ' NewDriftCotPlan also ends by setting CalcType to 2, so the value is the same either way.
        CalcType = 2
        NewDriftCotPlan()
        ' The new-plan chooser is hidden only after the reset has finished.
        grpNew.Visible = False
    End Sub
End Class
