' Builds a PDF file in memory. Drawing calls for text, lines, circles and images turn their
' arguments into content-stream operator text and store it in collections keyed "page.sequence",
' and register any fonts they use. WritePDF then appends, in a fixed order, the header, info
' dictionary, font and image objects, catalog, outlines, page tree, resources and three objects
' per page, and finishes with the cross-reference table and trailer. Each object's number comes
' from the running intpdfObjectCount, so objects that point at later ones compute those numbers
' from it and depend on this append order. Page size follows PaperSize, and each document-info
' property escapes its text through CheckReserveChar when set.
Partial Public Class clsPdfWriter
    ''' <summary>
    ''' Maps each "n 0 obj" key to the character offset where that object begins in FileText;
    ''' upDateReffenceTable fills it in object-number order.
    ''' </summary>
    Private colCrossReferenceTable As New System.Collections.Specialized.NameValueCollection
    Private colFonts As New System.Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' Text operator blocks keyed "page.sequence". The sequence comes from intStringCount, which
    ''' keeps counting across all pages, so every key is distinct.
    ''' </summary>
    Private colPageText As New System.Collections.Specialized.NameValueCollection
    Private colLineCode As New System.Collections.Specialized.NameValueCollection
    Private colCircles As New System.Collections.Specialized.NameValueCollection
    Private colDrawImages As New System.Collections.Specialized.NameValueCollection
    Private colXobjectImages As New System.Collections.Specialized.NameValueCollection
    Public colImages As New System.Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' Maps "pdfStandardFonts.Name" or "pdfTrueTypeFonts.Name" to the font number written as /F1,
    ''' /F2 and so on. Numbers are handed out in first-use order, and WritePDF reads the keys back
    ''' to choose the font loader.
    ''' </summary>
    Private dicFontsUsed As New Generic.Dictionary(Of String, Integer)
    Private FileText As New System.Text.StringBuilder
    Private intpdfObjectCount As Integer = 0
    Private intFontCount As Integer = 0
    Private intStreamLength As Integer = 0
    Private _pdfTitle As String = ""
    Private _pdfAuthor As String = ""
    Private _pdfSubject As String = ""
    Private _pdfKeyWords As String = ""
    Private _pdfCreator As String = ""
    Private _pdfProducer As String = ""
    Private _pdfPageCount As Integer = 1
    Private _pdfCommentFile As Boolean = False
    Private mvarPaperSize As pdfPaperSize
    Private intPageWidth As Integer = 612
    ''' <summary>
    ''' Page size in points, used until PaperSize is set: 612 by 864, or 8.5 by 12 inches at 72
    ''' points an inch.
    ''' </summary>
    Private intPageHeight As Integer = 864
    Private intPageTree As Integer
    Private intPageCount As Integer
    Private intStringCount As Integer
    Private intLineCount As Integer
    Private intCircleCount As Integer
    ' Numbers in a content stream always take "." as the decimal point, whatever the system's.
    Private Inv As IFormatProvider = Globalization.CultureInfo.InvariantCulture
    Private intDrawImagesCount As Integer
    Private intXObjectCount As Integer
    Private intFontDescriptorCount As Integer
    Private strImageJPEG As ImageDictionary
    Public Property CommentFile() As Boolean
        Get
            CommentFile = _pdfCommentFile
        End Get
        Set(Value As Boolean)
            _pdfCommentFile = Value
        End Set
    End Property
    Public Property pdfTitle() As String
        Get
            pdfTitle = _pdfTitle
        End Get
        Set(Value As String)
            _pdfTitle = CheckReserveChar(Value)
        End Set
    End Property
    Public Property pdfAuthor() As String
        Get
            pdfAuthor = _pdfAuthor
        End Get
        Set(Value As String)
            _pdfAuthor = CheckReserveChar(Value)
        End Set
    End Property
    Public Property pdfSubject() As String
        Get
            pdfSubject = _pdfSubject
        End Get
        Set(Value As String)
            _pdfSubject = CheckReserveChar(Value)
        End Set
    End Property
    Public Property pdfKeyWords() As String
        Get
            pdfKeyWords = _pdfKeyWords
        End Get
        Set(Value As String)
            _pdfKeyWords = CheckReserveChar(Value)
        End Set
    End Property
    Public Property pdfCreator() As String
        Get
            pdfCreator = _pdfCreator
        End Get
        Set(Value As String)
            _pdfCreator = CheckReserveChar(Value)
        End Set
    End Property
    Public Property pdfProducer() As String
        Get
            pdfProducer = _pdfProducer
        End Get
        Set(Value As String)
            _pdfProducer = CheckReserveChar(Value)
        End Set
    End Property
    Public Property PageCount() As Integer
        Get
            PageCount = _pdfPageCount
        End Get
        Set(Value As Integer)
            _pdfPageCount = Value
        End Set
    End Property
    Public Property PaperSize() As pdfPaperSize
        Get
            PaperSize = mvarPaperSize
        End Get
        Set(Value As pdfPaperSize)
            mvarPaperSize = Value
            ' Sizes are in points at 72 an inch, so Letter's 612 by 792 is 8.5 by 11 inches. A
            ' value not listed here leaves the previous width and height in place.
            Select Case mvarPaperSize
                Case pdfPaperSize.pdfLetter
                    intPageWidth = 612
                    intPageHeight = 792
                Case pdfPaperSize.pdfLegal
                    intPageWidth = 612
                    intPageHeight = 1008
                Case pdfPaperSize.pdfTabloid
                    intPageWidth = 792
                    intPageHeight = 1224
                Case pdfPaperSize.pdfLedger
                    intPageWidth = 1224
                    intPageHeight = 792
                Case pdfPaperSize.pdfExecutive
                    intPageWidth = 522
                    intPageHeight = 756
                Case pdfPaperSize.pdfA0
                    intPageWidth = 2384
                    intPageHeight = 3370
                Case pdfPaperSize.pdfA1
                    intPageWidth = 1684
                    intPageHeight = 2384
                Case pdfPaperSize.pdfA2
                    intPageWidth = 1190
                    intPageHeight = 1684
                Case pdfPaperSize.pdfA3
                    intPageWidth = 842
                    intPageHeight = 1190
                Case pdfPaperSize.pdfA4
                    intPageWidth = 595
                    intPageHeight = 842
                Case pdfPaperSize.pdfA5
                    intPageWidth = 420
                    intPageHeight = 595
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Assembles the file in the order the object numbering needs. The info object comes first,
    ''' then fonts and images, then catalog, outlines and page tree, which take consecutive numbers
    ''' because rootCatalog refers to the two after itself. Resources follows, then one Page,
    ''' ContentStream and StreamLengthObj for each page, matching the spacing of 3 that PageTree
    ''' assumes.
    ''' </summary>
    Public Sub WritePDF(ByVal strFilePath As String)
        FileText.Append(FileHeader())
        FileText.Append(pdfFileInfo())
        Dim intXRefOffset, intFontIndex, intImageIndex, intPageIndex As Integer
        ' The key prefix picks the loader. A key starting with neither prefix adds nothing.
        For intFontIndex = 0 To dicFontsUsed.Count - 1
            If dicFontsUsed.Keys(intFontIndex).ToString.StartsWith("pdfStandardFonts") Then FileText.Append(LoadStandardFont(dicFontsUsed.Keys(intFontIndex).ToString))
            If dicFontsUsed.Keys(intFontIndex).ToString.StartsWith("pdfTrueTypeFonts") Then
                FileText.Append(LoadTrueTypeFont(dicFontsUsed.Keys(intFontIndex).ToString))
            End If
        Next
        ' colImages holds a name as key and a file path as value. The path's ending, with case
        ' ignored, chooses the BMP or JPEG loader, and any other ending is skipped.
        For intImageIndex = 0 To colImages.Count - 1
            colImages.GetKey(intImageIndex).ToString()
            If colImages(intImageIndex).ToString.ToUpper.EndsWith("BMP") Then
                FileText.Append(LoadImgFromBMPFile(colImages.GetKey(intImageIndex).ToString, colImages(intImageIndex).ToString, pdfColorSpace.pdfRGB))
            End If
            If colImages(intImageIndex).ToString.ToUpper.EndsWith("JPG") Or colImages(intImageIndex).ToString.ToUpper.EndsWith("JPEG") Then
                FileText.Append(LoadImgFromJPEGFile(colImages.GetKey(intImageIndex).ToString, colImages(intImageIndex).ToString))
            End If
        Next
        FileText.Append(rootCatalog())
        FileText.Append(OutLines())
        FileText.Append(PageTree())
        FileText.Append(Resources())
        For intPageIndex = 1 To _pdfPageCount
            FileText.Append(Page())
            FileText.Append(ContentStream())
            FileText.Append(StreamLengthObj())
        Next
        ' Taken before the table is appended, so it is the character offset of the table itself,
        ' which FileTrailer receives.
        intXRefOffset = FileText.Length
        FileText.Append(buildCrossReffenceTable())
        FileText.Append(FileTrailer(intXRefOffset))
        ' One byte a character (Latin-1), so the offsets counted in characters hold in the file.
        System.IO.File.WriteAllText(strFilePath, FileText.ToString, System.Text.Encoding.GetEncoding(28591))
    End Sub
    ''' <summary>
    ''' A colour as the three 0-1 values the rg and RG operators take, each after a space; Str
    ''' always writes "." as the decimal point. Grey (128, 128, 128) gives " .50196...".
    ''' </summary>
    Private Function ColourValues(ByVal Colour As Color) As String
        Return Str(Colour.R / 255) & Str(Colour.G / 255) & Str(Colour.B / 255)
    End Function
    ''' <summary>
    ''' Estimates text width as characters times font size, counting each character as a full em. On
    ''' a 612-point page, "Total" at size 10 with offset 36 and right alignment gives 612 - (36 +
    ''' 50) = 526. Centred with offset 0, it gives 306 - 25 = 281.
    ''' </summary>
    Public Sub ShowingText(ByVal intPage As Integer, ByVal sngHorzOffSet As Single, ByVal sngVertOffSet As Single, ByVal strTextToShow As String, ByRef FontName As pdfStandardFonts, Optional ByVal Fontsize As Single = 10, Optional ByVal Color As Color = Nothing, Optional ByVal Align As pdfTextAlign = pdfTextAlign.pdfAlignLeft, Optional ByVal Rotate As Integer = 0)
        Select Case Align
            Case pdfTextAlign.pdfAlignLeft
            Case pdfTextAlign.pdfAlignRight
                sngHorzOffSet = intPageWidth - (sngHorzOffSet + strTextToShow.Length * Fontsize)
            ' The text is centred on the page middle plus the offset, with the same width estimate.
            Case pdfTextAlign.pdfAlignCenter
                sngHorzOffSet = intPageWidth / 2 + sngHorzOffSet - strTextToShow.Length * Fontsize / 2
        End Select
        Dim strText As String
        Dim dblRad As Double
        Dim strFmt As String
        Dim sngCos, sngSin As Single
        ' The first use of a font gives it the next number, and later calls reuse it.
        If Not dicFontsUsed.ContainsKey("pdfStandardFonts." & FontName.ToString) Then
            intFontCount += 1
            dicFontsUsed.Add("pdfStandardFonts." & FontName.ToString, intFontCount)
        End If
        strText = ""
        ' Color left as Nothing has R, G and B of 0, so the fill colour becomes " 0 0 0 rg", which
        ' is black.
        strText = strText & ColourValues(Color) & " rg" & vbCrLf
        strText &= "BT" & vbCrLf
        strText = strText & "/F" & dicFontsUsed("pdfStandardFonts." & FontName.ToString).ToString & " " & Fontsize.ToString & " Tf" & vbCrLf
        If Rotate <> 0 Then
            ' This is pi/180, which turns Rotate from degrees into radians for Sin and Cos.
            dblRad = 0.017453292519943295
            sngSin = CSng(Math.Sin(dblRad * Rotate))
            sngCos = CSng(Math.Cos(dblRad * Rotate))
            strFmt = "000.###"
            ' Writes the matrix cos sin -sin cos x y, which turns text counter-clockwise about its
            ' start point. Rotate 30 gives "000.866 000.5 -.5 000.866": the negated sine is parsed
            ' back by Val and reprinted by Str as "-.5".
            strText = strText & sngCos.ToString(strFmt, Inv) & " " & sngSin.ToString(strFmt, Inv) & " " & Str(-Val(sngSin.ToString(strFmt, Inv))) & " " & sngCos.ToString(strFmt, Inv) & " " & sngHorzOffSet.ToString(Inv) & " " & sngVertOffSet.ToString(Inv) & " Tm" & vbCrLf
        Else
            ' With no rotation, Td only moves the text start to the offset.
            strText = strText & sngHorzOffSet.ToString(Inv) & " " & sngVertOffSet.ToString(Inv) & " Td" & vbCrLf
        End If
        strText = strText & "(" & CheckReserveChar(strTextToShow) & ") Tj" & vbCrLf
        strText &= "ET" & vbCrLf
        intStringCount += 1
        colPageText.Add(intPage.ToString & "." & intStringCount.ToString, strText)
    End Sub
    ''' <summary>
    ''' Same output as the standard-font overload, but the width comes from TT_StringLength for the
    ''' named TrueType font. Right alignment measures the offset in from the page's right edge.
    ''' Centring uses only the page middle and the measured width, and the given horizontal offset
    ''' is replaced.
    ''' </summary>
    Public Sub ShowingText(ByVal intPage As Integer, ByVal sngHorzOffSet As Single, ByVal sngVertOffSet As Single, ByVal strTextToShow As Object, ByRef FontName As pdfTrueTypeFonts, Optional ByVal FontSize As Single = 10, Optional ByVal Color As Color = Nothing, Optional ByVal Align As pdfTextAlign = pdfTextAlign.pdfAlignLeft, Optional ByVal Rotate As Integer = 0)
        Dim strText As String
        Dim sngTextWidth, sngCenterWidth As Single
        Select Case Align
            Case pdfTextAlign.pdfAlignLeft
            Case pdfTextAlign.pdfAlignRight
                ' Rotation is not taken into account when measuring, so aligned rotated text is
                ' positioned from its unrotated width.
                sngTextWidth = TT_StringLength(strTextToShow, FontName.ToString, FontSize)
                sngHorzOffSet = intPageWidth - (sngTextWidth + sngHorzOffSet)
            Case pdfTextAlign.pdfAlignCenter
                sngCenterWidth = TT_StringLength(strTextToShow, FontName.ToString, FontSize)
                sngHorzOffSet = intPageWidth / 2 - sngCenterWidth / 2
        End Select
        Dim dblRad As Double
        Dim strFmt As String
        Dim sngCos, sngSin As Single
        If Not dicFontsUsed.ContainsKey("pdfTrueTypeFonts." & FontName.ToString) Then
            intFontCount += 1
            dicFontsUsed.Add("pdfTrueTypeFonts." & FontName.ToString, intFontCount)
        End If
        strText = ""
        strText = strText & ColourValues(Color) & " rg" & vbCrLf
        strText &= "BT" & vbCrLf
        strText = strText & "/F" & dicFontsUsed("pdfTrueTypeFonts." & FontName.ToString).ToString & " " & FontSize.ToString & " Tf" & vbCrLf
        If Rotate <> 0 Then
            dblRad = 0.017453292519943295
            sngSin = CSng(Math.Sin(dblRad * Rotate))
            sngCos = CSng(Math.Cos(dblRad * Rotate))
            strFmt = "000.###"
            strText = strText & sngCos.ToString(strFmt, Inv) & " " & sngSin.ToString(strFmt, Inv) & " " & Str(-Val(sngSin.ToString(strFmt, Inv))) & " " & sngCos.ToString(strFmt, Inv) & " " & sngHorzOffSet.ToString(Inv) & " " & sngVertOffSet.ToString(Inv) & " Tm" & vbCrLf
        Else
            strText = strText & sngHorzOffSet.ToString(Inv) & " " & sngVertOffSet.ToString(Inv) & " Td" & vbCrLf
        End If
        strText = strText & "(" & CheckReserveChar(strTextToShow) & ") Tj" & vbCrLf
        strText &= "ET" & vbCrLf
        intStringCount += 1
        colPageText.Add(intPage.ToString & "." & intStringCount.ToString, strText)
    End Sub
    ''' <summary>
    ''' Draws from the start point leftward: the end x is start minus length, so offset 100 with
    ''' length 50 ends at x 50. Thickness 0 is passed to w as is.
    ''' </summary>
    Public Sub LineHorizontal(ByVal intPage As Integer, ByVal sngHorzOffSet As Single, ByVal sngVertOffSet As Single, ByVal LineLength As Single, Optional ByVal LineColor As Color = Nothing, Optional ByVal intThickness As Integer = 0)
        Dim strFmt As String
        Dim sngEnd As Single
        Dim strLine As String
        Dim strComment As String = ""
        ' With CommentFile set, a "%" comment line names the call ahead of its operators in the
        ' content stream.
        If _pdfCommentFile Then strComment = "% Comment- Call to LineHorizontal " & vbCrLf
        strLine = strComment
        strFmt = "000.###"
        strLine = strLine & ColourValues(LineColor) & " RG" & vbCrLf
        strLine = strLine & intThickness.ToString & " w" & vbCrLf
        strLine = strLine & sngHorzOffSet.ToString(strFmt, Inv) & " " & sngVertOffSet.ToString(strFmt, Inv) & " m" & vbCrLf
        ' A negative LineLength makes the line extend to the right instead.
        sngEnd = sngHorzOffSet - LineLength
        strLine = strLine & sngEnd.ToString(strFmt, Inv) & " " & sngVertOffSet.ToString(strFmt, Inv) & " l" & vbCrLf
        strLine &= "S" & vbCrLf
        intLineCount += 1
        colLineCode.Add(intPage.ToString & "." & intLineCount.ToString, strLine)
    End Sub
    ''' <summary>
    ''' Draws from the start point downward: the end y is start minus length, so y 700 with length
    ''' 100 ends at y 600.
    ''' </summary>
    Public Sub LineVertical(ByVal intPage As Integer, ByVal sngHorzOffSet As Single, ByVal sngVertOffSet As Single, ByVal LineLength As Single, Optional ByVal LineColor As Color = Nothing, Optional ByVal intThickness As Integer = 0)
        Dim strFmt As String
        Dim sngEnd As Single
        Dim strLine As String
        Dim strComment As String = ""
        If _pdfCommentFile Then strComment = "% Comment- Call to LineVertical " & vbCrLf
        strLine = strComment
        strFmt = "000.###"
        strLine = strLine & ColourValues(LineColor) & " RG" & vbCrLf
        strLine = strLine & intThickness.ToString & " w" & vbCrLf
        strLine = strLine & sngHorzOffSet.ToString(strFmt, Inv) & " " & sngVertOffSet.ToString(strFmt, Inv) & " m" & vbCrLf
        sngEnd = sngVertOffSet - LineLength
        strLine = strLine & sngHorzOffSet.ToString(strFmt, Inv) & " " & sngEnd.ToString(strFmt, Inv) & " l" & vbCrLf
        strLine &= "S" & vbCrLf
        intLineCount += 1
        colLineCode.Add(intPage.ToString & "." & intLineCount.ToString, strLine)
    End Sub
    ''' <summary>
    ''' Wraps the placement in q and Q, so the cm matrix affects only this image. The matrix is
    ''' "width 0 0 height x y", and Name is written after "/" for Do.
    ''' </summary>
    Public Sub DrawImg(ByVal intPage As Integer, ByVal Name As String, ByVal sngHorzLeftOffSet As Single, ByVal sngVertBottomOffSet As Single, ByVal imgWidth As Single, ByVal ImgHeight As Single, ByVal BitMapFile As Boolean)
        Dim strFmt, strScale As String
        Dim strComment As String = ""
        Dim strImg As String
        If _pdfCommentFile Then strComment = "% Comment- Call to DrawImg " & vbCrLf
        ' For bitmaps the height entry becomes negative, which mirrors the image vertically about
        ' its y offset. A height of 100 then yields the matrix "... 0 0 -100.00 ...".
        If BitMapFile Then
            strScale = " 0 0 -"
        Else
            strScale = " 0 0 "
        End If
        ' An offset past the page edge is pulled back to 20 points inside it, and a negative
        ' offset becomes 20. Values on the page are left untouched.
        If sngHorzLeftOffSet > intPageWidth Then
            sngHorzLeftOffSet = intPageWidth - 20
        ElseIf sngHorzLeftOffSet < 0 Then
            sngHorzLeftOffSet = 20
        End If
        If sngVertBottomOffSet > intPageHeight Then
            sngVertBottomOffSet = intPageHeight - 20
        ElseIf sngVertBottomOffSet < 0 Then
            sngVertBottomOffSet = 20
        End If
        ' Only sizes larger than the page are reduced, to the page size minus 20, and aspect ratio
        ' is not kept.
        If imgWidth > intPageWidth Then imgWidth = intPageWidth - 20
        If ImgHeight > intPageHeight Then ImgHeight = intPageHeight - 20
        ' Prints two decimals with no leading zero: 100 gives "100.00", and 0.5 gives ".50".
        strFmt = "####.00"
        strImg = strComment
        strImg &= "q" & vbCrLf
        strImg = strImg & imgWidth.ToString(strFmt, Inv) & strScale
        strImg = strImg & ImgHeight.ToString(strFmt, Inv) & " "
        strImg = strImg & sngHorzLeftOffSet.ToString(strFmt, Inv) & " "
        strImg = strImg & sngVertBottomOffSet.ToString(strFmt, Inv) & " cm "
        strImg = strImg & "/" & Name & " Do "
        strImg &= "Q" & vbCrLf
        intDrawImagesCount += 1
        colDrawImages.Add(intPage.ToString & "." & intDrawImagesCount.ToString, strImg)
    End Sub
    ''' <summary>
    ''' Builds the circle as four cubic Bezier arcs, one per quarter, going anticlockwise from the
    ''' lowest point. Because Point holds integers, every coordinate is rounded by CInt. Centre
    ''' (100, 100) with radius 50 starts at (100, 50) and passes through (150, 100), (100, 150) and
    ''' (50, 100), then back to (100, 50).
    ''' </summary>
    Public Sub DrawCircle(ByVal intPage As Integer, ByVal Center As Point, ByVal Radius As Single, ByVal LineColor As Color)
        Dim strFmt As String
        Dim ptStart, ptQ1Ctrl1, ptQ1Ctrl2, ptQ1End, ptQ2Ctrl1, ptQ2Ctrl2, ptQ2End, ptQ3Ctrl1, ptQ3Ctrl2, ptQ3End, ptQ4Ctrl1, ptQ4Ctrl2, ptQ4End As Point
        Dim sngKappa As Single
        Dim strCircle As String
        Dim strComment As String = ""
        If _pdfCommentFile Then strComment = "% Comment- Call to DrawCircle " & vbCrLf
        ' 0.55 approximates the standard factor of about 0.5523 for placing Bezier control points
        ' along a quarter circle.
        sngKappa = 0.55
        strCircle = strComment
        strFmt = "000.###"
        strCircle = strCircle & ColourValues(LineColor) & " RG" & vbCrLf
        ptStart = New Point(Center.X, CInt(Center.Y - Radius))
        ' The coordinates here are Integers, so "000.###" pads them with zeros; 50 becomes "050".
        strCircle = strCircle & ptStart.X.ToString(strFmt) & " " & ptStart.Y.ToString(strFmt) & " m" & vbCrLf
        ptQ1Ctrl1 = New Point(CInt(Center.X + sngKappa * Radius), CInt(Center.Y - Radius))
        ptQ1Ctrl2 = New Point(CInt(Center.X + Radius), CInt(Center.Y - sngKappa * Radius))
        ptQ1End = New Point(CInt(Center.X + Radius), Center.Y)
        strCircle &= BezierCurve(ptQ1Ctrl1, ptQ1Ctrl2, ptQ1End)
        ptQ2Ctrl1 = New Point(CInt(Center.X + Radius), CInt(Center.Y + sngKappa * Radius))
        ptQ2Ctrl2 = New Point(CInt(Center.X + sngKappa * Radius), CInt(Center.Y + Radius))
        ptQ2End = New Point(Center.X, CInt(Center.Y + Radius))
        strCircle &= BezierCurve(ptQ2Ctrl1, ptQ2Ctrl2, ptQ2End)
        ptQ3Ctrl1 = New Point(CInt(Center.X - sngKappa * Radius), CInt(Center.Y + Radius))
        ptQ3Ctrl2 = New Point(CInt(Center.X - Radius), CInt(Center.Y + sngKappa * Radius))
        ptQ3End = New Point(CInt(Center.X - Radius), Center.Y)
        strCircle &= BezierCurve(ptQ3Ctrl1, ptQ3Ctrl2, ptQ3End)
        ptQ4Ctrl1 = New Point(CInt(Center.X - Radius), CInt(Center.Y - sngKappa * Radius))
        ptQ4Ctrl2 = New Point(CInt(Center.X - sngKappa * Radius), CInt(Center.Y - Radius))
        ptQ4End = New Point(Center.X, CInt(Center.Y - Radius))
        strCircle &= BezierCurve(ptQ4Ctrl1, ptQ4Ctrl2, ptQ4End)
        strCircle &= "S" & vbCrLf
        intCircleCount += 1
        colCircles.Add(intPage.ToString & "." & intCircleCount.ToString, strCircle)
    End Sub
    ''' <summary>
    ''' Writes one "c" curve segment from the current point, using the two control points and the
    ''' end point as plain integers.
    ''' </summary>
    Private Function BezierCurve(ByVal ControlPoint1 As Point, ByVal ControlPoint2 As Point, ByVal FinalPoint As Point) As String
        Return ControlPoint1.X.ToString & " " & ControlPoint1.Y.ToString & " " & ControlPoint2.X.ToString & " " & ControlPoint2.Y.ToString & " " & FinalPoint.X.ToString & " " & FinalPoint.Y.ToString & " c" & vbCrLf
    End Function
    ''' <summary>
    ''' Must be called before an object's text is appended, so the offset recorded is where that
    ''' object starts. It also assigns the object its number, which callers read back from
    ''' intpdfObjectCount. intPending adds to the offset for text that will come before the object
    ''' but has not been appended yet.
    ''' </summary>
    Private Sub upDateReffenceTable(Optional ByVal intPending As Integer = 0)
        intpdfObjectCount += 1
        colCrossReferenceTable.Add(intpdfObjectCount.ToString & " 0 obj", (FileText.Length + intPending).ToString)
    End Sub
    Private Function FileHeader() As String
        ' No line break separates the version from the following comment characters; both sit on
        ' the first line.
        Dim strHeader As String = "%PDF-1.4"
        strHeader &= "%âãÏÓ" & vbCrLf
        Return strHeader
    End Function
    ''' <summary>
    ''' Called right after the header, so it takes the first object number. Empty properties are
    ''' left out of the dictionary.
    ''' </summary>
    Private Function pdfFileInfo() As String
        upDateReffenceTable()
        Dim strComment As String = ""
        Dim strInfo As String
        If _pdfCommentFile Then strComment = "% Comment- Call to pdfFileInfo " & vbCrLf
        strInfo = strComment & intpdfObjectCount.ToString & " 0 obj" & vbCrLf
        ' When there is no title, "<< " opens the dictionary, so the next entry follows on the
        ' same line.
        If _pdfTitle.Length > 0 Then
            strInfo = strInfo & "<< /Title (" & _pdfTitle & ")" & vbCrLf
        Else
            strInfo &= "<< "
        End If
        If _pdfAuthor.Length > 0 Then strInfo = strInfo & "/Author (" & _pdfAuthor & ")" & vbCrLf
        If _pdfCreator.Length > 0 Then strInfo = strInfo & "/Creator (" & _pdfCreator & ")" & vbCrLf
        If _pdfKeyWords.Length > 0 Then strInfo = strInfo & "/Keywords (" & _pdfKeyWords & ")" & vbCrLf
        If _pdfSubject.Length > 0 Then strInfo = strInfo & "/Subject (" & _pdfSubject & ")" & vbCrLf
        If _pdfProducer.Length > 0 Then strInfo = strInfo & "/Producer (" & _pdfProducer & ")" & vbCrLf
        ' The date is written as 14 digits of local time, followed by a fixed time-zone offset.
        strInfo = strInfo & "/CreationDate (D:" & Format(Now, "yyyyMMddHHmmss") & "-05'00')" & vbCrLf
        strInfo &= ">>" & vbCrLf
        strInfo &= "endobj" & vbCrLf
        Return strInfo
    End Function
    Private Function rootCatalog() As String
        upDateReffenceTable()
        Dim intRef As Integer
        Dim strComment As String = ""
        If _pdfCommentFile Then strComment = "% Comment- Call to rootCatalog " & vbCrLf
        Dim strCatalog As String = strComment & intpdfObjectCount.ToString & " 0 obj" & vbCrLf
        strCatalog &= "<< /Type /Catalog" & vbCrLf
        ' Outlines and Pages are assumed to be the next two object numbers, which holds only while
        ' WritePDF calls OutLines and PageTree immediately after this.
        intRef = intpdfObjectCount + 1
        strCatalog = strCatalog & "/Outlines " & intRef.ToString & " 0 R" & vbCrLf
        intRef += 1
        strCatalog = strCatalog & "/Pages " & intRef.ToString & " 0 R" & vbCrLf
        strCatalog &= ">>" & vbCrLf
        strCatalog &= "endobj" & vbCrLf
        Return strCatalog
    End Function
    Private Function OutLines() As String
        upDateReffenceTable()
        Dim strComment As String = ""
        If _pdfCommentFile Then strComment = "% Comment- Call to OutLines " & vbCrLf
        Dim strOutlines As String = strComment & intpdfObjectCount.ToString & " 0 obj" & vbCrLf
        strOutlines &= "<< /Type /Outlines" & vbCrLf
        strOutlines &= "/Count 0" & vbCrLf
        strOutlines &= ">>" & vbCrLf
        strOutlines &= "endobj" & vbCrLf
        Return strOutlines
    End Function
    ''' <summary>
    ''' Lists page objects on the assumption that Resources is numbered next and each page takes
    ''' three numbers after it. If the tree is object 5 and there are three pages, Resources is 6
    ''' and the kids are 7, 10 and 13.
    ''' </summary>
    Private Function PageTree() As String
        upDateReffenceTable()
        Dim intKid, intResources As Integer
        Dim strComment As String = ""
        If _pdfCommentFile Then strComment = "% Comment- Call to PageTree " & vbCrLf
        Dim strTree As String = strComment & intpdfObjectCount.ToString & " 0 obj" & vbCrLf
        ' The tree's own number is kept in intPageTree.
        intPageTree = intpdfObjectCount
        strTree &= "<< /Type /Pages" & vbCrLf
        intKid = intpdfObjectCount
        intKid += 2
        strTree &= "/Kids [ " & vbCrLf
        strTree = strTree & intKid.ToString & " 0 R " & vbCrLf
        Dim intIndex As Integer
        For intIndex = 2 To _pdfPageCount
            intKid += 3
            strTree = strTree & intKid.ToString & " 0 R " & vbCrLf
        Next
        strTree &= "]" & vbCrLf
        strTree = strTree & "/Count " & _pdfPageCount.ToString & vbCrLf
        ' Resources is assumed to be the very next object, matching the call order in WritePDF.
        intResources = intpdfObjectCount
        intResources += 1
        strTree = strTree & "/Resources " & intResources.ToString & " 0 R " & vbCrLf
        strTree &= ">>" & vbCrLf
        strTree &= "endobj" & vbCrLf
        Return strTree
    End Function
End Class
