' Builds a one-page A4 PDF worksheet from the form's air-search results when the PDF menu item is
' clicked. It first runs Calculate so the labels and the four list views hold current values. It
' then draws the header, footer, summary fields and tables at absolute coordinates through
' clsPdfWriter, writes the file under MyPath\Templates and opens it. WS chooses between worksheet
' 2 and 3 for the wording and the file name, and three extra tables appear only when available
' hours fall short of required hours. Any exception stops the export with one message box, and
' Finally restores the cursor and releases the drawing objects.
Partial Public Class frmAirSearch
    Inherits Form

    'Function to create worksheet
    Private Sub mnuPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPDF.Click
        Dim myPDF As New clsPdfWriter 'Define myPDF as pdfWriter Class
        ' The form's Graphics is used only to measure text widths so that table cells can be
        ' centred. It is disposed in Finally.
        Dim galley As Graphics = Me.CreateGraphics
        ' f1 is the same 10-size Arial used for table data, so measured widths follow the printed
        ' cell text. It is also disposed in Finally.
        Dim f1 As New Font("Arial", 10, FontStyle.Regular)
        ' Title gets a value only in the WS = 2 and WS = 3 branches below.
        Dim Title As String
        ' Calculate runs first so the labels and list views read below reflect the current inputs
        ' rather than earlier results.
        Call Calculate()
        'Define page width and height
        Dim PaperW As Integer = 595
        ' 595 by 842 is A4 in PDF points, matching PaperSize below. Y is counted up from the
        ' bottom edge, as the header text at PaperH - 45 and the footer text at 40 show.
        Dim PaperH As Integer = 842

        ' Everything up to opening the file sits in one Try. A missing list row, a failed write or
        ' a failed viewer launch all end in the same message box.
        Try
            'Set PDF parameters
            With myPDF
                .CommentFile = False
                .pdfTitle = "Air Search Parameters" 'Set Title for PDF Creator (Document Properties)
                .pdfSubject = "Worksheet 2/3"      'Set PDF Subject (Document Properties)
                .pdfCreator = "SAR Calculator"               'Set PDF Creator Software (Document Properties)
                .pdfAuthor = "SAR Calculator"
                .pdfProducer = "IxvaVel Solutions"          'Set PDF Producer Software (Document Properties)
                ' Every drawing call below passes 1 as its page, and no table flows onto a second
                ' page.
                .PageCount = 1                               'Write 1 Page PDF File
                .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4
                ' The wait cursor is set inside the Try, and Finally resets it too, so an
                ' exception cannot leave it showing.
                Me.Cursor = Cursors.WaitCursor

                Dim PosY As Single = PaperH - 150
                Dim PosX As Single = 50
                Dim PosX2 As Single = PaperW / 3 + 50

                ' Drawing Page Header and Footer Line
                .LineHorizontal(1, PaperW - 50, 50, PaperW - 100)
                ' With the previous rule at y 50, this rule at y 792 frames the body. In every
                ' rule here the second argument minus the fourth gives the left edge: 545 - 495 =
                ' 50, the same margin as PosX.
                .LineHorizontal(1, PaperW - 50, PaperH - 50, PaperW - 100)

                ' WS selects the heading, the title and, further down, the output file name. Only
                ' 2 and 3 set text here.
                If WS = 2 Then
                    .ShowingText(1, 50, PaperH - 45, "Worksheet 2", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9)
                    ' Joining Date.Today to a string formats it with the current culture. Its time
                    ' part is midnight, so only the date prints.
                    .ShowingText(1, 50, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9)
                    Title = "MARITIME SEARCH BY AIRCRAFT"
                End If
                If WS = 3 Then
                    .ShowingText(1, 50, PaperH - 45, "Worksheet 3", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9)
                    .ShowingText(1, 50, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9)
                    Title = "LAND SEARCH BY AIRCRAFT"
                End If

                ' Showing Page number at Page Footer
                .ShowingText(1, 60, PaperH - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight)
                ' The page label is fixed text because PageCount is 1.
                .ShowingText(1, 35, 40, "Page 1 of 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight)

                ' Showing Header Text
                .ShowingText(1, (PosX / 2) - 90, PaperH - 100, Title, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter)

                ' UCase makes the status label print in capitals however it appears on screen.
                .ShowingText(1, PosX, PaperH - 130, UCase(statLBL.Text), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12)

                ' The right-hand column now starts at 595 / 2 + 30 = 327.5. Each summary row puts
                ' its left and right items at the same Y.
                PosX2 = PaperW / 2 + 30

                ' The summary copies the text shown in the form's labels. Rows sit 20 units apart,
                ' from the heading at 682 down to 622.
                .ShowingText(1, PosX, PaperH - 160, "Search Criteria", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11)
                ' 123 - 72 = 51, so the underline starts almost at the heading's x and runs under
                ' its width.
                .LineHorizontal(1, 123, PaperH - 165, 72)
                .ShowingText(1, PosX, PaperH - 180, "Corrected Sweep Width: " & lblW.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11)
                .ShowingText(1, PosX2, PaperH - 180, "Coverage Factor: " & lblC.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11)
                .ShowingText(1, PosX, PaperH - 200, "Practical Track Space: " & lblS.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11)
                .ShowingText(1, PosX2, PaperH - 200, "Probability of Detection: " & lblPOD.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11)
                .ShowingText(1, PosX, PaperH - 220, "Selected Search Height: " & lblHeight.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11)
                .ShowingText(1, PosX2, PaperH - 220, "Search Hours Required (120kts): " & lblHrs.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11)

                ' This block sits at y 582, 40 below the last summary row, to leave a gap between
                ' sections.
                .ShowingText(1, PosX, PaperH - 260, "Search Parameters", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11)
                .LineHorizontal(1, 145, PaperH - 265, 94)
                ' txtArea and txtAvHrs print exactly as typed, not as parsed numbers.
                .ShowingText(1, PosX, PaperH - 280, "Search Area SQNM: " & txtArea.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11)
                .ShowingText(1, PosX2, PaperH - 280, "Search Hours Available (120kts): " & txtAvHrs.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11)

                .ShowingText(1, PosX, PaperH - 320, "Search Compromise", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11)
                .LineHorizontal(1, 152, PaperH - 325, 102)
                ' ColW is 595 / 5 = 119 exactly. The five column starts are 50, 169, 50 +
                ' CInt(226.1) = 276, 50 + 357 = 407 and 50 + CInt(440.3) = 490.
                Dim ColW As Integer = PaperW / 5 'Divide page in 5 columns
                Dim TextSizeF As System.Drawing.SizeF
                ' OffSetTextX is an Integer, so half the measured width is rounded when it is
                ' assigned.
                Dim OffSetTextX As Integer

                ' Whole area table
                .ShowingText(1, PosX, PaperH - 350, "Whole Area at Practical Track Spacing", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Blue)

                ' Column header for Area
                TextSizeF = galley.MeasureString(ListView1.Items(0).Text, f1)
                ' Each cell subtracts half its text width from a fixed point in its column, which
                ' centres the text on that point. For example, text 30 wide gives an offset of 15
                ' and x = 50 + 25 - 15 = 60, centred on 75.
                OffSetTextX = TextSizeF.Width / 2
                .ShowingText(1, PosX, PaperH - 370, "Area (SQNM)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                ' 110 - 60 = 50, so this underline starts at the column's x. The later header
                ' rules do the same: 225 - 55 = 170, 350 - 75 = 275, 430 - 25 = 405 and 525 - 35 =
                ' 490.
                .LineHorizontal(1, 110, PaperH - 375, 60)

                ' Column data for Area
                .ShowingText(1, PosX + 25 - OffSetTextX, PaperH - 390, ListView1.Items(0).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                ' Column header for Track Space
                TextSizeF = galley.MeasureString(ListView1.Items(0).SubItems(1).Text, f1)
                ' Row 0 needs subitems 1 to 4. A list view with no rows or fewer columns throws
                ' while indexing and ends in the Catch, so no PDF is written.
                OffSetTextX = TextSizeF.Width / 2
                .ShowingText(1, PosX + ColW, PaperH - 370, "Track Space", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                .LineHorizontal(1, 225, PaperH - 375, 55)

                ' Column data for Track Space
                .ShowingText(1, PosX + ColW + 25 - OffSetTextX, PaperH - 390, ListView1.Items(0).SubItems(1).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                ' Column header for Coverage Factor
                TextSizeF = galley.MeasureString(ListView1.Items(0).SubItems(2).Text, f1)
                OffSetTextX = TextSizeF.Width / 2
                ' CInt rounds 1.9 * 119 = 226.1 to 226, so this header starts at x 276 and its
                ' data is centred on 276 + 37 = 313.
                .ShowingText(1, PosX + CInt(ColW * 1.9), PaperH - 370, "Coverage Factor", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                .LineHorizontal(1, 350, PaperH - 375, 75)


                ' Column data for Coverage Factor
                .ShowingText(1, PosX + CInt(ColW * 1.9) + 37 - OffSetTextX, PaperH - 390, ListView1.Items(0).SubItems(2).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                ' Column header for POD
                TextSizeF = galley.MeasureString(ListView1.Items(0).SubItems(3).Text, f1)
                ' POD data is centred on 407 + 19 = 426.
                OffSetTextX = TextSizeF.Width / 2
                .ShowingText(1, PosX + (ColW * 3), PaperH - 370, "POD", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                .LineHorizontal(1, 430, PaperH - 375, 25)

                ' Column data for POD
                .ShowingText(1, PosX + (ColW * 3) + 19 - OffSetTextX, PaperH - 390, ListView1.Items(0).SubItems(3).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                ' Column header for Area %
                TextSizeF = galley.MeasureString(ListView1.Items(0).SubItems(4).Text, f1)
                OffSetTextX = TextSizeF.Width / 2
                ' 3.7 * 119 = 440.3 rounds to 440, giving x 490 and a data centre of 512.
                .ShowingText(1, PosX + CInt(ColW * 3.7), PaperH - 370, "Area %", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                .LineHorizontal(1, 525, PaperH - 375, 35)
                ' Column data for Area %
                .ShowingText(1, PosX + CInt(ColW * 3.7) + 22 - OffSetTextX, PaperH - 390, ListView1.Items(0).SubItems(4).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)


                ' Compromise tables
                If Val(txtAvHrs.Text) < Val(lblHrs.Text) Then

                    ' Modified Area at Practical Track Spacing in Available Hours table
                    .ShowingText(1, PosX, PaperH - 420, "Modified Area at Practical Track Spacing in Available Hours", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Blue)

                    ' Column header for Area
                    TextSizeF = galley.MeasureString(ListView2.Items(0).Text, f1)
                    ' These tables print only when Val of available hours is less than Val of
                    ' required hours. Val reads the leading number and gives 0 for text without
                    ' one, so an empty available-hours box with positive required hours still
                    ' prints them. For example, 8 against 12.5 prints them, while 12.5 against 8
                    ' skips straight to saving.
                    OffSetTextX = TextSizeF.Width / 2
                    ' The layout is the same as the first table, shifted 70 units down: header at
                    ' y 402 and data at 382.
                    .ShowingText(1, PosX, PaperH - 440, "Area (SQNM)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 110, PaperH - 445, 60)

                    ' Column data for Area
                    .ShowingText(1, PosX + 25 - OffSetTextX, PaperH - 460, ListView2.Items(0).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                    ' Column header for Track Space
                    TextSizeF = galley.MeasureString(ListView2.Items(0).SubItems(1).Text, f1)
                    OffSetTextX = TextSizeF.Width / 2
                    .ShowingText(1, PosX + ColW, PaperH - 440, "Track Space", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 225, PaperH - 445, 55)

                    ' Column data for Track Space
                    .ShowingText(1, PosX + ColW + 25 - OffSetTextX, PaperH - 460, ListView2.Items(0).SubItems(1).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                    ' Column header for Coverage Factor
                    TextSizeF = galley.MeasureString(ListView2.Items(0).SubItems(2).Text, f1)
                    OffSetTextX = TextSizeF.Width / 2
                    .ShowingText(1, PosX + CInt(ColW * 1.9), PaperH - 440, "Coverage Factor", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 350, PaperH - 445, 75)

                    ' Column data for Coverage Factor
                    .ShowingText(1, PosX + CInt(ColW * 1.9) + 37 - OffSetTextX, PaperH - 460, ListView2.Items(0).SubItems(2).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                    ' Column header for POD
                    TextSizeF = galley.MeasureString(ListView2.Items(0).SubItems(3).Text, f1)
                    OffSetTextX = TextSizeF.Width / 2
                    .ShowingText(1, PosX + (ColW * 3), PaperH - 440, "POD", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 430, PaperH - 445, 25)

                    ' Column data for POD
                    .ShowingText(1, PosX + (ColW * 3) + 19 - OffSetTextX, PaperH - 460, ListView2.Items(0).SubItems(3).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                    ' Column header for Area %
                    TextSizeF = galley.MeasureString(ListView2.Items(0).SubItems(4).Text, f1)
                    OffSetTextX = TextSizeF.Width / 2
                    .ShowingText(1, PosX + CInt(ColW * 3.7), PaperH - 440, "Area %", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 525, PaperH - 445, 35)
                    ' Column data for Area %
                    .ShowingText(1, PosX + CInt(ColW * 3.7) + 22 - OffSetTextX, PaperH - 460, ListView2.Items(0).SubItems(4).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)


                    ' Non-compromise table

                    ' Whole Area at Modified Track Spacing in Available Hours table
                    .ShowingText(1, PosX, PaperH - 490, "Whole Area at Modified Track Spacing in Available Hours", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Blue)

                    ' Column header for Area
                    TextSizeF = galley.MeasureString(ListView3.Items(0).Text, f1)
                    ' The third table reads row 0 of ListView3, with its header at y 332 and data
                    ' at 312. It needs that row with five columns, just as the earlier tables do.
                    OffSetTextX = TextSizeF.Width / 2
                    .ShowingText(1, PosX, PaperH - 510, "Area (SQNM)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 110, PaperH - 515, 60)

                    ' Column data for Area
                    .ShowingText(1, PosX + 25 - OffSetTextX, PaperH - 530, ListView3.Items(0).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                    ' Column header for Track Space
                    TextSizeF = galley.MeasureString(ListView3.Items(0).SubItems(1).Text, f1)
                    OffSetTextX = TextSizeF.Width / 2
                    .ShowingText(1, PosX + ColW, PaperH - 510, "Track Space", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 225, PaperH - 515, 55)

                    ' Column data for Track Space
                    .ShowingText(1, PosX + ColW + 25 - OffSetTextX, PaperH - 530, ListView3.Items(0).SubItems(1).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                    ' Column header for Coverage Factor
                    TextSizeF = galley.MeasureString(ListView3.Items(0).SubItems(2).Text, f1)
                    OffSetTextX = TextSizeF.Width / 2
                    .ShowingText(1, PosX + CInt(ColW * 1.9), PaperH - 510, "Coverage Factor", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 350, PaperH - 515, 75)

                    ' Column data for Coverage Factor
                    .ShowingText(1, PosX + CInt(ColW * 1.9) + 37 - OffSetTextX, PaperH - 530, ListView3.Items(0).SubItems(2).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                    ' Column header for POD
                    TextSizeF = galley.MeasureString(ListView3.Items(0).SubItems(3).Text, f1)
                    OffSetTextX = TextSizeF.Width / 2
                    .ShowingText(1, PosX + (ColW * 3), PaperH - 510, "POD", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 430, PaperH - 515, 25)

                    ' Column data for POD
                    .ShowingText(1, PosX + (ColW * 3) + 19 - OffSetTextX, PaperH - 530, ListView3.Items(0).SubItems(3).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                    ' Column header for Area %
                    TextSizeF = galley.MeasureString(ListView3.Items(0).SubItems(4).Text, f1)
                    OffSetTextX = TextSizeF.Width / 2
                    .ShowingText(1, PosX + CInt(ColW * 3.7), PaperH - 510, "Area %", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 525, PaperH - 515, 35)
                    ' Column data for Area %
                    .ShowingText(1, PosX + CInt(ColW * 3.7) + 22 - OffSetTextX, PaperH - 530, ListView3.Items(0).SubItems(4).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                    ' Compromise Area and Modified Practical Track Spacing in Available Hours table
                    .ShowingText(1, PosX, PaperH - 560, "Compromise Area and Modified Practical Track Spacing in Available Hours", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Blue)

                    ' Column header for Area
                    .ShowingText(1, PosX, PaperH - 580, "Area (SQNM)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    ' The fourth table draws only its headers here, at y 262. Its rows come from
                    ' every item of ListView4 in the loop below.
                    .LineHorizontal(1, 110, PaperH - 585, 60)

                    ' Column header for Track Space
                    .ShowingText(1, PosX + ColW, PaperH - 580, "Track Space", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 225, PaperH - 585, 55)

                    ' Column header for Coverage Factor
                    .ShowingText(1, PosX + CInt(ColW * 1.9), PaperH - 580, "Coverage Factor", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 350, PaperH - 585, 75)

                    ' Column header for POD
                    .ShowingText(1, PosX + (ColW * 3), PaperH - 580, "POD", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 430, PaperH - 585, 25)

                    ' Column header for Area %
                    .ShowingText(1, PosX + CInt(ColW * 3.7), PaperH - 580, "Area %", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)
                    .LineHorizontal(1, 525, PaperH - 585, 35)
                    ' The first data row sits at 842 - 600 = 242.
                    PosY = PaperH - 600

                    ' With no items, only the headers appear. Row i sits at 242 - 20 * i, so the
                    ' tenth row (i = 9) lands at 62, just above the footer rule at 50. Nothing
                    ' checks the item count against the space left on the page.
                    For i = 0 To ListView4.Items.Count - 1

                        ' Column data for Area
                        TextSizeF = galley.MeasureString(ListView4.Items(i).Text, f1)
                        ' Each cell repeats the measure-and-centre step with the same per-column
                        ' offsets as the single-row tables, so the columns line up across all four
                        ' tables.
                        OffSetTextX = TextSizeF.Width / 2
                        .ShowingText(1, PosX + 25 - OffSetTextX, PosY, ListView4.Items(i).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                        ' Column data for Track Space
                        TextSizeF = galley.MeasureString(ListView4.Items(i).SubItems(1).Text, f1)
                        OffSetTextX = TextSizeF.Width / 2
                        .ShowingText(1, PosX + ColW + 25 - OffSetTextX, PosY, ListView4.Items(i).SubItems(1).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                        ' Column data for Coverage Factor
                        TextSizeF = galley.MeasureString(ListView4.Items(i).SubItems(2).Text, f1)
                        OffSetTextX = TextSizeF.Width / 2
                        .ShowingText(1, PosX + CInt(ColW * 1.9) + 37 - OffSetTextX, PosY, ListView4.Items(i).SubItems(2).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                        ' Column data for POD
                        TextSizeF = galley.MeasureString(ListView4.Items(i).SubItems(3).Text, f1)
                        OffSetTextX = TextSizeF.Width / 2
                        .ShowingText(1, PosX + (ColW * 3) + 19 - OffSetTextX, PosY, ListView4.Items(i).SubItems(3).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)

                        ' Column data for Area %
                        TextSizeF = galley.MeasureString(ListView4.Items(i).SubItems(4).Text, f1)
                        OffSetTextX = TextSizeF.Width / 2
                        .ShowingText(1, PosX + CInt(ColW * 3.7) + 22 - OffSetTextX, PosY, ListView4.Items(i).SubItems(4).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black)


                        PosY -= 20 'Move PosY down for next line into page

                    Next
                End If
                'Release Cursor
                Me.Cursor = Cursors.Default

                'Save file 
                If Not System.IO.Directory.Exists(MyPath & "\Templates") Then System.IO.Directory.CreateDirectory(MyPath & "\Templates")
                ' Output goes to a Templates folder under MyPath, created if it is missing.
                Dim Pathway As String = MyPath & "\Templates"
                If Not System.IO.Directory.Exists(Pathway) Then System.IO.Directory.CreateDirectory(Pathway)
                ' Any WS other than 2 saves as Worksheet 3.pdf. The names are fixed, so each
                ' export replaces the previous file for its worksheet.
                If WS = 2 Then
                    Pathway = Pathway & "\Worksheet 2.pdf"
                Else
                    Pathway = Pathway & "\Worksheet 3.pdf"
                End If

                ' An exception from WritePDF jumps to the Catch, so the viewer is launched only
                ' after a successful write.
                .WritePDF(Pathway)

                'Show file
                Dim Viewer As New Process()
                Dim svi As New ProcessStartInfo()
                ' The file path, not a program, is handed to Process, which relies on the system
                ' opening a .pdf with its associated application.
                svi.FileName = Pathway
                Viewer.StartInfo = svi
                Viewer.Start()

            End With
        Catch ex As Exception
            ' Every exception gets the same text, and the exception's own details are neither
            ' shown nor kept.
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding and that the file isn't already open.", MsgBoxStyle.Critical, "SAR Calculator")
        Finally
            ' This runs on success and failure alike, restoring the cursor even when an exception
            ' skipped the earlier reset.
            Me.Cursor = Cursors.Default
            ' The font and the Graphics are released here whether or not an exception occurred.
            f1.Dispose()
            galley.Dispose()
        End Try
    End Sub
End Class
