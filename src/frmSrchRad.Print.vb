' Prints a one-page search worksheet from the form's current state. The PrintPage handler draws
' header and footer rules with fixed labels, then one of three layouts chosen by PlotType: 1 for a
' datum plot, 2 for a route trapezoid, 3 for a route buffer. Values are read directly from the
' form's controls, from the arrays DatumLat/DatumLong, DRteLats/DrteLons, SearchRadius and
' Lat/Lon, and from distance, bearing and coordinate helpers, so all of these must be filled
' before printing starts. Fonts and the brush are created on each call and disposed at the end.
' HasMorePages is never set, so each print job stops after this single page.
Imports System.Drawing.Printing
Partial Public Class frmSrchRad
    Inherits System.Windows.Forms.Form

    Private Sub PrtDoc_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrtDoc.PrintPage
        Dim LkpFnt As Font = New Font("Arial", 12, FontStyle.Underline)
        Dim LkpFntCont As Font = New Font("Arial", 12, FontStyle.Regular)
        Dim LkpFntNote As Font = New Font("Arial", 12, FontStyle.Underline)
        Dim CaFnt As Font = New Font("Arial", 11, FontStyle.Regular)
        Dim HeadFntLight As Font = New Font("Arial", 9, FontStyle.Regular)
        Dim HeadFntBold As Font = New Font("Arial", 9, FontStyle.Bold)
        Dim PlotTypeFnt As Font = New Font("Arial", 14, FontStyle.Regular)
        Dim cx, cy, cwdth As Single
        Dim MyBrush As New SolidBrush(Color.Black)
        Dim LatS As String
        ' The MeasureString results are stored in these Integers, so the SizeF widths and heights
        ' are rounded to whole units.
        Dim PgHght, lm, rm, PgWdth, tm, bm, chgt, strwdth, strhgt, lkpposX, lkpposY As Integer
        Dim DriftStr As String
        Dim Brg As Integer
        Dim cnt As Integer
        Dim Rd, Dist As Single
        Dim LkpLeft, LkpRight As Integer
        Dim DuPd As Rectangle

        ' The margins and the paper size are in hundredths of an inch, which is also the default
        ' drawing unit on a printer Graphics, so they are used as coordinates without conversion.
        Dim margins As System.Drawing.Printing.Margins = Me.PrtDoc.DefaultPageSettings.Margins
        lm = margins.Left
        rm = margins.Right
        tm = margins.Top
        bm = margins.Bottom
        margins = Nothing

        Dim pagesize As System.Drawing.Printing.PaperSize = Me.PrtDoc.DefaultPageSettings.PaperSize
        ' For example, an 850 x 1100 sheet with 100 on every margin gives PgWdth 650 and PgHght
        ' 900.
        PgWdth = pagesize.Width - lm - rm
        PgHght = pagesize.Height - tm - bm
        pagesize = Nothing

        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        ' Draws the header rule 15 units below the top margin. PgWdth + rm equals the paper width
        ' minus lm, which is 750 in the example.
        e.Graphics.DrawLine(Pens.Black, lm, tm + 15, PgWdth + rm, tm + 15)
        ' bm + PgHght equals the paper height minus tm, so with 100 margins on 1100 the footer
        ' rule is at y 1000.
        e.Graphics.DrawLine(Pens.Black, lm, bm + PgHght, PgWdth + rm, bm + PgHght)

        strwdth = e.Graphics.MeasureString("SAR Calculator", HeadFntLight).Width
        strhgt = e.Graphics.MeasureString("SAR Calculator", HeadFntLight).Height
        ' Places the text so that it ends at the right end of the rule and its bottom sits on the
        ' rule (y = tm + 15 - strhgt).
        e.Graphics.DrawString("SAR Calculator", HeadFntLight, Brushes.Black, PgWdth + rm - strwdth, tm + 15 - strhgt)

        ' Reuses the height measured for the right-hand label, so both header labels share one
        ' line.
        e.Graphics.DrawString("Worksheet 4", HeadFntBold, Brushes.Black, lm, tm + 15 - strhgt)

        strwdth = e.Graphics.MeasureString("Created: " & Date.Today, HeadFntLight).Width
        strhgt = e.Graphics.MeasureString("Created: " & Date.Today, HeadFntLight).Height
        ' Date.Today is midnight, so VB's string conversion shows only the date. The footer text
        ' starts 5 units below the bottom rule.
        e.Graphics.DrawString("Created: " & Date.Today, HeadFntLight, Brushes.Black, lm, bm + PgHght + 5)

        strwdth = e.Graphics.MeasureString("Page 1 of 1", HeadFntLight).Width
        strhgt = e.Graphics.MeasureString("Page 1 of 1", HeadFntLight).Height
        ' The page text is fixed because only one page is ever printed. It is right-aligned to the
        ' same edge as the header label.
        e.Graphics.DrawString("Page 1 of 1", HeadFntLight, Brushes.Black, PgWdth + rm - strwdth, bm + PgHght + 5)

        ' X of the value column that sits beside each label: (650 + 100) / 2 = 375 in the example.
        cwdth = (PgWdth + lm) / 2

        ' Any PlotType other than 1, 2 or 3 prints only the header and footer.
        Select Case PlotType
            Case 1 'datum plot
                cy = tm + 20
                ' Centres the title by taking half its measured width off the page centre, and
                ' draws it one line height below cy.
                cx = PgWdth / 2 + lm
                strwdth = e.Graphics.MeasureString("STAGE 3 DATUM PLOT", PlotTypeFnt).Width / 2
                strhgt = e.Graphics.MeasureString("STAGE 3 DATUM PLOT", PlotTypeFnt).Height
                e.Graphics.DrawString("STAGE 3 DATUM PLOT", PlotTypeFnt, Brushes.Black, cx - strwdth, cy + strhgt)

                ' Moves below the title plus one blank line and a gap of 20 units. The labels then
                ' restart at the left margin.
                cy = cy + (strhgt * 2) + 20
                cx = lm

                e.Graphics.DrawString("Search Area Size (SQNM):", LkpFntCont, Brushes.Black, cx, cy)
                e.Graphics.DrawString(lblArea.Text, LkpFntCont, Brushes.Black, cwdth, cy)
                e.Graphics.DrawString("LKP DTG:", LkpFntCont, Brushes.Black, cx, cy + 30)
                ' The time value is printed only when CheckDate2 accepts the text. Otherwise the
                ' label stays with a blank value.
                If CheckDate2(txtLKPDTG.Text) = True Then
                    e.Graphics.DrawString(txtLKPDTG.Text & " UTC", LkpFntCont, Brushes.Black, cwdth, cy + 30)
                End If
                e.Graphics.DrawString("Factors", LkpFntNote, Brushes.Black, cx, cy + 80)

                ' Val reads only the leading number in each box, so 2.5 and 1.25 give "3.75".
                LatS = Format(Val(txtFEx.Text) + Val(txtFEy.Text), "##.##")
                e.Graphics.DrawString("Combined Fixed Errors:", LkpFntCont, Brushes.Black, cx, cy + 110)
                e.Graphics.DrawString(LatS & "nm", LkpFntCont, Brushes.Black, cwdth, cy + 110)
                e.Graphics.DrawString("Search Safety Factor applied:", LkpFntCont, Brushes.Black, cx, cy + 140)
                e.Graphics.DrawString(cmbSF.SelectedItem, LkpFntCont, Brushes.Black, cwdth, cy + 140)
                e.Graphics.DrawString("Search Datum Plot", LkpFntNote, Brushes.Black, cx, cy + 180)
                e.Graphics.DrawString("Datum Position:", LkpFntCont, Brushes.Black, cx, cy + 210)
                e.Graphics.DrawString(lblDatum.Text, LkpFntCont, Brushes.Black, cwdth, cy + 210)
                e.Graphics.DrawString("Search Radius:", LkpFntCont, Brushes.Black, cx, cy + 240)
                e.Graphics.DrawString(lblRad.Text, LkpFntCont, Brushes.Black, cwdth, cy + 240)

                ' Fixed 300 x 300 circle at y 550. With PgWdth 650 and lm 100, X = 325 - 50 = 275,
                ' and its centre x of 425 is also the page centre.
                DuPd.X = (PgWdth / 2) - (lm / 2)
                DuPd.Y = 550
                DuPd.Width = 300
                DuPd.Height = 300
                e.Graphics.DrawEllipse(Pens.Black, DuPd)
                ' Blue radius line from the circle's centre to its right edge, labelled with the
                ' radius text just above it.
                e.Graphics.DrawLine(Pens.Blue, DuPd.X + 150, DuPd.Y + 150, DuPd.X + 300, DuPd.Y + 150)
                e.Graphics.DrawString(lblRad.Text, CaFnt, MyBrush, DuPd.X + 220, DuPd.Y + 130)
                e.Graphics.DrawString("Datum", CaFnt, MyBrush, DuPd.X + 125, DuPd.Y + 160)
                ' Redraws the rectangle as a 4 x 4 dot centred on the circle: 550 + 150 - 2 = 698
                ' and X + 150 - 2.
                DuPd.Y = 698
                DuPd.X = DuPd.X + 148
                DuPd.Width = 4
                DuPd.Height = 4
                e.Graphics.DrawEllipse(Pens.Black, DuPd)
            Case 2 'route trapezoid plot
                cy = tm + 20
                cx = PgWdth / 2 + lm
                strwdth = e.Graphics.MeasureString("ROUTE TRAPEZOID", PlotTypeFnt).Width / 2
                strhgt = e.Graphics.MeasureString("ROUTE TRAPEZOID", PlotTypeFnt).Height
                e.Graphics.DrawString("ROUTE TRAPEZOID", PlotTypeFnt, Brushes.Black, cx - strwdth, cy + strhgt)

                cy = cy + (strhgt * 2) + 20
                cx = lm
                ' (PgWdth / 2 + lm / 2) is algebraically the same as the shared value column, 375
                ' in the example.
                cwdth = (PgWdth / 2 + lm / 2)

                e.Graphics.DrawString("LKP Position:", LkpFntCont, Brushes.Black, cx, cy)
                e.Graphics.DrawString(txtLat.Text & cmbLat.SelectedItem & "  " & txtLong.Text & cmbLong.SelectedItem, LkpFntCont, Brushes.Black, cwdth, cy)
                e.Graphics.DrawString("DTG at LKP:", LkpFntCont, Brushes.Black, cx, cy + 30)
                If CheckDate2(txtLKPDTG.Text) = True Then
                    e.Graphics.DrawString(txtLKPDTG.Text & " UTC", LkpFntCont, Brushes.Black, cwdth, cy + 30)
                End If

                ' Pulls the following rows up by 30 units, because this layout has no area row
                ' before the factors.
                cy = cy - 30
                ' Route length in nautical miles between datum 1 and datum 2. Arguments go as both
                ' latitudes, then both longitudes.
                Dist = DistRadtoNM(Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2)))

                e.Graphics.DrawString("Number of Datum Plots: ", LkpFntCont, Brushes.Black, cx, cy + 110)
                e.Graphics.DrawString("2", LkpFntCont, Brushes.Black, cwdth, cy + 110)
                e.Graphics.DrawString("Route Track Miles: ", LkpFntCont, Brushes.Black, cx, cy + 140)
                e.Graphics.DrawString(Format(Dist, "#,##0.0") & " nm", LkpFntCont, Brushes.Black, cwdth, cy + 140)
                e.Graphics.DrawString("Factors", LkpFntNote, Brushes.Black, cx, cy + 190)
                e.Graphics.DrawString("Combined Fixed Errors: ", LkpFntCont, Brushes.Black, cx, cy + 220)

                ' Adds a drift error of numDre percent of the route length to the fixed errors: 1
                ' + 1 + 200 × 5 / 100 = 12.
                LatS = Format(Val(txtFEx.Text) + Val(txtFEy.Text) + (Dist * Convert.ToSingle(numDre.Value / 100)), "##.##")
                e.Graphics.DrawString(LatS & "nm", LkpFntCont, Brushes.Black, cwdth, cy + 220)
                e.Graphics.DrawString("Search Safety Factor applied: ", LkpFntCont, Brushes.Black, cx, cy + 250)
                e.Graphics.DrawString(cmbSF.SelectedItem, LkpFntCont, Brushes.Black, cwdth, cy + 250)
                e.Graphics.DrawString("Search Datum Plot", LkpFntNote, Brushes.Black, cx, cy + 300)
                ' Offsets cy so that the loop's first row (cy + 30) lands 40 units below the
                ' "Search Datum Plot" heading.
                cy = cy + 310

                cnt = 0

                ' Always prints two datums. Each one takes two rows and advances cy by 90.
                For i As Integer = 1 To 2
                    e.Graphics.DrawString("Datum " & i & ": ", LkpFntCont, Brushes.Black, cx, cy + 30)
                    e.Graphics.DrawString(DRteLats(i) & "  " & DrteLons(i), LkpFntCont, Brushes.Black, cwdth, cy + 30)
                    e.Graphics.DrawString("Search Radius: ", LkpFntCont, Brushes.Black, cx, cy + 60)
                    e.Graphics.DrawString(SearchRadius(i) & "nm", LkpFntCont, Brushes.Black, cwdth, cy + 60)
                    cy = cy + 90
                Next
                e.Graphics.DrawString("Route Trapezoid: ", LkpFntNote, Brushes.Black, cx, cy + 30)

                ' The bearing from datum 1 to datum 2 is passed with both radii to DriftedRoute.
                ' The text it returns is printed as is in the value column.
                Brg = BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
                DriftStr = DriftedRoute(DatumLat(1), DatumLong(1), DatumLat(2), DatumLong(2), SearchRadius(1), SearchRadius(2), Brg, 3)
                e.Graphics.DrawString(DriftStr, LkpFntCont, Brushes.Black, cwdth, cy + 30)
            Case 3 'route buffer
                cy = tm + 20
                cx = PgWdth / 2 + lm
                strwdth = e.Graphics.MeasureString("ROUTE BUFFER", PlotTypeFnt).Width / 2
                strhgt = e.Graphics.MeasureString("ROUTE BUFFER", PlotTypeFnt).Height
                e.Graphics.DrawString("ROUTE BUFFER", PlotTypeFnt, Brushes.Black, cx - strwdth, cy + strhgt)

                cy = cy + (strhgt * 2) + 20
                cx = lm
                cwdth = (PgWdth / 2 + lm / 2)

                e.Graphics.DrawString("DTG at LKP: ", LkpFntCont, Brushes.Black, cx, cy)
                ' This layout checks and prints the second date box (txtLKPDTG2), not the one used
                ' by the other two layouts.
                If CheckDate2(txtLKPDTG2.Text) = True Then
                    e.Graphics.DrawString(txtLKPDTG2.Text & " UTC", LkpFntCont, Brushes.Black, cwdth, cy)
                End If

                'route track miles and bearing
                Dist = DistRadtoNM(Distance(Lat(1), Lat(2), Lon(1), Lon(2)))
                ' Takes off the before and after buffers, so a 100 nm leg with 5 + 5 buffers is
                ' shown as 90.
                Dist = Dist - (Val(txtBuffBefore.Text) + Val(txtBuffAfter.Text))
                Brg = BrgPtToPt(Lat(1), Lat(2), Lon(1), Lon(2))

                e.Graphics.DrawString("Route Bearing / Distance:", LkpFntCont, Brushes.Black, cx, cy + 30)
                ' "000" zero-pads the bearing, so 45 prints as "045".
                e.Graphics.DrawString(Format(Brg, "000") & " (T) / " & Format(Dist, "#,###.#") & "nm", LkpFntCont, Brushes.Black, cwdth, cy + 30)

                e.Graphics.DrawString("Buffer Either Side:", LkpFntCont, Brushes.Black, cx, cy + 60)
                e.Graphics.DrawString(txtBuffer.Text & "nm", LkpFntCont, Brushes.Black, cwdth, cy + 60)
                e.Graphics.DrawString("Buffer Before:", LkpFntCont, Brushes.Black, cx, cy + 90)
                e.Graphics.DrawString(Format(Val(txtBuffBefore.Text), "#0.#") & "nm", LkpFntCont, Brushes.Black, cwdth, cy + 90)
                e.Graphics.DrawString("Buffer After:", LkpFntCont, Brushes.Black, cx, cy + 120)
                e.Graphics.DrawString(Format(Val(txtBuffAfter.Text), "#0.#") & "nm", LkpFntCont, Brushes.Black, cwdth, cy + 120)

                e.Graphics.DrawString("Search Area Dimensions:", LkpFntCont, Brushes.Black, cx, cy + 150)
                e.Graphics.DrawString(lblBuff1.Text, LkpFntCont, Brushes.Black, cwdth, cy + 150)
                e.Graphics.DrawString("Search Area SQNM:", LkpFntCont, Brushes.Black, cx, cy + 180)
                e.Graphics.DrawString(lblBuff2.Text, LkpFntCont, Brushes.Black, cwdth, cy + 180)
                e.Graphics.DrawString("Centre of Search Area:", LkpFntCont, Brushes.Black, cx, cy + 210)
                e.Graphics.DrawString(lblBuff3.Text, LkpFntCont, Brushes.Black, cwdth, cy + 210)

                e.Graphics.DrawString("Bounded Search Area Coordinates;", LkpFntCont, Brushes.Black, cx, cy + 250)


                Dim LatConv, LongConv As String

                ' Corner 1 is the buffer distance from the first route point along RevBrg(Brg -
                ' 90). The loop splits the returned text at a comma into latitude and longitude.
                ' If there are several commas the last one wins, and with no comma the previous
                ' values are kept.
                DriftStr = BrgDistToDeg(Lat(1), Lon(1), DegToRad(RevBrg(Brg - 90)), DistNMtoRad(txtBuffer.Text))
                For p As Integer = 1 To Len(DriftStr)
                    If Mid(DriftStr, p, 1) = "," Then
                        LatConv = ConvLatDecDeg((Mid(DriftStr, 1, p - 1)))
                        LongConv = ConvLonDecDeg((Mid(DriftStr, p + 1, Len(DriftStr) - (p))))
                    End If
                Next
                e.Graphics.DrawString("1) " & LatConv & "   " & LongConv, LkpFntCont, Brushes.Black, cx, cy + 270)


                ' Corner 2 uses the same start point on the opposite side, RevBrg(Brg + 90).
                DriftStr = BrgDistToDeg(Lat(1), Lon(1), DegToRad(RevBrg(Brg + 90)), DistNMtoRad(txtBuffer.Text))
                For p As Integer = 1 To Len(DriftStr)
                    If Mid(DriftStr, p, 1) = "," Then
                        LatConv = ConvLatDecDeg((Mid(DriftStr, 1, p - 1)))
                        LongConv = ConvLonDecDeg((Mid(DriftStr, p + 1, Len(DriftStr) - (p))))
                    End If
                Next
                e.Graphics.DrawString("2) " & LatConv & "   " & LongConv, LkpFntCont, Brushes.Black, cx, cy + 290)

                ' Corners 3 and 4 are offset from the second route point, using Brg ∓ 90 directly
                ' without RevBrg.
                DriftStr = BrgDistToDeg(Lat(2), Lon(2), DegToRad(Brg - 90), DistNMtoRad(txtBuffer.Text))
                For p As Integer = 1 To Len(DriftStr)
                    If Mid(DriftStr, p, 1) = "," Then
                        LatConv = ConvLatDecDeg((Mid(DriftStr, 1, p - 1)))
                        LongConv = ConvLonDecDeg((Mid(DriftStr, p + 1, Len(DriftStr) - (p))))
                    End If
                Next
                e.Graphics.DrawString("3) " & LatConv & "   " & LongConv, LkpFntCont, Brushes.Black, cx, cy + 310)

                DriftStr = BrgDistToDeg(Lat(2), Lon(2), DegToRad(Brg + 90), DistNMtoRad(txtBuffer.Text))
                For p As Integer = 1 To Len(DriftStr)
                    If Mid(DriftStr, p, 1) = "," Then
                        LatConv = ConvLatDecDeg((Mid(DriftStr, 1, p - 1)))
                        LongConv = ConvLonDecDeg((Mid(DriftStr, p + 1, Len(DriftStr) - (p))))
                    End If
                Next
                e.Graphics.DrawString("4) " & LatConv & "   " & LongConv, LkpFntCont, Brushes.Black, cx, cy + 330)
        End Select

        ' Only the objects created in this call are disposed. Pens.Black and Brushes.Black are
        ' shared system objects and are left alone.
        LkpFnt.Dispose()
        LkpFntCont.Dispose()
        LkpFntNote.Dispose()
        CaFnt.Dispose()
        HeadFntLight.Dispose()
        HeadFntBold.Dispose()
        PlotTypeFnt.Dispose()
        MyBrush.Dispose()
    End Sub
End Class
