Option Strict On
Partial Public Class clsPdfWriter


    ''' <summary>
    ''' Builds the text of two consecutive PDF objects for one face: a /Font dictionary of Subtype
    ''' TrueType with its /Widths array, and the /FontDescriptor it points to. Nothing is written to
    ''' the file here, so the caller must output the returned string. strFontName must equal one of
    ''' the Case strings below and be a key in dicFontsUsed. It is passed ByRef but is never
    ''' changed.
    ''' </summary>
    Private Function LoadTrueTypeFont(ByRef strFontName As String) As String

        'Create the object necessary to draw a
        'Windows ANSI font object in the PDF file
        'Fonts must have a Name, and a unique object
        'number.

        'This method creates a font descriptor object,
        'and then creates the font-object that refers to it.
        'The descriptor object includes important information.
        'Among other things the widths of each letter
        'that the font object needs.


        Dim pdfString As String = ""
        ' When _pdfCommentFile is set, a % comment line goes in front of the object header. PDF
        ' readers ignore everything from % to the end of the line, so the object itself is
        ' unchanged.
        If _pdfCommentFile = True Then pdfString = "% Comment- Call to LoadTrueTypeFont " + vbCrLf

        'Before we start adding anything to the output PDF file
        'we have to know what byte position the object starts at.
        'before we add anything we should UpdateReferenceTable()
        'so that it's ready to be used.

        Call upDateReffenceTable()

        ' The object number is read after the table update above, so that call has to stay ahead
        ' of this line. When the optional % comment line is on, it sits in front of the "obj"
        ' header.
        Dim FontObjectText As String = pdfString + intpdfObjectCount.ToString + " 0 obj" + vbCrLf

        'The font objects, just like page objects, have
        'to be included in the
        'main Resource dictionary.

        colFonts.Add("F" + dicFontsUsed(strFontName).ToString, intpdfObjectCount.ToString)

        'The next task is to create an array the widths of
        'each letter to include in the font object. The font
        'descriptor does not contain width information. the two
        'are closely connected.

        Const noOfElements As Integer = 16
        ' a is the one table the width loop reads. Each matched Case replaces it with that case's
        ' own t. When strFontName matches no Case, FirstChar is still "" and the CInt conversion
        ' after the Select throws before a is indexed, so the 256 zeros set below are never
        ' written out as widths.
        Dim a() As Integer
        ' Every Case points a at its own table t, so the 256-element size given here never bounds
        ' the loop. After the Select, a has 224 or 226 elements.
        ReDim a(255)
        ' Counts the widths on the current output line. The loop resets it after every
        ' noOfElements (16) widths.
        Dim glyphCount As Integer = 0

        ' This structure variable is local to the call, so every call starts from the empty
        ' strings assigned below and nothing from a face loaded earlier carries over. The Case
        ' fills it, the width loop appends to its Widths, and the font and descriptor texts at the
        ' end are both built from its fields.
        Dim FontDescriptor As clsPdfWriter.FontDescriptor

        'Initialize Font Descriptor Object

        FontDescriptor.BaseFont = ""
        ' FirstChar and LastChar are kept as strings because they are written straight into the
        ' font dictionary. The loop turns them back into integers with CInt.
        FontDescriptor.FirstChar = ""
        ' LastChar serves both as the loop's inclusive upper bound and as the /LastChar entry.
        ' Every Case sets it to "255", so the loop always ends on the top single-byte code,
        ' whatever FirstChar is.
        FontDescriptor.LastChar = ""
        FontDescriptor.MissingWidth = ""
        ' Parameters is copied unchanged into the descriptor dictionary. Each Case therefore has
        ' to supply complete PDF syntax: keys written as names with a leading slash, plain
        ' integers, negative values with a minus sign, and arrays in square brackets such as the
        ' /FontBBox entry.
        FontDescriptor.Parameters = ""
        ' Widths starts empty because the loop appends to it. Each number is followed by a space,
        ' so no separator is needed between appends.
        FontDescriptor.Widths = ""

        '### SUBROUTINE ###
        '### Subroutine to add font width and descriptor information to the font object ###

        Select Case strFontName
            ' Each Case must set BaseFont, FirstChar, LastChar and Parameters, and point a at a
            ' table of LastChar - FirstChar + 1 widths. Matching is on the whole string, including
            ' the "pdfTrueTypeFonts." prefix.
            Case "pdfTrueTypeFonts.TT_Times_Roman"
                ' BaseFont feeds both /BaseFont in the font object and /FontName in the
                ' descriptor, so the two always agree. It is written as a PDF name, so it must
                ' contain no spaces or PDF delimiter characters.
                FontDescriptor.BaseFont = "TT_TimesNewRoman"
                ' In Visual Basic, Dim t(223) declares indices 0 through 223, which is 224 slots,
                ' because the bound is the top index and not the count. 224 is exactly 255 - 32 +
                ' 1, the number of codes from this FirstChar to LastChar.
                FontDescriptor.FirstChar = "32"
                ' 255 is the highest single-byte code, so the range 32..255 covers every printable
                ' code of the encoding declared at 4122.
                FontDescriptor.LastChar = "255"
                ' The descriptor takes its /MissingWidth from the Parameters string below, not
                ' from this field, so keep the two equal when changing either.
                FontDescriptor.MissingWidth = "333"

                'First Character is 32
                Dim t(223) As Integer

                ' Index 0 is code 32, the space. Widths are in thousandths of the font size, as
                ' PDF uses for TrueType widths. Example: 250 at 10 pt advances the pen 2.5 pt.
                t(0) = 250
                ' In this family the slot for a code is the code minus 32, so t(1) is code 33. A
                ' width typed into t(n) that was meant for code n rather than code n + 32 lands on
                ' a different character.
                t(1) = 333
                t(2) = 408
                t(3) = 500
                t(4) = 500
                t(5) = 833
                t(6) = 778
                ' t(7), code 39, at 180 is the smallest width in this table. At 12 pt it advances
                ' 180 x 12 / 1000 = 2.16 pt.
                t(7) = 180
                t(8) = 333
                t(9) = 333
                t(10) = 500
                t(11) = 564
                t(12) = 250
                t(13) = 333
                t(14) = 250
                t(15) = 278
                ' t(16)..t(25) are codes 48..57, the digits. All ten are 500, so columns of
                ' numbers line up without padding.
                t(16) = 500
                t(17) = 500
                t(18) = 500
                t(19) = 500
                t(20) = 500
                t(21) = 500
                t(22) = 500
                t(23) = 500
                t(24) = 500
                t(25) = 500
                t(26) = 278
                t(27) = 278
                t(28) = 564
                t(29) = 564
                t(30) = 564
                t(31) = 444
                ' t(32), code 64, at 921 is the widest entry below code 65 in this table. At 10 pt
                ' it advances 9.21 pt, close to the 10 pt of a full em.
                t(32) = 921
                ' t(33) is code 65, "A": 722 units. At 12 pt, "AA" is 2 x 722 x 12 / 1000 = 17.33
                ' pt wide.
                t(33) = 722
                t(34) = 667
                t(35) = 667
                t(36) = 722
                t(37) = 611
                t(38) = 556
                t(39) = 722
                ' Worked example for codes 72, 101, 108, 108, 111: t(40) 722 + t(69) 444 + t(76)
                ' 278 + t(76) 278 + t(79) 500 = 2222 units. At 10 pt that run of text is 22.22 pt
                ' wide, and this is the advance that places whatever follows it on the line.
                t(40) = 722
                t(41) = 333
                t(42) = 389
                t(43) = 722
                t(44) = 611
                t(45) = 889
                t(46) = 722
                t(47) = 722
                t(48) = 556
                t(49) = 722
                t(50) = 667
                t(51) = 556
                t(52) = 611
                t(53) = 722
                t(54) = 722
                ' t(55), code 87, at 944 is the widest capital in this table, 944 / 500 = 1.888
                ' times a digit. Ten of them at 10 pt run 94.4 pt.
                t(55) = 944
                t(56) = 722
                t(57) = 722
                t(58) = 611
                t(59) = 333
                t(60) = 278
                t(61) = 333
                t(62) = 469
                t(63) = 500
                t(64) = 333
                ' t(65) starts codes 97 onward. Most slots in this run are 444, 500 or 278,
                ' against 556 to 944 for codes 65..90, so lower-case text is markedly narrower
                ' than the same count of capitals.
                t(65) = 444
                t(66) = 500
                t(67) = 444
                t(68) = 500
                t(69) = 444
                t(70) = 333
                t(71) = 500
                t(72) = 500
                t(73) = 278
                t(74) = 278
                t(75) = 500
                t(76) = 278
                t(77) = 778
                t(78) = 500
                t(79) = 500
                t(80) = 500
                t(81) = 500
                t(82) = 333
                t(83) = 389
                t(84) = 278
                t(85) = 500
                t(86) = 500
                t(87) = 722
                t(88) = 500
                t(89) = 500
                t(90) = 444
                t(91) = 480
                t(92) = 200
                t(93) = 480
                t(94) = 541
                t(95) = 778
                ' t(96)..t(127) cover codes 128..159. WinAnsiEncoding places mostly printable
                ' characters there rather than control codes, so they carry real widths.
                t(96) = 500
                t(97) = 778
                t(98) = 333
                t(99) = 500
                t(100) = 444
                ' t(101), code 133, is exactly 1000 units, so it advances by the font size itself:
                ' 9 pt at 9 pt, 14 pt at 14 pt.
                t(101) = 1000
                t(102) = 500
                t(103) = 500
                t(104) = 333
                t(105) = 1000
                t(106) = 556
                t(107) = 333
                t(108) = 889
                t(109) = 778
                t(110) = 611
                t(111) = 778
                t(112) = 778
                t(113) = 333
                t(114) = 333
                t(115) = 444
                t(116) = 444
                ' t(117), code 149, at 350 sits between the 333 and 444 entries around it. Widths
                ' in this block range from 333 to 1000, so no single default could stand in for
                ' the listed values.
                t(117) = 350
                t(118) = 500
                t(119) = 1000
                t(120) = 333
                ' t(121), code 153, is 980, 20 units short of a full em, which is 11.76 pt at 12
                ' pt.
                t(121) = 980
                t(122) = 389
                t(123) = 333
                t(124) = 722
                t(125) = 778
                t(126) = 444
                t(127) = 722
                ' t(128) is code 160. From here to t(223) (code 255), the entries follow the
                ' Latin-1 half of the encoding.
                t(128) = 250
                t(129) = 333
                t(130) = 500
                t(131) = 500
                t(132) = 500
                t(133) = 500
                t(134) = 200
                t(135) = 500
                t(136) = 333
                t(137) = 760
                t(138) = 276
                t(139) = 500
                t(140) = 564
                t(141) = 333
                t(142) = 760
                t(143) = 500
                ' t(144), code 176, at 400 lies between the digit width 500 and the 333 of t(141),
                ' code 173.
                t(144) = 400
                t(145) = 549
                t(146) = 300
                t(147) = 300
                t(148) = 333
                t(149) = 576
                t(150) = 453
                t(151) = 250
                t(152) = 333
                t(153) = 300
                t(154) = 310
                t(155) = 500
                ' t(156) to t(158), codes 188 to 190, share 750, so each of the three advances 9
                ' pt at 12 pt.
                t(156) = 750
                t(157) = 750
                t(158) = 750
                t(159) = 444
                ' t(160) to t(165), codes 192 to 197, are all 722, the same as t(33), code 65.
                ' Putting one of those codes in place of 65 in a line does not change its length.
                t(160) = 722
                t(161) = 722
                t(162) = 722
                t(163) = 722
                t(164) = 722
                t(165) = 722
                t(166) = 889
                t(167) = 667
                ' t(168) to t(171), codes 200 to 203, are 611, the width of t(37), code 69.
                t(168) = 611
                t(169) = 611
                t(170) = 611
                t(171) = 611
                ' t(172) to t(175), codes 204 to 207, are 333, equal to t(41), code 73.
                t(172) = 333
                t(173) = 333
                t(174) = 333
                t(175) = 333
                t(176) = 722
                t(177) = 722
                t(178) = 722
                t(179) = 722
                t(180) = 722
                t(181) = 722
                t(182) = 722
                ' t(183), code 215, at 564 repeats the width of t(11), code 43, and of codes 60 to
                ' 62.
                t(183) = 564
                t(184) = 722
                t(185) = 722
                t(186) = 722
                t(187) = 722
                t(188) = 722
                t(189) = 722
                t(190) = 556
                t(191) = 500
                ' t(192) to t(197), codes 224 to 229, are 444, the width of t(65), code 97.
                t(192) = 444
                t(193) = 444
                t(194) = 444
                t(195) = 444
                t(196) = 444
                t(197) = 444
                t(198) = 667
                t(199) = 444
                t(200) = 444
                t(201) = 444
                t(202) = 444
                t(203) = 444
                t(204) = 278
                t(205) = 278
                t(206) = 278
                t(207) = 278
                t(208) = 500
                t(209) = 500
                t(210) = 500
                t(211) = 500
                t(212) = 500
                t(213) = 500
                t(214) = 500
                t(215) = 549
                t(216) = 500
                t(217) = 500
                t(218) = 500
                t(219) = 500
                t(220) = 500
                t(221) = 500
                t(222) = 500
                ' t(223) is code 255, the last slot. With all 224 slots set, each of the loop's
                ' reads from a(0) through a(223) finds a value typed in this table.
                t(223) = 500

                ' a now refers to this case's table. t goes out of scope at End Select, but the
                ' table stays reachable through a for the loop below.
                a = t

                ' Parameters is appended directly after "/FontName /" + BaseFont, and "/Flags"
                ' needs no space before it because "/" begins a new PDF name. Every fragment ends
                ' in a space except the last, which is followed by ">>". FontBBox, stems, heights
                ' and widths use the same 1/1000 units as /Widths. Descent is negative because it
                ' lies below the baseline.
                FontDescriptor.Parameters = "/Flags 34 " +
                "/FontBBox [-250 -216 1200 1000] " +
                "/MissingWidth 333 " +
                "/StemV 73 " +
                "/StemH 73 " +
                "/ItalicAngle 0 " +
                "/CapHeight 891 " +
                "/XHeight 446 " +
                "/Ascent 891 " +
                "/Descent -216 " +
                "/Leading 149 " +
                "/MaxWidth 1000 " +
                "/AvgWidth 401"

            ' Same 32..255 range and 224-entry layout as Times Roman. Only the widths and the
            ' Parameters differ.
            Case "pdfTrueTypeFonts.TT_Times_Bold"
                ' Each Times face has its own BaseFont string, so a document using regular and
                ' bold Times gets two font objects whose /BaseFont and descriptor /FontName
                ' differ.
                FontDescriptor.BaseFont = "TT_TimesNewRomanBold"
                ' FirstChar and LastChar are the same in all four Times faces, so a given index
                ' means the same code in each table and the tables can be compared slot by slot.
                FontDescriptor.FirstChar = "32"
                FontDescriptor.LastChar = "255"
                ' Matches the /MissingWidth 333 inside this case's Parameters.
                FontDescriptor.MissingWidth = "333"

                'First Character is 32
                Dim t(223) As Integer

                ' Index 0 is again code 32. Bold widths are mostly the same as or wider than the
                ' regular ones, e.g. "A" stays at 722 but "M" (t(45)) is 944.
                t(0) = 250
                t(1) = 333
                ' t(2), code 34, is 555 here against 408 in Times Roman. That is 147 units, or
                ' 1.47 pt at 10 pt, for each occurrence.
                t(2) = 555
                t(3) = 500
                t(4) = 500
                ' t(5), code 37, is a full 1000 here against 833 in the regular table.
                t(5) = 1000
                t(6) = 833
                t(7) = 278
                t(8) = 333
                t(9) = 333
                t(10) = 500
                t(11) = 570
                t(12) = 250
                t(13) = 333
                t(14) = 250
                t(15) = 278
                ' Digits t(16)..t(25) are all 500 here as well, so bold and regular figures take
                ' the same width.
                t(16) = 500
                t(17) = 500
                t(18) = 500
                t(19) = 500
                t(20) = 500
                t(21) = 500
                t(22) = 500
                t(23) = 500
                t(24) = 500
                t(25) = 500
                t(26) = 333
                t(27) = 333
                t(28) = 570
                t(29) = 570
                t(30) = 570
                t(31) = 500
                ' t(32), code 64, is 930, 9 units wider than the regular 921.
                t(32) = 930
                t(33) = 722
                t(34) = 667
                t(35) = 722
                t(36) = 722
                t(37) = 667
                t(38) = 611
                t(39) = 778
                ' Worked example for codes 72, 101, 108, 108, 111 in this face: t(40) 778 + t(69)
                ' 444 + 2 x t(76) 278 + t(79) 500 = 2278 units, against 2222 in Times Roman. At 10
                ' pt the bold run is 0.56 pt longer.
                t(40) = 778
                t(41) = 389
                t(42) = 500
                t(43) = 778
                t(44) = 667
                t(45) = 944
                t(46) = 722
                t(47) = 778
                t(48) = 611
                t(49) = 778
                t(50) = 722
                t(51) = 556
                t(52) = 667
                t(53) = 722
                t(54) = 722
                ' t(55), code 87, reaches 1000 here against 944 in the regular table, so it
                ' advances by the full font size.
                t(55) = 1000
                t(56) = 722
                t(57) = 722
                t(58) = 667
                t(59) = 333
                t(60) = 278
                t(61) = 333
                ' t(62), code 94, is 581 against 469 in the regular table, 112 units wider.
                t(62) = 581
                t(63) = 500
                t(64) = 333
                t(65) = 500
                t(66) = 556
                t(67) = 444
                t(68) = 556
                t(69) = 444
                t(70) = 333
                t(71) = 500
                ' t(72), code 104, is 556 here and 500 in the regular face.
                t(72) = 556
                t(73) = 278
                t(74) = 333
                t(75) = 556
                t(76) = 278
                t(77) = 833
                t(78) = 556
                t(79) = 500
                t(80) = 556
                t(81) = 556
                t(82) = 444
                t(83) = 389
                t(84) = 333
                t(85) = 556
                t(86) = 500
                t(87) = 722
                t(88) = 500
                t(89) = 500
                t(90) = 444
                ' t(91), code 123, is 394 here but 480 in Times Roman, so bold is not wider in
                ' every slot. t(93), code 125, matches it at 394.
                t(91) = 394
                t(92) = 220
                t(93) = 394
                t(94) = 520
                t(95) = 778
                t(96) = 500
                t(97) = 778
                t(98) = 333
                t(99) = 500
                t(100) = 500
                t(101) = 1000
                t(102) = 500
                t(103) = 500
                t(104) = 333
                t(105) = 1000
                t(106) = 556
                t(107) = 333
                ' t(108), code 140, is 1000 here and 889 in the regular table.
                t(108) = 1000
                t(109) = 778
                t(110) = 667
                t(111) = 778
                t(112) = 778
                t(113) = 333
                t(114) = 333
                t(115) = 500
                t(116) = 500
                t(117) = 350
                t(118) = 500
                t(119) = 1000
                t(120) = 333
                t(121) = 1000
                t(122) = 389
                t(123) = 333
                t(124) = 722
                t(125) = 778
                t(126) = 444
                t(127) = 722
                t(128) = 250
                t(129) = 333
                t(130) = 500
                t(131) = 500
                t(132) = 500
                t(133) = 500
                t(134) = 220
                t(135) = 500
                t(136) = 333
                t(137) = 747
                t(138) = 300
                t(139) = 500
                t(140) = 570
                t(141) = 333
                t(142) = 747
                t(143) = 500
                t(144) = 400
                t(145) = 549
                t(146) = 300
                t(147) = 300
                t(148) = 333
                t(149) = 576
                ' t(150), code 182, is 540 against 453 in the regular table.
                t(150) = 540
                t(151) = 250
                t(152) = 333
                t(153) = 300
                t(154) = 330
                t(155) = 500
                t(156) = 750
                t(157) = 750
                t(158) = 750
                t(159) = 500
                t(160) = 722
                t(161) = 722
                t(162) = 722
                t(163) = 722
                t(164) = 722
                t(165) = 722
                ' t(166), code 198, is 1000 here against 889 in the regular table.
                t(166) = 1000
                t(167) = 722
                t(168) = 667
                t(169) = 667
                t(170) = 667
                t(171) = 667
                t(172) = 389
                t(173) = 389
                t(174) = 389
                t(175) = 389
                t(176) = 722
                t(177) = 722
                t(178) = 778
                t(179) = 778
                t(180) = 778
                t(181) = 778
                t(182) = 778
                t(183) = 570
                t(184) = 778
                t(185) = 722
                t(186) = 722
                t(187) = 722
                t(188) = 722
                t(189) = 722
                t(190) = 611
                t(191) = 556
                t(192) = 500
                t(193) = 500
                t(194) = 500
                t(195) = 500
                t(196) = 500
                t(197) = 500
                t(198) = 722
                t(199) = 444
                t(200) = 444
                t(201) = 444
                t(202) = 444
                t(203) = 444
                t(204) = 278
                t(205) = 278
                t(206) = 278
                t(207) = 278
                t(208) = 500
                ' t(209), code 241, is 556 here but 500 in the regular table, while its neighbours
                ' t(208) and t(210) stay at 500 in both.
                t(209) = 556
                t(210) = 500
                t(211) = 500
                t(212) = 500
                t(213) = 500
                t(214) = 500
                t(215) = 549
                t(216) = 500
                t(217) = 556
                t(218) = 556
                t(219) = 556
                t(220) = 556
                t(221) = 500
                t(222) = 556
                ' t(223), code 255, is 500, the same as in Times Roman.
                t(223) = 500

                ' a takes this case's table. Nothing from a previous call carries over, because a
                ' is local and is reassigned in every Case.
                a = t

                ' The Flags value is the Times Roman value plus 16384 (34 + 16384 = 16418). Every
                ' bold case in this method takes the same step from its upright face. The stems
                ' (136) are wider than the regular 73.
                FontDescriptor.Parameters = "/Flags 16418 " +
                "/FontBBox [-250 -216 1201 1000] " +
                "/MissingWidth 333 " +
                "/StemV 136 " +
                "/StemH 136 " +
                "/ItalicAngle 0 " +
                "/CapHeight 891 " +
                "/XHeight 446 " +
                "/Ascent 891 " +
                "/Descent -216 " +
                "/Leading 149 " +
                "/MaxWidth 1001 " +
                "/AvgWidth 401"

            ' Same range as the other Times faces, with its own italic widths. Capitals are
            ' narrower here, e.g. "A" at t(33) is 611.
            Case "pdfTrueTypeFonts.TT_Times_Italic"
                FontDescriptor.BaseFont = "TT_TimesNewRomanItalic"
                FontDescriptor.FirstChar = "32"
                FontDescriptor.LastChar = "255"
                ' MissingWidth is 333 in all four Times faces, and the /MissingWidth written from
                ' each of their Parameters is 333 as well.
                FontDescriptor.MissingWidth = "333"

                'First Character is 32
                Dim t(223) As Integer

                ' Index 0 is code 32, as in the upright Times tables.
                t(0) = 250
                t(1) = 333
                ' t(2), code 34, is 420 here, between the 408 of Times Roman and the 555 of Times
                ' Bold.
                t(2) = 420
                t(3) = 500
                t(4) = 500
                t(5) = 833
                t(6) = 778
                ' t(7), code 39, at 214 is the smallest width in this table. At 12 pt it advances
                ' 2.568 pt.
                t(7) = 214
                t(8) = 333
                t(9) = 333
                t(10) = 500
                ' t(11), code 43, is 675 here, as are t(28) to t(30), codes 60 to 62. Times Roman
                ' has 564 in all four slots.
                t(11) = 675
                t(12) = 250
                t(13) = 333
                t(14) = 250
                t(15) = 278
                t(16) = 500
                t(17) = 500
                t(18) = 500
                t(19) = 500
                t(20) = 500
                t(21) = 500
                t(22) = 500
                t(23) = 500
                t(24) = 500
                t(25) = 500
                t(26) = 333
                t(27) = 333
                t(28) = 675
                t(29) = 675
                t(30) = 675
                t(31) = 500
                t(32) = 920
                t(33) = 611
                t(34) = 611
                t(35) = 667
                t(36) = 722
                t(37) = 611
                t(38) = 611
                t(39) = 722
                ' Worked example for codes 72, 101, 108, 108, 111: t(40) 722 + t(69) 444 + 2 x
                ' t(76) 278 + t(79) 500 = 2222 units. This is the same total as Times Roman, even
                ' though other slots such as t(33) differ.
                t(40) = 722
                t(41) = 333
                t(42) = 444
                t(43) = 667
                t(44) = 556
                ' t(45), code 77, is 833 here against 889 in the upright face.
                t(45) = 833
                t(46) = 667
                t(47) = 722
                t(48) = 611
                t(49) = 722
                t(50) = 611
                t(51) = 500
                t(52) = 556
                t(53) = 722
                t(54) = 611
                t(55) = 833
                t(56) = 611
                t(57) = 556
                t(58) = 556
                t(59) = 389
                t(60) = 278
                t(61) = 389
                t(62) = 422
                t(63) = 500
                t(64) = 333
                t(65) = 500
                t(66) = 500
                t(67) = 444
                t(68) = 500
                t(69) = 444
                t(70) = 278
                t(71) = 500
                t(72) = 500
                t(73) = 278
                t(74) = 278
                t(75) = 444
                t(76) = 278
                t(77) = 722
                t(78) = 500
                t(79) = 500
                t(80) = 500
                t(81) = 500
                t(82) = 389
                t(83) = 389
                t(84) = 278
                t(85) = 500
                t(86) = 444
                t(87) = 667
                t(88) = 444
                t(89) = 444
                t(90) = 389
                t(91) = 400
                t(92) = 275
                t(93) = 400
                t(94) = 541
                t(95) = 778
                t(96) = 500
                t(97) = 778
                t(98) = 333
                t(99) = 500
                ' t(100), code 132, is 556 here against 444 in Times Roman.
                t(100) = 556
                ' t(101), code 133, is 889 here, short of the 1000 in the two upright Times faces.
                t(101) = 889
                t(102) = 500
                t(103) = 500
                t(104) = 333
                t(105) = 1000
                t(106) = 500
                t(107) = 333
                t(108) = 944
                t(109) = 778
                t(110) = 556
                t(111) = 778
                t(112) = 778
                t(113) = 333
                t(114) = 333
                t(115) = 556
                t(116) = 556
                t(117) = 350
                t(118) = 500
                t(119) = 889
                t(120) = 333
                t(121) = 980
                t(122) = 389
                t(123) = 333
                t(124) = 667
                t(125) = 778
                t(126) = 389
                ' t(127), code 159, is 556 here against 722 in Times Roman, 166 units narrower.
                t(127) = 556
                t(128) = 250
                t(129) = 389
                t(130) = 500
                t(131) = 500
                t(132) = 500
                t(133) = 500
                t(134) = 275
                t(135) = 500
                t(136) = 333
                t(137) = 760
                t(138) = 276
                t(139) = 500
                t(140) = 675
                t(141) = 333
                t(142) = 760
                t(143) = 500
                t(144) = 400
                t(145) = 549
                t(146) = 300
                t(147) = 300
                t(148) = 333
                t(149) = 576
                t(150) = 523
                t(151) = 250
                t(152) = 333
                t(153) = 300
                t(154) = 310
                t(155) = 500
                t(156) = 750
                t(157) = 750
                t(158) = 750
                t(159) = 500
                ' t(160) to t(165), codes 192 to 197, are 611 here, matching this table's own
                ' t(33), code 65.
                t(160) = 611
                t(161) = 611
                t(162) = 611
                t(163) = 611
                t(164) = 611
                t(165) = 611
                t(166) = 889
                t(167) = 667
                t(168) = 611
                t(169) = 611
                t(170) = 611
                t(171) = 611
                t(172) = 333
                t(173) = 333
                t(174) = 333
                t(175) = 333
                t(176) = 722
                ' t(177), code 209, is 667, the same as t(46), code 78, in this table.
                t(177) = 667
                t(178) = 722
                t(179) = 722
                t(180) = 722
                t(181) = 722
                t(182) = 722
                t(183) = 675
                t(184) = 722
                t(185) = 722
                t(186) = 722
                t(187) = 722
                t(188) = 722
                ' t(189), code 221, is 556 here against 722 in Times Roman.
                t(189) = 556
                t(190) = 611
                t(191) = 500
                t(192) = 500
                t(193) = 500
                t(194) = 500
                t(195) = 500
                t(196) = 500
                t(197) = 500
                t(198) = 667
                t(199) = 444
                t(200) = 444
                t(201) = 444
                t(202) = 444
                t(203) = 444
                t(204) = 278
                t(205) = 278
                t(206) = 278
                t(207) = 278
                t(208) = 500
                t(209) = 500
                t(210) = 500
                t(211) = 500
                t(212) = 500
                t(213) = 500
                t(214) = 500
                t(215) = 549
                t(216) = 500
                t(217) = 500
                t(218) = 500
                t(219) = 500
                t(220) = 500
                t(221) = 444
                t(222) = 500
                ' t(223), code 255, is 444 here, 56 units narrower than the 500 in the upright
                ' faces.
                t(223) = 444

                a = t

                ' 98 = 34 + 64, where 64 is the PDF Italic flag bit. It goes together with
                ' /ItalicAngle -11, a slope of 11 degrees to the right. Only the italic cases set
                ' both.
                FontDescriptor.Parameters = "/Flags 98 " +
                "/FontBBox [-250 -216 1200 1000] " +
                "/MissingWidth 333 " +
                "/StemV 73 " +
                "/StemH 73 " +
                "/ItalicAngle -11 " +
                "/CapHeight 891 " +
                "/XHeight 446 " +
                "/Ascent 891 " +
                "/Descent -216 " +
                "/Leading 149 " +
                "/MaxWidth 1000 " +
                "/AvgWidth 402"

            ' Bold italic uses the same 224-entry layout starting at code 32.
            Case "pdfTrueTypeFonts.TT_Times_BoldItalic"
                FontDescriptor.BaseFont = "TT_TimesNewRomanBoldItalic"
                FontDescriptor.FirstChar = "32"
                FontDescriptor.LastChar = "255"
                FontDescriptor.MissingWidth = "333"

                'First Character is 32
                Dim t(223) As Integer

                ' t(1), code 33, is 389 here against 333 in the other Times faces, so tables
                ' cannot be copied between faces without checking each entry.
                t(0) = 250
                t(1) = 389
                ' t(2), code 34, is 555, the Times Bold value, while t(5), code 37, takes the 833
                ' of Times Roman, so this table mixes values from both.
                t(2) = 555
                t(3) = 500
                t(4) = 500
                t(5) = 833
                t(6) = 778
                t(7) = 278
                t(8) = 333
                t(9) = 333
                t(10) = 500
                t(11) = 570
                t(12) = 250
                t(13) = 333
                t(14) = 250
                t(15) = 278
                t(16) = 500
                t(17) = 500
                t(18) = 500
                t(19) = 500
                t(20) = 500
                t(21) = 500
                t(22) = 500
                t(23) = 500
                t(24) = 500
                t(25) = 500
                t(26) = 333
                t(27) = 333
                t(28) = 570
                t(29) = 570
                t(30) = 570
                t(31) = 500
                ' t(32), code 64, is 832, the smallest value for this slot among the four Times
                ' tables (921, 930 and 920 in the others).
                t(32) = 832
                t(33) = 667
                t(34) = 667
                t(35) = 667
                t(36) = 722
                t(37) = 667
                t(38) = 667
                t(39) = 722
                ' Worked example for codes 72, 101, 108, 108, 111: t(40) 778 + t(69) 444 + 2 x
                ' t(76) 278 + t(79) 500 = 2278 units, the same total as Times Bold.
                t(40) = 778
                t(41) = 389
                t(42) = 500
                t(43) = 667
                t(44) = 611
                t(45) = 889
                t(46) = 722
                t(47) = 722
                t(48) = 611
                t(49) = 722
                t(50) = 667
                t(51) = 556
                t(52) = 611
                t(53) = 722
                t(54) = 667
                t(55) = 889
                t(56) = 667
                t(57) = 611
                t(58) = 611
                t(59) = 333
                t(60) = 278
                t(61) = 333
                t(62) = 570
                t(63) = 500
                t(64) = 333
                t(65) = 500
                t(66) = 500
                t(67) = 444
                t(68) = 500
                t(69) = 444
                t(70) = 333
                t(71) = 500
                t(72) = 556
                t(73) = 278
                t(74) = 278
                t(75) = 500
                t(76) = 278
                t(77) = 778
                t(78) = 556
                t(79) = 500
                t(80) = 500
                t(81) = 500
                t(82) = 389
                t(83) = 389
                t(84) = 278
                t(85) = 556
                t(86) = 444
                t(87) = 667
                t(88) = 500
                t(89) = 444
                t(90) = 389
                ' t(91), code 123, is 348 here, the smallest of the four Times values for this
                ' slot (the others are 480, 394 and 400).
                t(91) = 348
                t(92) = 220
                t(93) = 348
                t(94) = 570
                t(95) = 778
                t(96) = 500
                t(97) = 778
                t(98) = 333
                t(99) = 500
                t(100) = 500
                t(101) = 1000
                t(102) = 500
                t(103) = 500
                t(104) = 333
                t(105) = 1000
                t(106) = 556
                t(107) = 333
                t(108) = 944
                t(109) = 778
                t(110) = 611
                t(111) = 778
                t(112) = 778
                t(113) = 333
                t(114) = 333
                t(115) = 500
                t(116) = 500
                t(117) = 350
                t(118) = 500
                t(119) = 1000
                t(120) = 333
                t(121) = 1000
                t(122) = 389
                t(123) = 333
                t(124) = 722
                t(125) = 778
                t(126) = 389
                ' t(127), code 159, is 611 here, between the italic 556 and the upright 722.
                t(127) = 611
                t(128) = 250
                t(129) = 389
                t(130) = 500
                t(131) = 500
                t(132) = 500
                t(133) = 500
                t(134) = 220
                t(135) = 500
                t(136) = 333
                t(137) = 747
                ' t(138), code 170, is 266 here, against 276 in Times Roman and Times Italic and
                ' 300 in Times Bold.
                t(138) = 266
                t(139) = 500
                ' t(140), code 172, is 606. The other Times tables use 564, 570 and 675 for this
                ' slot, so each face has to be checked on its own.
                t(140) = 606
                t(141) = 333
                t(142) = 747
                t(143) = 500
                t(144) = 400
                t(145) = 549
                t(146) = 300
                t(147) = 300
                t(148) = 333
                t(149) = 576
                t(150) = 500
                t(151) = 250
                t(152) = 333
                t(153) = 300
                t(154) = 300
                t(155) = 500
                t(156) = 750
                t(157) = 750
                t(158) = 750
                t(159) = 500
                t(160) = 667
                t(161) = 667
                t(162) = 667
                t(163) = 667
                t(164) = 667
                t(165) = 667
                ' t(166), code 198, is 944 here. The other Times tables give 889, 1000 and 889.
                t(166) = 944
                t(167) = 667
                t(168) = 667
                t(169) = 667
                t(170) = 667
                t(171) = 667
                t(172) = 389
                t(173) = 389
                t(174) = 389
                t(175) = 389
                t(176) = 722
                t(177) = 722
                t(178) = 722
                t(179) = 722
                t(180) = 722
                t(181) = 722
                t(182) = 722
                t(183) = 570
                t(184) = 722
                t(185) = 722
                t(186) = 722
                t(187) = 722
                t(188) = 722
                t(189) = 611
                t(190) = 611
                t(191) = 500
                t(192) = 500
                t(193) = 500
                t(194) = 500
                t(195) = 500
                t(196) = 500
                t(197) = 500
                t(198) = 722
                t(199) = 444
                t(200) = 444
                t(201) = 444
                t(202) = 444
                t(203) = 444
                t(204) = 278
                t(205) = 278
                t(206) = 278
                t(207) = 278
                t(208) = 500
                t(209) = 556
                t(210) = 500
                t(211) = 500
                t(212) = 500
                t(213) = 500
                t(214) = 500
                t(215) = 549
                t(216) = 500
                t(217) = 556
                t(218) = 556
                t(219) = 556
                t(220) = 556
                t(221) = 444
                t(222) = 500
                ' t(223), code 255, is 444, as in Times Italic.
                t(223) = 444

                a = t

                ' 16482 = 34 + 64 + 16384, combining the italic step and the bold step. The angle
                ' and stems match the italic and bold cases.
                FontDescriptor.Parameters = "/Flags 16482 " +
                "/FontBBox [-250 -216 1200 1000] " +
                "/MissingWidth 333 " +
                "/StemV 131 " +
                "/StemH 131 " +
                "/ItalicAngle -11 " +
                "/CapHeight 891 " +
                "/XHeight 446 " +
                "/Ascent 891 " +
                "/Descent -216 " +
                "/Leading 149 " +
                "/MaxWidth 1000 " +
                "/AvgWidth 412"

            ' Arial uses the same 32..255 range, with its own MissingWidth (272) and its own
            ' metrics in Parameters.
            Case "pdfTrueTypeFonts.TT_Arial"
                ' The Arial faces differ from Times only in this string, their tables and their
                ' Parameters. Both families share the range 32..255 and the encoding written after
                ' the Select.
                FontDescriptor.BaseFont = "TT_Arial"
                ' The Arial faces keep FirstChar 32, so the index rule is the same as for Times:
                ' slot = code - 32.
                FontDescriptor.FirstChar = "32"
                FontDescriptor.LastChar = "255"
                ' Matches /MissingWidth 272 in this case's Parameters. Arial's bold and italic
                ' cases each use a different value.
                FontDescriptor.MissingWidth = "272"

                'First Character is 32
                Dim t(223) As Integer

                ' Index 0 is code 32. The Arial space is 278 against 250 in Times, so switching
                ' faces changes line lengths even for the same text.
                t(0) = 278
                ' t(1), code 33, is 278 here, equal to the space in t(0). In Times Roman the two
                ' differ (250 and 333).
                t(1) = 278
                t(2) = 355
                t(3) = 556
                t(4) = 556
                t(5) = 889
                t(6) = 667
                ' t(7), code 39, at 191 is the smallest width in this table. At 12 pt it advances
                ' 2.292 pt.
                t(7) = 191
                t(8) = 333
                t(9) = 333
                t(10) = 389
                t(11) = 584
                t(12) = 278
                t(13) = 333
                t(14) = 278
                t(15) = 278
                ' Digits t(16)..t(25) are all 556, so figures in tables keep equal widths in Arial
                ' too.
                t(16) = 556
                t(17) = 556
                t(18) = 556
                t(19) = 556
                t(20) = 556
                t(21) = 556
                t(22) = 556
                t(23) = 556
                t(24) = 556
                t(25) = 556
                t(26) = 278
                t(27) = 278
                t(28) = 584
                t(29) = 584
                t(30) = 584
                t(31) = 556
                ' t(32), code 64, is 1015, wider than the em. A /Widths entry may exceed 1000.
                t(32) = 1015
                ' t(33), code 65, is 667, narrower than the 722 of Times Roman, while Arial's
                ' lower-case slots are wider.
                t(33) = 667
                t(34) = 667
                t(35) = 722
                t(36) = 722
                t(37) = 667
                t(38) = 611
                t(39) = 778
                ' Worked example for codes 72, 101, 108, 108, 111: t(40) 722 + t(69) 556 + 2 x
                ' t(76) 222 + t(79) 556 = 2278 units. That is 56 more than Times Roman's 2222, so
                ' at 10 pt the run grows by 0.56 pt when the face changes.
                t(40) = 722
                t(41) = 278
                t(42) = 500
                t(43) = 667
                t(44) = 556
                t(45) = 833
                t(46) = 722
                t(47) = 778
                t(48) = 667
                t(49) = 778
                t(50) = 722
                t(51) = 667
                t(52) = 611
                t(53) = 722
                t(54) = 667
                t(55) = 944
                t(56) = 667
                t(57) = 667
                t(58) = 611
                t(59) = 278
                t(60) = 278
                t(61) = 278
                t(62) = 469
                t(63) = 556
                t(64) = 333
                ' t(65), code 97, is 556 here against 444 in Times Roman.
                t(65) = 556
                t(66) = 556
                t(67) = 500
                t(68) = 556
                t(69) = 556
                t(70) = 278
                t(71) = 556
                t(72) = 556
                ' t(73), t(74) and t(76), codes 105, 106 and 108, all share 222, so ten of them at
                ' 10 pt run 22.2 pt.
                t(73) = 222
                t(74) = 222
                t(75) = 500
                t(76) = 222
                t(77) = 833
                t(78) = 556
                t(79) = 556
                t(80) = 556
                t(81) = 556
                t(82) = 333
                t(83) = 500
                t(84) = 278
                t(85) = 556
                t(86) = 500
                t(87) = 722
                t(88) = 500
                t(89) = 500
                t(90) = 500
                ' t(91) and t(93), codes 123 and 125, are both 334 here, against 480 in Times
                ' Roman.
                t(91) = 334
                t(92) = 260
                t(93) = 334
                t(94) = 584
                t(95) = 750
                t(96) = 556
                t(97) = 750
                t(98) = 222
                t(99) = 556
                t(100) = 333
                t(101) = 1000
                t(102) = 556
                t(103) = 556
                t(104) = 333
                t(105) = 1000
                t(106) = 667
                t(107) = 333
                t(108) = 1000
                t(109) = 750
                t(110) = 611
                t(111) = 750
                t(112) = 750
                t(113) = 222
                t(114) = 222
                t(115) = 333
                t(116) = 333
                t(117) = 350
                t(118) = 556
                t(119) = 1000
                t(120) = 333
                t(121) = 1000
                t(122) = 500
                t(123) = 333
                ' t(124), code 156, is 944 here against 722 in Times Roman.
                t(124) = 944
                t(125) = 750
                t(126) = 500
                t(127) = 667
                t(128) = 278
                t(129) = 333
                t(130) = 556
                t(131) = 556
                t(132) = 556
                t(133) = 556
                t(134) = 260
                t(135) = 556
                t(136) = 333
                t(137) = 737
                t(138) = 370
                t(139) = 556
                t(140) = 584
                t(141) = 333
                t(142) = 737
                t(143) = 552
                t(144) = 400
                t(145) = 549
                t(146) = 333
                t(147) = 333
                t(148) = 333
                t(149) = 576
                t(150) = 537
                t(151) = 278
                t(152) = 333
                t(153) = 333
                t(154) = 365
                t(155) = 556
                ' t(156) to t(158), codes 188 to 190, are 834 each, against 750 in Times Roman.
                ' Three of them at 12 pt run 30.024 pt.
                t(156) = 834
                t(157) = 834
                t(158) = 834
                t(159) = 611
                t(160) = 667
                t(161) = 667
                t(162) = 667
                t(163) = 667
                t(164) = 667
                t(165) = 667
                ' t(166), code 198, is a full 1000 here.
                t(166) = 1000
                t(167) = 722
                t(168) = 667
                t(169) = 667
                t(170) = 667
                t(171) = 667
                t(172) = 278
                t(173) = 278
                t(174) = 278
                t(175) = 278
                t(176) = 722
                t(177) = 722
                t(178) = 778
                t(179) = 778
                t(180) = 778
                t(181) = 778
                t(182) = 778
                t(183) = 584
                t(184) = 778
                t(185) = 722
                t(186) = 722
                t(187) = 722
                t(188) = 722
                t(189) = 667
                t(190) = 667
                t(191) = 611
                t(192) = 556
                t(193) = 556
                t(194) = 556
                t(195) = 556
                t(196) = 556
                t(197) = 556
                t(198) = 889
                ' t(199), code 231, is 500, the same as t(67), code 99, while its neighbours
                ' t(200) to t(203) are 556.
                t(199) = 500
                t(200) = 556
                t(201) = 556
                t(202) = 556
                t(203) = 556
                t(204) = 278
                t(205) = 278
                t(206) = 278
                t(207) = 278
                t(208) = 556
                t(209) = 556
                t(210) = 556
                t(211) = 556
                t(212) = 556
                t(213) = 556
                t(214) = 556
                t(215) = 549
                t(216) = 611
                t(217) = 556
                t(218) = 556
                t(219) = 556
                t(220) = 556
                t(221) = 500
                t(222) = 556
                ' t(223), code 255, is 500, the same value Times Roman uses for this slot.
                t(223) = 500

                a = t

                ' Flags 32 differs from the Times value 34 by 2, the PDF Serif bit, which this
                ' sans-serif face leaves clear. The descriptor's heights (CapHeight 905, Descent
                ' -212) are Arial's own rather than the Times values.
                FontDescriptor.Parameters = "/Flags 32 " +
                "/FontBBox [-250 -221 1190 1000] " +
                "/MissingWidth 272 " +
                "/StemV 80 " +
                "/StemH 80 " +
                "/ItalicAngle 0 " +
                "/CapHeight 905 " +
                "/XHeight 453 " +
                "/Ascent 905 " +
                "/Descent -212 " +
                "/Leading 150 " +
                "/MaxWidth 992 " +
                "/AvgWidth 441"

            ' Arial Bold: same range, MissingWidth 311, and its own widths table.
            Case "pdfTrueTypeFonts.TT_Arial_Bold"
                ' The bold Arial face has its own BaseFont, so its font and descriptor objects are
                ' separate from regular Arial even though both start at code 32.
                FontDescriptor.BaseFont = "TT_ArialBold"
                FontDescriptor.FirstChar = "32"
                FontDescriptor.LastChar = "255"
                FontDescriptor.MissingWidth = "311"

                'First Character is 32
                Dim t(223) As Integer

                ' Lowercase letters such as "b" (t(66)) widen to 611 in bold, so bold text runs
                ' longer than regular at the same size.
                t(0) = 278
                ' t(1), code 33, is 333 here against 278 in regular Arial.
                t(1) = 333
                t(2) = 474
                t(3) = 556
                t(4) = 556
                t(5) = 889
                t(6) = 722
                ' t(7), code 39, at 238 is the smallest width in this table, 47 units above
                ' regular Arial's 191.
                t(7) = 238
                t(8) = 333
                t(9) = 333
                t(10) = 389
                t(11) = 584
                t(12) = 278
                t(13) = 333
                t(14) = 278
                t(15) = 278
                t(16) = 556
                t(17) = 556
                t(18) = 556
                t(19) = 556
                t(20) = 556
                t(21) = 556
                t(22) = 556
                t(23) = 556
                t(24) = 556
                t(25) = 556
                t(26) = 333
                t(27) = 333
                t(28) = 584
                t(29) = 584
                t(30) = 584
                ' t(31), code 63, is 611 here against 556 in the regular face.
                t(31) = 611
                ' t(32), code 64, is 975, narrower than the 1015 of regular Arial, so this slot
                ' shrinks in bold.
                t(32) = 975
                t(33) = 722
                t(34) = 722
                t(35) = 722
                t(36) = 722
                t(37) = 667
                t(38) = 611
                t(39) = 778
                ' Worked example for codes 72, 101, 108, 108, 111: t(40) 722 + t(69) 556 + 2 x
                ' t(76) 278 + t(79) 611 = 2445 units, 167 more than regular Arial. At 12 pt the
                ' bold run is 2.004 pt longer.
                t(40) = 722
                t(41) = 278
                t(42) = 556
                t(43) = 722
                t(44) = 611
                t(45) = 833
                t(46) = 722
                t(47) = 778
                t(48) = 667
                t(49) = 778
                t(50) = 722
                t(51) = 667
                t(52) = 611
                t(53) = 722
                t(54) = 667
                t(55) = 944
                t(56) = 667
                t(57) = 667
                t(58) = 611
                t(59) = 333
                t(60) = 278
                t(61) = 333
                t(62) = 584
                t(63) = 556
                t(64) = 333
                t(65) = 556
                t(66) = 611
                t(67) = 556
                t(68) = 611
                t(69) = 556
                t(70) = 333
                t(71) = 611
                t(72) = 611
                t(73) = 278
                t(74) = 278
                t(75) = 556
                t(76) = 278
                ' t(77), code 109, is 889 here against 833 in the regular face.
                t(77) = 889
                t(78) = 611
                t(79) = 611
                t(80) = 611
                t(81) = 611
                t(82) = 389
                t(83) = 556
                t(84) = 333
                t(85) = 611
                t(86) = 556
                t(87) = 778
                t(88) = 556
                t(89) = 556
                t(90) = 500
                t(91) = 389
                ' t(92), code 124, is 280 here, 20 units wider than the regular 260.
                t(92) = 280
                t(93) = 389
                t(94) = 584
                t(95) = 750
                t(96) = 556
                t(97) = 750
                t(98) = 278
                t(99) = 556
                t(100) = 500
                t(101) = 1000
                t(102) = 556
                t(103) = 556
                t(104) = 333
                t(105) = 1000
                t(106) = 667
                t(107) = 333
                t(108) = 1000
                t(109) = 750
                t(110) = 611
                t(111) = 750
                t(112) = 750
                t(113) = 278
                t(114) = 278
                t(115) = 500
                t(116) = 500
                t(117) = 350
                t(118) = 556
                t(119) = 1000
                t(120) = 333
                t(121) = 1000
                t(122) = 556
                t(123) = 333
                t(124) = 944
                t(125) = 750
                t(126) = 500
                t(127) = 667
                t(128) = 278
                t(129) = 333
                t(130) = 556
                t(131) = 556
                t(132) = 556
                t(133) = 556
                t(134) = 280
                t(135) = 556
                t(136) = 333
                t(137) = 737
                t(138) = 370
                t(139) = 556
                t(140) = 584
                t(141) = 333
                t(142) = 737
                t(143) = 552
                t(144) = 400
                t(145) = 549
                t(146) = 333
                t(147) = 333
                t(148) = 333
                t(149) = 576
                t(150) = 556
                t(151) = 278
                t(152) = 333
                t(153) = 333
                t(154) = 365
                t(155) = 556
                t(156) = 834
                t(157) = 834
                t(158) = 834
                t(159) = 611
                ' t(160) to t(165), codes 192 to 197, are 722 here against 667 in regular Arial.
                t(160) = 722
                t(161) = 722
                t(162) = 722
                t(163) = 722
                t(164) = 722
                t(165) = 722
                t(166) = 1000
                t(167) = 722
                t(168) = 667
                t(169) = 667
                t(170) = 667
                t(171) = 667
                t(172) = 278
                t(173) = 278
                t(174) = 278
                t(175) = 278
                t(176) = 722
                t(177) = 722
                t(178) = 778
                t(179) = 778
                t(180) = 778
                t(181) = 778
                t(182) = 778
                t(183) = 584
                t(184) = 778
                t(185) = 722
                t(186) = 722
                t(187) = 722
                t(188) = 722
                t(189) = 667
                t(190) = 667
                t(191) = 611
                t(192) = 556
                t(193) = 556
                t(194) = 556
                t(195) = 556
                t(196) = 556
                t(197) = 556
                t(198) = 889
                t(199) = 556
                t(200) = 556
                t(201) = 556
                t(202) = 556
                t(203) = 556
                t(204) = 278
                t(205) = 278
                t(206) = 278
                t(207) = 278
                ' t(208) to t(214), codes 240 to 246, are all 611 here against 556 in regular
                ' Arial.
                t(208) = 611
                t(209) = 611
                t(210) = 611
                t(211) = 611
                t(212) = 611
                t(213) = 611
                t(214) = 611
                t(215) = 549
                t(216) = 611
                t(217) = 611
                t(218) = 611
                t(219) = 611
                t(220) = 611
                t(221) = 556
                t(222) = 611
                ' t(223), code 255, is 556, 56 units above the regular 500.
                t(223) = 556

                a = t

                ' 16416 = 32 + 16384, the bold step applied to the regular Arial flags. Stems are
                ' 153.
                FontDescriptor.Parameters = "/Flags 16416 " +
                "/FontBBox [-250 -212 1120 1000] " +
                "/MissingWidth 311 " +
                "/StemV 153 " +
                "/StemH 153 " +
                "/ItalicAngle 0 " +
                "/CapHeight 905 " +
                "/XHeight 453 " +
                "/Ascent 905 " +
                "/Descent -212 " +
                "/Leading 150 " +
                "/MaxWidth 933 " +
                "/AvgWidth 479"

            ' The table below repeats the regular Arial widths entry for entry. Only MissingWidth
            ' (259) and Parameters differ, so a change to Arial regular widths has to be made here
            ' too.
            Case "pdfTrueTypeFonts.TT_Arial_Italic"
                FontDescriptor.BaseFont = "TT_ArialItalic"
                FontDescriptor.FirstChar = "32"
                FontDescriptor.LastChar = "255"
                ' MissingWidth is 259 here against 272 for regular Arial, although the two width
                ' tables agree.
                FontDescriptor.MissingWidth = "259"

                'First Character is 32
                Dim t(223) As Integer

                ' Index 0 is code 32, the same layout as regular Arial.
                t(0) = 278
                ' Because the slots match regular Arial, the worked total for codes 72, 101, 108,
                ' 108, 111 is again 2278 units, so italic and regular Arial runs measure the same.
                t(1) = 278
                t(2) = 355
                t(3) = 556
                t(4) = 556
                t(5) = 889
                t(6) = 667
                t(7) = 191
                t(8) = 333
                t(9) = 333
                t(10) = 389
                t(11) = 584
                t(12) = 278
                t(13) = 333
                t(14) = 278
                t(15) = 278
                t(16) = 556
                t(17) = 556
                t(18) = 556
                t(19) = 556
                t(20) = 556
                t(21) = 556
                t(22) = 556
                t(23) = 556
                t(24) = 556
                t(25) = 556
                t(26) = 278
                t(27) = 278
                t(28) = 584
                t(29) = 584
                t(30) = 584
                t(31) = 556
                ' t(32), code 64, is 1015 as in regular Arial, wider than the 975 of the bold
                ' Arial faces.
                t(32) = 1015
                t(33) = 667
                t(34) = 667
                t(35) = 722
                t(36) = 722
                t(37) = 667
                t(38) = 611
                t(39) = 778
                t(40) = 722
                t(41) = 278
                t(42) = 500
                t(43) = 667
                t(44) = 556
                t(45) = 833
                t(46) = 722
                t(47) = 778
                t(48) = 667
                t(49) = 778
                t(50) = 722
                t(51) = 667
                t(52) = 611
                t(53) = 722
                t(54) = 667
                t(55) = 944
                t(56) = 667
                t(57) = 667
                t(58) = 611
                t(59) = 278
                t(60) = 278
                t(61) = 278
                t(62) = 469
                t(63) = 556
                t(64) = 333
                t(65) = 556
                t(66) = 556
                t(67) = 500
                t(68) = 556
                t(69) = 556
                t(70) = 278
                t(71) = 556
                t(72) = 556
                ' t(73), code 105, is 222 here as in regular Arial, where the bold Arial faces use
                ' 278.
                t(73) = 222
                t(74) = 222
                t(75) = 500
                t(76) = 222
                t(77) = 833
                t(78) = 556
                t(79) = 556
                t(80) = 556
                t(81) = 556
                t(82) = 333
                t(83) = 500
                t(84) = 278
                t(85) = 556
                t(86) = 500
                t(87) = 722
                t(88) = 500
                t(89) = 500
                t(90) = 500
                t(91) = 334
                t(92) = 260
                t(93) = 334
                t(94) = 584
                t(95) = 750
                t(96) = 556
                t(97) = 750
                t(98) = 222
                t(99) = 556
                t(100) = 333
                t(101) = 1000
                t(102) = 556
                t(103) = 556
                t(104) = 333
                t(105) = 1000
                t(106) = 667
                t(107) = 333
                t(108) = 1000
                t(109) = 750
                t(110) = 611
                t(111) = 750
                t(112) = 750
                t(113) = 222
                t(114) = 222
                t(115) = 333
                t(116) = 333
                t(117) = 350
                t(118) = 556
                t(119) = 1000
                t(120) = 333
                t(121) = 1000
                t(122) = 500
                t(123) = 333
                t(124) = 944
                t(125) = 750
                t(126) = 500
                t(127) = 667
                t(128) = 278
                t(129) = 333
                t(130) = 556
                t(131) = 556
                t(132) = 556
                t(133) = 556
                t(134) = 260
                t(135) = 556
                t(136) = 333
                t(137) = 737
                t(138) = 370
                t(139) = 556
                t(140) = 584
                t(141) = 333
                t(142) = 737
                t(143) = 552
                t(144) = 400
                t(145) = 549
                t(146) = 333
                t(147) = 333
                t(148) = 333
                t(149) = 576
                t(150) = 537
                t(151) = 278
                t(152) = 333
                t(153) = 333
                t(154) = 365
                t(155) = 556
                t(156) = 834
                t(157) = 834
                t(158) = 834
                t(159) = 611
                t(160) = 667
                t(161) = 667
                t(162) = 667
                t(163) = 667
                t(164) = 667
                t(165) = 667
                t(166) = 1000
                t(167) = 722
                t(168) = 667
                t(169) = 667
                t(170) = 667
                t(171) = 667
                t(172) = 278
                t(173) = 278
                t(174) = 278
                t(175) = 278
                t(176) = 722
                t(177) = 722
                t(178) = 778
                t(179) = 778
                t(180) = 778
                t(181) = 778
                t(182) = 778
                t(183) = 584
                t(184) = 778
                t(185) = 722
                t(186) = 722
                t(187) = 722
                t(188) = 722
                t(189) = 667
                t(190) = 667
                t(191) = 611
                t(192) = 556
                t(193) = 556
                t(194) = 556
                t(195) = 556
                t(196) = 556
                t(197) = 556
                t(198) = 889
                t(199) = 500
                t(200) = 556
                t(201) = 556
                t(202) = 556
                t(203) = 556
                t(204) = 278
                t(205) = 278
                t(206) = 278
                t(207) = 278
                t(208) = 556
                t(209) = 556
                t(210) = 556
                t(211) = 556
                t(212) = 556
                t(213) = 556
                t(214) = 556
                t(215) = 549
                t(216) = 611
                t(217) = 556
                t(218) = 556
                t(219) = 556
                t(220) = 556
                t(221) = 500
                t(222) = 556
                ' t(223), code 255, is 500, the regular Arial value, not the 556 of the bold
                ' faces.
                t(223) = 500

                a = t

                ' 96 = 32 + 64: regular Arial flags plus the Italic bit. This goes with
                ' /ItalicAngle -11.
                FontDescriptor.Parameters = "/Flags 96 " +
                "/FontBBox [-250 -212 1134 1000] " +
                "/MissingWidth 259 " +
                "/StemV 80 " +
                "/StemH 80 " +
                "/ItalicAngle -11 " +
                "/CapHeight 905 " +
                "/XHeight 453 " +
                "/Ascent 905 " +
                "/Descent -212 " +
                "/Leading 150 " +
                "/MaxWidth 945 " +
                "/AvgWidth 441"

            ' The table below repeats Arial Bold entry for entry. Keep the two in step when
            ' editing.
            Case "pdfTrueTypeFonts.TT_Arial_BoldItalic"
                FontDescriptor.BaseFont = "TT_ArialBoldItalic"
                FontDescriptor.FirstChar = "32"
                FontDescriptor.LastChar = "255"
                ' MissingWidth is 311, the same as Arial Bold, whereas Arial Italic uses 259, so
                ' the Arial faces do not share one value.
                FontDescriptor.MissingWidth = "311"

                'First Character is 32
                Dim t(223) As Integer

                ' Index 0 is code 32, the same layout as Arial Bold.
                t(0) = 278
                ' t(1), code 33, is 333, the Arial Bold value.
                t(1) = 333
                t(2) = 474
                t(3) = 556
                t(4) = 556
                t(5) = 889
                t(6) = 722
                t(7) = 238
                t(8) = 333
                t(9) = 333
                t(10) = 389
                t(11) = 584
                t(12) = 278
                t(13) = 333
                t(14) = 278
                t(15) = 278
                t(16) = 556
                t(17) = 556
                t(18) = 556
                t(19) = 556
                t(20) = 556
                t(21) = 556
                t(22) = 556
                t(23) = 556
                t(24) = 556
                t(25) = 556
                t(26) = 333
                t(27) = 333
                t(28) = 584
                t(29) = 584
                t(30) = 584
                t(31) = 611
                t(32) = 975
                t(33) = 722
                t(34) = 722
                t(35) = 722
                t(36) = 722
                t(37) = 667
                t(38) = 611
                t(39) = 778
                t(40) = 722
                t(41) = 278
                t(42) = 556
                t(43) = 722
                t(44) = 611
                t(45) = 833
                t(46) = 722
                t(47) = 778
                t(48) = 667
                t(49) = 778
                t(50) = 722
                t(51) = 667
                t(52) = 611
                t(53) = 722
                t(54) = 667
                t(55) = 944
                t(56) = 667
                t(57) = 667
                t(58) = 611
                t(59) = 333
                t(60) = 278
                t(61) = 333
                t(62) = 584
                t(63) = 556
                t(64) = 333
                t(65) = 556
                ' t(66), code 98, is 611 here as in Arial Bold, against 556 in the regular and
                ' italic tables. With t(40) 722, t(69) 556, t(76) 278 and t(79) 611 also matching
                ' Arial Bold, codes 72, 101, 108, 108, 111 again total 2445 units.
                t(66) = 611
                t(67) = 556
                t(68) = 611
                t(69) = 556
                t(70) = 333
                t(71) = 611
                t(72) = 611
                t(73) = 278
                t(74) = 278
                t(75) = 556
                t(76) = 278
                t(77) = 889
                t(78) = 611
                t(79) = 611
                t(80) = 611
                t(81) = 611
                t(82) = 389
                t(83) = 556
                t(84) = 333
                t(85) = 611
                t(86) = 556
                t(87) = 778
                t(88) = 556
                t(89) = 556
                t(90) = 500
                t(91) = 389
                t(92) = 280
                t(93) = 389
                t(94) = 584
                t(95) = 750
                t(96) = 556
                t(97) = 750
                t(98) = 278
                t(99) = 556
                t(100) = 500
                t(101) = 1000
                t(102) = 556
                t(103) = 556
                t(104) = 333
                t(105) = 1000
                t(106) = 667
                t(107) = 333
                t(108) = 1000
                t(109) = 750
                t(110) = 611
                t(111) = 750
                t(112) = 750
                t(113) = 278
                t(114) = 278
                t(115) = 500
                t(116) = 500
                t(117) = 350
                t(118) = 556
                t(119) = 1000
                t(120) = 333
                t(121) = 1000
                t(122) = 556
                t(123) = 333
                t(124) = 944
                t(125) = 750
                t(126) = 500
                t(127) = 667
                t(128) = 278
                t(129) = 333
                t(130) = 556
                t(131) = 556
                t(132) = 556
                t(133) = 556
                t(134) = 280
                t(135) = 556
                t(136) = 333
                t(137) = 737
                t(138) = 370
                t(139) = 556
                t(140) = 584
                t(141) = 333
                t(142) = 737
                t(143) = 552
                t(144) = 400
                t(145) = 549
                t(146) = 333
                t(147) = 333
                t(148) = 333
                t(149) = 576
                t(150) = 556
                t(151) = 278
                t(152) = 333
                t(153) = 333
                t(154) = 365
                t(155) = 556
                t(156) = 834
                t(157) = 834
                t(158) = 834
                t(159) = 611
                t(160) = 722
                t(161) = 722
                t(162) = 722
                t(163) = 722
                t(164) = 722
                t(165) = 722
                t(166) = 1000
                t(167) = 722
                t(168) = 667
                t(169) = 667
                t(170) = 667
                t(171) = 667
                t(172) = 278
                t(173) = 278
                t(174) = 278
                t(175) = 278
                t(176) = 722
                t(177) = 722
                t(178) = 778
                t(179) = 778
                t(180) = 778
                t(181) = 778
                t(182) = 778
                t(183) = 584
                t(184) = 778
                t(185) = 722
                t(186) = 722
                t(187) = 722
                t(188) = 722
                t(189) = 667
                t(190) = 667
                t(191) = 611
                t(192) = 556
                t(193) = 556
                t(194) = 556
                t(195) = 556
                t(196) = 556
                t(197) = 556
                t(198) = 889
                t(199) = 556
                t(200) = 556
                t(201) = 556
                t(202) = 556
                t(203) = 556
                t(204) = 278
                t(205) = 278
                t(206) = 278
                t(207) = 278
                t(208) = 611
                t(209) = 611
                t(210) = 611
                t(211) = 611
                t(212) = 611
                t(213) = 611
                t(214) = 611
                t(215) = 549
                t(216) = 611
                t(217) = 611
                t(218) = 611
                t(219) = 611
                t(220) = 611
                t(221) = 556
                t(222) = 611
                ' t(223), code 255, is 556, the Arial Bold value.
                t(223) = 556

                a = t

                ' 16480 = 32 + 64 + 16384, the italic and bold steps on the Arial base value.
                FontDescriptor.Parameters = "/Flags 16480 " +
                "/FontBBox [-250 -212 1120 1000] " +
                "/MissingWidth 311 " +
                "/StemV 153 " +
                "/StemH 153 " +
                "/ItalicAngle -11 " +
                "/CapHeight 905 " +
                "/XHeight 453 " +
                "/Ascent 905 " +
                "/Descent -212 " +
                "/Leading 150 " +
                "/MaxWidth 933 " +
                "/AvgWidth 479"

            ' Courier New is fixed pitch. Every width below is 600, equal to MissingWidth,
            ' /MaxWidth and /AvgWidth, and these should stay equal if any one changes.
            Case "pdfTrueTypeFonts.TT_CourierNew"
                ' The Courier New faces keep FirstChar 32 and LastChar 255 like Times and Arial,
                ' so their tables also have 224 slots even though every slot holds the same
                ' number.
                FontDescriptor.BaseFont = "TT_CourierNew"
                FontDescriptor.FirstChar = "32"
                FontDescriptor.LastChar = "255"
                ' MissingWidth is 600 here. Only in the Courier faces does it equal every width in
                ' the table.
                FontDescriptor.MissingWidth = "600"

                'First Character is 32
                Dim t(223) As Integer

                ' All 224 entries are 600. At 10 pt each character advances 6 pt, so a line of n
                ' characters is 6n pt wide whatever the text.
                t(0) = 600
                ' With every slot at 600, the widths text the loop builds for this face is "600 "
                ' repeated 224 times. That is 896 characters plus 14 CRLF pairs, 924 characters in
                ' all.
                t(1) = 600
                t(2) = 600
                t(3) = 600
                t(4) = 600
                t(5) = 600
                t(6) = 600
                t(7) = 600
                t(8) = 600
                t(9) = 600
                t(10) = 600
                t(11) = 600
                t(12) = 600
                t(13) = 600
                t(14) = 600
                t(15) = 600
                t(16) = 600
                t(17) = 600
                t(18) = 600
                t(19) = 600
                t(20) = 600
                t(21) = 600
                t(22) = 600
                t(23) = 600
                t(24) = 600
                t(25) = 600
                t(26) = 600
                t(27) = 600
                t(28) = 600
                t(29) = 600
                t(30) = 600
                t(31) = 600
                ' At 12 pt each slot advances 600 x 12 / 1000 = 7.2 pt, so an 80-character line
                ' spans 576 pt whichever codes it holds.
                t(32) = 600
                t(33) = 600
                t(34) = 600
                t(35) = 600
                t(36) = 600
                t(37) = 600
                t(38) = 600
                t(39) = 600
                t(40) = 600
                t(41) = 600
                t(42) = 600
                t(43) = 600
                t(44) = 600
                t(45) = 600
                t(46) = 600
                t(47) = 600
                t(48) = 600
                t(49) = 600
                t(50) = 600
                t(51) = 600
                t(52) = 600
                t(53) = 600
                t(54) = 600
                t(55) = 600
                t(56) = 600
                t(57) = 600
                t(58) = 600
                t(59) = 600
                t(60) = 600
                t(61) = 600
                t(62) = 600
                t(63) = 600
                ' Because all widths are equal, the n-th character of a line starts (n - 1) x 0.6
                ' x size from the line's start. At 10 pt the 11th character starts 60 pt in.
                t(64) = 600
                t(65) = 600
                t(66) = 600
                t(67) = 600
                t(68) = 600
                t(69) = 600
                t(70) = 600
                t(71) = 600
                t(72) = 600
                t(73) = 600
                t(74) = 600
                t(75) = 600
                t(76) = 600
                t(77) = 600
                t(78) = 600
                t(79) = 600
                t(80) = 600
                t(81) = 600
                t(82) = 600
                t(83) = 600
                t(84) = 600
                t(85) = 600
                t(86) = 600
                t(87) = 600
                t(88) = 600
                t(89) = 600
                t(90) = 600
                t(91) = 600
                t(92) = 600
                t(93) = 600
                t(94) = 600
                t(95) = 600
                t(96) = 600
                t(97) = 600
                t(98) = 600
                t(99) = 600
                t(100) = 600
                t(101) = 600
                t(102) = 600
                t(103) = 600
                t(104) = 600
                t(105) = 600
                t(106) = 600
                t(107) = 600
                t(108) = 600
                t(109) = 600
                t(110) = 600
                t(111) = 600
                t(112) = 600
                t(113) = 600
                t(114) = 600
                t(115) = 600
                t(116) = 600
                t(117) = 600
                t(118) = 600
                t(119) = 600
                t(120) = 600
                t(121) = 600
                t(122) = 600
                t(123) = 600
                t(124) = 600
                t(125) = 600
                t(126) = 600
                t(127) = 600
                ' Codes 160 and above, from t(128), keep 600 as well, so upper-range codes never
                ' change a line's length in this face.
                t(128) = 600
                t(129) = 600
                t(130) = 600
                t(131) = 600
                t(132) = 600
                t(133) = 600
                t(134) = 600
                t(135) = 600
                t(136) = 600
                t(137) = 600
                t(138) = 600
                t(139) = 600
                t(140) = 600
                t(141) = 600
                t(142) = 600
                t(143) = 600
                t(144) = 600
                t(145) = 600
                t(146) = 600
                t(147) = 600
                t(148) = 600
                t(149) = 600
                t(150) = 600
                t(151) = 600
                t(152) = 600
                t(153) = 600
                t(154) = 600
                t(155) = 600
                t(156) = 600
                t(157) = 600
                t(158) = 600
                t(159) = 600
                t(160) = 600
                t(161) = 600
                t(162) = 600
                t(163) = 600
                t(164) = 600
                t(165) = 600
                t(166) = 600
                t(167) = 600
                t(168) = 600
                t(169) = 600
                t(170) = 600
                t(171) = 600
                t(172) = 600
                t(173) = 600
                t(174) = 600
                t(175) = 600
                t(176) = 600
                t(177) = 600
                t(178) = 600
                t(179) = 600
                t(180) = 600
                t(181) = 600
                t(182) = 600
                t(183) = 600
                t(184) = 600
                t(185) = 600
                t(186) = 600
                t(187) = 600
                t(188) = 600
                t(189) = 600
                t(190) = 600
                t(191) = 600
                t(192) = 600
                t(193) = 600
                t(194) = 600
                t(195) = 600
                t(196) = 600
                t(197) = 600
                t(198) = 600
                t(199) = 600
                t(200) = 600
                t(201) = 600
                t(202) = 600
                t(203) = 600
                t(204) = 600
                t(205) = 600
                t(206) = 600
                t(207) = 600
                t(208) = 600
                t(209) = 600
                t(210) = 600
                t(211) = 600
                t(212) = 600
                t(213) = 600
                t(214) = 600
                t(215) = 600
                t(216) = 600
                t(217) = 600
                t(218) = 600
                t(219) = 600
                t(220) = 600
                t(221) = 600
                t(222) = 600
                ' t(223), code 255, closes the table at 600 like every other slot.
                t(223) = 600

                a = t

                ' The flags are the same value as Times Roman (34). The FontBBox runs from -300 to
                ' 1000 with a Descent of -300, deeper than the Times and Arial faces.
                FontDescriptor.Parameters = "/Flags 34 " +
                "/FontBBox [-250 -300 720 1000] " +
                "/MissingWidth 600 " +
                "/StemV 109 " +
                "/StemH 109 " +
                "/ItalicAngle 0 " +
                "/CapHeight 833 " +
                "/XHeight 417 " +
                "/Ascent 833 " +
                "/Descent -300 " +
                "/Leading 133 " +
                "/MaxWidth 600 " +
                "/AvgWidth 600"

            ' Same all-600 table as regular Courier New. Only Parameters differ.
            Case "pdfTrueTypeFonts.TT_CourierNewBold"
                ' The bold Courier face repeats the regular table but keeps a separate BaseFont,
                ' so it is written as its own font object with its own descriptor.
                FontDescriptor.BaseFont = "TT_CourierNewBold"
                FontDescriptor.FirstChar = "32"
                FontDescriptor.LastChar = "255"
                ' MissingWidth is 600 here too, the same as in the regular, italic and bold-italic
                ' Courier faces.
                FontDescriptor.MissingWidth = "600"

                'First Character is 32
                Dim t(223) As Integer

                ' Bold keeps every width at 600, so bold and regular Courier text of the same
                ' length measure the same.
                t(0) = 600
                ' Worked example: 25 characters at 11 pt run 25 x 600 x 11 / 1000 = 165 pt in this
                ' face, the same as in regular Courier.
                t(1) = 600
                t(2) = 600
                t(3) = 600
                t(4) = 600
                t(5) = 600
                t(6) = 600
                t(7) = 600
                t(8) = 600
                t(9) = 600
                t(10) = 600
                t(11) = 600
                t(12) = 600
                t(13) = 600
                t(14) = 600
                t(15) = 600
                t(16) = 600
                t(17) = 600
                t(18) = 600
                t(19) = 600
                t(20) = 600
                t(21) = 600
                t(22) = 600
                t(23) = 600
                t(24) = 600
                t(25) = 600
                t(26) = 600
                t(27) = 600
                t(28) = 600
                t(29) = 600
                t(30) = 600
                t(31) = 600
                t(32) = 600
                t(33) = 600
                t(34) = 600
                t(35) = 600
                t(36) = 600
                t(37) = 600
                t(38) = 600
                t(39) = 600
                t(40) = 600
                t(41) = 600
                t(42) = 600
                t(43) = 600
                t(44) = 600
                t(45) = 600
                t(46) = 600
                t(47) = 600
                t(48) = 600
                t(49) = 600
                t(50) = 600
                t(51) = 600
                t(52) = 600
                t(53) = 600
                t(54) = 600
                t(55) = 600
                t(56) = 600
                t(57) = 600
                t(58) = 600
                t(59) = 600
                t(60) = 600
                t(61) = 600
                t(62) = 600
                t(63) = 600
                t(64) = 600
                t(65) = 600
                t(66) = 600
                t(67) = 600
                t(68) = 600
                t(69) = 600
                t(70) = 600
                t(71) = 600
                t(72) = 600
                t(73) = 600
                t(74) = 600
                t(75) = 600
                t(76) = 600
                t(77) = 600
                t(78) = 600
                t(79) = 600
                t(80) = 600
                t(81) = 600
                t(82) = 600
                t(83) = 600
                t(84) = 600
                t(85) = 600
                t(86) = 600
                t(87) = 600
                t(88) = 600
                t(89) = 600
                t(90) = 600
                t(91) = 600
                t(92) = 600
                t(93) = 600
                t(94) = 600
                t(95) = 600
                t(96) = 600
                t(97) = 600
                t(98) = 600
                t(99) = 600
                t(100) = 600
                t(101) = 600
                t(102) = 600
                t(103) = 600
                t(104) = 600
                t(105) = 600
                t(106) = 600
                t(107) = 600
                t(108) = 600
                t(109) = 600
                t(110) = 600
                t(111) = 600
                t(112) = 600
                t(113) = 600
                t(114) = 600
                t(115) = 600
                t(116) = 600
                t(117) = 600
                t(118) = 600
                t(119) = 600
                t(120) = 600
                t(121) = 600
                t(122) = 600
                t(123) = 600
                t(124) = 600
                t(125) = 600
                t(126) = 600
                t(127) = 600
                t(128) = 600
                t(129) = 600
                t(130) = 600
                t(131) = 600
                t(132) = 600
                t(133) = 600
                t(134) = 600
                t(135) = 600
                t(136) = 600
                t(137) = 600
                t(138) = 600
                t(139) = 600
                t(140) = 600
                t(141) = 600
                t(142) = 600
                t(143) = 600
                t(144) = 600
                t(145) = 600
                t(146) = 600
                t(147) = 600
                t(148) = 600
                t(149) = 600
                t(150) = 600
                t(151) = 600
                t(152) = 600
                t(153) = 600
                t(154) = 600
                t(155) = 600
                t(156) = 600
                t(157) = 600
                t(158) = 600
                t(159) = 600
                t(160) = 600
                t(161) = 600
                t(162) = 600
                t(163) = 600
                t(164) = 600
                t(165) = 600
                t(166) = 600
                t(167) = 600
                t(168) = 600
                t(169) = 600
                t(170) = 600
                t(171) = 600
                t(172) = 600
                t(173) = 600
                t(174) = 600
                t(175) = 600
                t(176) = 600
                t(177) = 600
                t(178) = 600
                t(179) = 600
                t(180) = 600
                t(181) = 600
                t(182) = 600
                t(183) = 600
                t(184) = 600
                t(185) = 600
                t(186) = 600
                t(187) = 600
                t(188) = 600
                t(189) = 600
                t(190) = 600
                t(191) = 600
                t(192) = 600
                t(193) = 600
                t(194) = 600
                t(195) = 600
                t(196) = 600
                t(197) = 600
                t(198) = 600
                t(199) = 600
                t(200) = 600
                t(201) = 600
                t(202) = 600
                t(203) = 600
                t(204) = 600
                t(205) = 600
                t(206) = 600
                t(207) = 600
                t(208) = 600
                t(209) = 600
                t(210) = 600
                t(211) = 600
                t(212) = 600
                t(213) = 600
                t(214) = 600
                t(215) = 600
                t(216) = 600
                t(217) = 600
                t(218) = 600
                t(219) = 600
                t(220) = 600
                t(221) = 600
                t(222) = 600
                ' t(223), code 255, is the last 600. For code 255 the loop reads a(223) here, as
                ' in every face that starts at 32.
                t(223) = 600

                a = t

                ' 16418 = 34 + 16384, the bold step. Stems are 191 against 109 for the regular
                ' face.
                FontDescriptor.Parameters = "/Flags 16418 " +
                "/FontBBox [-250 -300 720 1000] " +
                "/MissingWidth 600 " +
                "/StemV 191 " +
                "/StemH 191 " +
                "/ItalicAngle 0 " +
                "/CapHeight 833 " +
                "/XHeight 417 " +
                "/Ascent 833 " +
                "/Descent -300 " +
                "/Leading 133 " +
                "/MaxWidth 600 " +
                "/AvgWidth 600"

            ' Same all-600 table. Only the flags and angle in Parameters mark this face as italic.
            Case "pdfTrueTypeFonts.TT_CourierNewItalic"
                ' The italic Courier face has its own BaseFont, while its widths and range are
                ' those of the regular face.
                FontDescriptor.BaseFont = "TT_CourierNewItalic"
                FontDescriptor.FirstChar = "32"
                FontDescriptor.LastChar = "255"
                ' MissingWidth 600 also matches every table slot here.
                FontDescriptor.MissingWidth = "600"

                'First Character is 32
                Dim t(223) As Integer

                ' Slanting does not change the advance width, so every entry stays 600.
                t(0) = 600
                ' Worked example: a 40-character line at 9 pt is 40 x 600 x 9 / 1000 = 216 pt, the
                ' same in all four Courier faces.
                t(1) = 600
                t(2) = 600
                t(3) = 600
                t(4) = 600
                t(5) = 600
                t(6) = 600
                t(7) = 600
                t(8) = 600
                t(9) = 600
                t(10) = 600
                t(11) = 600
                t(12) = 600
                t(13) = 600
                t(14) = 600
                t(15) = 600
                t(16) = 600
                t(17) = 600
                t(18) = 600
                t(19) = 600
                t(20) = 600
                t(21) = 600
                t(22) = 600
                t(23) = 600
                t(24) = 600
                t(25) = 600
                t(26) = 600
                t(27) = 600
                t(28) = 600
                t(29) = 600
                t(30) = 600
                t(31) = 600
                t(32) = 600
                t(33) = 600
                t(34) = 600
                t(35) = 600
                t(36) = 600
                t(37) = 600
                t(38) = 600
                t(39) = 600
                t(40) = 600
                t(41) = 600
                t(42) = 600
                t(43) = 600
                t(44) = 600
                t(45) = 600
                t(46) = 600
                t(47) = 600
                t(48) = 600
                t(49) = 600
                t(50) = 600
                t(51) = 600
                t(52) = 600
                t(53) = 600
                t(54) = 600
                t(55) = 600
                t(56) = 600
                t(57) = 600
                t(58) = 600
                t(59) = 600
                t(60) = 600
                t(61) = 600
                t(62) = 600
                t(63) = 600
                t(64) = 600
                t(65) = 600
                t(66) = 600
                t(67) = 600
                t(68) = 600
                t(69) = 600
                t(70) = 600
                t(71) = 600
                t(72) = 600
                t(73) = 600
                t(74) = 600
                t(75) = 600
                t(76) = 600
                t(77) = 600
                t(78) = 600
                t(79) = 600
                t(80) = 600
                t(81) = 600
                t(82) = 600
                t(83) = 600
                t(84) = 600
                t(85) = 600
                t(86) = 600
                t(87) = 600
                t(88) = 600
                t(89) = 600
                t(90) = 600
                t(91) = 600
                t(92) = 600
                t(93) = 600
                t(94) = 600
                t(95) = 600
                t(96) = 600
                t(97) = 600
                t(98) = 600
                t(99) = 600
                t(100) = 600
                t(101) = 600
                t(102) = 600
                t(103) = 600
                t(104) = 600
                t(105) = 600
                t(106) = 600
                t(107) = 600
                t(108) = 600
                t(109) = 600
                t(110) = 600
                t(111) = 600
                t(112) = 600
                t(113) = 600
                t(114) = 600
                t(115) = 600
                t(116) = 600
                t(117) = 600
                t(118) = 600
                t(119) = 600
                t(120) = 600
                t(121) = 600
                t(122) = 600
                t(123) = 600
                t(124) = 600
                t(125) = 600
                t(126) = 600
                t(127) = 600
                t(128) = 600
                t(129) = 600
                t(130) = 600
                t(131) = 600
                t(132) = 600
                t(133) = 600
                t(134) = 600
                t(135) = 600
                t(136) = 600
                t(137) = 600
                t(138) = 600
                t(139) = 600
                t(140) = 600
                t(141) = 600
                t(142) = 600
                t(143) = 600
                t(144) = 600
                t(145) = 600
                t(146) = 600
                t(147) = 600
                t(148) = 600
                t(149) = 600
                t(150) = 600
                t(151) = 600
                t(152) = 600
                t(153) = 600
                t(154) = 600
                t(155) = 600
                t(156) = 600
                t(157) = 600
                t(158) = 600
                t(159) = 600
                t(160) = 600
                t(161) = 600
                t(162) = 600
                t(163) = 600
                t(164) = 600
                t(165) = 600
                t(166) = 600
                t(167) = 600
                t(168) = 600
                t(169) = 600
                t(170) = 600
                t(171) = 600
                t(172) = 600
                t(173) = 600
                t(174) = 600
                t(175) = 600
                t(176) = 600
                t(177) = 600
                t(178) = 600
                t(179) = 600
                t(180) = 600
                t(181) = 600
                t(182) = 600
                t(183) = 600
                t(184) = 600
                t(185) = 600
                t(186) = 600
                t(187) = 600
                t(188) = 600
                t(189) = 600
                t(190) = 600
                t(191) = 600
                t(192) = 600
                t(193) = 600
                t(194) = 600
                t(195) = 600
                t(196) = 600
                t(197) = 600
                t(198) = 600
                t(199) = 600
                t(200) = 600
                t(201) = 600
                t(202) = 600
                t(203) = 600
                t(204) = 600
                t(205) = 600
                t(206) = 600
                t(207) = 600
                t(208) = 600
                t(209) = 600
                t(210) = 600
                t(211) = 600
                t(212) = 600
                t(213) = 600
                t(214) = 600
                t(215) = 600
                t(216) = 600
                t(217) = 600
                t(218) = 600
                t(219) = 600
                t(220) = 600
                t(221) = 600
                t(222) = 600
                ' t(223), code 255, is 600, the last of 224 equal slots.
                t(223) = 600

                a = t

                ' 98 = 34 + 64 with /ItalicAngle -11, the same italic step as Times.
                FontDescriptor.Parameters = "/Flags 98 " +
                "/FontBBox [-250 -300 720 1000] " +
                "/MissingWidth 600 " +
                "/StemV 109 " +
                "/StemH 109 " +
                "/ItalicAngle -11 " +
                "/CapHeight 833 " +
                "/XHeight 417 " +
                "/Ascent 833 " +
                "/Descent -300 " +
                "/Leading 133 " +
                "/MaxWidth 600 " +
                "/AvgWidth 600"

            ' Same all-600 table again. Parameters carry both the bold and the italic settings.
            Case "pdfTrueTypeFonts.TT_CourierNewBoldItalic"
                ' This fourth Courier face has its own BaseFont and the same 600-wide table.
                FontDescriptor.BaseFont = "TT_CourierNewBoldItalic"
                FontDescriptor.FirstChar = "32"
                FontDescriptor.LastChar = "255"
                ' MissingWidth 600 matches the /MissingWidth 600 in this case's Parameters.
                FontDescriptor.MissingWidth = "600"

                'First Character is 32
                Dim t(223) As Integer

                ' Every entry stays at 600, so text measured in any Courier face gives the same
                ' length.
                t(0) = 600
                ' Worked example: 3 characters at 20 pt run 3 x 600 x 20 / 1000 = 36 pt.
                t(1) = 600
                t(2) = 600
                t(3) = 600
                t(4) = 600
                t(5) = 600
                t(6) = 600
                t(7) = 600
                t(8) = 600
                t(9) = 600
                t(10) = 600
                t(11) = 600
                t(12) = 600
                t(13) = 600
                t(14) = 600
                t(15) = 600
                t(16) = 600
                t(17) = 600
                t(18) = 600
                t(19) = 600
                t(20) = 600
                t(21) = 600
                t(22) = 600
                t(23) = 600
                t(24) = 600
                t(25) = 600
                t(26) = 600
                t(27) = 600
                t(28) = 600
                t(29) = 600
                t(30) = 600
                t(31) = 600
                t(32) = 600
                t(33) = 600
                t(34) = 600
                t(35) = 600
                t(36) = 600
                t(37) = 600
                t(38) = 600
                t(39) = 600
                t(40) = 600
                t(41) = 600
                t(42) = 600
                t(43) = 600
                t(44) = 600
                t(45) = 600
                t(46) = 600
                t(47) = 600
                t(48) = 600
                t(49) = 600
                t(50) = 600
                t(51) = 600
                t(52) = 600
                t(53) = 600
                t(54) = 600
                t(55) = 600
                t(56) = 600
                t(57) = 600
                t(58) = 600
                t(59) = 600
                t(60) = 600
                t(61) = 600
                t(62) = 600
                t(63) = 600
                t(64) = 600
                t(65) = 600
                t(66) = 600
                t(67) = 600
                t(68) = 600
                t(69) = 600
                t(70) = 600
                t(71) = 600
                t(72) = 600
                t(73) = 600
                t(74) = 600
                t(75) = 600
                t(76) = 600
                t(77) = 600
                t(78) = 600
                t(79) = 600
                t(80) = 600
                t(81) = 600
                t(82) = 600
                t(83) = 600
                t(84) = 600
                t(85) = 600
                t(86) = 600
                t(87) = 600
                t(88) = 600
                t(89) = 600
                t(90) = 600
                t(91) = 600
                t(92) = 600
                t(93) = 600
                t(94) = 600
                t(95) = 600
                t(96) = 600
                t(97) = 600
                t(98) = 600
                t(99) = 600
                t(100) = 600
                t(101) = 600
                t(102) = 600
                t(103) = 600
                t(104) = 600
                t(105) = 600
                t(106) = 600
                t(107) = 600
                t(108) = 600
                t(109) = 600
                t(110) = 600
                t(111) = 600
                t(112) = 600
                t(113) = 600
                t(114) = 600
                t(115) = 600
                t(116) = 600
                t(117) = 600
                t(118) = 600
                t(119) = 600
                t(120) = 600
                t(121) = 600
                t(122) = 600
                t(123) = 600
                t(124) = 600
                t(125) = 600
                t(126) = 600
                t(127) = 600
                t(128) = 600
                t(129) = 600
                t(130) = 600
                t(131) = 600
                t(132) = 600
                t(133) = 600
                t(134) = 600
                t(135) = 600
                t(136) = 600
                t(137) = 600
                t(138) = 600
                t(139) = 600
                t(140) = 600
                t(141) = 600
                t(142) = 600
                t(143) = 600
                t(144) = 600
                t(145) = 600
                t(146) = 600
                t(147) = 600
                t(148) = 600
                t(149) = 600
                t(150) = 600
                t(151) = 600
                t(152) = 600
                t(153) = 600
                t(154) = 600
                t(155) = 600
                t(156) = 600
                t(157) = 600
                t(158) = 600
                t(159) = 600
                t(160) = 600
                t(161) = 600
                t(162) = 600
                t(163) = 600
                t(164) = 600
                t(165) = 600
                t(166) = 600
                t(167) = 600
                t(168) = 600
                t(169) = 600
                t(170) = 600
                t(171) = 600
                t(172) = 600
                t(173) = 600
                t(174) = 600
                t(175) = 600
                t(176) = 600
                t(177) = 600
                t(178) = 600
                t(179) = 600
                t(180) = 600
                t(181) = 600
                t(182) = 600
                t(183) = 600
                t(184) = 600
                t(185) = 600
                t(186) = 600
                t(187) = 600
                t(188) = 600
                t(189) = 600
                t(190) = 600
                t(191) = 600
                t(192) = 600
                t(193) = 600
                t(194) = 600
                t(195) = 600
                t(196) = 600
                t(197) = 600
                t(198) = 600
                t(199) = 600
                t(200) = 600
                t(201) = 600
                t(202) = 600
                t(203) = 600
                t(204) = 600
                t(205) = 600
                t(206) = 600
                t(207) = 600
                t(208) = 600
                t(209) = 600
                t(210) = 600
                t(211) = 600
                t(212) = 600
                t(213) = 600
                t(214) = 600
                t(215) = 600
                t(216) = 600
                t(217) = 600
                t(218) = 600
                t(219) = 600
                t(220) = 600
                t(221) = 600
                t(222) = 600
                ' t(223), code 255, ends the 224-slot table.
                t(223) = 600

                a = t

                ' 16482 = 34 + 64 + 16384.
                FontDescriptor.Parameters = "/Flags 16482 " +
                "/FontBBox [-250 -300 720 1000] " +
                "/MissingWidth 600 " +
                "/StemV 191 " +
                "/StemH 191 " +
                "/ItalicAngle -11 " +
                "/CapHeight 833 " +
                "/XHeight 417 " +
                "/Ascent 833 " +
                "/Descent -300 " +
                "/Leading 133 " +
                "/MaxWidth 600 " +
                "/AvgWidth 600"


            ' The Symbol faces start at code 30, not 32. Their tables have 226 entries, and every
            ' index is shifted by two against the other families: here t(2) is code 32, where
            ' Times and Arial use t(0).
            Case "pdfTrueTypeFonts.TT_Symbol"
                ' TT_Symbol starts the last family. All four Symbol faces differ from the others
                ' in FirstChar, in table length and in Flags.
                FontDescriptor.BaseFont = "TT_Symbol"
                ' FirstChar and the table length have to change together. Setting this to 32
                ' without dropping the first two entries would shift every width by two codes.
                FontDescriptor.FirstChar = "30"
                ' LastChar stays 255. With FirstChar 30, Dim t(225) below declares 226 slots,
                ' indices 0 to 225.
                FontDescriptor.LastChar = "255"
                ' MissingWidth is 332 in all four Symbol faces, and it matches the /MissingWidth
                ' 332 in their Parameters.
                FontDescriptor.MissingWidth = "332"

                'First Character is 30
                Dim t(225) As Integer

                'font weights are from the actual symbol.ttf file.
                t(0) = 600
                ' t(0) and t(1) are codes 30 and 31, the two entries that the other families do
                ' not have.
                t(1) = 600
                ' t(2) is code 32, at 250, the same space width as Times Roman.
                t(2) = 250
                ' In this family the slot for a code is the code minus 30, so t(3) is code 33.
                t(3) = 333
                ' t(4), code 34, is 713 here, against 408 in Times Roman's slot for the same code,
                ' which there is t(2).
                t(4) = 713
                t(5) = 500
                t(6) = 549
                t(7) = 833
                t(8) = 778
                t(9) = 439
                t(10) = 333
                t(11) = 333
                t(12) = 500
                t(13) = 549
                t(14) = 250
                t(15) = 549
                t(16) = 250
                t(17) = 278
                ' t(18) to t(27), codes 48 to 57, are all 500, the same digit width as Times.
                ' Because of the two-slot shift, these are not t(16) to t(25) as in the other
                ' families.
                t(18) = 500
                t(19) = 500
                t(20) = 500
                t(21) = 500
                t(22) = 500
                t(23) = 500
                t(24) = 500
                t(25) = 500
                t(26) = 500
                t(27) = 500
                t(28) = 278
                t(29) = 278
                t(30) = 549
                t(31) = 549
                t(32) = 549
                t(33) = 444
                t(34) = 549
                ' t(35), code 65, is 722. At 12 pt it advances 722 x 12 / 1000 = 8.664 pt.
                t(35) = 722
                t(36) = 667
                t(37) = 722
                t(38) = 612
                t(39) = 611
                t(40) = 763
                t(41) = 603
                t(42) = 722
                t(43) = 333
                t(44) = 631
                t(45) = 722
                t(46) = 686
                t(47) = 889
                t(48) = 722
                t(49) = 722
                t(50) = 768
                t(51) = 741
                t(52) = 556
                t(53) = 592
                t(54) = 611
                t(55) = 690
                t(56) = 439
                t(57) = 768
                t(58) = 645
                t(59) = 795
                t(60) = 611
                t(61) = 333
                t(62) = 863
                t(63) = 333
                t(64) = 658
                t(65) = 500
                t(66) = 500
                t(67) = 631
                t(68) = 549
                t(69) = 549
                t(70) = 494
                t(71) = 439
                t(72) = 521
                t(73) = 411
                t(74) = 603
                t(75) = 329
                t(76) = 603
                t(77) = 549
                t(78) = 549
                t(79) = 576
                t(80) = 521
                t(81) = 549
                t(82) = 549
                t(83) = 521
                t(84) = 549
                t(85) = 603
                t(86) = 439
                t(87) = 576
                t(88) = 713
                t(89) = 686
                t(90) = 493
                t(91) = 686
                t(92) = 494
                t(93) = 480
                t(94) = 200
                t(95) = 480
                t(96) = 549
                ' t(97) to t(130), codes 127 to 160, are 34 consecutive entries of 600, the same
                ' value as the two entries for codes 30 and 31 at the start.
                t(97) = 600
                t(98) = 600
                t(99) = 600
                t(100) = 600
                t(101) = 600
                t(102) = 600
                t(103) = 600
                t(104) = 600
                t(105) = 600
                t(106) = 600
                t(107) = 600
                t(108) = 600
                t(109) = 600
                t(110) = 600
                t(111) = 600
                t(112) = 600
                t(113) = 600
                t(114) = 600
                t(115) = 600
                t(116) = 600
                t(117) = 600
                t(118) = 600
                t(119) = 600
                t(120) = 600
                t(121) = 600
                t(122) = 600
                t(123) = 600
                t(124) = 600
                t(125) = 600
                t(126) = 600
                t(127) = 600
                t(128) = 600
                t(129) = 600
                t(130) = 600
                ' t(131), code 161, at 620 ends the run of 600 entries.
                t(131) = 620
                t(132) = 247
                t(133) = 549
                ' t(134), code 164, at 167 is the smallest width in this table. At 12 pt it
                ' advances 2.004 pt.
                t(134) = 167
                t(135) = 713
                t(136) = 500
                t(137) = 753
                t(138) = 753
                t(139) = 753
                t(140) = 753
                ' t(141), code 171, at 1042 is one of two slots above 1000, the other being
                ' t(189), code 219. At 10 pt it advances 10.42 pt.
                t(141) = 1042
                t(142) = 987
                t(143) = 603
                t(144) = 987
                t(145) = 603
                t(146) = 400
                t(147) = 549
                t(148) = 411
                t(149) = 549
                t(150) = 549
                t(151) = 713
                t(152) = 494
                t(153) = 460
                t(154) = 549
                t(155) = 549
                t(156) = 549
                t(157) = 549
                t(158) = 1000
                t(159) = 603
                t(160) = 1000
                t(161) = 658
                t(162) = 823
                t(163) = 686
                t(164) = 795
                t(165) = 987
                t(166) = 768
                t(167) = 768
                t(168) = 823
                t(169) = 768
                t(170) = 768
                t(171) = 713
                t(172) = 713
                t(173) = 713
                t(174) = 713
                t(175) = 713
                t(176) = 713
                t(177) = 713
                t(178) = 768
                t(179) = 713
                t(180) = 790
                t(181) = 790
                t(182) = 890
                t(183) = 823
                t(184) = 549
                t(185) = 250
                t(186) = 713
                t(187) = 603
                t(188) = 603
                t(189) = 1042
                t(190) = 987
                t(191) = 603
                t(192) = 987
                t(193) = 603
                t(194) = 494
                t(195) = 329
                t(196) = 790
                t(197) = 790
                t(198) = 786
                t(199) = 713
                t(200) = 384
                t(201) = 384
                t(202) = 384
                t(203) = 384
                t(204) = 384
                t(205) = 384
                t(206) = 494
                t(207) = 494
                t(208) = 494
                t(209) = 494
                ' t(210), code 240, is 600, unlike its neighbours at 494 and 329.
                t(210) = 600
                t(211) = 329
                t(212) = 274
                t(213) = 686
                t(214) = 686
                t(215) = 686
                t(216) = 384
                t(217) = 384
                t(218) = 384
                t(219) = 384
                t(220) = 384
                t(221) = 384
                t(222) = 494
                t(223) = 494
                t(224) = 494
                ' t(225), code 255, is the last slot. With indices 0 to 225 filled, each of the
                ' loop's reads from a(0) to a(225) finds a value set in this table.
                t(225) = 600

                ' a now holds 226 entries, which the loop needs because it runs from code 30 to
                ' 255.
                a = t

                ' Flags 6 has the Symbolic bit (4) set and the Nonsymbolic bit (32) clear, unlike
                ' every other family in this method. Heights here (Ascent 1005, Descent -220) are
                ' larger than in the Times faces.
                FontDescriptor.Parameters = "/Flags 6 " +
                "/FontBBox [-250 -220 1246 1005] " +
                "/MissingWidth 332 " +
                "/StemV 109 " +
                "/StemH 109 " +
                "/ItalicAngle 0 " +
                "/CapHeight 1005 " +
                "/XHeight 503 " +
                "/Ascent 1005 " +
                "/Descent -220 " +
                "/Leading 225 " +
                "/MaxWidth 1038 " +
                "/AvgWidth 601"

            ' The table below repeats regular Symbol entry for entry, including the two leading
            ' entries for codes 30 and 31.
            Case "pdfTrueTypeFonts.TT_SymbolBold"
                ' The bold Symbol face gets its own BaseFont and descriptor, but its table has the
                ' same 226 slots as TT_Symbol.
                FontDescriptor.BaseFont = "TT_SymbolBold"
                ' FirstChar 30 here is what makes a(2) code 32 for this face, and each Symbol case
                ' sets its own copy of this value.
                FontDescriptor.FirstChar = "30"
                FontDescriptor.LastChar = "255"
                ' MissingWidth is 332, as for regular Symbol.
                FontDescriptor.MissingWidth = "332"

                'First Character is 30
                Dim t(225) As Integer

                'font weights are from the actual symbol.ttf file.
                t(0) = 600
                ' t(1) is code 31. Index 2 onward lines up with the regular Symbol table.
                t(1) = 600
                ' t(2), code 32, is 250. Because of the shift of two, index n in a Times or Arial
                ' table corresponds to index n + 2 here.
                t(2) = 250
                t(3) = 333
                t(4) = 713
                t(5) = 500
                t(6) = 549
                t(7) = 833
                t(8) = 778
                t(9) = 439
                t(10) = 333
                t(11) = 333
                t(12) = 500
                t(13) = 549
                t(14) = 250
                t(15) = 549
                t(16) = 250
                t(17) = 278
                t(18) = 500
                t(19) = 500
                t(20) = 500
                t(21) = 500
                t(22) = 500
                t(23) = 500
                t(24) = 500
                t(25) = 500
                t(26) = 500
                t(27) = 500
                t(28) = 278
                t(29) = 278
                t(30) = 549
                t(31) = 549
                t(32) = 549
                t(33) = 444
                t(34) = 549
                t(35) = 722
                t(36) = 667
                t(37) = 722
                t(38) = 612
                t(39) = 611
                t(40) = 763
                t(41) = 603
                t(42) = 722
                t(43) = 333
                t(44) = 631
                t(45) = 722
                t(46) = 686
                t(47) = 889
                t(48) = 722
                t(49) = 722
                t(50) = 768
                t(51) = 741
                t(52) = 556
                t(53) = 592
                t(54) = 611
                t(55) = 690
                t(56) = 439
                t(57) = 768
                t(58) = 645
                t(59) = 795
                t(60) = 611
                t(61) = 333
                t(62) = 863
                t(63) = 333
                t(64) = 658
                t(65) = 500
                t(66) = 500
                t(67) = 631
                t(68) = 549
                t(69) = 549
                t(70) = 494
                t(71) = 439
                t(72) = 521
                t(73) = 411
                t(74) = 603
                t(75) = 329
                t(76) = 603
                t(77) = 549
                t(78) = 549
                t(79) = 576
                t(80) = 521
                t(81) = 549
                t(82) = 549
                t(83) = 521
                t(84) = 549
                t(85) = 603
                t(86) = 439
                t(87) = 576
                t(88) = 713
                t(89) = 686
                t(90) = 493
                t(91) = 686
                t(92) = 494
                t(93) = 480
                t(94) = 200
                t(95) = 480
                t(96) = 549
                t(97) = 600
                t(98) = 600
                t(99) = 600
                t(100) = 600
                t(101) = 600
                t(102) = 600
                t(103) = 600
                t(104) = 600
                t(105) = 600
                t(106) = 600
                t(107) = 600
                t(108) = 600
                t(109) = 600
                t(110) = 600
                t(111) = 600
                t(112) = 600
                t(113) = 600
                t(114) = 600
                t(115) = 600
                t(116) = 600
                t(117) = 600
                t(118) = 600
                t(119) = 600
                t(120) = 600
                t(121) = 600
                t(122) = 600
                t(123) = 600
                t(124) = 600
                t(125) = 600
                t(126) = 600
                t(127) = 600
                t(128) = 600
                t(129) = 600
                t(130) = 600
                t(131) = 620
                t(132) = 247
                t(133) = 549
                t(134) = 167
                t(135) = 713
                t(136) = 500
                t(137) = 753
                t(138) = 753
                t(139) = 753
                t(140) = 753
                t(141) = 1042
                t(142) = 987
                t(143) = 603
                t(144) = 987
                t(145) = 603
                t(146) = 400
                t(147) = 549
                t(148) = 411
                t(149) = 549
                t(150) = 549
                t(151) = 713
                t(152) = 494
                t(153) = 460
                t(154) = 549
                t(155) = 549
                t(156) = 549
                t(157) = 549
                t(158) = 1000
                t(159) = 603
                t(160) = 1000
                t(161) = 658
                t(162) = 823
                t(163) = 686
                t(164) = 795
                t(165) = 987
                t(166) = 768
                t(167) = 768
                t(168) = 823
                t(169) = 768
                t(170) = 768
                t(171) = 713
                t(172) = 713
                t(173) = 713
                t(174) = 713
                t(175) = 713
                t(176) = 713
                t(177) = 713
                t(178) = 768
                t(179) = 713
                t(180) = 790
                t(181) = 790
                t(182) = 890
                t(183) = 823
                t(184) = 549
                t(185) = 250
                t(186) = 713
                t(187) = 603
                t(188) = 603
                t(189) = 1042
                t(190) = 987
                t(191) = 603
                t(192) = 987
                t(193) = 603
                t(194) = 494
                t(195) = 329
                t(196) = 790
                t(197) = 790
                t(198) = 786
                t(199) = 713
                t(200) = 384
                t(201) = 384
                t(202) = 384
                t(203) = 384
                t(204) = 384
                t(205) = 384
                t(206) = 494
                t(207) = 494
                t(208) = 494
                t(209) = 494
                t(210) = 600
                t(211) = 329
                t(212) = 274
                t(213) = 686
                t(214) = 686
                t(215) = 686
                t(216) = 384
                t(217) = 384
                t(218) = 384
                t(219) = 384
                t(220) = 384
                t(221) = 384
                t(222) = 494
                t(223) = 494
                t(224) = 494
                ' t(225), code 255, is 600, the same value as in TT_Symbol.
                t(225) = 600

                ' a takes the 226-entry table, matching FirstChar 30.
                a = t

                ' 16390 = 6 + 16384, the bold step on the Symbol base value. Stems are 191.
                FontDescriptor.Parameters = "/Flags 16390 " +
                "/FontBBox [-250 -220 1246 1005] " +
                "/MissingWidth 332 " +
                "/StemV 191 " +
                "/StemH 191 " +
                "/ItalicAngle 0 " +
                "/CapHeight 1005 " +
                "/XHeight 503 " +
                "/Ascent 1005 " +
                "/Descent -220 " +
                "/Leading 225 " +
                "/MaxWidth 1038 " +
                "/AvgWidth 600"


            ' Same 226-entry table as regular Symbol, starting at code 30.
            Case "pdfTrueTypeFonts.TT_SymbolItalic"
                ' The italic Symbol face has its own BaseFont, while its table and range repeat
                ' TT_Symbol.
                FontDescriptor.BaseFont = "TT_SymbolItalic"
                ' FirstChar 30 keeps this table aligned with the other Symbol faces, so t(35) is
                ' code 65 in all four.
                FontDescriptor.FirstChar = "30"
                FontDescriptor.LastChar = "255"
                FontDescriptor.MissingWidth = "332"

                'First Character is 30
                Dim t(225) As Integer

                'font weights are from the actual symbol.ttf file.
                t(0) = 600
                ' t(1) is code 31, as in the other Symbol tables.
                t(1) = 600
                ' t(2), code 32, is 250, as in the other Symbol tables.
                t(2) = 250
                t(3) = 333
                t(4) = 713
                t(5) = 500
                t(6) = 549
                t(7) = 833
                t(8) = 778
                t(9) = 439
                t(10) = 333
                t(11) = 333
                t(12) = 500
                t(13) = 549
                t(14) = 250
                t(15) = 549
                t(16) = 250
                t(17) = 278
                t(18) = 500
                t(19) = 500
                t(20) = 500
                t(21) = 500
                t(22) = 500
                t(23) = 500
                t(24) = 500
                t(25) = 500
                t(26) = 500
                t(27) = 500
                t(28) = 278
                t(29) = 278
                t(30) = 549
                t(31) = 549
                t(32) = 549
                t(33) = 444
                t(34) = 549
                t(35) = 722
                t(36) = 667
                t(37) = 722
                t(38) = 612
                t(39) = 611
                t(40) = 763
                t(41) = 603
                t(42) = 722
                t(43) = 333
                t(44) = 631
                t(45) = 722
                t(46) = 686
                t(47) = 889
                t(48) = 722
                t(49) = 722
                t(50) = 768
                t(51) = 741
                t(52) = 556
                t(53) = 592
                t(54) = 611
                t(55) = 690
                t(56) = 439
                t(57) = 768
                t(58) = 645
                t(59) = 795
                t(60) = 611
                t(61) = 333
                t(62) = 863
                t(63) = 333
                t(64) = 658
                t(65) = 500
                t(66) = 500
                t(67) = 631
                t(68) = 549
                t(69) = 549
                t(70) = 494
                t(71) = 439
                t(72) = 521
                t(73) = 411
                t(74) = 603
                t(75) = 329
                t(76) = 603
                t(77) = 549
                t(78) = 549
                t(79) = 576
                t(80) = 521
                t(81) = 549
                t(82) = 549
                t(83) = 521
                t(84) = 549
                t(85) = 603
                t(86) = 439
                t(87) = 576
                t(88) = 713
                t(89) = 686
                t(90) = 493
                t(91) = 686
                t(92) = 494
                t(93) = 480
                t(94) = 200
                t(95) = 480
                t(96) = 549
                t(97) = 600
                t(98) = 600
                t(99) = 600
                t(100) = 600
                t(101) = 600
                t(102) = 600
                t(103) = 600
                t(104) = 600
                t(105) = 600
                t(106) = 600
                t(107) = 600
                t(108) = 600
                t(109) = 600
                t(110) = 600
                t(111) = 600
                t(112) = 600
                t(113) = 600
                t(114) = 600
                t(115) = 600
                t(116) = 600
                t(117) = 600
                t(118) = 600
                t(119) = 600
                t(120) = 600
                t(121) = 600
                t(122) = 600
                t(123) = 600
                t(124) = 600
                t(125) = 600
                t(126) = 600
                t(127) = 600
                t(128) = 600
                t(129) = 600
                t(130) = 600
                t(131) = 620
                t(132) = 247
                t(133) = 549
                t(134) = 167
                t(135) = 713
                t(136) = 500
                t(137) = 753
                t(138) = 753
                t(139) = 753
                t(140) = 753
                t(141) = 1042
                t(142) = 987
                t(143) = 603
                t(144) = 987
                t(145) = 603
                t(146) = 400
                t(147) = 549
                t(148) = 411
                t(149) = 549
                t(150) = 549
                t(151) = 713
                t(152) = 494
                t(153) = 460
                t(154) = 549
                t(155) = 549
                t(156) = 549
                t(157) = 549
                t(158) = 1000
                t(159) = 603
                t(160) = 1000
                t(161) = 658
                t(162) = 823
                t(163) = 686
                t(164) = 795
                t(165) = 987
                t(166) = 768
                t(167) = 768
                t(168) = 823
                t(169) = 768
                t(170) = 768
                t(171) = 713
                t(172) = 713
                t(173) = 713
                t(174) = 713
                t(175) = 713
                t(176) = 713
                t(177) = 713
                t(178) = 768
                t(179) = 713
                t(180) = 790
                t(181) = 790
                t(182) = 890
                t(183) = 823
                t(184) = 549
                t(185) = 250
                t(186) = 713
                t(187) = 603
                t(188) = 603
                t(189) = 1042
                t(190) = 987
                t(191) = 603
                t(192) = 987
                t(193) = 603
                t(194) = 494
                t(195) = 329
                t(196) = 790
                t(197) = 790
                t(198) = 786
                t(199) = 713
                t(200) = 384
                t(201) = 384
                t(202) = 384
                t(203) = 384
                t(204) = 384
                t(205) = 384
                t(206) = 494
                t(207) = 494
                t(208) = 494
                t(209) = 494
                t(210) = 600
                t(211) = 329
                t(212) = 274
                t(213) = 686
                t(214) = 686
                t(215) = 686
                t(216) = 384
                t(217) = 384
                t(218) = 384
                t(219) = 384
                t(220) = 384
                t(221) = 384
                t(222) = 494
                t(223) = 494
                t(224) = 494
                ' t(225), code 255, ends the 226-slot table at 600.
                t(225) = 600

                a = t

                ' 70 = 6 + 64: the Symbol base value plus the Italic bit, with /ItalicAngle -11.
                FontDescriptor.Parameters = "/Flags 70 " +
                "/FontBBox [-250 -220 1246 1005] " +
                "/MissingWidth 332 " +
                "/StemV 109 " +
                "/StemH 109 " +
                "/ItalicAngle -11 " +
                "/CapHeight 1005 " +
                "/XHeight 503 " +
                "/Ascent 1005 " +
                "/Descent -220 " +
                "/Leading 225 " +
                "/MaxWidth 1038 " +
                "/AvgWidth 600"


            ' Same 226-entry table, starting at code 30.
            Case "pdfTrueTypeFonts.TT_SymbolBoldItalic"
                ' This last Symbol face has its own BaseFont and the same 226-slot table.
                FontDescriptor.BaseFont = "TT_SymbolBoldItalic"
                ' With FirstChar 30, the loop reads a(0) for code 30 and a(225) for code 255.
                FontDescriptor.FirstChar = "30"
                FontDescriptor.LastChar = "255"
                FontDescriptor.MissingWidth = "332"

                'First Character is 30
                Dim t(225) As Integer

                'font weights are from the actual symbol.ttf file.
                t(0) = 600
                ' t(1) is code 31, as in the other Symbol tables.
                t(1) = 600
                ' t(2), code 32, is 250, and codes 30 and 31 precede it at 600.
                t(2) = 250
                t(3) = 333
                t(4) = 713
                t(5) = 500
                t(6) = 549
                t(7) = 833
                t(8) = 778
                t(9) = 439
                t(10) = 333
                t(11) = 333
                t(12) = 500
                t(13) = 549
                t(14) = 250
                t(15) = 549
                t(16) = 250
                t(17) = 278
                t(18) = 500
                t(19) = 500
                t(20) = 500
                t(21) = 500
                t(22) = 500
                t(23) = 500
                t(24) = 500
                t(25) = 500
                t(26) = 500
                t(27) = 500
                t(28) = 278
                t(29) = 278
                t(30) = 549
                t(31) = 549
                t(32) = 549
                t(33) = 444
                t(34) = 549
                t(35) = 722
                t(36) = 667
                t(37) = 722
                t(38) = 612
                t(39) = 611
                t(40) = 763
                t(41) = 603
                t(42) = 722
                t(43) = 333
                t(44) = 631
                t(45) = 722
                t(46) = 686
                t(47) = 889
                t(48) = 722
                t(49) = 722
                t(50) = 768
                t(51) = 741
                t(52) = 556
                t(53) = 592
                t(54) = 611
                t(55) = 690
                t(56) = 439
                t(57) = 768
                t(58) = 645
                t(59) = 795
                t(60) = 611
                t(61) = 333
                t(62) = 863
                t(63) = 333
                t(64) = 658
                t(65) = 500
                t(66) = 500
                t(67) = 631
                t(68) = 549
                t(69) = 549
                t(70) = 494
                t(71) = 439
                t(72) = 521
                t(73) = 411
                t(74) = 603
                t(75) = 329
                t(76) = 603
                t(77) = 549
                t(78) = 549
                t(79) = 576
                t(80) = 521
                t(81) = 549
                t(82) = 549
                t(83) = 521
                t(84) = 549
                t(85) = 603
                t(86) = 439
                t(87) = 576
                t(88) = 713
                t(89) = 686
                t(90) = 493
                t(91) = 686
                t(92) = 494
                t(93) = 480
                t(94) = 200
                t(95) = 480
                t(96) = 549
                t(97) = 600
                t(98) = 600
                t(99) = 600
                t(100) = 600
                t(101) = 600
                t(102) = 600
                t(103) = 600
                t(104) = 600
                t(105) = 600
                t(106) = 600
                t(107) = 600
                t(108) = 600
                t(109) = 600
                t(110) = 600
                t(111) = 600
                t(112) = 600
                t(113) = 600
                t(114) = 600
                t(115) = 600
                t(116) = 600
                t(117) = 600
                t(118) = 600
                t(119) = 600
                t(120) = 600
                t(121) = 600
                t(122) = 600
                t(123) = 600
                t(124) = 600
                t(125) = 600
                t(126) = 600
                t(127) = 600
                t(128) = 600
                t(129) = 600
                t(130) = 600
                t(131) = 620
                t(132) = 247
                t(133) = 549
                t(134) = 167
                t(135) = 713
                t(136) = 500
                t(137) = 753
                t(138) = 753
                t(139) = 753
                t(140) = 753
                t(141) = 1042
                t(142) = 987
                t(143) = 603
                t(144) = 987
                t(145) = 603
                t(146) = 400
                t(147) = 549
                t(148) = 411
                t(149) = 549
                t(150) = 549
                t(151) = 713
                t(152) = 494
                t(153) = 460
                t(154) = 549
                t(155) = 549
                t(156) = 549
                t(157) = 549
                t(158) = 1000
                t(159) = 603
                t(160) = 1000
                t(161) = 658
                t(162) = 823
                t(163) = 686
                t(164) = 795
                t(165) = 987
                t(166) = 768
                t(167) = 768
                t(168) = 823
                t(169) = 768
                t(170) = 768
                t(171) = 713
                t(172) = 713
                t(173) = 713
                t(174) = 713
                t(175) = 713
                t(176) = 713
                t(177) = 713
                t(178) = 768
                t(179) = 713
                t(180) = 790
                t(181) = 790
                t(182) = 890
                t(183) = 823
                t(184) = 549
                t(185) = 250
                t(186) = 713
                t(187) = 603
                t(188) = 603
                t(189) = 1042
                t(190) = 987
                t(191) = 603
                t(192) = 987
                t(193) = 603
                t(194) = 494
                t(195) = 329
                t(196) = 790
                t(197) = 790
                t(198) = 786
                t(199) = 713
                t(200) = 384
                t(201) = 384
                t(202) = 384
                t(203) = 384
                t(204) = 384
                t(205) = 384
                t(206) = 494
                t(207) = 494
                t(208) = 494
                t(209) = 494
                t(210) = 600
                t(211) = 329
                t(212) = 274
                t(213) = 686
                t(214) = 686
                t(215) = 686
                t(216) = 384
                t(217) = 384
                t(218) = 384
                t(219) = 384
                t(220) = 384
                t(221) = 384
                t(222) = 494
                t(223) = 494
                t(224) = 494
                ' t(225), code 255, is the final slot the loop reads for this face.
                t(225) = 600

                a = t

                ' 16454 = 6 + 64 + 16384, the italic and bold steps on the Symbol base value.
                FontDescriptor.Parameters = "/Flags 16454 " +
                "/FontBBox [-250 -220 1246 1005] " +
                "/MissingWidth 332 " +
                "/StemV 191 " +
                "/StemH 191 " +
                "/ItalicAngle -11 " +
                "/CapHeight 1005 " +
                "/XHeight 503 " +
                "/Ascent 1005 " +
                "/Descent -220 " +
                "/Leading 225 " +
                "/MaxWidth 1038 " +
                "/AvgWidth 600"

        End Select

        ' iIndex is 32 or 30, depending on the Case. The loop converts the same FirstChar string
        ' again when it turns a code into an index, so both conversions give the same offset: code
        ' 32 reads a(0) when FirstChar is 32 and a(2) when it is 30.
        Dim iIndex As Integer = CInt(FontDescriptor.FirstChar)
        ' iIndexMax is inclusive: the For loop also runs for code 255 itself, so the last read is
        ' a(223) or a(225).
        Dim iIndexMax As Integer = CInt(FontDescriptor.LastChar)
        ' i is the character code, not the table index; the index is i minus FirstChar.
        Dim i As Integer

        ' Runs LastChar - FirstChar + 1 times: 224 for the faces starting at 32 and 226 for
        ' Symbol.
        For i = iIndex To iIndexMax

            ' glyphCount is raised before the test below, so the break lands after the 16th, 32nd,
            ' 48th width, not after the 15th.
            glyphCount = glyphCount + 1

            ' The width for code i is read from a(i - FirstChar). Example: with FirstChar 32, code
            ' 65 reads a(33); with FirstChar 30, code 65 reads a(35). Each case's table must
            ' therefore hold exactly LastChar - FirstChar + 1 entries: 224 for 32..255 and 226 for
            ' 30..255. A shorter table throws IndexOutOfRangeException here, and a longer one has
            ' its tail left out of the output.
            FontDescriptor.Widths = FontDescriptor.Widths + a(i - CInt(FontDescriptor.FirstChar)).ToString + " "

            ' Splits the /Widths array into lines of noOfElements (16) numbers. Example: 224
            ' widths give 14 full lines, each ending in CRLF. Symbol's 226 give 14 full lines plus
            ' "600 600 " with no line break, so "]" follows on the same line. PDF treats CRLF as
            ' whitespace, so the split only affects how the file reads.
            If glyphCount = noOfElements Then
                ' The CRLF follows the trailing space of the 16th number, so a full line reads as
                ' 16 numbers, each followed by one space.
                FontDescriptor.Widths = FontDescriptor.Widths + vbCrLf
                ' Resetting to 0 starts the count for the next line. The count is not read after
                ' the loop ends.
                glyphCount = 0
            End If

        Next

        'The font object needs to include a reference
        'to the font descriptor object.

        'The font descriptor object will be the object
        'that follows the font object.
        Dim intDescriptorObject As Integer = 1
        ' The descriptor's number is worked out before the descriptor exists. It is only right if
        ' the second upDateReffenceTable call below moves intpdfObjectCount on by exactly one,
        ' with no other object numbered in between. Example: font object 12 refers to "13 0 R",
        ' and the header built at 4140 must then read "13 0 obj".
        intDescriptorObject = intDescriptorObject + intpdfObjectCount

        'Now begin with the font object itself.
        FontObjectText += "<< /Type /Font" + vbCrLf
        ' The descriptor references no /FontFile, so the face is not embedded. A viewer finds or
        ' substitutes it from /BaseFont and the descriptor metrics, which is why the Flags,
        ' heights and widths need to be right.
        FontObjectText += "/Subtype /TrueType" + vbCrLf

        'Name is obligatory
        FontObjectText += "/Name /F" + dicFontsUsed(strFontName).ToString + vbCrLf
        ' BaseFont is written as a PDF name after a slash, for example /BaseFont /TT_Arial for the
        ' regular Arial case.
        FontObjectText += "/BaseFont /" + FontDescriptor.BaseFont + vbCrLf

        'First, LastChar and widths tell PDF viewer how wide each letter is
        FontObjectText += "/FirstChar " + FontDescriptor.FirstChar + vbCrLf
        ' /FirstChar and /LastChar are written from the same two strings the loop used as its
        ' bounds, so for every Case the declared range agrees with the number of widths in the
        ' array.
        FontObjectText += "/LastChar " + FontDescriptor.LastChar + vbCrLf

        ' An indirect reference, "object generation R", to the descriptor built below. Generation
        ' is always 0 here, matching the "0 obj" headers.
        FontObjectText += "/FontDescriptor " + intDescriptorObject.ToString + " 0 R " + vbCrLf
        ' Byte codes in text drawn with this font are read through WinAnsiEncoding, so content
        ' streams must use that table's codes for the widths above to apply. The Symbol faces
        ' declare the same encoding.
        FontObjectText += "/Encoding /WinAnsiEncoding" + vbCrLf
        ' The array opens on a line of its own. Its first number is the width of the FirstChar
        ' code and its last is the width of code 255.
        FontObjectText += "/Widths [" + vbCrLf
        ' The Widths text already ends in a space or CRLF, so "]" can follow with no separator.
        FontObjectText += FontDescriptor.Widths
        ' "]" closes /Widths and ">>" closes the font dictionary on the same line.
        FontObjectText += "] >>" + vbCrLf
        ' endobj and its CRLF end the font object; text appended after this point belongs to the
        ' descriptor.
        FontObjectText += "endobj" + vbCrLf

        'Every new object in the file must have a reference
        'to it's byte offset in the completed file.
        'intPdfObjectCount keeps a running count of the
        'number of objects created. Calls to updatereferetabler
        'are used to set the point in the "marker" array to
        'the correct place in the file. See the notes
        'embedded in the sub for more details.

        ' The font object's text is not in FileText yet: the descriptor starts after it.
        Call upDateReffenceTable(FontObjectText.Length)

        ' Counts descriptors across all calls, one per font loaded.
        intFontDescriptorCount = intFontDescriptorCount + 1

        ' This header reads intpdfObjectCount after the second table update. It has to equal the
        ' number put into /FontDescriptor at 4121, or the font object points at the wrong object.
        FontObjectText = FontObjectText + intpdfObjectCount.ToString + " 0 obj" + vbCrLf
        ' The descriptor dictionary stays on one line: /Type, /FontName and all the Parameters
        ' keys run together, and only the closing ">>" is followed by CRLF.
        FontObjectText += "<< /Type /FontDescriptor"

        ' No space is needed before "/FontName" or before the Parameters that follow, since each
        ' begins with "/".
        FontObjectText = FontObjectText + "/FontName /" + FontDescriptor.BaseFont
        ' ">>" can follow the last value directly because ">" is a PDF delimiter.
        FontObjectText = FontObjectText + FontDescriptor.Parameters + ">>" + vbCrLf
        ' The returned text ends with CRLF after endobj, so whatever the caller appends next
        ' starts on a new line.
        FontObjectText += "endobj" + vbCrLf

        ' Returns the font object followed by its descriptor, in object-number order. The caller
        ' writes them as one block.
        Return FontObjectText

    End Function

    'oooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooo
    'oooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooooo




End Class
