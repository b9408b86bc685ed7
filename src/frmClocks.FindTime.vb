' Converts a time entered for one named zone into the matching times of every zone in the region
' the clock form is showing. FindTime builds a full date-time from today's UTC date and the
' entered time, then moves it into MyTime by adding the chosen zone's TimeOffset result. For each
' display label it subtracts that label's TimeOffset result and formats what remains. ClockRegion
' picks which eight zones fill lblWA through lblTAS, ShortDateFormat sets the order of the date
' parts, ClockFormat sets the display pattern, and the computer's daylight saving state adds 60 to
' the minutes argument of some zones. The chosen zone's label turns red, CompareActive marks a
' comparison in progress, and any exception resets the display and clears that flag.
Imports Microsoft.VisualBasic.FileIO
Imports System.Timers

Partial Public Class frmClocks
    Inherits System.Windows.Forms.Form

#Region "   Responses   "

    ''' <summary>
    ''' TheTime is the clock time typed for the zone named by Zone, and Zone must match one of the
    ''' Case strings of the active ClockRegion exactly, including case, spacing and the accent in
    ''' "RÉUNION". If Zone matches nothing, no label turns red and the entered time is used as it
    ''' stands, exactly as the "UTC" case does.
    ''' </summary>
    Sub FindTime(ByVal TheTime As String, ByVal Zone As String)

        Try

            ' SetShortDate runs before ShortDateFormat is read on the next lines, so whatever it
            ' sets decides the order of the date parts below.
            SetShortDate()
            ' The date part always comes from today's UTC date, not from the chosen zone's date.
            ' Only hours and minutes are ever displayed, so the day that DateAdd rolls into when
            ' it crosses midnight is never shown.
            Dim GenDay As Integer = Date.UtcNow.Day
            Dim GenMonth As Integer = Date.UtcNow.Month
            Dim GenYear As Integer = Date.UtcNow.Year
            Dim GenDate As String
            ' The parts are joined without zero padding. With day 7, month 3 and TheTime "14:30",
            ' case 1 gives "7/3/<year> 14:30" and case 2 gives "3/7/<year> 14:30". CDate then
            ' parses the string, so the chosen order has to match what the current culture
            ' expects, or the day and month swap or the parse throws into the Catch block.
            Select Case ShortDateFormat
                Case 1
                    GenDate = GenDay & "/" & GenMonth & "/" & GenYear & " " & TheTime
                Case 2
                    GenDate = GenMonth & "/" & GenDay & "/" & GenYear & " " & TheTime
                Case 3
                    GenDate = GenYear & "/" & GenMonth & "/" & GenDay & " " & TheTime
            End Select
            Dim MyTime As DateTime
            ' Whatever CDate cannot parse, such as a badly typed TheTime, raises an exception here
            ' before any label is changed.
            MyTime = CDate(GenDate)

            Dim filterDayLight As Integer
            ' The check uses the local computer's zone at the current moment, not the entered time
            ' and not the target zone. A target zone's daylight state therefore follows this
            ' machine's state, whatever the target zone's own daylight rules are.
            Dim DayLightSavings As Boolean = System.TimeZoneInfo.Local.IsDaylightSavingTime(Now)
            If DayLightSavings = True Then
                ' The 60 minutes goes only into the second TimeOffset argument of zones that
                ' observe daylight saving, such as S.A, NSW, TAS and NZ. Those zones follow
                ' this computer's daylight saving state.
                filterDayLight = 60  'Minutes to adjust daylight difference
            Else
                ' With no daylight saving in effect, the zones that take filterDayLight get only
                ' their base minute counts, for example 570 for S.A and 600 for NSW.
                filterDayLight = 0
            End If


            ' The flag is set before any conversion. It is cleared only in the Catch block, so it
            ' stays True even when ClockRegion matches none of the cases below.
            CompareActive = True
            Dim EastportConvert As DateTime
            Dim mydelay As Integer
            Dim Formatted As String
            ' ResetTimeFind runs before the Select blocks recolour and fill the labels, so
            ' whatever it changes comes first, and this call's red highlight and text are applied
            ' after it.
            ResetTimeFind()
            SetToolTip(0)
            ' ClockFormat 0 shows 24-hour "HH:mm", such as "19:05". ClockFormat 1 shows 12-hour
            ' "hh:mm tt", such as "07:05 PM", with the designator taken from the current culture.
            If ClockFormat = 0 Then Formatted = "HH:mm"
            If ClockFormat = 1 Then Formatted = "hh:mm tt"
            ' Each region follows the same two steps. The inner Select turns the entered zone time
            ' into MyTime and colours that zone's label red. The block after it undoes each
            ' label's offset from MyTime to fill every label.
            Select Case ClockRegion
                ' In region 0 the labels hold the zones their names suggest. NSW, ACT and VIC all
                ' use "AUS Eastern Standard Time", so they always show the same time.
                Case 0
                    Select Case Zone
                        ' For "UTC", MyTime is parsed again from the same string, so the entered
                        ' time is left as it is.
                        Case "UTC"
                            MyTime = CDate(GenDate)
                            lblUTC.ForeColor = Color.Red
                        Case "W.A"
                            ' Adding mydelay here and subtracting the same TimeOffset result in
                            ' the display block is a round trip. The red label always shows the
                            ' entered time again, provided both places pass the same zone name and
                            ' the same minute count. Change one without the other and the chosen
                            ' zone shows a shifted time.
                            mydelay = TimeOffset("W. Australia Standard Time", 480)
                            MyTime = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            lblWA.ForeColor = Color.Red
                        Case "N.T"
                            mydelay = TimeOffset("AUS Central Standard Time", 570)
                            MyTime = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            lblNT.ForeColor = Color.Red
                        Case "S.A"
                            ' S.A, NSW, ACT, VIC and TAS receive 570 or 600 plus filterDayLight,
                            ' so with local daylight saving in effect S.A passes 630 and the
                            ' eastern zones pass 660. W.A, N.T and QLD never get the extra 60.
                            mydelay = TimeOffset("Cen. Australia Standard Time", 570 + filterDayLight)
                            MyTime = DateAdd(DateInterval.Minute, mydelay, MyTime)

                            lblSA.ForeColor = Color.Red
                        Case "QLD"
                            mydelay = TimeOffset("E. Australia Standard Time", 600)
                            MyTime = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            lblQLD.ForeColor = Color.Red
                        Case "NSW"
                            mydelay = TimeOffset("AUS Eastern Standard Time", 600 + filterDayLight)
                            MyTime = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            lblNSW.ForeColor = Color.Red
                        Case "ACT"
                            mydelay = TimeOffset("AUS Eastern Standard Time", 600 + filterDayLight)
                            MyTime = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            lblACT.ForeColor = Color.Red
                        Case "VIC"
                            mydelay = TimeOffset("AUS Eastern Standard Time", 600 + filterDayLight)
                            MyTime = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            lblVIC.ForeColor = Color.Red
                        Case "TAS"
                            mydelay = TimeOffset("Tasmania Standard Time", 600 + filterDayLight)
                            MyTime = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            lblTAS.ForeColor = Color.Red
                    End Select

                    ' lblUTC always shows four digits with no separator, built from the hour and
                    ' the minute each padded to two digits. A MyTime of 19:05 shows "1905",
                    ' whatever ClockFormat is set to.
                    lblUTC.Text = Format(MyTime.Hour, "00") _
                                    & Format(MyTime.Minute, "00")

                    ' Each display step takes MyTime back through one zone by subtracting that
                    ' zone's TimeOffset result. mydelay * -1 negates it, so the value returned is
                    ' never changed in place.
                    mydelay = TimeOffset("W. Australia Standard Time", 480)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblWA.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("AUS Central Standard Time", 570)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNT.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("Cen. Australia Standard Time", 570 + filterDayLight)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblSA.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("E. Australia Standard Time", 600)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblQLD.Text = Format(EastportConvert, Formatted)

                    ' The three eastern labels share one conversion, because their zone name and
                    ' minute count are identical.
                    mydelay = TimeOffset("AUS Eastern Standard Time", 600 + filterDayLight)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNSW.Text = Format(EastportConvert, Formatted)
                    lblACT.Text = Format(EastportConvert, Formatted)
                    lblVIC.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("Tasmania Standard Time", 600 + filterDayLight)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblTAS.Text = Format(EastportConvert, Formatted)
                    ' The form caption is set only after every label is filled. If an exception
                    ' occurs before this line, the caption keeps its previous text.
                    Text = "Zone Clocks - Time Comparison"
                ' In region 1 the state-named labels are reused for other zones: lblWA holds
                ' COCOS, lblNT CHRIS IS, lblSA WST, lblQLD CST, lblNSW EST, lblACT SOL IS, lblVIC
                ' NEW CAL and lblTAS NZ.
                Case 1
                    Select Case Zone
                        Case "UTC"
                            MyTime = CDate(GenDate)
                            lblUTC.ForeColor = Color.Red
                        Case "COCOS"
                            ' COCOS uses a fixed 390 minutes in place of a TimeOffset call.
                            ' Entering "02:00" gives MyTime 19:30 on the previous day, so lblUTC
                            ' shows "1930", and the display step adds 390 back so lblWA shows
                            ' 02:00.
                            EastportConvert = DateAdd(DateInterval.Minute, -390, MyTime)
                            MyTime = EastportConvert
                            lblWA.ForeColor = Color.Red
                        Case "CHRIS IS"
                            mydelay = TimeOffset("SE Asia Standard Time", 420)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblNT.ForeColor = Color.Red
                        Case "WST"
                            mydelay = TimeOffset("W. Australia Standard Time", 480)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblSA.ForeColor = Color.Red
                        Case "CST"
                            mydelay = TimeOffset("AUS Central Standard Time", 570)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblQLD.ForeColor = Color.Red
                        ' In this region EST uses "E. Australia Standard Time" with no daylight
                        ' adjustment, unlike the "AUS" entry in region 2.
                        Case "EST"
                            mydelay = TimeOffset("E. Australia Standard Time", 600)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblNSW.ForeColor = Color.Red
                        Case "SOL IS"
                            mydelay = TimeOffset("Central Pacific Standard Time", 660)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblACT.ForeColor = Color.Red
                        Case "NEW CAL"
                            mydelay = TimeOffset("Central Pacific Standard Time", 660)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblVIC.ForeColor = Color.Red
                        ' NZ is the only zone in this region that takes filterDayLight.
                        Case "NZ"
                            mydelay = TimeOffset("New Zealand Standard Time", 720 + filterDayLight)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblTAS.ForeColor = Color.Red

                    End Select

                    lblUTC.Text = Format(MyTime.Hour, "00") _
                                    & Format(MyTime.Minute, "00")

                    ' This is the reverse of the fixed COCOS step. The two constants must stay
                    ' equal and opposite for the COCOS label to round-trip.
                    EastportConvert = DateAdd(DateInterval.Minute, 390, MyTime)
                    lblWA.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("SE Asia Standard Time", 420)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNT.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("W. Australia Standard Time", 480)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblSA.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("AUS Central Standard Time", 570)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblQLD.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("E. Australia Standard Time", 600)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNSW.Text = Format(EastportConvert, Formatted)

                    ' SOL IS and NEW CAL share one conversion here, so lblACT and lblVIC always
                    ' show the same time in this region.
                    mydelay = TimeOffset("Central Pacific Standard Time", 660)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblACT.Text = Format(EastportConvert, Formatted)
                    lblVIC.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("New Zealand Standard Time", 720 + filterDayLight)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblTAS.Text = Format(EastportConvert, Formatted)
                    Text = "Zone Clocks - Time Comparison"
                ' Region 2 maps lblWA to RÉUNION, lblNT SRI, lblSA INDON, lblQLD TIMOR, lblNSW
                ' PNG, lblACT AUS, lblVIC NEW CAL and lblTAS NZ.
                Case 2
                    Select Case Zone
                        Case "UTC"
                            MyTime = CDate(GenDate)
                            lblUTC.ForeColor = Color.Red
                        Case "RÉUNION"
                            mydelay = TimeOffset("Mauritius Standard Time", 240)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblWA.ForeColor = Color.Red
                        Case "SRI"
                            mydelay = TimeOffset("Sri Lanka Standard Time", 330)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblNT.ForeColor = Color.Red
                        Case "INDON"
                            mydelay = TimeOffset("SE Asia Standard Time", 420)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblSA.ForeColor = Color.Red
                        Case "TIMOR"
                            EastportConvert = DateAdd(DateInterval.Minute, -540, MyTime)
                            MyTime = EastportConvert
                            lblQLD.ForeColor = Color.Red
                        Case "PNG"
                            mydelay = TimeOffset("West Pacific Standard Time", 600)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblNSW.ForeColor = Color.Red
                        ' AUS and NZ are the zones in this region that take filterDayLight, and
                        ' the matching display steps below pass the same sums.
                        Case "AUS"
                            mydelay = TimeOffset("AUS Eastern Standard Time", 600 + filterDayLight)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblACT.ForeColor = Color.Red
                        Case "NEW CAL"
                            mydelay = TimeOffset("Central Pacific Standard Time", 660)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblVIC.ForeColor = Color.Red
                        Case "NZ"
                            mydelay = TimeOffset("New Zealand Standard Time", 720 + filterDayLight)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblTAS.ForeColor = Color.Red

                    End Select

                    lblUTC.Text = Format(MyTime.Hour, "00") _
                                    & Format(MyTime.Minute, "00")

                    mydelay = TimeOffset("Mauritius Standard Time", 240)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblWA.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("Sri Lanka Standard Time", 330)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNT.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("SE Asia Standard Time", 420)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblSA.Text = Format(EastportConvert, Formatted)

                    ' This is the mirror of the fixed TIMOR step. Keep the two constants equal and
                    ' opposite.
                    EastportConvert = DateAdd(DateInterval.Minute, 540, MyTime)
                    lblQLD.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("West Pacific Standard Time", 600)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNSW.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("AUS Eastern Standard Time", 600 + filterDayLight)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblACT.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("Central Pacific Standard Time", 660)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblVIC.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("New Zealand Standard Time", 720 + filterDayLight)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblTAS.Text = Format(EastportConvert, Formatted)
                    Text = "Zone Clocks - Time Comparison"
                ' Region 3 maps lblWA to PALAU, lblNT GUAM, lblSA SOL IS, lblQLD VANUATU, lblNSW
                ' NAURU, lblACT MARSH IS, lblVIC KIRIBATI and lblTAS FIJI. None of them takes
                ' filterDayLight.
                Case 3
                    Select Case Zone
                        Case "UTC"
                            MyTime = CDate(GenDate)
                            lblUTC.ForeColor = Color.Red
                        Case "PALAU"
                            EastportConvert = DateAdd(DateInterval.Minute, -540, MyTime)
                            MyTime = EastportConvert
                            lblWA.ForeColor = Color.Red
                        Case "GUAM"
                            mydelay = TimeOffset("West Pacific Standard Time", 600)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblNT.ForeColor = Color.Red
                        Case "SOL IS"
                            mydelay = TimeOffset("Central Pacific Standard Time", 660)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblSA.ForeColor = Color.Red
                        Case "VANUATU"
                            ' Several names passed in this region, such as "VANUATU Pacific
                            ' Standard Time", are used the same way in both the conversion and the
                            ' display step. Whatever TimeOffset does with them, the entered zone
                            ' still round-trips.
                            mydelay = TimeOffset("VANUATU Pacific Standard Time", 660)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblQLD.ForeColor = Color.Red
                        Case "NAURU"
                            mydelay = TimeOffset("NAURU Standard Time", 720)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblNSW.ForeColor = Color.Red
                        Case "MARSH IS"
                            mydelay = TimeOffset("MARSH IS Standard Time", 720)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblACT.ForeColor = Color.Red
                        Case "KIRIBATI"
                            mydelay = TimeOffset("KIRIBATI Standard Time", 720)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblVIC.ForeColor = Color.Red
                        Case "FIJI"
                            mydelay = TimeOffset("Fiji Standard Time", 720)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblTAS.ForeColor = Color.Red
                    End Select

                    lblUTC.Text = Format(MyTime.Hour, "00") _
                                    & Format(MyTime.Minute, "00")

                    ' This undoes the PALAU step. It adds a constant instead of subtracting a
                    ' TimeOffset result.
                    EastportConvert = DateAdd(DateInterval.Minute, 540, MyTime)
                    lblWA.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("West Pacific Standard Time", 600)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNT.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("Central Pacific Standard Time", 660)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblSA.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("VANUATU Pacific Standard Time", 660)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblQLD.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("NAURU Standard Time", 720)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNSW.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("MARSH IS Standard Time", 720)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblACT.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("KIRIBATI Standard Time", 720)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblVIC.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("Fiji Standard Time", 720)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblTAS.Text = Format(EastportConvert, Formatted)
                    Text = "Zone Clocks - Time Comparison"
                ' Region 4 maps lblWA to TUVALU, lblNT WAL-FUT, lblSA TONGA, lblQLD TOKELAU,
                ' lblNSW SAMOA, lblACT NIUE, lblVIC COOK IS and lblTAS FR POLYN.
                Case 4
                    Select Case Zone
                        Case "UTC"
                            MyTime = CDate(GenDate)
                            lblUTC.ForeColor = Color.Red
                        Case "TUVALU"
                            mydelay = TimeOffset("TUVALU Standard Time", 720)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblWA.ForeColor = Color.Red
                        Case "WAL-FUT"
                            mydelay = TimeOffset("WAL-FUT Standard Time", 720)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblNT.ForeColor = Color.Red
                        Case "TONGA"
                            mydelay = TimeOffset("Tonga Standard Time", 780)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblSA.ForeColor = Color.Red
                        Case "TOKELAU"
                            mydelay = TimeOffset("TOKELAU Standard Time", 780)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblQLD.ForeColor = Color.Red
                        Case "SAMOA"
                            mydelay = TimeOffset("West Samoa Standard Time", 780)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblNSW.ForeColor = Color.Red
                        Case "NIUE"
                            mydelay = TimeOffset("NIUE Standard Time", -660)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblACT.ForeColor = Color.Red
                        Case "COOK IS"
                            mydelay = TimeOffset("COOK IS Standard Time", -600)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblVIC.ForeColor = Color.Red
                        Case "FR POLYN"
                            mydelay = TimeOffset("Tahiti Standard Time", -600)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblTAS.ForeColor = Color.Red
                    End Select

                    lblUTC.Text = Format(MyTime.Hour, "00") _
                                    & Format(MyTime.Minute, "00")

                    ' The display steps repeat each zone name and minute count from the conversion
                    ' Select above. Editing a pair in only one place breaks that zone's round
                    ' trip.
                    mydelay = TimeOffset("TUVALU Standard Time", 720)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblWA.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("WAL-FUT Standard Time", 720)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNT.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("Tonga Standard Time", 780)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblSA.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("TOKELAU Standard Time", 780)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblQLD.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("West Samoa Standard Time", 780)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNSW.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("NIUE Standard Time", -660)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblACT.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("COOK IS Standard Time", -600)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblVIC.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("Tahiti Standard Time", -600)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblTAS.Text = Format(EastportConvert, Formatted)
                    Text = "Zone Clocks - Time Comparison"
                ' Region 5 maps lblWA to S.AFRICA, lblNT MADAGAS, lblSA SEYCHELL, lblQLD
                ' MAURITIUS, lblNSW MALDIVES, lblACT SRI LANKA, lblVIC INDIA and lblTAS INDON.
                Case 5
                    Select Case Zone
                        Case "UTC"
                            MyTime = CDate(GenDate)
                            lblUTC.ForeColor = Color.Red
                        Case "S.AFRICA"
                            mydelay = TimeOffset("South Africa Standard Time", 120)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblWA.ForeColor = Color.Red
                        Case "MADAGAS"
                            mydelay = TimeOffset("E.Africa Standard Time", 180)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblNT.ForeColor = Color.Red
                        ' SEYCHELL and MAURITIUS both use "Mauritius Standard Time" with 240, so
                        ' their labels always show the same time.
                        Case "SEYCHELL"
                            mydelay = TimeOffset("Mauritius Standard Time", 240)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblSA.ForeColor = Color.Red
                        Case "MAURITIUS"
                            mydelay = TimeOffset("Mauritius Standard Time", 240)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblQLD.ForeColor = Color.Red
                        Case "MALDIVES"
                            mydelay = TimeOffset("West Asia Standard Time", 300)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblNSW.ForeColor = Color.Red
                        ' SRI LANKA and INDIA both pass 330 but under different zone names, so
                        ' each has its own display step below.
                        Case "SRI LANKA"
                            mydelay = TimeOffset("Sri Lanka Standard Time", 330)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblACT.ForeColor = Color.Red
                        Case "INDIA"
                            mydelay = TimeOffset("India Standard Time", 330)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblVIC.ForeColor = Color.Red
                        Case "INDON"
                            mydelay = TimeOffset("SE Asia Standard Time", 420)
                            EastportConvert = DateAdd(DateInterval.Minute, mydelay, MyTime)
                            MyTime = EastportConvert
                            lblTAS.ForeColor = Color.Red
                    End Select

                    lblUTC.Text = Format(MyTime.Hour, "00") _
                                    & Format(MyTime.Minute, "00")

                    mydelay = TimeOffset("South Africa Standard Time", 120)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblWA.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("E.Africa Standard Time", 180)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNT.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("Mauritius Standard Time", 240)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblSA.Text = Format(EastportConvert, Formatted)

                    ' This repeats the step for lblSA, because lblQLD shows MAURITIUS under the
                    ' same zone name and minute count as SEYCHELL.
                    mydelay = TimeOffset("Mauritius Standard Time", 240)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblQLD.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("West Asia Standard Time", 300)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblNSW.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("Sri Lanka Standard Time", 330)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblACT.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("India Standard Time", 330)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblVIC.Text = Format(EastportConvert, Formatted)

                    mydelay = TimeOffset("SE Asia Standard Time", 420)
                    EastportConvert = DateAdd(DateInterval.Minute, (mydelay * -1), MyTime)
                    lblTAS.Text = Format(EastportConvert, Formatted)
                    ' The caption text is the same in every region. A ClockRegion outside 0 to 5
                    ' matches no case, so no label is filled and the caption is not set.
                    Text = "Zone Clocks - Time Comparison"
            End Select

        Catch ex As Exception
            ' On any exception, including a CDate parse failure or one raised inside TimeOffset,
            ' the display is reset. Labels that were filled or coloured red before the failure are
            ' changed only as far as ResetTimeFind changes them.
            ResetTimeFind()
            ' SetToolTip receives 1 here and 0 on the normal path, so the tooltip differs between
            ' a failed comparison and a running one.
            SetToolTip(1)
            ' Clearing the flag here undoes the True set at the start, so an aborted call leaves
            ' no comparison marked as active.
            CompareActive = False
        End Try

    End Sub


#End Region

End Class
