' Builds a one-page A4 PDF of the vessel search worksheet from whatever the form's labels, text
' boxes and list views hold, saves it under a Templates folder and opens it. Control runs straight
' down one click handler: Calculate, then the document properties, page frame and header, then the
' criteria and parameter blocks, then one or more result tables. Each later step draws into the
' same clsPdfWriter, and nothing is written to disk until WritePDF. The three compromise tables
' are drawn only when the available hours are fewer than the required hours. The wait cursor, font
' and measuring Graphics are set up before the Try and restored or released in Finally whether the
' report succeeds or fails.
#Region "Imports"

Imports System.IO

#End Region

Partial Public Class frmVSLsearch
    Inherits System.Windows.Forms.Form

    'Sub-procedure to create the PDF
    Private Sub mnuPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPDF.Click

        ' Every drawing call below goes to this one writer, and each passes 1 as its first
        ' argument, which matches PageCount = 1; the file only appears when WritePDF runs near the
        ' end.
        Dim pdfW As New clsPdfWriter 'The class which wraps the PDF functionalities
        ' The screen Graphics is used only to measure cell text so values can be centred under
        ' their column headers; it is disposed in Finally.
        Dim gr As Graphics = Me.CreateGraphics 'Instance of System.Drawing.Graphics. This is useful when build a report manually
        ' Centring offsets come from this 10 pt Arial measured on the form's screen surface, not
        ' from the font sizes given to the PDF writer.
        Dim f As Font = New Font("Arial", 10, FontStyle.Regular) 'Instance of System.Drawing.Font
        Dim col1, col2, col3 As Single 'X coordinate of the page
        Dim linesY As Single 'The line to draw on the page
        Dim PAGE_WIDTH, PAGE_HEIGHT As Integer
        Dim tString As String
        Dim lblWidth As Integer

        'Calculate
        Call Calculate()

        'Page Size
        PAGE_WIDTH = 595
        ' 595 by 842 points is the A4 size also chosen through PaperSize below. Y counts upward
        ' from the bottom edge, which is why the header text sits at PAGE_HEIGHT - 45 and the
        ' footer at 40.
        PAGE_HEIGHT = 842

        ' Any failure inside is caught by the single Catch below, whether it comes from reading
        ' Items(0) of an empty list view, creating the folder or writing the file.
        Try
            'Basic
            With pdfW
                'Gather the information about the PDF file
                .CommentFile = False 'Set them something else than false if you want insert the comments in the file
                .pdfTitle = "Maritime Search Parameters"
                .pdfSubject = "Worksheet 8"
                .pdfCreator = "SAR Calculator"
                .pdfAuthor = "SAR Calculator"
                .pdfProducer = "IxvaVel Solutions"
                .PageCount = 1
                .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4 'Homogeneous begviour to avoid the problems on print

                'To help user to understand what is going on we change the cursor to an hourglass
                Me.Cursor = Cursors.WaitCursor

                linesY = PAGE_HEIGHT - 150
                col1 = 50 'Line for the first column of data calculated into the report
                col2 = PAGE_WIDTH / 3 + 50 'Line for the second column of data calculated into the report

                'Draw the table and the outer border line
                .LineHorizontal(1, PAGE_WIDTH - 50, 50, PAGE_WIDTH - 100, Color.Black)
                ' The two rules at y 50 and y 792 (842 - 50) frame the body between the footer and
                ' header text.
                .LineHorizontal(1, PAGE_WIDTH - 50, PAGE_HEIGHT - 50, PAGE_WIDTH - 100, Color.Black)

                'Subject and date
                .ShowingText(1, 50, PAGE_HEIGHT - 45, "Worksheet 8", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                ' Concatenating a Date converts it with CStr, and a midnight value such as
                ' Date.Today gives only the date part, in the current culture's format.
                .ShowingText(1, 50, 40, "Created: " & Date.Today, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                tString = "MARITIME SEARCH BY VESSEL"

                'Program name and page numbers
                .ShowingText(1, 60, PAGE_HEIGHT - 45, "SAR Calculator", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight)

                .ShowingText(1, 35, 40, "Page 1 of 1", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 9, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight)

                'Show the title
                .ShowingText(1, col1 / 2 - 90, PAGE_HEIGHT - 100, tString, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter)
                'information
                .ShowingText(1, col1, PAGE_HEIGHT - 130, UCase(statLBL.Text), clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                'print all settings
                col2 = PAGE_WIDTH / 2 + 30
                ' From here on col2 is 327.5 (595 / 2 + 30), the x of the right-hand column in the
                ' criteria and parameter blocks.
                .ShowingText(1, col1, PAGE_HEIGHT - 160, "Search Criteria", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                ' Each heading is underlined 5 points below its baseline. The rule's x and length
                ' are fixed numbers sized to that heading, so renamed heading text needs new
                ' values here.
                .LineHorizontal(1, 123, PAGE_HEIGHT - 165, 72, Drawing.Color.Black)
                ' Values are shown exactly as the labels display them after Calculate, with no
                ' reformatting.
                .ShowingText(1, col1, PAGE_HEIGHT - 180, "Corrected Sweep Width: " & lblW.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                .ShowingText(1, col2, PAGE_HEIGHT - 180, "Coverage Factor: " & lblC.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                .ShowingText(1, col1, PAGE_HEIGHT - 200, "Practical Track Space: " & lblS.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                .ShowingText(1, col2, PAGE_HEIGHT - 200, "Probability of Detection: " & lblPOD.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                .ShowingText(1, col1, PAGE_HEIGHT - 220, "Search Platform: " & lblHeight.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                .ShowingText(1, col2, PAGE_HEIGHT - 220, "Search Hours Required (10kts): " & lblHrs.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                ' Sections are spaced by fixed y offsets from the top, so inserting a row means
                ' shifting every later y value by hand.
                .ShowingText(1, col1, PAGE_HEIGHT - 260, "Search Parameters", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                .LineHorizontal(1, 145, PAGE_HEIGHT - 265, 94, Drawing.Color.Black)
                .ShowingText(1, col1, PAGE_HEIGHT - 280, "Search Area SQNM: " & txtArea.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                .ShowingText(1, col2, PAGE_HEIGHT - 280, "Search Hours Available (10kts): " & txtAvHrs.Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)

                .ShowingText(1, col1, PAGE_HEIGHT - 320, "Search Compromise", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft)
                .LineHorizontal(1, 152, PAGE_HEIGHT - 325, 102, Drawing.Color.Black)

                'Table Headers
                Dim linesX As Integer
                ' linesX = 595 / 5 = 119, stored as an Integer. The column offsets from col1 are
                ' 0, 119, CInt(226.1) = 226, 357 and CInt(440.3) = 440, which put the five headers
                ' at x 50, 169, 276, 407 and 490.
                linesX = PAGE_WIDTH / 5

                ' This overload passes only size and colour, so the blue section titles use
                ' whatever alignment ShowingText defaults to.
                .ShowingText(1, col1, PAGE_HEIGHT - 350, "Whole Area at Practical Track Spacing", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Blue)
                'Column Heading. 
                lblWidth = gr.MeasureString(ListView1.Items(0).Text, f).Width / 2
                ' Each column follows the same three steps: draw the header, underline it 5 points
                ' below, then centre the first row's value 20 points under it.
                .ShowingText(1, col1, PAGE_HEIGHT - 370, "Area (SQNM)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                .LineHorizontal(1, 110, PAGE_HEIGHT - 375, 60, Drawing.Color.Black)
                ' lblWidth is half the measured text width, so the value is centred on col1 + 25.
                ' For example, text 30 wide gives lblWidth 15 and x = 50 + 25 - 15 = 60. The
                ' per-column constants 25, 37, 19 and 22 set each column's centre.
                .ShowingText(1, col1 + 25 - lblWidth, PAGE_HEIGHT - 390, ListView1.Items(0).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                ' Only Items(0) is printed for this table, so any further rows in ListView1 do not
                ' appear in the PDF.
                lblWidth = gr.MeasureString(ListView1.Items(0).SubItems(1).Text, f).Width / 2
                .ShowingText(1, col1 + linesX, PAGE_HEIGHT - 370, "Track Space", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                .LineHorizontal(1, 225, PAGE_HEIGHT - 375, 55, Drawing.Color.Black)
                .ShowingText(1, col1 + linesX + 25 - lblWidth, PAGE_HEIGHT - 390, ListView1.Items(0).SubItems(1).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                lblWidth = gr.MeasureString(ListView1.Items(0).SubItems(2).Text, f).Width / 2
                .ShowingText(1, col1 + CInt(linesX * 1.9), PAGE_HEIGHT - 370, "Coverage Factor", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                .LineHorizontal(1, 350, PAGE_HEIGHT - 375, 75, Drawing.Color.Black)
                ' With linesX = 119 this value is centred on 50 + 226 + 37 = 313.
                .ShowingText(1, col1 + CInt(linesX * 1.9) + 37 - lblWidth, PAGE_HEIGHT - 390, ListView1.Items(0).SubItems(2).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                lblWidth = gr.MeasureString(ListView1.Items(0).SubItems(3).Text, f).Width / 2
                .ShowingText(1, col1 + linesX * 3, PAGE_HEIGHT - 370, "POD", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                .LineHorizontal(1, 430, PAGE_HEIGHT - 375, 25, Drawing.Color.Black)
                ' The POD value is centred on 50 + 357 + 19 = 426.
                .ShowingText(1, col1 + linesX * 3 + 19 - lblWidth, PAGE_HEIGHT - 390, ListView1.Items(0).SubItems(3).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                lblWidth = gr.MeasureString(ListView1.Items(0).SubItems(4).Text, f).Width / 2
                .ShowingText(1, col1 + CInt(linesX * 3.7), PAGE_HEIGHT - 370, "Area %", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                .LineHorizontal(1, 525, PAGE_HEIGHT - 375, 35, Drawing.Color.Black)
                ' The Area % value is centred on 50 + 440 + 22 = 512.
                .ShowingText(1, col1 + CInt(linesX * 3.7) + 22 - lblWidth, PAGE_HEIGHT - 390, ListView1.Items(0).SubItems(4).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                ' Val reads the leading number of the text and gives 0 for text with no number.
                ' When the available hours are not below the required hours, the report ends after
                ' the whole-area table and ListView2 to ListView4 are never read.
                If Val(txtAvHrs.Text) < Val(lblHrs.Text) Then
                    ' This block repeats the ListView1 layout 70 points lower, using ListView2's
                    ' first row.
                    .ShowingText(1, col1, PAGE_HEIGHT - 420, "Modified Area at Practical Track Spacing in Available Hours", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Blue)
                    'Column Heading. 
                    lblWidth = gr.MeasureString(ListView2.Items(0).Text, f).Width / 2
                    .ShowingText(1, col1, PAGE_HEIGHT - 440, "Area (SQNM)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 110, PAGE_HEIGHT - 445, 60, Drawing.Color.Black)
                    .ShowingText(1, col1 + 25 - lblWidth, PAGE_HEIGHT - 460, ListView2.Items(0).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                    lblWidth = gr.MeasureString(ListView2.Items(0).SubItems(1).Text, f).Width / 2
                    .ShowingText(1, col1 + linesX, PAGE_HEIGHT - 440, "Track Space", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 225, PAGE_HEIGHT - 445, 55, Drawing.Color.Black)
                    .ShowingText(1, col1 + linesX + 25 - lblWidth, PAGE_HEIGHT - 460, ListView2.Items(0).SubItems(1).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                    lblWidth = gr.MeasureString(ListView2.Items(0).SubItems(2).Text, f).Width / 2
                    .ShowingText(1, col1 + CInt(linesX * 1.9), PAGE_HEIGHT - 440, "Coverage Factor", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 350, PAGE_HEIGHT - 445, 75, Drawing.Color.Black)
                    .ShowingText(1, col1 + CInt(linesX * 1.9) + 37 - lblWidth, PAGE_HEIGHT - 460, ListView2.Items(0).SubItems(2).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                    lblWidth = gr.MeasureString(ListView2.Items(0).SubItems(3).Text, f).Width / 2
                    .ShowingText(1, col1 + linesX * 3, PAGE_HEIGHT - 440, "POD", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 430, PAGE_HEIGHT - 445, 25, Drawing.Color.Black)
                    .ShowingText(1, col1 + linesX * 3 + 19 - lblWidth, PAGE_HEIGHT - 460, ListView2.Items(0).SubItems(3).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                    lblWidth = gr.MeasureString(ListView2.Items(0).SubItems(4).Text, f).Width / 2
                    .ShowingText(1, col1 + CInt(linesX * 3.7), PAGE_HEIGHT - 440, "Area %", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 525, PAGE_HEIGHT - 445, 35, Drawing.Color.Black)
                    .ShowingText(1, col1 + CInt(linesX * 3.7) + 22 - lblWidth, PAGE_HEIGHT - 460, ListView2.Items(0).SubItems(4).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                    ' The third table repeats the same layout another 70 points down, using
                    ' ListView3's first row.
                    .ShowingText(1, col1, PAGE_HEIGHT - 490, "Whole Area at Modified Track Spacing in Available Hours", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Blue)
                    'Column Heading. 
                    lblWidth = gr.MeasureString(ListView3.Items(0).Text, f).Width / 2
                    .ShowingText(1, col1, PAGE_HEIGHT - 510, "Area (SQNM)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 110, PAGE_HEIGHT - 515, 60, Drawing.Color.Black)
                    .ShowingText(1, col1 + 25 - lblWidth, PAGE_HEIGHT - 530, ListView3.Items(0).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                    lblWidth = gr.MeasureString(ListView3.Items(0).SubItems(1).Text, f).Width / 2
                    .ShowingText(1, col1 + linesX, PAGE_HEIGHT - 510, "Track Space", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 225, PAGE_HEIGHT - 515, 55, Drawing.Color.Black)
                    .ShowingText(1, col1 + linesX + 25 - lblWidth, PAGE_HEIGHT - 530, ListView3.Items(0).SubItems(1).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                    lblWidth = gr.MeasureString(ListView3.Items(0).SubItems(2).Text, f).Width / 2
                    .ShowingText(1, col1 + CInt(linesX * 1.9), PAGE_HEIGHT - 510, "Coverage Factor", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 350, PAGE_HEIGHT - 515, 75, Drawing.Color.Black)
                    .ShowingText(1, col1 + CInt(linesX * 1.9) + 37 - lblWidth, PAGE_HEIGHT - 530, ListView3.Items(0).SubItems(2).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                    lblWidth = gr.MeasureString(ListView3.Items(0).SubItems(3).Text, f).Width / 2
                    .ShowingText(1, col1 + linesX * 3, PAGE_HEIGHT - 510, "POD", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 430, PAGE_HEIGHT - 515, 25, Drawing.Color.Black)
                    .ShowingText(1, col1 + linesX * 3 + 19 - lblWidth, PAGE_HEIGHT - 530, ListView3.Items(0).SubItems(3).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                    lblWidth = gr.MeasureString(ListView3.Items(0).SubItems(4).Text, f).Width / 2
                    .ShowingText(1, col1 + CInt(linesX * 3.7), PAGE_HEIGHT - 510, "Area %", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 525, PAGE_HEIGHT - 515, 35, Drawing.Color.Black)
                    .ShowingText(1, col1 + CInt(linesX * 3.7) + 22 - lblWidth, PAGE_HEIGHT - 530, ListView3.Items(0).SubItems(4).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                    'Compromise Area and Modified Practical Track Spacing in Available Hours
                    .ShowingText(1, col1, PAGE_HEIGHT - 560, "Compromise Area and Modified Practical Track Spacing in Available Hours", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 11, Color.Blue)
                    ' Only headers are drawn here. The rows come from the loop below, because this
                    ' table can hold more than one line.
                    .ShowingText(1, col1, PAGE_HEIGHT - 580, "Area (SQNM)", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 110, PAGE_HEIGHT - 585, 60, Drawing.Color.Black)
                    .ShowingText(1, col1 + linesX, PAGE_HEIGHT - 580, "Track Space", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 225, PAGE_HEIGHT - 585, 55, Drawing.Color.Black)
                    .ShowingText(1, col1 + CInt(linesX * 1.9), PAGE_HEIGHT - 580, "Coverage Factor", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 350, PAGE_HEIGHT - 585, 75, Drawing.Color.Black)
                    .ShowingText(1, col1 + linesX * 3, PAGE_HEIGHT - 580, "POD", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 430, PAGE_HEIGHT - 585, 25, Drawing.Color.Black)
                    .ShowingText(1, col1 + CInt(linesX * 3.7), PAGE_HEIGHT - 580, "Area %", clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                    .LineHorizontal(1, 525, PAGE_HEIGHT - 585, 35, Drawing.Color.Black)

                    ' Rows start at y 242 and step down 20 points each.
                    linesY = PAGE_HEIGHT - 600

                    ' An empty ListView4 leaves just the headers. There is no page break, so only
                    ' ten rows (y 242 down to 62) stay above the bottom rule at y 50.
                    For i As Integer = 0 To ListView4.Items.Count - 1
                        ' Each cell uses the same centring constants as the single-row tables
                        ' above, so its columns line up with the headers at y 262.
                        lblWidth = gr.MeasureString(ListView4.Items(i).Text, f).Width / 2
                        .ShowingText(1, col1 + 25 - lblWidth, linesY, ListView4.Items(i).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                        lblWidth = gr.MeasureString(ListView4.Items(i).SubItems(1).Text, f).Width / 2
                        .ShowingText(1, col1 + linesX + 25 - lblWidth, linesY, ListView4.Items(i).SubItems(1).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                        lblWidth = gr.MeasureString(ListView4.Items(i).SubItems(2).Text, f).Width / 2
                        .ShowingText(1, col1 + CInt(linesX * 1.9) + 37 - lblWidth, linesY, ListView4.Items(i).SubItems(2).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                        lblWidth = gr.MeasureString(ListView4.Items(i).SubItems(3).Text, f).Width / 2
                        .ShowingText(1, col1 + linesX * 3 + 19 - lblWidth, linesY, ListView4.Items(i).SubItems(3).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)

                        lblWidth = gr.MeasureString(ListView4.Items(i).SubItems(4).Text, f).Width / 2
                        .ShowingText(1, col1 + CInt(linesX * 3.7) + 22 - lblWidth, linesY, ListView4.Items(i).SubItems(4).Text, clsPdfWriter.pdfTrueTypeFonts.TT_Arial)
                        ' The step is applied after the whole row is drawn, so all five cells of
                        ' one item share the same y.
                        linesY = linesY - 20
                    Next
                End If

                'Reset the cursor
                Me.Cursor = Cursors.Default

                'Save and view the PDF file
                'Check the directory, if it exists do nothing else create it
                If Directory.Exists(MyPath & "\Templates") = False Then
                    ' CreateDirectory also creates any missing parent folders of MyPath.
                    Directory.CreateDirectory(MyPath & "\Templates")
                End If

                Dim TName As String = MyPath & "\Templates"

                If Directory.Exists(TName) = False Then
                    Directory.CreateDirectory(TName)
                End If

                ' Each run overwrites the same file name.
                TName = TName & "\Worksheet 8.pdf"

                ' The same path is used on every run, so this replaces the previous report. If the
                ' old file is held open by a viewer, the write fails and the Catch message names
                ' that case.
                .WritePDF(TName)

                Dim pdfView As System.Diagnostics.Process = New System.Diagnostics.Process()
                Dim pdfStartInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo()
                pdfStartInfo.FileName = TName
                pdfView.StartInfo = pdfStartInfo
                ' Starting the document path itself hands the file to the program the system
                ' associates with PDF files.
                pdfView.Start()
            End With
        Catch ex As Exception
            ' One message covers every exception type, and the exception's own text is not shown
            ' to the user.
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding" & _
                   " and that the file isn't already open.", MsgBoxStyle.Critical, "SAR Calculator")
        Finally
            'Reset the cursor and release the drawing objects
            Me.Cursor = Cursors.Default
            ' Finally runs on both the success and the failure paths, so the cursor is restored
            ' even when an exception skips the reset inside the With block; the font and Graphics
            ' are released here for the same reason.
            f.Dispose()
            gr.Dispose()
        End Try
    End Sub

End Class
