Imports System.Text.RegularExpressions

Public Class PdfTests
    Inherits ProgramTest
    ''' <summary>Checks that each xref offset points at its object, startxref at "xref" and each /Length at its stream.</summary>
    Public Shared Sub AssertValidPdf(path As String)
        Dim text = File.ReadAllText(path, System.Text.Encoding.GetEncoding(28591))
        Assert.StartsWith("%PDF-1.4", text)
        Dim startxref = CInt(Regex.Match(text, "startxref\r\n(\d+)").Groups(1).Value)
        Assert.Equal("xref", text.Substring(startxref, 4))
        Dim entries = Regex.Matches(text.Substring(startxref), "(\d{10}) 00000 n")
        Assert.NotEmpty(entries)
        For i = 0 To entries.Count - 1
            Dim offset = CInt(entries(i).Groups(1).Value)
            Assert.Equal((i + 1) & " 0 obj", text.Substring(offset, (i + 1).ToString.Length + 6))
        Next
        For Each m As Match In Regex.Matches(text, "/Length (\d+)( 0 R)?[^\r]*?>>\r\nstream\r\n")
            Dim length = CInt(m.Groups(1).Value)
            If m.Groups(2).Success Then length = CInt(Regex.Match(text, "\r\n" & length & " 0 obj\r\n(\d+)").Groups(1).Value)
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
            .ShowingText(1, 0, 760, 12.5, clsPdfWriter.pdfTrueTypeFonts.TT_Times_Roman, 14, Color.Black, clsPdfWriter.pdfTextAlign.pdfCenter)
            .LineHorizontal(1, 500, 700, 400)
            .LineVertical(1, 100, 700, 200, Color.Red, 2)
            .colImages.Add("MudMap", jpeg)
            .DrawImg(1, "MudMap", 100, 300, 200, 100, False)
            .WritePDF(Path.Combine(dir, "t.pdf"))
        End With
        AssertValidPdf(Path.Combine(dir, "t.pdf"))
        Dim text = File.ReadAllText(Path.Combine(dir, "t.pdf"), System.Text.Encoding.GetEncoding(28591))
        Assert.Contains("/Title (Test \(page\))", text)
        Assert.Contains("/MudMap 8 0 R", text.Replace(vbCrLf, " "))
        Assert.Contains("/Subtype /Image /Name /MudMap /Width 40 /Height 20", text)
        ' centred: (595 - width of "12.5" in Times 14) / 2
        Assert.Matches("\r\n2\d\d\.\d+ 760 Td\r\n\(12.5\) Tj", text)
    End Sub
End Class
