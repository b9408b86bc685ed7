Imports System.Text.RegularExpressions

''' <summary>
''' Checks the PDF writer's output at the byte level. AssertValidPdf, also used by the plot tests,
''' reads a file as single-byte text and checks that startxref, each in-use xref entry and each
''' stream's /Length point where they claim. WrittenPageIsValidPdf draws text, lines and an image on
''' one A4 page, then checks title escaping, the image resource, alignment and colour operators. The
''' last test writes under a German culture and checks that coordinates keep a decimal point.
''' </summary>
Public Class PdfTests
    Inherits ProgramTest
    ''' <summary>Checks that each xref offset points at its object, startxref at "xref" and each /Length at its stream.</summary>
    Public Shared Sub AssertValidPdf(path As String)
        ' Code page 28591 (ISO-8859-1) maps each byte to one character, so string indices equal
        ' the byte offsets the xref table records.
        Dim text = File.ReadAllText(path, System.Text.Encoding.GetEncoding(28591))
        Assert.StartsWith("%PDF-1.4", text)
        ' Only CRLF line ends are matched; the number after startxref must be the offset of the
        ' xref keyword itself.
        Dim startxref = CInt(Regex.Match(text, "startxref\r\n(\d+)").Groups(1).Value)
        Assert.Equal("xref", text.Substring(startxref, 4))
        ' Each in-use entry is a 10-digit offset with generation 00000; the free entry for object
        ' 0 ends in f and is not matched, so match i belongs to object i + 1.
        Dim entries = Regex.Matches(text.Substring(startxref), "(\d{10}) 00000 n")
        Assert.NotEmpty(entries)
        For i = 0 To entries.Count - 1
            Dim offset = CInt(entries(i).Groups(1).Value)
            ' (i + 1).ToString.Length + 6 spans the object number plus " 0 obj"; for object 12
            ' that is 2 + 6 = 8 characters.
            Assert.Equal((i + 1) & " 0 obj", text.Substring(offset, (i + 1).ToString.Length + 6))
        Next
        ' /Length may be a direct number or an indirect " 0 R" reference; the lazy [^\r]*? lets
        ' other keys sit between it and the closing >>.
        For Each m As Match In Regex.Matches(text, "/Length (\d+)( 0 R)?[^\r]*?>>\r\nstream\r\n")
            Dim length = CInt(m.Groups(1).Value)
            ' For a reference the length is the integer after that object's header, so /Length 7 0
            ' R reads the number following "7 0 obj".
            If m.Groups(2).Success Then length = CInt(Regex.Match(text, "\r\n" & length & " 0 obj\r\n(\d+)").Groups(1).Value)
            ' Stream data starts right after stream and CRLF, so skipping length characters must
            ' land on the line break before endstream; the 11 characters are CRLF plus endstream,
            ' and Trim drops the break.
            Assert.Equal("endstream", text.Substring(m.Index + m.Length + length, 11).Trim())
        Next
    End Sub

    <Fact>
    Public Sub WrittenPageIsValidPdf()
        Dim dir = Path.Combine(Path.GetTempPath(), "pdftest")
        Directory.CreateDirectory(dir)
        Dim jpeg = Path.Combine(dir, "map.jpeg")
        Using bmp As New Bitmap(40, 20)
            bmp.Save(jpeg, Imaging.ImageFormat.Jpeg)
        End Using
        Dim pdf As New clsPdfWriter
        With pdf
            .PaperSize = clsPdfWriter.pdfPaperSize.pdfA4
            .pdfTitle = "Test (page)"
            .ShowingText(1, 50, 800, "Left", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 12, Color.Black)
            .ShowingText(1, 50, 780, "Right", clsPdfWriter.pdfTrueTypeFonts.TT_Arial_Bold, 12, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignRight)
            ' A number is passed here instead of a string; the check below expects it printed as
            ' (12.5).
            .ShowingText(1, 0, 760, 12.5, clsPdfWriter.pdfTrueTypeFonts.TT_Times_Roman, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter)
            .ShowingText(1, 0, 740, "Mid", clsPdfWriter.pdfStandardFonts.Helvetica, 10, Color.Gray, clsPdfWriter.pdfTextAlign.pdfCenter)
            .LineHorizontal(1, 500, 700, 400)
            .LineVertical(1, 100, 700, 200, Color.Red, 2)
            .colImages.Add("MudMap", jpeg)
            .DrawImg(1, "MudMap", 100, 300, 200, 100, False)
            .WritePDF(Path.Combine(dir, "t.pdf"))
        End With
        AssertValidPdf(Path.Combine(dir, "t.pdf"))
        Dim text = File.ReadAllText(Path.Combine(dir, "t.pdf"), System.Text.Encoding.GetEncoding(28591))
        Assert.Contains("/Title (Test \(page\))", text)
        ' CRLFs become spaces so the resource entry still matches if it is split across lines.
        Assert.Contains("/MudMap 9 0 R", text.Replace(vbCrLf, " "))      ' after the four fonts
        Assert.Contains("/Subtype /Image /Name /MudMap /Width 40 /Height 20", text)
        ' centred: (595 - width of "12.5" in Times 14) / 2
        Assert.Matches("\r\n2\d\d\.\d+ 760 Td\r\n\(12.5\) Tj", text)
        ' colours go from 0-255 to the 0-1 that PDF reads: grey text, a red line; standard-font text
        ' centred with its width estimated as 10 a character: 595 / 2 - 3 x 10 / 2
        Assert.Matches(" \.50196\d* \.50196\d* \.50196\d* rg\r\nBT\r\n/F\d 10 Tf\r\n282.5 740 Td\r\n\(Mid\) Tj", text)
        ' The red line's stroke colour: 255, 0, 0 scaled to 1 0 0 with the RG stroke operator.
        Assert.Contains(" 1 0 0 RG", text)
    End Sub

    <Fact>
    Public Sub NumbersKeepTheirPointOnACommaDecimalSystem()
        Dim pdfFile = Path.Combine(Path.GetTempPath(), "comma.pdf")
        UI.InCulture("de-DE", Sub()
                                  Dim pdf As New clsPdfWriter
                                  ' Coordinates with fractions are what a comma culture would
                                  ' format as 50,5 if the writer used the current culture.
                                  pdf.ShowingText(1, 50.5F, 740, "Left", clsPdfWriter.pdfStandardFonts.Helvetica, 10, Color.Gray)
                                  pdf.ShowingText(1, 300, 400.5F, "Up", clsPdfWriter.pdfTrueTypeFonts.TT_Arial, 10, Color.Black, clsPdfWriter.pdfTextAlign.pdfAlignLeft, 90)
                                  pdf.LineVertical(1, 100.5F, 700, 200, Color.Red, 2)
                                  pdf.WritePDF(pdfFile)
                              End Sub)
        AssertValidPdf(pdfFile)
        Dim text = File.ReadAllText(pdfFile, System.Text.Encoding.GetEncoding(28591))
        Assert.Contains("50.5 740 Td", text)
        ' Rotation 90 gives the text matrix cos 0, sin 1, -sin -1, cos 0, written zero-padded,
        ' followed by the x and y position.
        Assert.Contains("000 001 -1 000 300 400.5 Tm", text)
        Assert.Contains("100.5 700 m", text)
    End Sub
End Class
