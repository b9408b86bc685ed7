' Builds the text of single PDF objects (image XObjects from JPEG or bitmap files, the resource
' dictionary, a page, its content stream and length object, standard Type1 fonts) plus the
' cross-reference table and trailer, each returned as a string. Each object builder calls
' upDateReffenceTable and then numbers itself with intpdfObjectCount, so objects come out numbered
' in the order they are generated. Page points /Contents at the following number and ContentStream
' points /Length at the one after, so Page, ContentStream and StreamLengthObj must run in that
' order; StreamLengthObj also reads the intStreamLength that ContentStream sets. ImageObject and
' LoadStandardFont register references in colXobjectImages and colFonts, which Resources then
' lists.
Partial Public Class clsPdfWriter

#Region "objects"
    Public Enum pdfPaperSize
        pdfLetter
        pdfLegal
        pdfTabloid
        pdfLedger
        pdfExecutive
        pdfA0
        pdfA1
        pdfA2
        pdfA3
        pdfA4
        pdfA5
    End Enum
    Public Enum pdfStandardFonts
        Times_Roman
        Times_Bold
        Times_Italic
        Times_BoldItalic
        Helvetica
        Helvetica_Bold
        Helvetica_Oblique
        Helvetica_BoldOblique
        Courier
        Courier_Bold
        Courier_Oblique
        Courier_BoldOblique
        Symbol
        ZapfDingbats
    End Enum
    Public Enum pdfTrueTypeFonts
        TT_Times_Roman
        TT_Times_Bold
        TT_Times_Italic
        TT_Times_BoldItalic
        TT_Arial
        TT_Arial_Bold
        TT_Arial_Italic
        TT_Arial_BoldItalic
        TT_CourierNew
        TT_CourierNewBold
        TT_CourierNewItalic
        TT_CourierNewBoldItalic
        TT_Symbol
        TT_SymbolBold
        TT_SymbolItalic
        TT_SymbolBoldItalic
    End Enum
    Public Enum pdfTextAlign
        pdfAlignLeft
        pdfAlignRight
        pdfAlignCenter
        ''' <summary>
        ''' An alias with the same underlying value as pdfAlignCenter, so either name selects
        ''' centring.
        ''' </summary>
        pdfCenter = pdfAlignCenter
    End Enum
    Public Enum pdfColorSpace
        pdfRGB
    End Enum
    Public Structure FontDescriptor
        Public BaseFont, FirstChar, LastChar, MissingWidth, Parameters, Widths As String
    End Structure
    Public Class ImageDictionary
    End Class
#End Region

#Region "PdfFileVariables"
    ''' <summary>
    ''' Escapes the characters that are special inside a PDF literal string. The backslash is
    ''' replaced first so that the backslashes added for parentheses are not doubled again: "a(b)\"
    ''' becomes "a\(b\)\\". Nothing returns an empty string.
    ''' </summary>
    Private Function CheckReserveChar(ByVal strText As String) As String
        If strText Is Nothing Then Return ""
        Return strText.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
    End Function
    ' One image XObject holding the JPEG's own bytes; its size is read from the SOF marker.
    Private Function LoadImgFromJPEGFile(ByVal Name As String, ByVal Path As String) As String
        Dim bytData() As Byte = System.IO.File.ReadAllBytes(Path)
        Dim intWidth, intHeight, intComponents As Integer
        ' Starts at 2 to skip the two-byte start-of-image marker, so the scan begins at the first
        ' segment header.
        Dim i As Integer = 2
        ' The i + 9 bound keeps every read below (up to bytData(i + 9)) inside the array. If no
        ' frame header is found, width, height and component count stay 0.
        Do While i + 9 < bytData.Length
            ' Marker bytes C0 to C2 are the baseline, extended and progressive start-of-frame
            ' markers, whose header holds the image size.
            If bytData(i) = &HFF AndAlso bytData(i + 1) >= &HC0 AndAlso bytData(i + 1) <= &HC2 Then
                ' Height and width are big-endian 16-bit values that follow the segment length and
                ' the sample-precision byte.
                intHeight = bytData(i + 5) * 256 + bytData(i + 6)
                intWidth = bytData(i + 7) * 256 + bytData(i + 8)
                intComponents = bytData(i + 9)
                Exit Do
            End If
            ' Skips to the next marker: 2 bytes for the marker plus the big-endian segment length,
            ' which already counts its own two bytes. A segment at 2 with length 0x0010 moves i to
            ' 2 + 2 + 16 = 20.
            i += 2 + bytData(i + 2) * 256 + bytData(i + 3)
        Loop
        ' The whole JPEG file becomes the stream under /DCTDecode, so the viewer does the
        ' decoding. One component maps to /DeviceGray; any other count, including 0 when no frame
        ' header was found, maps to /DeviceRGB.
        Return ImageObject(Name, intWidth, intHeight, IIf(intComponents = 1, "/DeviceGray", "/DeviceRGB").ToString, "/Filter /DCTDecode ", bytData)
    End Function
    ' One image XObject of raw RGB rows, bottom row first as a bitmap stores them (DrawImg flips it).
    Private Function LoadImgFromBMPFile(ByVal Name As String, ByVal Path As String, ByVal ColorSpace As pdfColorSpace) As String
        Using bmp As New Bitmap(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(Path)))
            ' Three bytes per pixel with no padding: a 2 by 2 bitmap gives a 12-byte buffer.
            Dim bytData(bmp.Width * bmp.Height * 3 - 1) As Byte
            Dim intIndex As Integer = 0
            For y As Integer = bmp.Height - 1 To 0 Step -1
                For x As Integer = 0 To bmp.Width - 1
                    ' Only R, G and B are copied; any alpha in the pixel is dropped.
                    Dim clr As Color = bmp.GetPixel(x, y)
                    bytData(intIndex) = clr.R
                    bytData(intIndex + 1) = clr.G
                    bytData(intIndex + 2) = clr.B
                    intIndex += 3
                Next
            Next
            Return ImageObject(Name, bmp.Width, bmp.Height, "/DeviceRGB", "", bytData)
        End Using
    End Function
    ''' <summary>
    ''' Shared by both image loaders. It registers Name with an "N 0 R" reference, and Resources
    ''' later lists that reference under /XObject so page content can draw the image by Name.
    ''' </summary>
    Private Function ImageObject(ByVal Name As String, ByVal intWidth As Integer, ByVal intHeight As Integer, ByVal strColorSpace As String, ByVal strFilter As String, ByVal bytData() As Byte) As String
        Me.upDateReffenceTable()
        colXobjectImages.Add(Name, intpdfObjectCount.ToString & " 0 R")
        Dim strImage As String = intpdfObjectCount.ToString & " 0 obj" & vbCrLf
        strImage = strImage & "<< /Type /XObject /Subtype /Image /Name /" & Name & " /Width " & intWidth.ToString & " /Height " & intHeight.ToString
        ' strFilter either is empty or ends in a space, so "/Length" stays separated from what
        ' precedes it. /Length is the raw byte count.
        strImage = strImage & " /ColorSpace " & strColorSpace & " /BitsPerComponent 8 " & strFilter & "/Length " & bytData.Length.ToString & " >>" & vbCrLf
        ' Code page 28591 (ISO-8859-1) maps each byte 0 to 255 to exactly one character, so the
        ' string's character count matches the byte count in /Length.
        strImage = strImage & "stream" & vbCrLf & System.Text.Encoding.GetEncoding(28591).GetString(bytData) & vbCrLf
        strImage = strImage & "endstream" & vbCrLf & "endobj" & vbCrLf
        Return strImage
    End Function
#End Region

#Region "RequiredPdfObjects"
    Private Function Resources() As String
        Me.upDateReffenceTable()  'Dim if needed before you Create the Page Object
        Dim strResources As String = ""
        If _pdfCommentFile = True Then
            strResources = "% Comment- Call to Resources " & vbCrLf
        End If
        strResources = strResources & intpdfObjectCount.ToString & " 0 obj" & vbCrLf
        ' /ImageC is added to the procedure set only when at least one image has been registered.
        strResources = strResources & "<< " & "/ProcSet [ /PDF /Text" & IIf(colXobjectImages.Count > 0, " /ImageC", "") & "]" & vbCrLf
        If colXobjectImages.Count > 0 Then
            strResources = strResources & "/XObject << " & vbCrLf
            For i As Integer = 0 To colXobjectImages.Count - 1
                ' < name> < referance >
                strResources = strResources & "/" & colXobjectImages.GetKey(i).ToString & " "
                strResources = strResources & colXobjectImages.Item(i).ToString & vbCrLf
                ' intXObjectCount goes up once for each image listed here, and FileTrailer uses it
                ' to work out the catalog's object number.
                intXObjectCount = intXObjectCount + 1
            Next
            strResources = strResources & ">>" & vbCrLf
        End If
        If colFonts.Count > 0 Then
            strResources = strResources & "/Font << " & vbCrLf
            For Each key In colFonts.Keys
                ' colFonts stores bare object numbers, so " 0 R" is added here to form the
                ' reference. The key "F" plus a number is the name content streams use to select
                ' the font.
                strResources = strResources & "/" & key.ToString & " " & colFonts.Item(key).ToString & " 0 R " & vbCrLf
            Next
            strResources = strResources & ">>" & vbCrLf
        End If
        strResources = strResources & ">>" & vbCrLf
        strResources = strResources & "endobj" & vbCrLf
        Return strResources
    End Function
    Private Function Page() As String
        Me.upDateReffenceTable()  'Dim if needed before you Create the Page Object
        Dim strPGcontents As String = ""
        If _pdfCommentFile = True Then
            strPGcontents = "% Comment- Call to Page " & vbCrLf
        End If
        strPGcontents = strPGcontents & intpdfObjectCount.ToString & " 0 obj" & vbCrLf
        strPGcontents = strPGcontents & "<< " & "/Type /Page" & vbCrLf
        strPGcontents = strPGcontents & "/Parent " & intPageTree.ToString & " 0 R" & vbCrLf
        ' MediaBox and CropBox are set to the same rectangle, so the whole page area is shown.
        strPGcontents = strPGcontents & "/MediaBox [ 0 0 " & intPageWidth.ToString & " " & intPageHeight.ToString & "]" & vbCrLf
        strPGcontents = strPGcontents & "/CropBox [ 0 0 " & intPageWidth.ToString & " " & intPageHeight.ToString & "]" & vbCrLf
        ' The content stream is expected to be the very next numbered object, so ContentStream
        ' must be generated straight after this page.
        Dim Content As Integer = intpdfObjectCount
        Content += 1
        strPGcontents = strPGcontents & "/Contents " & Content.ToString & " 0 R" & vbCrLf
        strPGcontents = strPGcontents & ">>" & vbCrLf
        strPGcontents = strPGcontents & "endobj" & vbCrLf
        ' The page count goes up here, before ContentStream runs, and ContentStream uses the new
        ' count to pick this page's drawing entries.
        intPageCount = intPageCount + 1
        Return strPGcontents
    End Function
    Private Function ContentStream() As String
        Me.upDateReffenceTable()
        Dim strContent As String = ""
        If _pdfCommentFile = True Then
            strContent = "% Comment- Call to ContentStream " & vbCrLf
        End If
        strContent = strContent & intpdfObjectCount.ToString & " 0 obj" & vbCrLf
        'Next Ojects are Stream Length Then Stream contents
        Dim StreamLengthObjcount As Integer = intpdfObjectCount
        StreamLengthObjcount += 1
        ' The length is an indirect reference to the next object because the stream's size is only
        ' known once it has been built. StreamLengthObj writes that object.
        strContent = strContent & "<< " & "/Length " & StreamLengthObjcount.ToString & " 0 R" & vbCrLf & ">>" & vbCrLf

        'Stream Can only contain Writen TExt and Drawn GRaphics
        strContent = strContent & "stream" & vbCrLf
        ' Marks where the stream data begins (after "stream" and its line break), so the length
        ' measured below excludes the keywords.
        Dim StreamStart As Integer = strContent.Length
        Dim Key As Object
        Dim dblKey As Double
        ' Images are written first, then text, lines and circles, so later items paint over
        ' earlier ones. If intPageCount is 3, keys "3" and "3.25" are included and "4" is not.
        For i As Integer = 0 To colDrawImages.Count - 1
            Key = colDrawImages.GetKey(i)
            ' Val reads the key's "." whatever the system's decimal point. Int keeps only the page
            ' part, so keys 2 and 2.5 both belong to page 2.
            dblKey = Val(Key)
            If Int(dblKey) = intPageCount Then
                strContent = strContent & colDrawImages.Item(i).ToString
            End If
        Next

        For i As Integer = 0 To colPageText.Count - 1
            Key = colPageText.GetKey(i)
            dblKey = Val(Key)
            If Int(dblKey) = intPageCount Then
                strContent = strContent & colPageText.Item(i).ToString
            End If
        Next

        For i As Integer = 0 To colLineCode.Count - 1
            Key = colLineCode.GetKey(i)
            dblKey = Val(Key)
            If Int(dblKey) = intPageCount Then
                strContent = strContent & colLineCode.Item(i).ToString
            End If
        Next

        For i As Integer = 0 To colCircles.Count - 1
            Key = colCircles.GetKey(i)
            dblKey = Val(Key)
            If Int(dblKey) = intPageCount Then
                strContent = strContent & colCircles.Item(i).ToString
            End If
        Next
        ' The length is counted in characters. It stays in intStreamLength until StreamLengthObj
        ' writes it out.
        intStreamLength = strContent.Length - StreamStart
        strContent = strContent & "endstream" & vbCrLf
        strContent = strContent & "endobj" & vbCrLf
        Return strContent
    End Function
    Private Function StreamLengthObj() As String
        Me.upDateReffenceTable()
        Dim strStreamLength As String = ""
        If _pdfCommentFile = True Then
            strStreamLength = "% Comment- Call to StreamLengthObj " & vbCrLf
        End If
        strStreamLength = strStreamLength & intpdfObjectCount.ToString & " 0 obj" & vbCrLf
        ' The object body is just the bare integer that ContentStream's /Length reference resolves
        ' to.
        strStreamLength = strStreamLength & intStreamLength.ToString & vbCrLf
        strStreamLength = strStreamLength & "endobj" & vbCrLf
        Return strStreamLength
    End Function
    ''' <summary>
    ''' Lists objects 0 to N. Entry 0 is the standard free-list head with generation 65535, which is
    ''' why the size is one more than the table's count.
    ''' </summary>
    Private Function buildCrossReffenceTable() As String
        Dim strxref As String = ""
        If _pdfCommentFile = True Then
            strxref = "% Comment- Call to buildCrossReffenceTable " & vbCrLf
        End If
        strxref = strxref & "xref" & vbCrLf
        strxref = strxref & "0 "
        Dim intSize As Integer = 1
        intSize += colCrossReferenceTable.Count
        strxref = strxref & intSize.ToString & vbCrLf
        strxref = strxref & "0000000000 65535 f" & vbCrLf
        Dim intByte As Integer = 0
        Dim strByte As String = "0000000000"
        For Each key In colCrossReferenceTable.Keys
            intByte = colCrossReferenceTable.Item(key)
            ' The "0000000000" custom format pads each offset to ten digits, so 1234 becomes
            ' "0000001234". Entries come out in the table's key order, which has to follow object
            ' numbers 1, 2, 3 and so on.
            strxref = strxref & intByte.ToString(strByte).ToString & " " & "00000 n" & vbCrLf
        Next
        Return strxref
    End Function
    Private Function FileTrailer(ByVal byteOfSet As Integer) As String
        Dim strTrailer As String = ""
        If _pdfCommentFile = True Then
            strTrailer = "% Comment- Call to FileTrailer " & vbCrLf
        End If
        strTrailer = strTrailer & "trailer" & vbCrLf
        ' /Size matches the xref count, including the free entry for object 0.
        strTrailer = strTrailer & "<< /Size " & CStr(1 + colCrossReferenceTable.Count) & vbCrLf
        strTrailer = strTrailer & "/Info 1 0 R" & vbCrLf
        ' The catalog is assumed to follow object 1 (/Info), the fonts, the images and the font
        ' descriptors. With 3 fonts, 1 image and 0 descriptors, Root is 3 + 2 + 1 + 0 = 6.
        Dim intRoot As Integer = intFontCount + 2 + intXObjectCount + intFontDescriptorCount
        strTrailer = strTrailer & "/Root " & intRoot.ToString & " 0 R" & vbCrLf
        strTrailer = strTrailer & ">>" & vbCrLf
        strTrailer = strTrailer & "startxref" & vbCrLf
        ' byteOfSet is the caller-supplied offset of the "xref" keyword, which readers use to find
        ' the table.
        strTrailer = strTrailer & byteOfSet.ToString & vbCrLf
        strTrailer = strTrailer & "%%EOF"
        Return strTrailer
    End Function
    Private Function LoadStandardFont(ByVal strFontName As String) As String
        'F1      Times-Roman
        'F2      Times-Bold
        'F3      Times-Italic
        'F4      Times-BoldItalic
        'F5      Helvetica
        'F6      Helvetica-Bold
        'F7      Helvetica-Oblique
        'F8      Helvetica-BoldOblique
        'F9      Courier
        'F10     Courier-Bold
        'F11     Courier-Oblique
        'F12     Courier-BoldOblique
        'F13     Symbol
        'F14     ZapfDingbats

        Dim strTrailer As String = ""
        If _pdfCommentFile = True Then
            strTrailer = "% Comment- Call to LoadStandardFont " & vbCrLf
        End If
        Me.upDateReffenceTable()  'Dim if needed before you Create the Page Object
        Dim LoadFont As String = strTrailer & intpdfObjectCount.ToString & " 0 obj" & vbCrLf
        ' The font's number in dicFontsUsed gives its resource name (F1, F2, …), which Resources
        ' lists against this object's number. The same number is reused for /Name below.
        colFonts.Add("F" & dicFontsUsed.Item(strFontName).ToString, intpdfObjectCount.ToString)
        Dim strFont As String = ""
        ' strFontName is the enum member's qualified text, such as "pdfStandardFonts.Times_Roman".
        ' It maps to the PostScript base-font name, where a hyphen replaces the underscore.
        Select Case strFontName
            Case "pdfStandardFonts.Times_Roman"
                strFont = "Times-Roman"
            Case "pdfStandardFonts.Times_Bold"
                strFont = "Times-Bold"
            Case "pdfStandardFonts.Times_Italic"
                strFont = "Times-Italic"
            Case "pdfStandardFonts.Times_BoldItalic"
                strFont = "Times-BoldItalic"
            Case "pdfStandardFonts.Helvetica"
                strFont = "Helvetica"
            Case "pdfStandardFonts.Helvetica_Bold"
                strFont = "Helvetica-Bold"
            Case "pdfStandardFonts.Helvetica_Oblique"
                strFont = "Helvetica-Oblique"
            Case "pdfStandardFonts.Helvetica_BoldOblique"
                strFont = "Helvetica-BoldOblique"
            Case "pdfStandardFonts.Courier"
                strFont = "Courier"
            Case "pdfStandardFonts.Courier_Bold"
                strFont = "Courier-Bold"
            Case "pdfStandardFonts.Courier_Oblique"
                strFont = "Courier-Oblique"
            Case "pdfStandardFonts.Courier_BoldOblique"
                strFont = "Courier-BoldOblique"
            Case "pdfStandardFonts.Symbol"
                strFont = "Symbol"
            Case "pdfStandardFonts.ZapfDingbats"
                strFont = "ZapfDingbats"
        End Select
        LoadFont = LoadFont & "<< " & "/Type /Font" & vbCrLf
        LoadFont = LoadFont & "/Subtype /Type1" & vbCrLf
        LoadFont = LoadFont & "/Name /F" & dicFontsUsed.Item(strFontName).ToString & vbCrLf
        LoadFont = LoadFont & "/BaseFont /" & strFont & vbCrLf
        ' WinAnsiEncoding lets single-byte text in the content stream use the Windows Latin
        ' character set with these fonts.
        LoadFont = LoadFont & "/Encoding /WinAnsiEncoding" & vbCrLf
        LoadFont = LoadFont & ">>" & vbCrLf
        LoadFont = LoadFont & "endobj" & vbCrLf
        Return LoadFont
    End Function
#End Region
End Class
