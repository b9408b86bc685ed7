Partial Public Class frmCompute
    Inherits System.Windows.Forms.Form

#Region "Factor"

    ''' <summary>
    ''' Converts txtQty from the unit in Resolve(1) to the unit in Resolve(2) within the ConvFact
    ''' category, writing to lblAnswer (and lblAnswer2 for coordinates). A pair with no matching
    ''' branch, including the same unit on both sides, leaves the previous answer shown.
    ''' </summary>
    Public Sub CalcFactor()
        ' Each category below sits in its own If rather than an ElseIf chain, so every test runs.
        ' ConvFact holds one string, so only the matching block does any work, and an unknown
        ' category falls through all of them and changes nothing.
        Try
            ' Single keeps about seven significant digits. Assigning txtQty.Text to it relies on
            ' implicit string conversion, so empty or non-numeric text throws and reaches the
            ' outer handler.
            Dim quantity As Single

            ' Within a category, Resolve(1) picks the source unit through Select Case, and
            ' Resolve(2) is then tested by a run of independent Ifs, so at most one assignment to
            ' lblAnswer fires. A source unit that matches no Case has no Case Else and is ignored.
            If ConvFact = "Distance / Speed" Then

                ' quantity is read inside each category block, not once above, so the Coordinates
                ' block never touches txtQty and works even when that box is empty. The text is
                ' rounded to Single on assignment: 123456789 is stored as 123456792.
                quantity = txtQty.Text
                Select Case Resolve(1)
                    ' Each factor is a Double literal, so quantity is widened and the product is
                    ' Double; only the input itself carries Single rounding.
                    Case "Kilometre"
                        ' "###.##" prints no leading zero and rounds to two decimals: 0.5 km gives
                        ' ".27" nautical miles. Results under 0.005 lose every significant digit.
                        ' Integer digits are not capped: 5 km gives 16404.2 feet.
                        If Resolve(2) = "Nautical Mile" Then lblAnswer.Text = Format((quantity * 0.539957), "###.##")
                        ' 0.621371 is the reciprocal of 1.609344 km per statute mile, so 10 km
                        ' gives 6.21 statute miles.
                        If Resolve(2) = "Statute Mile" Then lblAnswer.Text = Format((quantity * 0.621371), "###.##")
                        If Resolve(2) = "Metre" Then lblAnswer.Text = Format((quantity * 1000), "###.##")
                        If Resolve(2) = "Feet" Then lblAnswer.Text = Format((quantity * 3280.84), "###.##")

                    ' This case rests on 1852 metres per nautical mile: 1.852 km, and 6076.12 feet
                    ' is 1852 / 0.3048.
                    Case "Nautical Mile"
                        If Resolve(2) = "Kilometre" Then lblAnswer.Text = Format((quantity * 1.852), "###.##")
                        If Resolve(2) = "Statute Mile" Then lblAnswer.Text = Format((quantity * 1.15078), "###.##")
                        If Resolve(2) = "Metre" Then lblAnswer.Text = Format((quantity * 1852), "###.##")
                        If Resolve(2) = "Feet" Then lblAnswer.Text = Format((quantity * 6076.12), "###.##")

                    Case "Statute Mile"
                        If Resolve(2) = "Kilometre" Then lblAnswer.Text = Format((quantity * 1.609344), "###.##")
                        If Resolve(2) = "Nautical Mile" Then lblAnswer.Text = Format((quantity * 0.868976), "###.##")
                        If Resolve(2) = "Metre" Then lblAnswer.Text = Format((quantity * 1609.34), "###.##")
                        ' 5280 feet per statute mile, so 3 statute miles shows 15840.
                        If Resolve(2) = "Feet" Then lblAnswer.Text = Format((quantity * 5280), "###.##")

                    Case "Metre"
                        If Resolve(2) = "Kilometre" Then lblAnswer.Text = Format((quantity * 0.001), "###.##")
                        ' 0.000539956803 is 1 / 1852 and 0.000621371 on the next line is 1 /
                        ' 1609.344, the reciprocals of the metre factors in the Nautical Mile and
                        ' Statute Mile cases.
                        If Resolve(2) = "Nautical Mile" Then lblAnswer.Text = Format((quantity * 0.000539956803), "###.##")
                        If Resolve(2) = "Statute Mile" Then lblAnswer.Text = Format((quantity * 0.000621371), "###.##")
                        If Resolve(2) = "Feet" Then lblAnswer.Text = Format((quantity * 3.28084), "###.##")

                    Case "Feet"
                        If Resolve(2) = "Kilometre" Then lblAnswer.Text = Format((quantity * 0.0003048), "###.##")
                        ' 0.000164578834 is 0.3048 / 1852, the metres in a foot over the metres in
                        ' a nautical mile.
                        If Resolve(2) = "Nautical Mile" Then lblAnswer.Text = Format((quantity * 0.000164578834), "###.##")
                        ' 0.000189394 is 1 / 5280.
                        If Resolve(2) = "Statute Mile" Then lblAnswer.Text = Format((quantity * 0.000189394), "###.##")
                        If Resolve(2) = "Metre" Then lblAnswer.Text = Format((quantity * 0.3048), "###.##")

                End Select
            End If

            ' A fathom here is six feet, 72 inches or 1.8288 metres, and the other factors in this
            ' block follow from 2.54 cm per inch.
            If ConvFact = "Measurements" Then

                quantity = txtQty.Text
                Select Case Resolve(1)
                    Case "Inch"
                        If Resolve(2) = "Centimeter" Then lblAnswer.Text = Format((quantity * 2.54), "###.##")
                        If Resolve(2) = "Metre" Then lblAnswer.Text = Format((quantity * 0.0254), "###.##")
                        If Resolve(2) = "Feet" Then lblAnswer.Text = Format((quantity * 0.083333), "###.##")
                        ' 0.0138888889 is 1 / 72, so 36 inches gives ".5" fathom under the
                        ' "###.##" pattern.
                        If Resolve(2) = "Fathom" Then lblAnswer.Text = Format((quantity * 0.0138888889), "###.##")

                    Case "Centimeter"
                        If Resolve(2) = "Inch" Then lblAnswer.Text = Format((quantity * 0.393701), "###.##")
                        If Resolve(2) = "Metre" Then lblAnswer.Text = Format((quantity * 0.01), "###.##")
                        If Resolve(2) = "Feet" Then lblAnswer.Text = Format((quantity * 0.0328084), "###.##")
                        ' 0.00546806649 is 1 / 182.88.
                        If Resolve(2) = "Fathom" Then lblAnswer.Text = Format((quantity * 0.00546806649), "###.##")

                    Case "Feet"
                        If Resolve(2) = "Inch" Then lblAnswer.Text = Format((quantity * 12), "###.##")
                        If Resolve(2) = "Centimeter" Then lblAnswer.Text = Format((quantity * 30.48), "###.##")
                        If Resolve(2) = "Metre" Then lblAnswer.Text = Format((quantity * 0.3048), "###.##")
                        ' 0.166666667 is 1 / 6.
                        If Resolve(2) = "Fathom" Then lblAnswer.Text = Format((quantity * 0.166666667), "###.##")

                    Case "Metre"
                        If Resolve(2) = "Inch" Then lblAnswer.Text = Format((quantity * 39.3701), "###.##")
                        If Resolve(2) = "Centimeter" Then lblAnswer.Text = Format((quantity * 100), "###.##")
                        If Resolve(2) = "Feet" Then lblAnswer.Text = Format((quantity * 3.28084), "###.##")
                        ' 0.546806649 is 1 / 1.8288, so 10 metres gives 5.47 fathoms.
                        If Resolve(2) = "Fathom" Then lblAnswer.Text = Format((quantity * 0.546806649), "###.##")

                    Case "Fathom"
                        If Resolve(2) = "Inch" Then lblAnswer.Text = Format((quantity * 72), "###.##")
                        If Resolve(2) = "Centimeter" Then lblAnswer.Text = Format((quantity * 182.88), "###.##")
                        If Resolve(2) = "Metre" Then lblAnswer.Text = Format((quantity * 1.8288), "###.##")
                        If Resolve(2) = "Feet" Then lblAnswer.Text = Format((quantity * 6), "###.##")

                End Select
            End If

            ' Weight factors rest on 0.453592 kg per pound and 16 ounces per pound.
            If ConvFact = "Weight" Then
                quantity = txtQty.Text
                Select Case Resolve(1)
                    Case "Kilogram"
                        If Resolve(2) = "Ounce" Then lblAnswer.Text = Format((quantity * 35.274), "###.##")
                        If Resolve(2) = "Gram" Then lblAnswer.Text = Format((quantity * 1000), "###.##")
                        ' 2.205 lb per kg is a rounder figure than the 0.00220462 per gram used
                        ' below; after two-decimal rounding, 10 kg and 10000 g both show 22.05 lb.
                        If Resolve(2) = "Pound" Then lblAnswer.Text = Format((quantity * 2.205), "###.##")

                    Case "Pound"
                        If Resolve(2) = "Ounce" Then lblAnswer.Text = Format((quantity * 16), "###.##")
                        If Resolve(2) = "Gram" Then lblAnswer.Text = Format((quantity * 453.592), "###.##")
                        If Resolve(2) = "Kilogram" Then lblAnswer.Text = Format((quantity * 0.453592), "###.##")


                    Case "Gram"
                        ' 0.035274 is the 35.274 ounces per kilogram scaled down to one gram.
                        If Resolve(2) = "Ounce" Then lblAnswer.Text = Format((quantity * 0.035274), "###.##")
                        If Resolve(2) = "Kilogram" Then lblAnswer.Text = Format((quantity * 0.001), "###.##")
                        If Resolve(2) = "Pound" Then lblAnswer.Text = Format((quantity * 0.00220462), "###.##")

                    Case "Ounce"
                        If Resolve(2) = "Gram" Then lblAnswer.Text = Format((quantity * 28.3495), "###.##")
                        If Resolve(2) = "Kilogram" Then lblAnswer.Text = Format((quantity * 0.0283495), "###.##")
                        ' 0.0625 is 1 / 16.
                        If Resolve(2) = "Pound" Then lblAnswer.Text = Format((quantity * 0.0625), "###.##")

                End Select
            End If

            ' Volume results use "###.0##", which allows up to three decimals, one more than the
            ' distance, measurement and weight results.
            If ConvFact = "Volume" Then
                quantity = txtQty.Text
                Select Case Resolve(1)

                    Case "USG"
                        ' "###.0##" forces at least one decimal place: 10 USG gives 37.85 litres,
                        ' and 2 litres gives ".528" USG.
                        If Resolve(2) = "Imp. Gallon" Then lblAnswer.Text = Format(quantity * 0.833, "###.0##")
                        If Resolve(2) = "Litre" Then lblAnswer.Text = Format(quantity * 3.785, "###.0##")

                    Case "Imp. Gallon"
                        If Resolve(2) = "Litre" Then lblAnswer.Text = Format(quantity * 4.546, "###.0##")
                        ' 1.201 US gallons per imperial gallon: 5 imperial gallons gives 6.005.
                        If Resolve(2) = "USG" Then lblAnswer.Text = Format(quantity * 1.201, "###.0##")

                    Case "Litre"
                        If Resolve(2) = "USG" Then lblAnswer.Text = Format(quantity * 0.264, "###.0##")
                        ' 0.22 imperial gallons per litre: 10 litres gives 2.2.
                        If Resolve(2) = "Imp. Gallon" Then lblAnswer.Text = Format(quantity * 0.22, "###.0##")

                End Select
            End If

            ' Each unit here converts only to units of the same fuel; a pairing of an Avtur unit
            ' with an Avgas unit has no branch and leaves the answer unchanged.
            If ConvFact = "Spec. Gravity" Then
                quantity = txtQty.Text
                Select Case Resolve(1)

                    Case "Avtur Lb"
                        ' Avtur constants used throughout: 2.2 lb per kg, 1.78 lb per litre, 0.8
                        ' kg per litre, 3.785 litres per USG.
                        If Resolve(2) = "Avtur Kg" Then lblAnswer.Text = Format(quantity / 2.2, "###.0##")
                        ' 1000 lb / 1.78 gives 561.798 litres.
                        If Resolve(2) = "Avtur Ltr" Then lblAnswer.Text = Format(quantity / 1.78, "###.0##")
                        ' These USG branches divide txtQty.Text directly rather than quantity, so
                        ' the arithmetic runs in Double. For 1000 lb: 1000 / 1.78 / 3.785 =
                        ' 148.427.
                        If Resolve(2) = "Avtur USG" Then lblAnswer.Text = Format(Val(txtQty.Text / 1.78 / 3.785), "###.0##")

                    Case "Avtur Kg"
                        ' 100 kg × 2.2 gives 220.0 lb.
                        If Resolve(2) = "Avtur Lb" Then lblAnswer.Text = Format(quantity * 2.2, "###.0##")
                        ' 100 kg / 0.8 kg per litre gives 125.0 litres.
                        If Resolve(2) = "Avtur Ltr" Then lblAnswer.Text = Format(quantity / 0.8, "###.0##")
                        ' 1000 kg / 0.8 / 3.785 gives 330.251 USG.
                        If Resolve(2) = "Avtur USG" Then lblAnswer.Text = Format(Val(txtQty.Text / 0.8 / 3.785), "###.0##")


                    Case "Avtur Ltr"
                        If Resolve(2) = "Avtur Lb" Then lblAnswer.Text = Format(quantity * 1.78, "###.0##")
                        If Resolve(2) = "Avtur Kg" Then lblAnswer.Text = Format(quantity * 0.8, "###.0##")
                        ' 100 litres / 3.785 gives 26.42 USG, with trailing zeros dropped by the
                        ' "#" places.
                        If Resolve(2) = "Avtur USG" Then lblAnswer.Text = Format(Val(txtQty.Text / 3.785), "###.0##")

                    Case "Avtur USG"
                        ' Both constants are applied, litres per USG and then lb per litre: 10 USG
                        ' gives 67.373 lb.
                        If Resolve(2) = "Avtur Lb" Then lblAnswer.Text = Format(quantity * 1.78 * 3.785, "###.0##")
                        If Resolve(2) = "Avtur Kg" Then lblAnswer.Text = Format(quantity * 0.8 * 3.785, "###.0##")
                        If Resolve(2) = "Avtur Ltr" Then lblAnswer.Text = Format(quantity * 3.785, "###.0##")

                    Case "Avgas Ltr"
                        ' Avgas constants used throughout: 1.58 lb per litre, 0.71 kg per litre,
                        ' 2.205 lb per kg.
                        If Resolve(2) = "Avgas Lb" Then lblAnswer.Text = Format(quantity * 1.58, "###.0##")
                        ' 100 litres of Avgas gives 158.0 lb and 71.0 kg.
                        If Resolve(2) = "Avgas Kg" Then lblAnswer.Text = Format(quantity * 0.71, "###.0##")
                        If Resolve(2) = "Avgas USG" Then lblAnswer.Text = Format(Val(txtQty.Text / 3.785), "###.0##")

                    Case "Avgas Lb"
                        If Resolve(2) = "Avgas Ltr" Then lblAnswer.Text = Format(quantity / 1.58, "###.0##")
                        If Resolve(2) = "Avgas Kg" Then lblAnswer.Text = Format(quantity / 2.205, "###.0##")
                        ' 5.925 is the same lb-per-USG constant that the Avgas USG case multiplies
                        ' by, so lb to USG and back returns the start value before rounding.
                        If Resolve(2) = "Avgas USG" Then lblAnswer.Text = Format(Val(txtQty.Text / 5.925), "###.0##")

                    Case "Avgas Kg"
                        If Resolve(2) = "Avgas Ltr" Then lblAnswer.Text = Format(quantity / 0.71, "###.0##")
                        If Resolve(2) = "Avgas Lb" Then lblAnswer.Text = Format(quantity * 2.205, "###.0##")
                        ' 2.687 is 0.71 kg per litre times 3.785 litres per USG.
                        If Resolve(2) = "Avgas USG" Then lblAnswer.Text = Format(Val(txtQty.Text / 2.687), "###.0##")

                    Case "Avgas USG"
                        If Resolve(2) = "Avgas Lb" Then lblAnswer.Text = Format(quantity * 5.925, "###.0##")
                        ' 2.687 kg per USG mirrors the division in the Avgas Kg case.
                        If Resolve(2) = "Avgas Kg" Then lblAnswer.Text = Format(quantity * 2.687, "###.0##")
                        If Resolve(2) = "Avgas Ltr" Then lblAnswer.Text = Format(quantity * 3.785, "###.0##")


                End Select
            End If

            ' Times are typed as 24-hour HHMM numbers, so 14:30 is 1430, and offsets are added in
            ' the same form: 1000 means ten hours and 930 nine and a half.
            If ConvFact = "Time Zone" Then
                ' These are Object so each can hold either a number or the text that Format and
                ' string joining return; later arithmetic and Val turn that text back into a
                ' number.
                Dim time As Object
                Dim tempStr As Object
                Dim tempInt As Object
                quantity = txtQty.Text

                Select Case Resolve(1)
                    Case "UTC"
                        If Resolve(2) = "EST" Then
                            time = quantity + 1000
                            ' Times are HHMM numbers. 1430 + 1000 = 2430 wraps to 0030. A sum of
                            ' exactly 2400 is not above 2400, so it is not wrapped.
                            If Val(time) > 2400 Then time = Format((time - 2400), "0###")
                            lblAnswer.Text = Format(time, "0000")

                        End If

                        If Resolve(2) = "WST" Then
                            ' Eight hours are added: 1800 + 800 = 2600 wraps to 0200.
                            time = quantity + 800
                            If Val(time) > 2400 Then time = Format((time - 2400), "0###")
                            lblAnswer.Text = Format(time, "0000")
                        End If

                        If Resolve(2) = "CST" Then
                            time = quantity + 930
                            ' Minutes carry into the hour. For 0845, 845 + 930 = 1775; 75 becomes
                            ' 15, 17 becomes 18, giving 1815. For 1445 the carry gives 2415, which
                            ' then wraps to 0015.
                            tempStr = Val(Mid(time, Len(time) - 1, 2))
                            If tempStr > 59 Then
                                tempStr = Format(tempStr - 60, "00")
                                ' The text before the last two characters is the hour part. Adding
                                ' 1 converts it to a number, and joining it with the two-digit
                                ' minutes rebuilds HHMM as a string: "17" and "15" give "1815".
                                tempInt = Mid(time, 1, Len(time) - 2)
                                tempInt = tempInt + 1
                                time = tempInt & tempStr
                            End If
                            ' time may be a number or the rebuilt string here, and Val reads
                            ' either. The carried value is wrapped only after the carry, so 2415
                            ' becomes 0015.
                            If Val(time) > 2400 Then time = Format((time - 2400), "0###")
                            lblAnswer.Text = Format(time, "0000")

                        End If

                    Case "EST"
                        If Resolve(2) = "UTC" Then
                            ' The same ten hours the UTC case adds are subtracted: 1430 to EST
                            ' gives 0030, and 0030 back gives -970 + 2400 = 1430.
                            time = quantity - 1000
                            ' 0500 - 1000 = -500, which becomes 1900 after adding 2400.
                            If Val(time) < 0 Then time = Format(time + 2400, "0###")
                            lblAnswer.Text = Format(time, "0000")
                        End If

                    Case "WST"
                        If Resolve(2) = "UTC" Then
                            ' 0600 - 800 = -200, and adding 2400 gives 2200.
                            time = quantity - 800
                            If Val(time) < 0 Then time = Format(time + 2400, "0###")
                            lblAnswer.Text = Format(time, "0000")
                        End If

                    Case "CST"
                        If Resolve(2) = "UTC" Then
                            time = quantity - 930
                            ' The wrap leaves time numeric rather than formatting it, because the
                            ' Mod 100 test that follows needs a number.
                            If Val(time) < 0 Then time = time + 2400
                            ' The minutes borrow 60 from the hour, not 100: 1200 - 930 = 270,
                            ' and its 70 minutes drop by 40, giving 0230.
                            If time Mod 100 > 59 Then time = time - 40
                            ' For 0300: 300 - 930 = -630, then +2400 = 1770, and 70 minutes drop
                            ' by 40 to give 1730.
                            lblAnswer.Text = Format(time, "0000")
                        End If

                End Select
            End If

            ' -40 Celsius gives -40 Fahrenheit, since -40 × 1.8 + 32 = -40; the Kelvin results
            ' allow three decimals rather than two.
            If ConvFact = "Temperature" Then
                quantity = txtQty.Text
                Select Case Resolve(1)
                    Case "Celsius"
                        ' 100 Celsius gives 212, with no decimal point shown because the "#"
                        ' places stay empty.
                        If Resolve(2) = "Fahrenheit" Then lblAnswer.Text = Format(quantity * 1.8 + 32, "##.##")
                        If Resolve(2) = "Kelvin" Then lblAnswer.Text = Format(quantity + 273.15, "##.###")

                    Case "Fahrenheit"
                        ' 17.7778 is 32 × 5 / 9.
                        If Resolve(2) = "Celsius" Then lblAnswer.Text = Format(quantity * 5 / 9 - 17.7778, "##.##")
                        ' 255.372 is 273.15 minus 32 × 5 / 9.
                        If Resolve(2) = "Kelvin" Then lblAnswer.Text = Format(quantity * 0.55556 + 255.372, "##.###")

                    Case "Kelvin"
                        If Resolve(2) = "Celsius" Then lblAnswer.Text = Format(quantity - 273.15, "##.##")
                        ' 459.67 is 273.15 × 1.8 - 32.
                        If Resolve(2) = "Fahrenheit" Then lblAnswer.Text = Format(quantity * 1.8 - 459.67, "##.##")
                End Select

            End If

            If ConvFact = "Area (sq)" Then
                quantity = txtQty.Text
                Select Case Resolve(1)
                    Case "Nautical Miles"
                        ' Square factors are the squares of the linear ones: 1.852² = 3.429904.
                        ' "##,###.##" adds group separators, so 1000 sq NM shows as 3,429.9 sq km;
                        ' the "##.##" results get no separators.
                        If Resolve(2) = "Kilometres" Then lblAnswer.Text = Format(quantity * 3.429904, "##,###.##")
                        ' 1.32429334 is (1.852 / 1.609344)².
                        If Resolve(2) = "Statute Miles" Then lblAnswer.Text = Format(quantity * 1.32429334, "##.##")

                    Case "Kilometres"
                        ' 0.29155335 is 1 / 3.429904.
                        If Resolve(2) = "Nautical Miles" Then lblAnswer.Text = Format(quantity * 0.29155335, "##,###.##")
                        ' 0.386102159 is 1 / 2.58998811.
                        If Resolve(2) = "Statute Miles" Then lblAnswer.Text = Format(quantity * 0.386102159, "##.##")

                    Case "Statute Miles"
                        ' 0.755119709 is (1.609344 / 1.852)².
                        If Resolve(2) = "Nautical Miles" Then lblAnswer.Text = Format(quantity * 0.755119709, "##,###.##")
                        ' 2.58998811 is 1.609344².
                        If Resolve(2) = "Kilometres" Then lblAnswer.Text = Format(quantity * 2.58998811, "##.##")
                End Select

            End If

            ' Coordinates read txtCoord and txtCoord2 at fixed character positions and write
            ' lblAnswer and lblAnswer2 as a pair. txtQty is not used, and each box must follow the
            ' layout its source unit expects, or Mid picks the wrong digits or throws.
            If ConvFact = "Coordinates" Then
                ' Coordinate failures are handled here rather than by the outer message box. Both
                ' answers and both inputs are cleared instead.
                Try
                    ' These scratch values are reused across branches, and each branch gives them
                    ' its own meaning, such as seconds, minutes or a fraction of a degree.
                    Dim minute As Single
                    Dim mm As Single
                    Dim qtys As Single
                    Dim qtym As Single

                    Select Case Resolve(1)
                        Case "Deg Min Sec"
                            If Resolve(2) = "Deg Min Dec" Then
                                ' The Mid offsets for txtCoord2 sit one further along than for
                                ' txtCoord, because txtCoord2 carries three degree digits and
                                ' txtCoord two. Seconds 30 give 30 / 60 * 100 = 50, appended as
                                ' ".50".
                                qtym = (Mid(txtCoord.Text, 8, 2)) / 60 * 100
                                ' For "12 30' 36", characters 1 to 5 are "12 30" and 8 to 9 are
                                ' "36", so the result is "12 30.60".
                                lblAnswer.Text = Mid(txtCoord.Text, 1, 5) & "." & Format(qtym, "00")
                                qtym = (Mid(txtCoord2.Text, 9, 2)) / 60 * 100
                                lblAnswer2.Text = Mid(txtCoord2.Text, 1, 6) & "." & Format(qtym, "00")
                            End If

                            If Resolve(2) = "Deg Dec" Then
                                ' In this layout, characters 4 and 5 of txtCoord hold the minutes;
                                ' in txtCoord2 they sit at 5 and 6.
                                qtys = Mid(txtCoord.Text, 4, 2)
                                ' With minutes 30 and seconds 36, 30 + 36 / 60 = 30.6, and 30.6 /
                                ' 60 = 0.51, so 12 degrees shows as 12.51.
                                qtym = (Mid(txtCoord.Text, 8, 2)) / 60
                                minute = qtys + qtym
                                minute = minute / 60
                                ' Adding the two-character degree text to the Single converts the
                                ' text to a number. "00.0#####" keeps at least one decimal and at
                                ' most six.
                                lblAnswer.Text = Format(Mid(txtCoord.Text, 1, 2) + minute, "00.0#####")
                                qtys = Mid(txtCoord2.Text, 5, 2)
                                qtym = (Mid(txtCoord2.Text, 9, 2)) / 60
                                minute = qtys + qtym
                                minute = minute / 60
                                ' The second box gets three-digit degrees and up to seven decimals
                                ' through "000.0######".
                                lblAnswer2.Text = Format(Mid(txtCoord2.Text, 1, 3) + minute, "000.0######")
                            End If

                        Case "Deg Min Dec"
                            If Resolve(2) = "Deg Min Sec" Then
                                ' Math.Round defaults to rounding halves to even: a fraction of
                                ' .125 gives 7.5 and becomes 8, while .375 gives 22.5 and becomes
                                ' 22.
                                qtym = Math.Round((Mid(txtCoord.Text, 6, 3)) * 60)
                                ' In the "12 30.60" layout, characters 6 to 8 are ".60". Times 60
                                ' that gives 36 seconds, so the answer reads "12 30' 36" with no
                                ' closing seconds mark.
                                lblAnswer.Text = Mid(txtCoord.Text, 1, 5) & "' " & Format(qtym, "00") & ""
                                qtym = Math.Round((Mid(txtCoord2.Text, 7, 3)) * 60)
                                lblAnswer2.Text = Mid(txtCoord2.Text, 1, 6) & "' " & Format(qtym, "00") & ""
                            End If

                            If Resolve(2) = "Deg Dec" Then
                                Dim L1 As Integer
                                L1 = Len(txtCoord.Text)
                                ' L1 - 3 counts the characters after the two-digit degrees and the
                                ' space. For txtCoord2 the start moves one along but the same
                                ' length is asked for, and Mid simply stops at the end of the
                                ' text.
                                qtys = Mid(txtCoord.Text, 4, L1 - 3)
                                minute = qtys / 60
                                ' From "12 30.6", the text from character 4 is 30.6 minutes;
                                ' divided by 60 that is 0.51, so the result shows 12.51.
                                lblAnswer.Text = Format(Mid(txtCoord.Text, 1, 2) + minute, "00.0#####")
                                L1 = Len(txtCoord2.Text)
                                qtys = Mid(txtCoord2.Text, 5, L1 - 3)
                                minute = qtys / 60
                                lblAnswer2.Text = Format(Mid(txtCoord2.Text, 1, 3) + minute, "000.0#####")
                            End If

                        Case "Deg Dec"
                            If Resolve(2) = "Deg Min Sec" Then
                                Dim degree As Integer
                                Dim second As Single
                                ' Int(Val(...)) takes the whole degrees; Val reads the leading
                                ' numeric part of the text.
                                degree = Int(Val(txtCoord.Text))
                                ' For 12.5125, Mod 12 leaves 0.5125, and times 60 gives mm =
                                ' 30.75. The second Mod leaves 0.75 of a minute, and times 60
                                ' gives 45, shown as 12 30' 45".
                                minute = If(degree <> 0, Val(txtCoord.Text) Mod degree, Val(txtCoord.Text))
                                mm = minute * 60
                                ' degree is reused here for whole minutes, so the printed degrees
                                ' below are taken again from the text.
                                degree = Int(mm)
                                ' The same guard applies to whole minutes: when mm is below 1, all
                                ' of mm is the fraction and is used as it stands.
                                second = If(degree <> 0, mm Mod degree, mm) * 60
                                mm = Int(mm)
                                ' Seconds are rounded to two digits by Format, and the doubled
                                ' quote in the literal closes the text with one double-quote
                                ' character.
                                lblAnswer.Text = Int(txtCoord.Text) & " " & Format(mm, "00") & "' " & Format(second, "00") & """"
                                degree = Int(Val(txtCoord2.Text))
                                minute = If(degree <> 0, Val(txtCoord2.Text) Mod degree, Val(txtCoord2.Text))
                                mm = minute * 60
                                degree = Int(mm)
                                second = If(degree <> 0, mm Mod degree, mm) * 60
                                mm = Int(mm)
                                lblAnswer2.Text = Int(txtCoord2.Text) & " " & Format(mm, "00") & "' " & Format(second, "00") & """"
                            End If

                            If Resolve(2) = "Deg Min Dec" Then
                                Dim degree As Integer
                                degree = Int(Val(txtCoord.Text))
                                If degree > 0 Then
                                    ' Mod by the whole degrees leaves the fractional part only
                                    ' while the whole part is at least 1. A zero divisor would
                                    ' give NaN, so input under one degree takes the Else path and
                                    ' is turned into minutes whole: 0.25 gives 15.
                                    minute = Val(txtCoord.Text) Mod degree
                                    mm = minute * 60
                                Else
                                    mm = Val(txtCoord.Text) * 60
                                End If
                                ' "00" pads the degrees and "00.0#" shows the minutes with one or
                                ' two decimals: 12.51 gives "12 30.6".
                                lblAnswer.Text = Format(Int(txtCoord.Text), "00") & " " & Format(mm, "00.0#")

                                ' txtCoord2 repeats the steps with three-digit degrees: 123.25
                                ' gives "123 15.0".
                                degree = Int(Val(txtCoord2.Text))
                                If degree > 0 Then
                                    minute = Val(txtCoord2.Text) Mod degree
                                    mm = minute * 60
                                Else
                                    mm = Val(txtCoord2.Text) * 60
                                End If
                                lblAnswer2.Text = Format(Int(txtCoord2.Text), "000") & " " & Format(mm, "00.0#")
                            End If

                    End Select


                Catch ex As Exception
                    ' Because the exception is caught here, the outer message box is not shown;
                    ' clearing the inputs too means the coordinates must be typed again.
                    lblAnswer.Text = ""
                    lblAnswer2.Text = ""
                    txtCoord.Text = ""
                    txtCoord2.Text = ""
                End Try

            End If

        Catch ex As Exception
            ' Reached by any failed conversion outside the coordinate block, for example empty or
            ' non-numeric quantity text. lblAnswer keeps its previous value.
            MsgBox("An error occured. Please check the input and try again.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub

#End Region

End Class
