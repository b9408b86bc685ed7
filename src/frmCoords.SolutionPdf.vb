' Builds a multi-page A4 PDF report of a search plan, saves it and opens it. SolutionPDF parses
' the waypoint text into a 1-based array, then loops once per page: page 1 holds the modelling and
' search-parameter boxes, page 2 the area summary, corner table, light times and map snapshot, and
' pages 3 onward thirty waypoints each. GoTo labels send each pass to its section, and the final
' pass writes values that need the summed distances back onto pages 1 and 3 at positions saved
' earlier. Data come from shared state such as Solution_One, Solution_Two, AreaShape, Bounded and
' AllowOrientate, and PDF y coordinates grow upward from the page bottom.
Imports System.Drawing.Drawing2D
Imports System.IO
Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form
#Region "PDF Creation"

    ''' <summary>
    ''' WptCoords holds one waypoint per line, and scanning stops at the first empty line, so
    ''' anything after a blank line is ignored. After its label prefix each line must be fixed-width
    ''' coordinate text, because the waypoint list later slices latitude from characters 1 to 8 with
    ''' the hemisphere at 9, and longitude from 12 to 20 with the hemisphere at 21. The form state
    ''' read below must be filled before the call. SARC_Map_Path\Temp\Wizard.jpeg is used as the
    ''' snapshot when it exists.
    ''' </summary>
    Sub SolutionPDF(ByVal WptCoords As String)

        Dim pdfFile As New clsPdfWriter
        Dim MyGraphics As Graphics
        Dim ShapeDesc As String
        Dim Label As String
        Dim label2 As String
        Dim Addlines As Integer
        Dim Lcount As Integer
        Dim X As Integer
        Dim Y As Integer
        Dim Xpos As Single
        Dim Ypos As Single
        Dim Heading As String
        Dim Spacing As Integer
        Dim TextW As Integer
        Dim TextX As Integer
        Dim SW As Integer
        Dim i As Integer
        Dim WptStart As Integer
        Dim WptEnd As Integer
        Dim Loop1 As Integer
        Dim Loop2 As Integer
        Dim TotalPages As Integer
        Dim SLat As Object
        Dim SLon As Object
        Dim ELat As Object
        Dim Elon As Object
        Dim UpToLeg As Integer
        Dim ImagePath As String
        Dim ImageRatio As Single
        Dim ImageSizeX As Single
        Dim ImageSizeY As Single
        Dim ImagePosX As Integer
        Dim ImagePosY As Integer
        Dim Shown As Boolean
        Dim PageCount As Integer
        Dim TrackMiles As String
        Dim Lmargin As Integer
        ' A screen Graphics of the form is kept only for MeasureString, which sizes text so it can
        ' be centred in the PDF columns. It measures in the form's display units rather than PDF
        ' points, so the centring is approximate. It is disposed in the Finally block.
        MyGraphics = Me.CreateGraphics
        ' TextFont matches the 10-point Arial of the table text and HeadingFont the 12-point text
        ' of the totals line, so measured widths roughly match what is drawn. Both are disposed in
        ' Finally.
        Dim TextFont As New Font("Arial", 10)
        Dim HeadingFont As New Font("Arial", 12)
        Dim TrackMilesX As Integer
        Dim Spare1 As Integer
        ' Scale is a scratch integer: it holds a string length on page 1 and Ypos after the image
        ' is placed.
        Dim Scale As Integer
        Dim PrintWidthScale As Integer
        Dim PrintHieghtScale As Integer



        ' Any exception below, including a failed WritePDF, reaches the single Catch, which
        ' restores the cursor and shows one fixed message.
        Try


#Region "Split coord string into an array"
            ' StringReader returns Nothing after the last line, and VB compares Nothing as equal
            ' to the empty string. The test below therefore ends the loop both at the end of the
            ' text and at the first blank line.
            Dim lineReader As New StringReader(WptCoords)
            Dim line As String
            Dim numbers() As String
            Dim Point1Lat As Double
            Dim Point1Long As Double
            Dim Point2Lat As Double
            Dim Point2Long As Double
            Dim Brg As Single
            Dim RelWpt As Integer
            Dim WptPt As Integer
            Dim SizeMeasure As SizeF

            Do While True

                line = lineReader.ReadLine

                If line = "" Then
                    Exit Do
                End If

                ' WptPt counts the parsed lines and becomes the waypoint total used for the page
                ' count and the list bounds. Index 0 of numbers is never filled, so entries run
                ' from 1 to WptPt.
                WptPt = WptPt + 1

                ' Strips the label prefix: in bounded mode everything up to a ')' is dropped,
                ' otherwise everything up to a ':'. The For end value is fixed at the original
                ' length when the loop starts, and the index is not reset after a cut, so scanning
                ' continues on the shortened text from the same position. For example, '1: text'
                ' keeps 'text' once the colon at position 2 is found.
                For RelWpt = 1 To Len(line)

                    If Bounded = True Then

                        If Mid(line, RelWpt, 1) = ")" Then
                            ' When the length passed to Mid runs past the end, Mid returns only
                            ' what remains, so this takes the rest of the line. Trim then removes
                            ' the space after the delimiter.
                            line = Trim(Mid(line, RelWpt + 1, Len(line) - (RelWpt - 1)))
                        End If
                    Else
                        If Mid(line, RelWpt, 1) = ":" Then
                            line = Trim(Mid(line, RelWpt + 1, Len(line) - (RelWpt - 1)))
                        End If
                    End If

                Next RelWpt

                ' ReDim Preserve grows the array by one slot per line and keeps earlier entries.
                ' For 45 lines, numbers ends with bounds 0 to 45.
                ReDim Preserve numbers(WptPt)
                numbers(WptPt) = line

            Loop

#End Region

#Region "Get print area size"
            ' Copies the print document's default margins and derives the printable width and
            ' height into PrintWidth and PrintHeight. The PDF layout below uses the fixed A4 point
            ' values in X and Y instead.
            With prtDoc.DefaultPageSettings.Margins

                Lmargin = .Left
                Rmargin = .Right
                Tmargin = .Top
                Bmargin = .Bottom

            End With

            With prtDoc.DefaultPageSettings.PaperSize

                PrintWidth = .Width - Lmargin - Rmargin
                PrintHeight = .Height - Tmargin - Bmargin

            End With
#End Region

            'page size
            X = 595
            ' 595 by 842 points is the A4 page in PDF units and matches the pdfA4 paper size set
            ' below. Every position on the pages is computed from X and Y.
            Y = 842

            ' Spacing is one tenth of the page width, 59.5, which the Integer assignment rounds to
            ' 60 by banker's rounding. The tables place their columns at multiples of it, such as
            ' 180, 300 and 420 points.
            Spacing = X / 2.0# / 5.0#

            ' Two fixed pages plus one page per 30 waypoints, rounded up. For example, 45
            ' waypoints give Ceiling(1.5) + 2 = 4 pages, and 30 waypoints give 3. The value is
            ' assigned to the writer's PageCount, and the loop finishes when PageCount reaches it.
            TotalPages = Math.Ceiling(WptPt / 30.0#) + 2

            ' Despite the names, WptEnd and WptStart are the first and last array indices listed
            ' on the current waypoint page. The first waypoint page covers 1 to at most 30.
            WptEnd = 1


            WptStart = WptPt

            If WptPt > 30 Then
                WptStart = 30
            End If


#Region "PDF -File Header Info"
            X = 595
            Y = 842

            With pdfFile

                ' Solution_One(16) selects the calculation type: 1 is oceanic drift, 2 coastal
                ' drift, 3 datum or route trapezoid depending on AllowOrientate, and 4 route
                ' buffer. Heading becomes the PDF title, and label2 is printed later as the type
                ' name. Any other value leaves both unset.
                If Solution_One(16) = 1 Then

                    Heading = "Oceanic Drift Search Plan"
                    label2 = "Oceanic Drift"
                End If

                If Solution_One(16) = 2 Then

                    Heading = "Coastal Drift Search Plan"
                    label2 = "Coastal Drift"
                End If

                If Solution_One(16) = 3 Then

                    If AllowOrientate = True Then
                        Heading = "Search Datum Plan"
                        label2 = "Stage 3 Datum"
                    End If
                    If AllowOrientate = False Then
                        Heading = "Route Trapezoid Plan"
                        label2 = "Stage 3 Route Trapezoid"
                    End If

                End If

                If Solution_One(16) = 4 Then

                    Heading = "Route Buffer Plan"
                    label2 = "Route Buffer"
                End If

                .pdfTitle = Heading
                .pdfSubject = "Search Plan Solution"
                .pdfCreator = "SAR Calculator"
                .pdfAuthor = "SAR Calculator"
                .pdfProducer = "IxvaVel Solutions"
                ' The page count and paper size are set before any page is drawn. Every drawing
                ' call below addresses a page by its 1-based number.
                .PageCount = TotalPages
                .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4

                ' The wait cursor stays until the page numbers have been drawn, or until the Catch
                ' resets it.
                Me.Cursor = Cursors.WaitCursor

#End Region

#Region "PDF -Page Header Info"

                ' One pass draws one page. Page 1 runs straight through and ends with Continue
                ' While, page 2 jumps to JustSolution, and pages 3 and later jump to WaypointList.
                ' The last waypoint page adds the totals and hours, then leaves with Exit While,
                ' or by jumping to JPEG2Big when the snapshot file is absent.
                While True


                    PageCount = PageCount + 1

                    ' Every pass resets Ypos to 692 and Xpos to 50. The later sections rely on
                    ' these starting values; for example, the waypoint list draws its column
                    ' headings at Ypos + 5.
                    Ypos = Y - 150
                    Xpos = 50

                    ' Rules at y 50 and y Y - 50 frame each page. Because y grows upward, text at
                    ' Y - 45 sits above the top rule, and the date at 40 sits below the bottom
                    ' rule.
                    .LineHorizontal(PageCount, X - 50, 50, X - 100, Color.Black, 0)
                    .LineHorizontal(PageCount, X - 50, Y - 50, X - 100, Color.Black, 0)

                    .ShowingText(PageCount, 50, Y - 45, "SAR Plan Solution", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    ' Date.Today is joined to the text in the current culture's default date
                    ' format.
                    .ShowingText(PageCount, 50, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, 60, Y - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)

                    If Shown = True Then

                        Exit While

                    End If

                    ' Only the first pass draws the data boxes. Later passes jump to the section
                    ' for their page.
                    If PageCount > 1 Then
                        GoTo JustSolution
                    End If


                    'Title information
                    If Solution_One(16) > 2 Then
                        ' Route types (3 and 4) use three title rows, at Y - 100, Ypos + 15 and
                        ' Ypos - 20, which is 742, 707 and 672. Drift types use four rows 30
                        ' points apart starting at Y - 90, the fourth naming the calculation type.
                        .ShowingText(PageCount, Xpos, Y - 100, "Search Target: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PageCount, Xpos, Ypos + 15, "Target Description: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PageCount, Xpos, Ypos - 20, "Data Valid At: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    Else

                        .ShowingText(PageCount, Xpos, Y - 90, "Search Target: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PageCount, Xpos, Y - 120, "Target Description: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PageCount, Xpos, Y - 150, "Data Valid For: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PageCount, Xpos, Y - 180, "Calculation Type: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If

                    'Data Box 1

                    .ShowingText(PageCount, Xpos, Ypos - 70, "Search Area Modelling Data", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    ' Item 1 labels the calculation type for route plans and the target type for
                    ' drift plans. The matching value is written later in the second column.
                    If Solution_One(16) > 2 Then
                        .ShowingText(PageCount, Xpos, Ypos - 100, "1. Calculation Type: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    Else
                        .ShowingText(PageCount, Xpos, Ypos - 100, "1. Target Type: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If

                    .ShowingText(PageCount, Xpos, Ypos - 130, "2. Target (LKP): ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    If Solution_One(16) < 3 Then
                        .ShowingText(PageCount, Xpos, Ypos - 160, "3. Target Drift: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    Else
                        .ShowingText(PageCount, Xpos, Ypos - 160, "3. Direction of Route: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If
                    ' AllowOrientate decides whether item 4 is a datum point or the centre of a
                    ' manually defined area. The same flag chooses the values written further
                    ' down.
                    If AllowOrientate = True Then
                        .ShowingText(PageCount, Xpos, Ypos - 190, "4. Search Area Datum: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    Else
                        .ShowingText(PageCount, Xpos, Ypos - 190, "4. Centre of Search Area: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    End If
                    .ShowingText(PageCount, Xpos, Ypos - 220, "5. Search Radius: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 250, "6. Search Area Size: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 280, "7. Search Pattern: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    ' Values go in a second column at X / 2.5, 238 points, after all the labels on
                    ' the left are placed.
                    Xpos = X / 2.5
                    ShapeDesc = ""

                    'Wizard Output

                    frmTargetInput.ShowDialog()
                    ' frmTargetInput is shown modally just above, so building pauses on page 1
                    ' until the user closes it. SolutionInput(1) and (2) are read only after the
                    ' dialog returns, and an empty first entry falls back to Solution_Two(1).
                    ShapeDesc = SolutionInput(1)

                    If ShapeDesc = "" Then ShapeDesc = Solution_Two(1)


                    ' The values mirror the label rows chosen above. Route types write the target,
                    ' the description and Solution_One(18) at the three-row positions. Drift types
                    ' also write label2 as the calculation type.
                    If Solution_One(16) > 2 Then
                        .ShowingText(PageCount, Xpos, Y - 100, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        ShapeDesc = SolutionInput(2)

                        .ShowingText(PageCount, Xpos, Ypos + 15, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        .ShowingText(PageCount, Xpos, Ypos - 20, Solution_One(18), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    Else

                        .ShowingText(PageCount, Xpos, Y - 90, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        ShapeDesc = SolutionInput(2)

                        .ShowingText(PageCount, Xpos, Y - 120, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        .ShowingText(PageCount, Xpos, Y - 150, Solution_One(18), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        .ShowingText(PageCount, Xpos, Y - 180, label2, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    End If

                    Xpos = X / 2.5
                    ' Not binds looser than =, so this reads 'Solution_One(13) is not empty, and
                    ' the type is a drift type'. Only in that case is the time from
                    ' Solution_One(13) appended to the LKP position. Solution_One(11) and (12)
                    ' hold the position in radians.
                    If Not Solution_One(13) = "" And Solution_One(16) < 3 Then
                        ShapeDesc = ConvLatDecDeg(RadToDeg(Solution_One(11))) & "  " & _
                        ConvLonDecDeg(RadToDeg(Solution_One(12))) & _
                        " @ " & Solution_One(13) & "UTC"
                    Else
                        ShapeDesc = ConvLatDecDeg(RadToDeg(Solution_One(11))) & "  " & _
                       ConvLonDecDeg(RadToDeg(Solution_One(12)))
                    End If

                    ' Route types print label2 as item 1. Drift types print Solution_One(15).
                    If Solution_One(16) > 2 Then

                        .ShowingText(PageCount, Xpos, Ypos - 100, label2, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    Else
                        .ShowingText(PageCount, Xpos, Ypos - 100, Solution_One(15), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If

                    .ShowingText(PageCount, Xpos, Ypos - 130, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)


                    ' Item 3 has three separate outcomes. A drift plan with a time shows
                    ' Solution_One(4) as a three-digit true bearing, so 45 becomes 045, followed
                    ' by Solution_One(19) in knots. A route plan shows Solution_One(8) the same
                    ' way, or N/A when it is empty. A drift plan without a time leaves the row
                    ' blank.
                    If Not Solution_One(13) = "" And Solution_One(16) < 3 Then
                        .ShowingText(PageCount, Xpos, Ypos - 160, Format(Val(Solution_One(4)), "000") & " degrees (T)  @ " & Solution_One(19) & " knots", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If

                    If Not Solution_One(8) = "" And Solution_One(16) > 2 Then

                        .ShowingText(PageCount, Xpos, Ypos - 160, Format(Val(Solution_One(8)), "000") & " degrees (T)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If

                    If Solution_One(8) = "" And Solution_One(16) > 2 Then

                        .ShowingText(PageCount, Xpos, Ypos - 160, "N/A", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If

                    ' A route buffer plan shows Solution_One(14) as the centre and N/A for the
                    ' radius. Otherwise, an oriented area shows the datum from Solution_One(1) and
                    ' (2) with the radius Solution_One(3), and a manual area shows Wizard_CoS()
                    ' with no radius.
                    If Solution_One(16) = 4 Then

                        .ShowingText(PageCount, Xpos, Ypos - 190, Solution_One(14), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PageCount, Xpos, Ypos - 220, "N/A", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    Else
                        If AllowOrientate = True Then

                            .ShowingText(PageCount, Xpos, Ypos - 190, ConvLatDecDeg(RadToDeg(Solution_One(1))) & "  " & ConvLonDecDeg(RadToDeg(Solution_One(2))), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .ShowingText(PageCount, Xpos, Ypos - 220, Solution_One(3) & " nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        Else

                            .ShowingText(PageCount, Xpos, Ypos - 190, Wizard_CoS(), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            .ShowingText(PageCount, Xpos, Ypos - 220, "N/A", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        End If
                    End If

                    ' lblArea.Text is the area already shown on the form and is printed exactly as
                    ' it appears there.
                    .ShowingText(PageCount, Xpos, Ypos - 250, lblArea.Text & " sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    If AreaShape = 1 Then ShapeDesc = "Parallel Leg"
                    If AreaShape = 2 Then ShapeDesc = "Parallel Leg"
                    If AreaShape = 3 Then ShapeDesc = "Sector Search"

                    .ShowingText(PageCount, Xpos, Ypos - 280, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    ' Data box 2 starts 330 points below the first box, at Ypos 362, with its rows
                    ' 30 points apart.
                    Xpos = 50
                    Ypos = Ypos - 330

                    'Data Box 2
                    .ShowingText(PageCount, Xpos, Ypos, "Search Parameters", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 30, "1. Target Type: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 60, "2. Search Platform: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 90, "3. Search Visibility: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 120, "4. Search Height: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    If AreaShape = 3 Then
                        ShapeDesc = "5. Mean Track Spacing:"
                    Else
                        ShapeDesc = "5. Track Spacing:"
                    End If

                    .ShowingText(PageCount, Xpos, Ypos - 150, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 180, "6. Sweep Width: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 210, "7. Coverage Factor: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 240, "8. Probability of Detection: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 270, "9. Search Hours Required: ", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    Xpos = X / 2.5
                    .ShowingText(PageCount, Xpos, Ypos - 30, Solution_Two(1), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    ' Scale holds the length of Solution_Two(2), so that its first letter can be
                    ' capitalised and the rest kept; 'vessel' becomes 'Vessel'.
                    Scale = Len(Solution_Two(2))
                    ShapeDesc = UCase(Mid(Solution_Two(2), 1, 1)) & Mid(Solution_Two(2), 2, Scale - 1)
                    .ShowingText(PageCount, Xpos, Ypos - 60, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 90, Solution_Two(3), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 120, Solution_Two(4), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 150, Solution_Three(2) & " nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 180, Solution_Three(3) & " nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 210, Solution_Three(4), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos, Ypos - 240, Solution_Three(5), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    ' Row 9, search hours, is left empty here. Its position, x 238 and y 92, is
                    ' saved in TrackMilesX and Spare1 and filled on the last pass, once the
                    ' waypoint distances have been summed.
                    TrackMilesX = Xpos
                    Spare1 = Ypos - 270

                    ' Ends page 1. The next pass draws page 2.
                    Continue While

#End Region

JustSolution:

#Region "PDF Waypoint Coordinates"

                    ' Pages 3 and later go straight to the waypoint list, so only page 2 runs this
                    ' section.
                    If PageCount > 2 Then
                        GoTo WaypointList
                    End If
                    ' Page 2 layout: labels sit at Xpos 50 and Spacing * 5 (300), values at
                    ' Spacing * 3 - 10 (170) and Spacing * 7 (420), with rows 30 points apart
                    ' below Y - 80.
                    Ypos = Y - 80
                    .ShowingText(PageCount, Xpos, Ypos, "Search Area", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    ' AreaShape 1 is a square, 2 is a rectangle when RectTrap is 1 and a trapezoid
                    ' otherwise, and 3 is a circle.
                    If AreaShape = 1 Then ShapeDesc = "Polygon {square}"
                    If AreaShape = 2 Then
                        If RectTrap = 1 Then
                            ShapeDesc = "Polygon {rectangle}"
                        Else
                            ShapeDesc = "Polygon {trapezoid}"
                        End If
                    End If
                    If AreaShape = 3 Then ShapeDesc = "Circle"

                    .ShowingText(PageCount, Xpos, Ypos - 40, "Search Area Shape:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Spacing * 3 - 10, Ypos - 40, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    .ShowingText(PageCount, Spacing * 5, Ypos - 40, "Search Area Size:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Spacing * 7, Ypos - 40, lblArea.Text & " sqnm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    If AreaShape = 3 Then
                        ShapeDesc = "Sector Search"
                    Else
                        ShapeDesc = "Parallel Leg"
                    End If

                    .ShowingText(PageCount, Xpos, Ypos - 70, "Search Pattern:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Spacing * 3 - 10, Ypos - 70, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    .ShowingText(PageCount, Spacing * 5, Ypos - 70, "No of Search Legs:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    ShapeDesc = TotalLegs(StartWpt)
                    .ShowingText(PageCount, Spacing * 7, Ypos - 70, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    If AreaShape = 3 Then
                        .ShowingText(PageCount, Spacing * 5, Ypos - 100, "Search Radius:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        ShapeDesc = SearchRadius & " nm"
                        .ShowingText(PageCount, Spacing * 7, Ypos - 100, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        .ShowingText(PageCount, Spacing * 5, Ypos - 130, "Initial Bearing:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        ' The initial bearing is read from txtOrientation as three digits, and
                        ' north prints as 360 rather than 000. Non-numeric text gives Val 0, so it
                        ' also prints 360.
                        ShapeDesc = Format(Val(txtOrientation.Text), "000")
                        If ShapeDesc = "000" Then ShapeDesc = "360"
                        ShapeDesc = ShapeDesc & " degrees (T)"
                        .ShowingText(PageCount, Spacing * 7, Ypos - 130, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        .ShowingText(PageCount, Spacing * 5, Ypos - 160, "Angle Between Legs:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        ' The legs are spread over 180 degrees. With TotalLegs(1) = 8 the angle is
                        ' 180 / 8 = 22.5 degrees.
                        ShapeDesc = Format(180 / TotalLegs(1), "###.#") & " degrees"
                        .ShowingText(PageCount, Spacing * 7, Ypos - 160, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        .ShowingText(PageCount, Spacing * 5, Ypos - 190, "Turn Direction:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        .ShowingText(PageCount, Spacing * 7, Ypos - 190, cmbSectorTurn.SelectedItem, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        .ShowingText(PageCount, Spacing * 5, Ypos - 220, "Magnetic Variation:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        ' MagVar returns the signed variation at the datum. Negative values are
                        ' labelled W and all others E, but Format keeps the minus sign, so -3.2
                        ' prints as '-3.2 W'.
                        ShapeDesc = Format(MagVar(DatumLat, DatumLong), "##.#")
                        If Val(ShapeDesc) < 0 Then
                            ShapeDesc = ShapeDesc & " W"
                        Else
                            ShapeDesc = ShapeDesc & " E"

                        End If
                        .ShowingText(PageCount, Spacing * 7, Ypos - 220, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)


                    Else
                        ' A trapezoid (AreaShape 2 with RectTrap 2) gets an asterisked label and a
                        ' footnote 90 points lower, saying the BoxArea(2) and (3) widths are
                        ' averaged. Other boxes print the same dimensions without the asterisk.
                        If AreaShape = 2 And RectTrap = 2 Then
                            .ShowingText(PageCount, Spacing * 5, Ypos - 120, "*Area Dimensions:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            ShapeDesc = BoxArea(2) & " nm" & "  x " & BoxArea(3) & " nm"
                            .ShowingText(PageCount, Spacing * 7, Ypos - 120, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                            .ShowingText(PageCount, Spacing * 5, Ypos - 210, "* Trapezoid width dimensions are averaged", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        Else
                            .ShowingText(PageCount, Spacing * 5, Ypos - 120, "Area Dimensions:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                            ShapeDesc = BoxArea(2) & " nm" & "  x " & BoxArea(3) & " nm"
                            .ShowingText(PageCount, Spacing * 7, Ypos - 120, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        End If

                        .ShowingText(PageCount, Spacing * 5, Ypos - 150, "Area Orientation:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        ' The orientation is printed from the text box unformatted, unlike the
                        ' three-digit sector bearing.
                        ShapeDesc = txtOrientation.Text & " degrees (T)"
                        .ShowingText(PageCount, Spacing * 7, Ypos - 150, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        .ShowingText(PageCount, Spacing * 5, Ypos - 180, "Magnetic Variation:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        ShapeDesc = Format(MagVar(DatumLat, DatumLong), "##.#")
                        If Val(ShapeDesc) < 0 Then
                            ShapeDesc = ShapeDesc & " W"
                        Else
                            ShapeDesc = ShapeDesc & " E"

                        End If
                        .ShowingText(PageCount, Spacing * 7, Ypos - 180, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If

                    ' Sector searches add a datum row at Ypos - 100 and then move Ypos down 30.
                    ' The coordinate table that follows therefore starts one row lower instead of
                    ' overlapping the datum row.
                    If AreaShape = 3 Then

                        .ShowingText(PageCount, Xpos, Ypos - 100, "Search Datum:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        ShapeDesc = ConvLatDecDeg(RadToDeg(DatumLat)) & "  " & ConvLonDecDeg(RadToDeg(DatumLong))
                        .ShowingText(PageCount, Spacing * 3 - 10, Ypos - 100, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        Ypos = Ypos - 30
                    End If

                    If AreaShape = 3 Then
                        ShapeDesc = "Search Area Coordinates (Bounded)"
                    Else
                        ShapeDesc = "Search Area Coordinates"
                    End If
                    .ShowingText(PageCount, Xpos, Ypos - 100, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos + 12, Ypos - 120, "WPT", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos + 90, Ypos - 120, "Coordinates", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    ' The table grid uses a horizontal rule with length X / 2.5 - Xpos and
                    ' vertical rules at 50, X / 6 (about 99) and X / 2.5 (238). These form the WPT
                    ' and Coordinates columns, each cell 20 points high.
                    .LineHorizontal(PageCount, X / 2.5, Ypos - 105, X / 2.5 - Xpos, Color.Black, 0)
                    .LineVertical(PageCount, 50, Ypos - 105, 20, Color.Black, 0)
                    .LineVertical(PageCount, X / 6, Ypos - 105, 20, Color.Black, 0)
                    .LineVertical(PageCount, X / 2.5, Ypos - 105, 20, Color.Black, 0)
                    .LineHorizontal(PageCount, X / 2.5, Ypos - 125, X / 2.5 - Xpos, Color.Black, 0)


                    Ypos = Ypos - 20
                    ' Four corner rows are always listed, circles included. An oriented area
                    ' computes each corner with BoxCoords from the datum and SearchRadius, using
                    ' orientation 0 for circles and SA_Orientation otherwise. A manual area
                    ' converts ManCoordsX and ManCoordsY from radians instead.
                    For Loop2 = 1 To 4

                        If AllowOrientate = True Then
                            If AreaShape = 3 Then
                                ShapeDesc = BoxCoords(DatumLat, DatumLong, SearchRadius, 0, Loop2)
                            Else
                                ShapeDesc = BoxCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, Loop2)
                            End If
                        End If

                        If AllowOrientate = False Then
                            ShapeDesc = ConvLatDecDeg(RadToDeg(ManCoordsX(Loop2))) & " " & ConvLonDecDeg(RadToDeg(ManCoordsY(Loop2)))
                        End If
                        ' Centres the text on x = Spacing * 3.1 (186) by subtracting half its
                        ' measured width. A string measured 150 wide starts at 111, and the
                        ' drawing call adds 5 more.
                        SizeMeasure = MyGraphics.MeasureString(ShapeDesc, TextFont)
                        TextW = SizeMeasure.Width / 2
                        TextX = Spacing * 3.1 - TextW


                        .ShowingText(PageCount, TextX + 5, Ypos - 120, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PageCount, Xpos + 20, Ypos - 120, Loop2, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                        .LineVertical(PageCount, 50, Ypos - 105, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 6, Ypos - 105, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 2.5, Ypos - 105, 20, Color.Black, 0)
                        .LineHorizontal(PageCount, X / 2.5, Ypos - 125, X / 2.5 - Xpos, Color.Black, 0)

                        Ypos = Ypos - 20

                    Next Loop2

                    ' Solution_One(20) sets the date for the light calculation when present,
                    ' otherwise today's date is used. Daylight and SearchLight then fill
                    ' FirstLight and LastLight for the datum: index 1 is printed as first and last
                    ' light, and index 2 as first and last search light.
                    If Not Solution_One(20) = "" Then
                        SunDate = Solution_One(20)
                    Else
                        SunDate = Today
                    End If
                    Daylight(DatumLat, DatumLong)
                    SearchLight(DatumLat, DatumLong)

                    ' Leaves 100 points below the last corner row before the light heading, then
                    ' drops another 25 for the box itself.
                    Ypos = Ypos - 100

                    .ShowingText(PageCount, Xpos, Ypos - 40, "Search Area Light", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    'draw the search area light box
                    Ypos = Ypos - 25
                    ' Times print as day, hour and minute, two digits each, followed by UTC. Day 5
                    ' at 07:03 gives '050703UTC'.
                    ShapeDesc = Format(FirstLight(1).Day, "00") & Format(FirstLight(1).Hour, "00") & Format(FirstLight(1).Minute, "00") & "UTC"

                    .ShowingText(PageCount, Xpos + 12, Ypos - 35, "First Light:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Spacing * 3 - 10, Ypos - 35, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    ShapeDesc = Format(LastLight(1).Day, "00") & Format(LastLight(1).Hour, "00") & Format(LastLight(1).Minute, "00") & "UTC"
                    .ShowingText(PageCount, Spacing * 5 + 12, Ypos - 35, "Last Light:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Spacing * 7, Ypos - 35, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    ShapeDesc = Format(FirstLight(2).Day, "00") & Format(FirstLight(2).Hour, "00") & Format(FirstLight(2).Minute, "00") & "UTC"
                    .ShowingText(PageCount, Xpos + 12, Ypos - 55, "First Search Light:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Spacing * 3 - 10, Ypos - 55, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    ShapeDesc = Format(LastLight(2).Day, "00") & Format(LastLight(2).Hour, "00") & Format(LastLight(2).Minute, "00") & "UTC"
                    .ShowingText(PageCount, Spacing * 5 + 12, Ypos - 55, "Last Search Light:", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    .ShowingText(PageCount, Spacing * 7, Ypos - 55, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

#End Region

                    ' Rules at Ypos - 20, - 40 and - 60, with verticals at 50, Spacing * 5 (300)
                    ' and X - 50, make two rows of two cells around the light times.
                    .LineHorizontal(PageCount, X - 50, Ypos - 20, X - 100, Color.Black, 0)
                    .LineHorizontal(PageCount, X - 50, Ypos - 40, X - 100, Color.Black, 0)

                    .LineVertical(PageCount, 50, Ypos - 20, 40, Color.Black, 0)
                    .LineVertical(PageCount, Spacing * 5, Ypos - 20, 40, Color.Black, 0)
                    .LineVertical(PageCount, X - 50, Ypos - 20, 40, Color.Black, 0)

                    .LineHorizontal(PageCount, X - 50, Ypos - 60, X - 100, Color.Black, 0)

                    ' The snapshot is placed after the loop, relative to this point just below the
                    ' light box. It is drawn on page 2 using these saved values, since Xpos and
                    ' Ypos are reset on every pass.
                    ImagePosX = Xpos
                    ImagePosY = Ypos - 60

                    ' Ends page 2. The next pass starts the waypoint list.
                    Continue While

WaypointList:

#Region "PDF Waypoint Co-ordinate List"

                    ' Ypos is 692 here, from the reset at the top of the pass. The column headings
                    ' therefore sit at 697, and the first row's grid at 712.
                    .ShowingText(PageCount, Xpos, Y - 80, "WAYPOINTS", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    If AreaShape = 3 Then
                        ShapeDesc = "Sector Search"
                    Else
                        ShapeDesc = "Parallel Search"
                    End If

                    ' Bounded lists replace the subtitle. The Leg, Segment, Track and Dist columns
                    ' are drawn only for lists that are not bounded.
                    If Bounded = True Then
                        ShapeDesc = "Bounded Area"

                    End If
                    .ShowingText(PageCount, Xpos, Y - 110, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    .ShowingText(PageCount, Xpos + 15, Ypos + 5, "WPT", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    .ShowingText(PageCount, Xpos + 90, Ypos + 5, "Coordinates", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    If Bounded = False Then
                        .ShowingText(PageCount, Spacing * 5 + 20, Ypos + 5, "Leg", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PageCount, Spacing * 6 + 5, Ypos + 5, "Segment", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PageCount, Spacing * 7 + 5, Ypos + 5, "Track (T)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                        .ShowingText(PageCount, Spacing * 8 + 5, Ypos + 5, "Dist (NM)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If

                    ' Lcount counts the rows drawn on this page, at most 30 because WptStart is
                    ' never more than WptEnd + 29.
                    Lcount = 0

                    For i = WptEnd To WptStart

                        Lcount = Lcount + 1

                        ' Each row first draws its grid at Ypos + 20 and then moves Ypos down 20.
                        ' Text written at Ypos + 5 therefore lands inside the cell just drawn.
                        .LineHorizontal(PageCount, X / 2.5, Ypos + 20, X / 2.5 - Xpos, Color.Black, 0)
                        .LineVertical(PageCount, 50, Ypos + 20, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 6, Ypos + 20, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 2.5, Ypos + 20, 20, Color.Black, 0)

                        If Bounded = False Then
                            ' The four extra columns start at X / 2 (297.5) and are one Spacing
                            ' (60) wide each, ending at 537.5. Their text is centred at Spacing *
                            ' 5.5, 6.5, 7.5 and 8.5.
                            .LineHorizontal(PageCount, X / 2 + Spacing * 4, Ypos + 20, Spacing * 4, Color.Black, 0)
                            .LineVertical(PageCount, X / 2, Ypos + 20, 20, Color.Black, 0)
                            .LineVertical(PageCount, X / 2 + Spacing, Ypos + 20, 20, Color.Black, 0)
                            .LineVertical(PageCount, X / 2 + Spacing * 2, Ypos + 20, 20, Color.Black, 0)
                            .LineVertical(PageCount, X / 2 + Spacing * 3, Ypos + 20, 20, Color.Black, 0)
                            .LineVertical(PageCount, X / 2 + Spacing * 4, Ypos + 20, 20, Color.Black, 0)

                        End If
                        Ypos = Ypos - 20

                        If Lcount < 33 Then

                            .ShowingText(PageCount, Xpos + 20, Ypos + 5, i, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                            ShapeDesc = numbers(i)
                            SizeMeasure = MyGraphics.MeasureString(ShapeDesc, TextFont)
                            TextW = SizeMeasure.Width / 2
                            TextX = Spacing * 3 - TextW
                            .ShowingText(PageCount, TextX + 10, Ypos + 5, numbers(i), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                            If Bounded = False Then


                                ' In an unbounded list, waypoints pair up into legs: an even index
                                ' i ends leg i / 2, so waypoints 1-2 are leg 1 and 3-4 are leg 2.
                                ' An odd i greater than 1 is the run from the end of one leg to
                                ' the start of the next, and gets a segment but no leg number.
                                If i Mod 2 = 0 Then

                                    SizeMeasure = MyGraphics.MeasureString(i / 2, TextFont)
                                    TextW = SizeMeasure.Width / 2
                                    TextX = Spacing * 5.5 - TextW

                                    .ShowingText(PageCount, TextX, Ypos + 5, i / 2, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                                    SizeMeasure = MyGraphics.MeasureString((i - 1) & "-" & i, TextFont)
                                    TextW = SizeMeasure.Width / 2
                                    TextX = Spacing * 6.5 - TextW

                                    .ShowingText(PageCount, TextX, Ypos + 5, (i - 1) & "-" & i, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                                    ' Coordinates are sliced by fixed positions: latitude from
                                    ' characters 1-8 with its hemisphere at 9, longitude from
                                    ' 12-20 with its hemisphere at 21. S and W make the value
                                    ' negative before it is converted to radians for BrgPtToPt and
                                    ' Distance.
                                    SLat = ConvLatDegDec(Mid(numbers(i - 1), 1, 8))
                                    If Mid(numbers(i - 1), 9, 1) = "S" Then
                                        SLat = SLat * (-1)
                                    End If
                                    SLat = DegToRad(SLat)
                                    SLon = ConvLonDegDec(Mid(numbers(i - 1), 12, 9))
                                    If Mid(numbers(i - 1), 21, 1) = "W" Then
                                        SLon = SLon * (-1)
                                    End If
                                    SLon = DegToRad(SLon)

                                    ELat = ConvLatDegDec(Mid(numbers(i), 1, 8))
                                    If Mid(numbers(i), 9, 1) = "S" Then
                                        ELat = ELat * (-1)
                                    End If
                                    ELat = DegToRad(ELat)
                                    Elon = ConvLonDegDec(Mid(numbers(i), 12, 9))
                                    If Mid(numbers(i), 21, 1) = "W" Then
                                        Elon = Elon * (-1)
                                    End If
                                    Elon = DegToRad(Elon)

                                    ' Bearing and distance run from the previous waypoint,
                                    ' numbers(i - 1), to this one. The bearing is formatted to
                                    ' three digits, and each value is centred in its column at 450
                                    ' and 510 points.
                                    ShapeDesc = Format(BrgPtToPt(SLat, ELat, SLon, Elon), "000")
                                    SizeMeasure = MyGraphics.MeasureString(ShapeDesc, TextFont)
                                    TextW = SizeMeasure.Width / 2
                                    TextX = Spacing * 7.5 - TextW
                                    .ShowingText(PageCount, TextX, Ypos + 5, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                                    ShapeDesc = DistRadtoNM(Distance(SLat, ELat, SLon, Elon))
                                    SizeMeasure = MyGraphics.MeasureString(ShapeDesc, TextFont)
                                    TextW = SizeMeasure.Width / 2
                                    TextX = Spacing * 8.5 - TextW

                                    .ShowingText(PageCount, TextX, Ypos + 5, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                                    ' TrackMiles adds up every printed segment distance as text.
                                    ' It starts as Nothing, which CDbl turns into 0, and Val reads
                                    ' the leading number of the distance text.
                                    TrackMiles = CStr(CDbl(TrackMiles) + Val(ShapeDesc))
                                Else
                                    ' Waypoint 1 has no previous point. Its row keeps only the
                                    ' number and coordinates, and the GoTo jumps to the Next to
                                    ' skip the segment columns.
                                    If i = 1 Then GoTo skipStartofLeg
                                    SizeMeasure = MyGraphics.MeasureString((i - 1) & "-" & i, TextFont)
                                    TextW = SizeMeasure.Width / 2
                                    TextX = Spacing * 6.5 - TextW

                                    .ShowingText(PageCount, TextX, Ypos + 5, (i - 1) & "-" & i, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                                    SLat = ConvLatDegDec(Mid(numbers(i - 1), 1, 8))
                                    If Mid(numbers(i - 1), 9, 1) = "S" Then
                                        SLat = SLat * (-1)
                                    End If
                                    SLat = DegToRad(SLat)
                                    SLon = ConvLonDegDec(Mid(numbers(i - 1), 12, 9))
                                    If Mid(numbers(i - 1), 21, 1) = "W" Then
                                        SLon = SLon * (-1)
                                    End If
                                    SLon = DegToRad(SLon)

                                    ELat = ConvLatDegDec(Mid(numbers(i), 1, 8))
                                    If Mid(numbers(i), 9, 1) = "S" Then
                                        ELat = ELat * (-1)
                                    End If
                                    ELat = DegToRad(ELat)
                                    Elon = ConvLonDegDec(Mid(numbers(i), 12, 9))
                                    If Mid(numbers(i), 21, 1) = "W" Then
                                        Elon = Elon * (-1)
                                    End If
                                    Elon = DegToRad(Elon)

                                    ShapeDesc = Format(BrgPtToPt(SLat, ELat, SLon, Elon), "000")
                                    SizeMeasure = MyGraphics.MeasureString(ShapeDesc, TextFont)
                                    TextW = SizeMeasure.Width / 2
                                    TextX = Spacing * 7.5 - TextW
                                    .ShowingText(PageCount, TextX, Ypos + 5, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                                    ShapeDesc = DistRadtoNM(Distance(SLat, ELat, SLon, Elon))
                                    SizeMeasure = MyGraphics.MeasureString(ShapeDesc, TextFont)
                                    TextW = SizeMeasure.Width / 2
                                    TextX = Spacing * 8.5 - TextW
                                    .ShowingText(PageCount, TextX, Ypos + 5, ShapeDesc, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                                    TrackMiles = CStr(CDbl(TrackMiles) + Val(ShapeDesc))


                                End If
                            End If
                        End If
skipStartofLeg:
                    Next i

                    ' Closes the table with a bottom rule under the last row, in both column
                    ' groups.
                    .LineHorizontal(PageCount, X / 2.5, Ypos + 20, X / 2.5 - Xpos, Color.Black, 0)
                    .LineVertical(PageCount, 50, Ypos + 20, 20, Color.Black, 0)
                    .LineVertical(PageCount, X / 6, Ypos + 20, 20, Color.Black, 0)
                    .LineVertical(PageCount, X / 2.5, Ypos + 20, 20, Color.Black, 0)
                    .LineHorizontal(PageCount, X / 2.5, Ypos, X / 2.5 - Xpos, Color.Black, 0)
                    If Bounded = False Then
                        .LineHorizontal(PageCount, X / 2 + Spacing * 4, Ypos + 20, Spacing * 4, Color.Black, 0)
                        .LineVertical(PageCount, X / 2, Ypos + 20, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 2 + Spacing, Ypos + 20, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 2 + Spacing * 2, Ypos + 20, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 2 + Spacing * 3, Ypos + 20, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 2 + Spacing * 4, Ypos + 20, 20, Color.Black, 0)
                        .LineHorizontal(PageCount, X / 2 + Spacing * 4, Ypos, Spacing * 4, Color.Black, 0)
                    End If

                    ' Moves the window on to the next 30 indices. After page 3, WptEnd = (3 - 2) *
                    ' 30 + 1 = 31 and WptStart = 60, clamped to WptPt, so with 45 waypoints page 4
                    ' lists 31 to 45. The first row on the new page, odd index 31, still reads
                    ' numbers(30) for its segment.
                    If TotalPages > 1 Then WptEnd = (PageCount - 2) * 30 + 1
                    WptStart = WptEnd + 29

                    If WptStart > WptPt Then WptStart = WptPt

                    ' Only the last pass falls through to the totals, the page-1 hours and the
                    ' image.
                    If PageCount < TotalPages Then
                        'leave last section for end (small lines)
                        Continue While
                    End If
                    .LineHorizontal(PageCount, X / 2.5, Ypos, X / 2.5 - Xpos, Color.Black, 0)
                    .LineVertical(PageCount, 50, Ypos + 20, 20, Color.Black, 0)
                    .LineVertical(PageCount, X / 6, Ypos + 20, 20, Color.Black, 0)
                    .LineVertical(PageCount, X / 2.5, Ypos + 20, 20, Color.Black, 0)

                    If Bounded = False Then
                        .LineHorizontal(PageCount, X / 2 + Spacing * 4, Ypos, Spacing * 4, Color.Black, 0)
                        .LineVertical(PageCount, X / 2, Ypos + 20, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 2 + Spacing, Ypos + 20, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 2 + Spacing * 2, Ypos + 20, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 2 + Spacing * 3, Ypos + 20, 20, Color.Black, 0)
                        .LineVertical(PageCount, X / 2 + Spacing * 4, Ypos + 20, 20, Color.Black, 0)
                    End If

                    ' The totals line is always written on page 3, the first waypoint page,
                    ' centred around Spacing * 6 (360) using only the width of the number. Bounded
                    ' lists report the area from lblArea instead of track miles.
                    If Bounded = True Then
                        TrackMiles = lblArea.Text
                        SizeMeasure = MyGraphics.MeasureString(TrackMiles, HeadingFont)
                        TextW = SizeMeasure.Width / 2
                        TextX = Spacing * 6 - TextW

                        .ShowingText(3, TextX, Y - 110, "Size : " & TrackMiles & " SQNM", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    Else
                        ' Unbounded totals are rounded to whole miles with thousands separators;
                        ' 1234.6 becomes '1,235'.
                        TrackMiles = Format(Val(TrackMiles), "#,###,###")
                        SizeMeasure = MyGraphics.MeasureString(TrackMiles, HeadingFont)
                        TextW = SizeMeasure.Width / 2
                        TextX = Spacing * 6 - TextW
                        .ShowingText(3, TextX, Y - 110, "Total Search Track Miles: " & TrackMiles & "nm", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If

#End Region

#Region "Print Search Time and Data"

                    ' Search hours fill the empty row 9 on page 1, at the saved TrackMilesX and
                    ' Spare1. They are the total miles divided by 120 knots for aviation, or by 10
                    ' knots otherwise; 1,235 nm gives 10.3 or 123.5 hours.
                    If frmWizardInput.rbAviation.Checked = True Then

                        ShapeDesc = Format(Int(TrackMiles) / 120, "###.#")
                        .ShowingText(1, TrackMilesX, Spare1, ShapeDesc & " hrs @ 120kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

                    Else

                        ShapeDesc = Format(Int(TrackMiles) / 10, "###.#")
                        .ShowingText(1, TrackMilesX, Spare1, ShapeDesc & " hrs @ 10kts", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)
                    End If


#End Region
#Region "Draw Image into PDF"
                    ' When the snapshot file is missing, the method leaves the loop and jumps past
                    ' the image code straight to page numbering. Otherwise the file is registered
                    ' with the writer under the key MudMap, and the loop ends.
                    If Not File.Exists(SARC_Map_Path & "\Temp\Wizard.jpeg") Then GoTo JPEG2Big

                    ImagePath = SARC_Map_Path & "\Temp\Wizard.jpeg"
                    .colImages.Add("MudMap", ImagePath)

                    Exit While
                End While

                ' The bitmap is built from the file's bytes, so the file is not held open and can
                ' be deleted at the end. Only a landscape image is sized: its width becomes X -
                ' 100 (495) and its height keeps the ratio, so 800 by 600 gives 495 by 371.25.
                Dim pic As New System.Drawing.Bitmap(New MemoryStream(File.ReadAllBytes(ImagePath)))
                If pic.Height < pic.Width Then
                    ImageRatio = pic.Height / pic.Width
                    ImageSizeY = ((X - 100) * ImageRatio)
                    ImageSizeX = (X - 100)
                    Xpos = X / 2 - (ImageSizeX / 2)
                End If

                pic.Dispose()
                Scale = Ypos
                ' The image's left edge is ImagePosX, saved on page 2. The bottom edge is
                ' ImagePosY minus one and a half image heights plus 75. DrawImg addresses page 2
                ' by number and uses the MudMap key registered in the loop.
                Xpos = ImagePosX

                Ypos = ImagePosY - ImageSizeY - ImageSizeY / 2 + 75
                .DrawImg(2, "MudMap", Xpos, Ypos, ImageSizeX, ImageSizeY, False)

                ' The caption sits 10 points above the image's top edge.
                .ShowingText(2, Xpos, Ypos + ImageSizeY + 10, "Search Plan Snapshot", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 0)

JPEG2Big:

#End Region

                ' Numbers every page after all content is placed, taking the total from the
                ' writer's PageCount.
                For Loop1 = 1 To TotalPages
                    'Page count Number
                    .ShowingText(Loop1, 35, 40, "Page: " & Loop1 & " of " & pdfFile.PageCount, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight, 0)

                Next Loop1

                Me.Cursor = Cursors.Default

                ' The Templates folder under MyPath is created if needed, and the report is always
                ' written there under the same file name.
                If Not Directory.Exists(MyPath & "\Templates") Then
                    Directory.CreateDirectory(MyPath & "\Templates")

                End If


                Dim TemplatePath As String
                TemplatePath = (MyPath & "\Templates")
                If Not Directory.Exists(TemplatePath) Then

                    Directory.CreateDirectory(TemplatePath)
                End If
                TemplatePath = TemplatePath + "\SAR Solution.pdf"
                ' If writing fails, the exception goes to the Catch. The viewer is then not
                ' launched, the temporary image is not deleted and Solution_Generated is not set.
                .WritePDF(TemplatePath)

                Dim s As New Process
                Dim itf As New ProcessStartInfo

                ' With the PDF path as FileName, the start opens the file with the program
                ' associated with PDF files, since ProcessStartInfo uses the shell by default on
                ' .NET Framework.
                itf.FileName = TemplatePath
                s.StartInfo = itf
                s.Start()

            End With

            ' The snapshot is deleted only after a successful run. Solution_Generated records for
            ' other code that a report has been produced.
            File.Delete(SARC_Map_Path & "\Temp\Wizard.jpeg")
            Solution_Generated = True

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("An error has occured. Please make sure that the PDF SAR Solution file isn't already open.", MsgBoxStyle.Critical, "SAR Calculator")
        Finally
            ' Runs on both success and failure, releasing the graphics object and fonts created
            ' before the Try.
            MyGraphics.Dispose()
            TextFont.Dispose()
            HeadingFont.Dispose()
        End Try

    End Sub

#End Region

End Class
