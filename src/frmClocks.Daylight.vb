Partial Public Class frmClocks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills lstDaylight with one row per city for the group chosen by ClockRegion. Each row runs
    ''' ZCDaylight for the city's Lon, Lat and UTC offset, then lists first light, last light,
    ''' daylight remaining as hours and minutes, and the offset.
    ''' </summary>
    Sub LoadLight()
        ' Reading Me.Handle creates the form's window handle if it does not exist yet. The same
        ' value is passed to both StopFlicker calls.
        Dim LPHwnd As Long = Me.Handle
        ' SavingTime holds a number of minutes, either 60 or 0. It is set once, before the Select,
        ' and never changed afterwards, so every row built in one call of LoadLight sees the same
        ' value. It only reaches the output through the second argument of the TimeOffset calls
        ' that add it.
        Dim SavingTime As Integer
        ' DST is read only to choose SavingTime and is not looked at again, so the rest of the
        ' method depends on the computer's daylight saving state only through SavingTime.
        Dim DST As Boolean
        Dim v As Integer
        ' Hour and Minute are shared by every row of every case. Each row sets both from
        ' LightRemain before it reads them, so no value carries over from one city to the next.
        Dim Minute As Integer
        Dim Hour As Integer
        ' HourText and MinuteText are rebuilt for each row just before the light-remaining column
        ' is added. They hold only the text of the current city.
        Dim HourText As String
        Dim MinuteText As String
        ' LightItem is the row being built. Its Text is the first column, the city name, and the
        ' four SubItems.Add calls that follow fill the remaining columns in a fixed order.
        Dim LightItem As ListViewItem
        ' Lon and Lat are overwritten for every city and handed to ZCDaylight as they stand. This
        ' method does no arithmetic on them, so a new city only needs its pair written in the same
        ' form as the existing rows.
        Dim Lon As Double
        Dim Lat As Double
        ' UTC is both the offset sent to ZCDaylight and the number printed in the last column, in
        ' most rows. The exceptions are Melekeok, Dili and Cocos Island, which pass and print
        ' literals, and Alofi, Avarua and Tahiti, which send the negated value. It starts at 0 on
        ' each call, as a local.
        Dim UTC As Single

        ' Every case ends with StopFlicker(LPHwnd, True), and a case added to the Select must end
        ' the same way so the two calls stay paired.
        StopFlicker(LPHwnd)

        ' The list is rebuilt from scratch on each call, so calling LoadLight again replaces the
        ' rows instead of adding to them.
        lstDaylight.Items.Clear()

        ' Element 1 of ZCLastLight is given the current moment before any city is worked out.
        ' Every row later formats element 1 with FormatDateTime straight after its own ZCDaylight
        ' call, so what a row shows is whatever the array holds at that point.
        ZCLastLight(1) = Now()

        ' This checks the computer's own time zone at this moment, not the zone of any listed
        ' city. SavingTime is only used in the Canberra, Auckland, Adelaide, Sydney, Melbourne
        ' and Hobart rows.
        DST = TimeZoneInfo.Local.IsDaylightSavingTime(Now())
        ' Now() is the local clock time, so the question is whether the computer's own zone is in
        ' daylight saving at this instant. A computer whose zone has no daylight saving rules gets
        ' False here on every call.
        If DST Then
            ' With 60, the AUS Eastern argument 600 becomes 660, the Adelaide argument 570 becomes
            ' 630, and the New Zealand argument 720 becomes 780.
            SavingTime = 60
        Else
            ' With 0, those same rows pass their standard arguments of 600, 570 and 720 unchanged.
            SavingTime = 0
        End If

        ' Cases 5, 2 and 0 fill this item for their first row. Cases 4, 3 and 1 replace it with a
        ' new one before use.
        LightItem = New ListViewItem
        ' Only ClockRegion values 0 to 5 produce rows. Any other value leaves lstDaylight empty,
        ' never reaches StopFlicker(LPHwnd, True) and leaves CountDown as it was.
        Select Case ClockRegion
            ' Case 5 lists eight cities, Cape Town to Jakarta. It fills the item made before the
            ' Select for its first row and makes a new item for each row after that.
            Case 5

                ' Cape Town in the first Zone on the list
                LightItem.Text = "CAPE TOWN"

                ' The same steps repeat for every city in every case: set Lon, set Lat, set the
                ' offset, call ZCDaylight, then read the shared results into a new row and add it.
                Lon = -0.5921029487390762
                Lat = 0.32155946138743524
                ' The result of TimeOffset is negated and divided by 60 to give hours: a result of
                ' -120 gives 2, and -330 gives 5.5. UTC is a Single, so half-hour offsets keep
                ' their fraction.
                UTC = TimeOffset("South Africa Standard Time", 120) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                ' Columns are added in the order first light, last light, light remaining, UTC
                ' offset, and this must match the column order of lstDaylight. Element 2 is shown
                ' as hour and minute run together, each padded to two digits (6 and 5 give
                ' "0605"), then two spaces and element 1 as a short time in braces.
                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                ' Last light uses the same layout as first light. With element 2 holding 18:07,
                ' the text begins "1807", then two spaces and element 1 inside braces, and
                ' ShortTime writes only hours and minutes.
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Hour is an Integer, so LightRemain / 60 is rounded rather than truncated, and
                ' exact halves go to the even number. With LightRemain = 100, 100 / 60 = 1.67
                ' becomes 2. With 90, 1.5 becomes 2. With 150, 2.5 also becomes 2.
                Hour = LightRemain / 60
                ' Minute takes LightRemain as a whole number before the hours are taken off, so
                ' the split below works in whole minutes.
                Minute = LightRemain
                ' With LightRemain = 70, Hour is 1 and Minute is 70 - 60 = 10, so no correction
                ' follows. With 150, Minute is 150 - 120 = 30.
                Minute = Minute - (Hour * 60)

                ' Hour was rounded rather than truncated, so Minute here lies between -30 and 30.
                ' A negative value means Hour was rounded up, and one hour is moved back as 60
                ' minutes. For example, 100 minutes gives Hour 2 and Minute -20, which is
                ' corrected to 1 and 40. One step is enough because Minute is never below -30. Val
                ' on an Integer gives the same test as Minute < 0.
                If Val(Minute) < 0 Then
                    ' Trace with 170 minutes: 170 / 60 = 2.83 rounds to 3, and Minute is 170 - 180
                    ' = -10. These two lines then give Hour 2 and Minute 50, shown as "2:50".
                    Hour = Hour - 1
                    ' Adding 60 moves a Minute in the range -30 to -1 into 30 to 59. A corrected
                    ' value therefore always fills the two-digit format below without needing
                    ' padding.
                    Minute = Minute + 60
                End If

                ' Hours get no padding and minutes always get two digits, so Hour 1 and Minute 5
                ' show as "1:05".
                HourText = Format(Hour, "#0")
                ' A Minute of 0 becomes "00", so an exact number of hours shows as, for example,
                ' "3:00" rather than "3:0".
                MinuteText = Format(Minute, "00")
                ' Format given no style just returns the joined text, so the sub-item is exactly
                ' HourText, a colon and MinuteText. With LightRemain = 0, Hour and Minute are both
                ' 0 and the column reads "0:00".
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' The Single is turned into text as it stands, so 2 shows as "UTC +  2" and 5.5 as
                ' "UTC +  5.5".
                LightItem.SubItems.Add("UTC +  " & UTC)

                ' The same ZCFirstLight, ZCLastLight and LightRemain are read for every city. Each
                ' row is read and added here before the next ZCDaylight call, so moving a read
                ' past that call would show the next city's figures.
                lstDaylight.Items.Add(LightItem)
                ' Every row needs a new ListViewItem, because adding an item that already belongs
                ' to lstDaylight a second time makes the ListView throw.
                LightItem = New ListViewItem


                ' UCase turns the mixed-case name into "ANTANANARIVO", matching the capitals typed
                ' directly for the other cities.
                LightItem.Text = UCase("Antananarivo")
                ' Antananarivo gets its own Lon and Lat. Nothing in this row depends on Cape
                ' Town's values, because ZCDaylight is called again before any shared result is
                ' read.
                Lon = -0.33044318728008637
                Lat = 0.8293281006701456
                ' The second argument here is 180. A TimeOffset result of -180 gives UTC 3 after
                ' the negation and the division by 60.
                UTC = TimeOffset("E.Africa Standard Time", 180) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                ' First light for Antananarivo is read straight after its own ZCDaylight call.
                ' Element 2 is formatted through its Hour and Minute properties, so 5:30 becomes
                ' "0530", with no separator between the two.
                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = ((DateDiff(DateInterval.Minute, Now, ZCLastLight(1)) / 60))
                ' Trace with 31 minutes: 31 / 60 = 0.52, which rounds to Hour 1, so the correction
                ' below is needed for this value.
                Hour = LightRemain / 60
                Minute = LightRemain
                ' Continuing with 31 minutes, Minute becomes 31 - 60 = -29. The If below turns
                ' that into Hour 0 and Minute 31, shown as "0:31".
                Minute = Minute - (Hour * 60)
                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' This label has one space after the plus, so 3 shows as "UTC + 3". The Cape Town
                ' label above has two spaces.
                LightItem.SubItems.Add("UTC + " & UTC)


                ' Antananarivo is added after Cape Town. A fresh item is made on the next line
                ' before Victoria's values are set.
                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "VICTORIA"
                Lon = -0.08056439827205825
                Lat = 0.9677850702308558
                ' Victoria's TimeOffset call uses 240, and a result of -240 gives UTC 4. Port
                ' Louis below and Saint-Denis in case 2 pass the same zone name and argument.
                UTC = TimeOffset("Mauritius Standard Time", 240) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Trace with 89 minutes: 89 / 60 = 1.48 rounds down to 1, and Minute is 89 - 60 =
                ' 29. No correction is needed, and the column reads "1:29".
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                ' UCase gives "PORT LOUIS". The space inside the name is kept as it is.
                LightItem.Text = UCase("Port Louis")
                Lon = -0.35192819037213663
                Lat = 1.0036341330668193
                ' Port Louis and Victoria get the same UTC from the same call, so their rows
                ' differ only in name, Lon and Lat.
                UTC = TimeOffset("Mauritius Standard Time", 240) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Trace with 210 minutes: 210 / 60 is exactly 3.5, and rounding to the even number
                ' gives 4. Minute then starts at 210 - 240 = -30, the lowest value the correction
                ' ever receives, and ends as Hour 3 and Minute 30.
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                ' UCase also raises the accented letter, so the row reads "MALÉ". The source
                ' file's encoding has to keep that character for the name to show correctly.
                LightItem.Text = UCase("Malé")
                Lon = 0.07286749627076325
                Lat = 1.2829740798485116
                ' A TimeOffset result of -300 gives UTC 5, a whole number, so the label shows no
                ' decimal part.
                UTC = TimeOffset("West Asia Standard Time", 300) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Trace with 30 minutes: 30 / 60 is exactly 0.5, which rounds to the even number
                ' 0. Hour stays 0, Minute is 30 and no correction runs, giving "0:30".
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "COLOMBO"
                Lon = 0.12095131716320703
                Lat = 1.3934708747922726
                ' Sri Lanka's 330 minutes gives UTC 5.5, so ZCDaylight receives a fractional
                ' offset. Chennai below gets the same 5.5 from a different zone name.
                UTC = TimeOffset("Sri Lanka Standard Time", 330) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Hour and Minute come only from LightRemain in this method. Colombo's fractional
                ' UTC can affect them only through what ZCDaylight stores in LightRemain.
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "CHENNAI"
                Lon = 0.22834142603841812
                Lat = 1.4009932438683683
                ' Because India Standard Time with 330 gives the same 5.5 as Sri Lanka above,
                ' Chennai and Colombo differ in this method only by name, Lon and Lat.
                UTC = TimeOffset("India Standard Time", 330) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Trace with 720 minutes: 720 / 60 = 12 exactly, and Minute is 720 - 720 = 0, so
                ' the column reads "12:00". Hour has no fixed width, so a two-digit count just
                ' makes the text one character longer.
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                ' Jakarta is the last of case 5's eight rows. After it is added, the case closes
                ' the flicker pair and clears CountDown.
                LightItem.Text = "JAKARTA"
                Lon = -0.10821041362364843
                Lat = 1.8640116411299437
                ' A TimeOffset result of -420 gives UTC 7.
                UTC = TimeOffset("SE Asia Standard Time", 420) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' This Jakarta label has one space after the plus. The Jakarta row in case 2 uses
                ' two, so the same city's label differs by one space between the two lists.
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                ' This is the closing partner of the StopFlicker(LPHwnd) call made before the list
                ' was cleared, and it runs once the last row of the case has been added.
                StopFlicker(LPHwnd, True)
                ' CountDown is set to 0 only when one of the cases has run.
                CountDown = 0


            ' Case 4 lists eight cities, Funafuti to Tahiti. The first five send a positive
            ' offset, and the last three send UTC negated at the ZCDaylight call.
            Case 4
                ' This replaces the item made before the Select; the earlier item is never added
                ' to the list.
                LightItem = New ListViewItem
                ' Funafuti is the first row of case 4, and it gets a new item rather than the one
                ' made before the Select.
                LightItem.Text = "FUNAFUTI"
                Lon = -0.14870205226991687
                Lat = 3.1279790854242373
                ' Fixed offsets like this one do not go through TimeOffset and do not change with
                ' SavingTime.
                UTC = 12

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Trace with 45 minutes: 45 / 60 = 0.75 rounds to 1, and Minute is 45 - 60 = -15.
                ' The correction gives Hour 0 and Minute 45, shown as "0:45".
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' UTC was set to the whole number 12, so the label reads "UTC + 12" with no
                ' decimal part.
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "MATA-UTU"
                Lon = -0.23177972466484695
                Lat = -3.07492107616361
                ' Mata-Utu also uses the fixed 12, so its offset label is exactly the same as
                ' Funafuti's.
                UTC = 12

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                ' The apostrophe is inside the string literal, so it is part of the name and does
                ' not start a comment.
                LightItem.Text = "NUKA'ALOFA"
                Lon = -0.3687880709464018
                Lat = -3.0578168494940647
                ' A TimeOffset result of -780 gives UTC 13.
                UTC = TimeOffset("Tonga Standard Time", 780) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "NUKUNONU"
                Lon = -0.16004669240788
                Lat = -2.998650187851458
                ' Nukunonu's 13 is fixed. Nuku'alofa above and Apia below take their value from
                ' TimeOffset with 780, so only those two rows depend on what TimeOffset returns.
                UTC = 13

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "APIA"
                Lon = -0.24137903555081577
                Lat = -2.997602990300261
                ' Samoa keeps UTC + 13 all year, so Apia takes its zone's own offset, not the
                ' computer's daylight saving.
                UTC = TimeOffset("West Samoa Standard Time", 780) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Trace with 135 minutes: 135 / 60 = 2.25 rounds to 2, and Minute is 135 - 120 =
                ' 15. No correction runs, and the column shows "2:15".
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "ALOFI"
                Lon = -0.3324852225049198
                Lat = -2.965314399138366
                ' UTC holds the size of the offset, 11 here; these zones are west of UTC, so
                ' ZCDaylight gets it negative and the label puts the minus sign in front.
                ' Avarua and Tahiti follow the same pattern with 10.
                UTC = 11

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, -UTC)

                ' ZCDaylight has just been called with -11, so the first and last light read here
                ' are Alofi's results for that negative offset.
                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Trace with 250 minutes: 250 / 60 = 4.17 rounds to 4, and Minute is 250 - 240 =
                ' 10, giving "4:10".
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' The "-" is placed in front of the positive UTC, so 11 shows as "UTC  -11".
                LightItem.SubItems.Add("UTC  " & "-" & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "AVARUA"
                Lon = -0.3700098014227978
                Lat = -2.7885125459113405
                ' Avarua's 10 is stored as a positive number, like Alofi's 11. The sign is applied
                ' only at the ZCDaylight call and in the label.
                UTC = 10

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, -UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' With UTC = 10, this label reads "UTC  -10", with two spaces before the minus.
                LightItem.SubItems.Add("UTC  " & "-" & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "TAHITI"
                Lon = -0.30839967882739805
                Lat = -2.607870968329927
                ' Tahiti repeats Avarua's 10 and the same negated call, so the two rows differ
                ' only in name, Lon and Lat.
                UTC = 10

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, -UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' Tahiti is the last row of case 4. Its label keeps the minus-sign form shared by
                ' the three negated rows.
                LightItem.SubItems.Add("UTC  " & "-" & UTC)

                lstDaylight.Items.Add(LightItem)
                ' Case 4 reaches this closing StopFlicker only after all eight of its Items.Add
                ' calls have run.
                StopFlicker(LPHwnd, True)
                CountDown = 0

            ' Case 3 lists eight cities, Melekeok to Suva. Like cases 4 and 1, it makes its own
            ' first item.
            Case 3
                LightItem = New ListViewItem
                LightItem.Text = "MELEKEOK"
                Lon = 0.13055062804917586
                ' Melekeok's offset is the literal 9 in the call below, and UTC is not set for
                ' this row, so the label also uses a literal.
                Lat = 2.3492131731843675

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, 9)

                ' UTC is still 0 here, its starting value, because case 3 has not set it yet. This
                ' row neither sends it to ZCDaylight nor shows it, so its results come from the
                ' literal 9 alone.
                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' 9.0 is a Double literal and becomes the text "9", so the label reads "UTC + 9".
                LightItem.SubItems.Add("UTC + " & 9.0)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                ' The name is typed in capitals with its accented letters, so, unlike the UCase
                ' rows, it is shown exactly as written.
                LightItem.Text = "HAGÅTÑA"
                Lon = 0.23527038316883564
                Lat = 2.526364092261792
                ' A TimeOffset result of -600 gives UTC 10. Port Moresby in case 2 uses the same
                ' zone name and argument.
                UTC = TimeOffset("West Pacific Standard Time", 600) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "HONIARA"
                Lon = -0.1647590813882647
                Lat = 2.7916541385649296
                ' Central Pacific with 660 gives UTC 11. The same call is made for Noumea in cases
                ' 2 and 1, and for Honiara again in case 1.
                UTC = TimeOffset("Central Pacific Standard Time", 660) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "PORT VILLA"
                Lon = -0.3097959422289935
                Lat = 2.9373891311064564
                ' Port Villa's fixed 11 is passed as it stands. Alofi's 11 in case 4 is negated at
                ' its call instead.
                UTC = 11

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "YAREN"
                Lon = -0.009599310885968814
                Lat = 2.9133035874289344
                ' Yaren, Majuro and Bairiki all use the fixed 12 and never call TimeOffset, so
                ' their offset labels are identical.
                UTC = 12

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "MAJURO"
                Lon = 0.1233947781159991
                Lat = 2.989050876965489
                UTC = 12

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "BAIRIKI"
                Lon = 0.023038346126325153
                Lat = 3.0190705400997913
                UTC = 12

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "SUVA"
                Lon = -0.3166027263117714
                Lat = 3.114365517258682
                ' Fiji with 720 gives 12, the same figure as the fixed rows above, but here the
                ' value comes from TimeOffset.
                UTC = TimeOffset("Fiji Standard Time", 720) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Trace with 59 minutes: 59 / 60 = 0.98 rounds to 1, and Minute is 59 - 60 = -1.
                ' The correction gives Hour 0 and Minute 59, shown as "0:59".
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                ' Case 3's closing StopFlicker runs after Suva, its eighth row.
                StopFlicker(LPHwnd, True)
                CountDown = 0

            ' Case 2 lists eight cities, Saint-Denis to Auckland. Two of its rows, Canberra and
            ' Auckland, use SavingTime.
            Case 2
                ' Saint Denis in the last Zone before the International date line
                LightItem.Text = "SAINT-DENIS"
                ' Saint-Denis fills the item made before the Select, like the first row of cases 5
                ' and 0.
                Lon = -0.364424747816416
                Lat = 0.9677850702308558
                ' Saint-Denis gets the same 4 as Victoria and Port Louis in case 5, from the
                ' Mauritius zone with 240.
                UTC = TimeOffset("Mauritius Standard Time", 240) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Trace with 1 minute: 1 / 60 = 0.017 rounds to 0, and Minute stays 1, which the
                ' "00" format shows as "0:01".
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                ' Colombo and Jakarta also appear in case 5 with the same coordinates and zone
                ' names, so both places have to be changed together.
                LightItem.Text = "COLOMBO"
                Lon = 0.12095131716320703
                Lat = 1.3934708747922726
                UTC = TimeOffset("Sri Lanka Standard Time", 330) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "JAKARTA"
                Lon = -0.10821041362364843
                Lat = 1.8640116411299437
                UTC = TimeOffset("SE Asia Standard Time", 420) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' This Jakarta label has two spaces after the plus, so 7 shows as "UTC +  7".
                LightItem.SubItems.Add("UTC +  " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                ' Dili, like Melekeok, passes 9 directly. UTC still holds Jakarta's value from the
                ' row above, but this row neither sends nor shows it.
                LightItem.Text = "DILI"
                Lon = -0.1492256510455152
                ' As with Melekeok, Dili's offset is the literal 9 in the call, and UTC is left
                ' unchanged for this row.
                Lat = 2.1916099417292796

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, 9)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' The 9.0 literal gives "UTC + 9", the same text as the Melekeok label in case 3.
                LightItem.SubItems.Add("UTC + " & 9.0)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "PORT MORESBY"
                Lon = -0.16598081186466074
                Lat = 2.569473724786052
                ' Port Moresby shares Hagåtña's zone name and argument, so both get UTC 10.
                UTC = TimeOffset("West Pacific Standard Time", 600) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                ' Canberra is the first row of case 2 whose TimeOffset argument changes with
                ' SavingTime.
                LightItem.Text = "CANBERRA"
                Lon = -0.6157521601035995
                Lat = 2.6040312439755393
                ' SavingTime only changes the second argument passed to TimeOffset here: 600
                ' becomes 660 when the computer's own zone is in daylight saving. Whether that
                ' argument is used depends on TimeOffset.
                UTC = TimeOffset("AUS Eastern Standard Time", 600 + SavingTime) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' The label prints the same UTC that was sent to ZCDaylight, so for this row the
                ' offset shown and the offset used for the times are the same number.
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "NOUMEA"
                Lon = -0.3888593573443367
                Lat = 2.905275072869761
                ' Noumea repeats Honiara's zone and argument and gets UTC 11.
                UTC = TimeOffset("Central Pacific Standard Time", 660) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "AUCKLAND"
                Lon = -0.6429792964347111
                Lat = 3.0497883349348918
                ' The New Zealand argument 720 becomes 780 when the computer's own zone is in
                ' daylight saving.
                UTC = TimeOffset("New Zealand Standard Time", 720 + SavingTime) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                ' Case 2's closing StopFlicker runs after Auckland, its eighth row.
                StopFlicker(LPHwnd, True)
                CountDown = 0


            ' Case 1 lists nine cities, from Cocos Island to Auckland, which is one more than each
            ' of the other cases.
            Case 1
                ' Cocos island in the very last Zone before the International date line
                LightItem = New ListViewItem
                LightItem.Text = "COCOS ISLAND"
                Lon = -0.21153390534171274
                ' Cocos Island's 6.5-hour offset is passed as a literal, so UTC is not set for
                ' this row and the label below repeats the same literal.
                Lat = 1.6912240451825054

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, 6.5)

                ' UTC is still 0 here, because case 1 has not set it yet. Cocos Island's results
                ' come from the literal 6.5 in the call above.
                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' 6.5 becomes the text "6.5", giving "UTC + 6.5".
                LightItem.SubItems.Add("UTC + " & 6.5)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "CHRISTMAS ISLAND"
                Lon = -0.18291050560900574
                Lat = 1.84359128888161
                ' Christmas Island uses the same zone name and 420 as Jakarta, so both get UTC 7.
                UTC = TimeOffset("SE Asia Standard Time", 420) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "PERTH"
                Lon = -0.5574581630869889
                Lat = 2.0240583335378237
                ' A TimeOffset result of -480 gives UTC 8. This row and the Perth row in case 0
                ' are the same.
                UTC = TimeOffset("W. Australia Standard Time", 480) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' Perth's label has two spaces after the plus, so 8 shows as "UTC +  8". The same
                ' spacing is used in case 0.
                LightItem.SubItems.Add("UTC +  " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "DARWIN"
                Lon = -0.21642082724729686
                Lat = 2.284112392084979
                ' Darwin gets no SavingTime, unlike Adelaide, which uses the same 570 minutes
                ' below. A TimeOffset result of -570 gives 9.5.
                UTC = TimeOffset("AUS Central Standard Time", 570) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = ((DateDiff(DateInterval.Minute, Now, ZCLastLight(1)) / 60))
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If


                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "ADELAIDE"
                Lon = -0.6099925735720182
                Lat = 2.417804612787745
                ' 570 + SavingTime is 570 or 630, depending only on the computer's own daylight
                ' saving.
                UTC = TimeOffset("Cen. Australia Standard Time", 570 + SavingTime) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                ' Trace with 95 minutes: 95 / 60 = 1.58 rounds to 2, and Minute is 95 - 120 = -25.
                ' The correction gives Hour 1 and Minute 35, shown as "1:35".
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "SYDNEY"
                Lon = -0.592539281052075
                Lat = 2.6385887631650276
                ' Sydney shares Canberra's zone name and its 600 + SavingTime argument, so both
                ' rows get the same UTC in one call of LoadLight.
                UTC = TimeOffset("AUS Eastern Standard Time", 600 + SavingTime) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                ' Honiara also appears in case 3, and Noumea and Auckland in case 2, with the same
                ' values, so an edit to one copy needs the others.
                LightItem.Text = "HONIARA"
                Lon = -0.1647590813882647
                Lat = 2.7916541385649296
                ' Honiara in case 1 uses exactly the case 3 values, so the two rows match for the
                ' same moment.
                UTC = TimeOffset("Central Pacific Standard Time", 660) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "NOUMEA"
                Lon = -0.3888593573443367
                Lat = 2.905275072869761
                UTC = TimeOffset("Central Pacific Standard Time", 660) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "AUCKLAND"
                Lon = -0.6429792964347111
                Lat = 3.0497883349348918
                ' Auckland here matches the case 2 row, including the 720 + SavingTime argument.
                UTC = TimeOffset("New Zealand Standard Time", 720 + SavingTime) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                ' Case 1 closes the flicker pair after Auckland, its ninth row.
                StopFlicker(LPHwnd, True)
                CountDown = 0


            ' Case 0 lists eight Australian cities, Perth to Hobart. It fills the item made before
            ' the Select for its first row.
            Case 0
                ' Today's Pacific Zones of the Modern World
                LightItem.Text = "PERTH"
                ' Perth, Darwin, Adelaide and Sydney repeat the case 1 rows, and Canberra repeats
                ' case 2, with the same coordinates and zone names.
                Lon = -0.5574581630869889
                Lat = 2.0240583335378237
                UTC = TimeOffset("W. Australia Standard Time", 480) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC +  " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "DARWIN"
                Lon = -0.21642082724729686
                Lat = 2.284112392084979
                ' Darwin's 570 has no SavingTime added, while Adelaide two lines on adds it to the
                ' same 570.
                UTC = TimeOffset("AUS Central Standard Time", 570) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = ((DateDiff(DateInterval.Minute, Now, ZCLastLight(1)) / 60))
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If


                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "ADELAIDE"
                Lon = -0.6099925735720182
                Lat = 2.417804612787745
                UTC = TimeOffset("Cen. Australia Standard Time", 570 + SavingTime) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                ' Brisbane has its own zone name, E. Australia, rather than the AUS Eastern name
                ' used by Sydney, Canberra and Melbourne.
                LightItem.Text = "BRISBANE"
                Lon = -0.4785692808968452
                Lat = 2.67175001895292
                ' Brisbane is given no SavingTime, unlike the AUS Eastern rows that follow.
                UTC = TimeOffset("E. Australia Standard Time", 600) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "SYDNEY"
                Lon = -0.592539281052075
                Lat = 2.6385887631650276
                ' Sydney, Canberra and Melbourne in this case all make the same TimeOffset call,
                ' so they get one shared UTC.
                UTC = TimeOffset("AUS Eastern Standard Time", 600 + SavingTime) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "CANBERRA"
                Lon = -0.6157521601035995
                Lat = 2.6040312439755393
                UTC = TimeOffset("AUS Eastern Standard Time", 600 + SavingTime) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                LightItem.Text = "MELBOURNE"
                Lon = -0.657465529226264
                Lat = 2.5277603556633874
                ' Melbourne uses the same zone name and the same 600 + SavingTime argument as
                ' Sydney and Canberra.
                UTC = TimeOffset("AUS Eastern Standard Time", 600 + SavingTime) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                LightItem = New ListViewItem
                ' Hobart is the last row of case 0, after Melbourne.
                LightItem.Text = "HOBART"
                Lon = -0.7475245186291712
                Lat = 2.5764550417940293
                ' Hobart has its own zone name but the same 600 + SavingTime argument.
                UTC = TimeOffset("Tasmania Standard Time", 600 + SavingTime) * -1 / 60

                ' Call the main Daylight routine
                Call ZCDaylight(Lon, Lat, UTC)

                LightItem.SubItems.Add(Format(ZCFirstLight(2).Hour, "00") & Format(ZCFirstLight(2).Minute, "00") & "  {" & FormatDateTime(ZCFirstLight(1), DateFormat.ShortTime) & "}")
                LightItem.SubItems.Add(Format(ZCLastLight(2).Hour, "00") & Format(ZCLastLight(2).Minute, "00") & "  {" & FormatDateTime(ZCLastLight(1), DateFormat.ShortTime) & "}")
                Hour = LightRemain / 60
                Minute = LightRemain
                Minute = Minute - (Hour * 60)

                If Val(Minute) < 0 Then
                    Hour = Hour - 1
                    Minute = Minute + 60
                End If

                HourText = Format(Hour, "#0")
                MinuteText = Format(Minute, "00")
                LightItem.SubItems.Add(Format(HourText & ":" & MinuteText))
                ' Hobart's label, like every SavingTime row, prints the UTC that was sent to
                ' ZCDaylight.
                LightItem.SubItems.Add("UTC + " & UTC)

                lstDaylight.Items.Add(LightItem)
                ' Case 0 closes the flicker pair after Hobart, its eighth row.
                StopFlicker(LPHwnd, True)
                ' As in the other cases, CountDown is set to 0 only after the closing StopFlicker,
                ' once every row of the list has been added.
                CountDown = 0

        End Select


    End Sub

End Class
