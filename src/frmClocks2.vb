''' <summary>
''' Shows the current time for eight zones of a selectable region plus UTC, and lets the user enter
''' a time for one zone to see the same moment in all the others. Timer1_Tick redraws the labels
''' through the shared ShowZoneTimes, which asks GetTime for each zone and falls back to a fixed
''' minute offset when the system zone can't be used. Double-clicking a zone opens txtTime; Enter
''' passes its text and the caption saved in CompZone to FindTime, which sets CompareActive so the
''' timer stops overwriting the labels. A label click, a region or format change, or 300 ticks end
''' the comparison through SetToolTip(1) and ResetTimeFind. The group box captions written by
''' SetLabels are also the keys FindTime matches, so the two must stay in step.
''' </summary>
Public Class frmClocks2
    ''' <summary>
    ''' True while FindTime's results are on the labels; Timer1_Tick skips its redraw then, and the
    ''' label, UTC, 12/24, region and SetLabels handlers end the comparison before doing their own
    ''' work.
    ''' </summary>
    Dim CompareActive As Boolean
    ''' <summary>
    ''' Caption of the group box last chosen by a double-click; txtTime_KeyDown hands it to
    ''' FindTime, whose Case strings compare against it. It keeps its old value until another
    ''' double-click replaces it.
    ''' </summary>
    Dim CompZone As String
    ''' <summary>
    ''' Set only for the length of btnHorizontal_Click so the FormClosing handler leaves frmClocks
    ''' open while the view switches; False at all other times.
    ''' </summary>
    Dim StdView As Boolean
    ''' <summary>
    ''' Ticks counted since a comparison began; at 300 the comparison ends. It is zeroed on every
    ''' tick with no comparison active, and again when the count runs out.
    ''' </summary>
    Dim CompareTicks As Integer
    ''' <summary>
    ''' Window title in force before a comparison starts; restored when comparison mode ends.
    ''' </summary>
    Dim NormalTitle As String

    ''' <summary>
    ''' Each tick either counts toward ending a comparison or redraws the live times, never both, so
    ''' labels holding comparison results are left as they are until the comparison ends.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim DSToffset As Integer
        Dim MyDateFormat As String

        If CompareActive = True Then
            ' At 300 the flag clears, the colours go back to Lime and Yellow and the tooltips back
            ' to Click to Highlight. The live times only return on the following tick, because
            ' this tick still exits below. Starting another comparison through FindTime while one
            ' is showing doesn't reset the count.
            CompareTicks = CompareTicks + 1
            If CompareTicks = 300 Then
                CompareTicks = 0
                CompareActive = False
                ResetTimeFind()
                SetToolTip(1)
            End If

            ' Leaving here skips the redraw, so the compared times stay on screen.
            Exit Sub

        Else
            ' Keeping the count at zero outside comparisons means the 300-tick window is measured
            ' from the first tick after FindTime sets the flag.
            CompareTicks = 0
        End If

        ' DSToffset is 60 when the local machine's own zone is in daylight time now, else 0. It
        ' only changes the fallback minute offsets handed to GetTime, so it matters only when a
        ' system zone lookup fails, and it follows the local zone's rules rather than the target
        ' zone's.
        If System.TimeZoneInfo.Local.IsDaylightSavingTime(Now()) Then
            DSToffset = 60
        Else
            DSToffset = 0
        End If

        ' ClockFormat 0 gives 24-hour "HH:mm"; 1 gives 12-hour "hh:mm tt" with the culture's AM/PM
        ' designator; any other value leaves MyDateFormat unset.
        If ClockFormat = 0 Then MyDateFormat = "HH:mm"
        If ClockFormat = 1 Then MyDateFormat = "hh:mm tt"

        ' UTC is shown as day, hour and minute, each zero-padded to two digits with no separator:
        ' day 5 at 07:03 gives "050703".
        lblUTC.Text = Format(Date.UtcNow.Day, "00") & Format(Date.UtcNow.Hour, "00") & Format(Date.UtcNow.Minute, "00")

        ' Passes this form's eight zone labels to the shared routine; the region is read from
        ' ClockRegion inside ShowZoneTimes.
        ShowZoneTimes(MyDateFormat, DSToffset, lblWA, lblNT, lblSA, lblQLD, lblNSW, lblACT, lblVIC, lblTAS)
    End Sub

    ''' <summary>
    ''' Shows the region's eight zone times on the labels; frmClocks's horizontal clocks use it too.
    ''' </summary>
    Shared Sub ShowZoneTimes(ByVal MyDateFormat As String, ByVal DSToffset As Integer, ByVal lblWA As Label, ByVal lblNT As Label, ByVal lblSA As Label, ByVal lblQLD As Label, ByVal lblNSW As Label, ByVal lblACT As Label, ByVal lblVIC As Label, ByVal lblTAS As Label)
        Dim OSname As String

        ' Each region maps the eight fixed label slots, named after Australian states, to its own
        ' eight places. The order must match the captions SetLabels writes and the label each
        ' FindTime case paints, or a time would sit under the wrong caption. A ClockRegion outside
        ' 0 to 5 matches no case and leaves the labels unchanged.
        Select Case ClockRegion
            Case 0 'Australia
                OSname = "Australia"


                ' Every GetTime call uses the system zone when found, else UTC plus the minute
                ' offset given here, so 480 means UTC+8. Offsets with DSToffset added become 630
                ' or 660 while the local machine is in daylight time.
                lblWA.Text = Format(GetTime("W. Australia Standard Time", 480), MyDateFormat)
                lblNT.Text = Format(GetTime("AUS Central Standard Time", 570), MyDateFormat)
                lblSA.Text = Format(GetTime("Cen. Australia Standard Time", 570 + DSToffset), MyDateFormat)
                lblQLD.Text = Format(GetTime("E. Australia Standard Time", 600), MyDateFormat)
                ' NSW, ACT and VIC use the same zone ID and fallback, so they show the same time.
                lblNSW.Text = Format(GetTime("AUS Eastern Standard Time", 600 + DSToffset), MyDateFormat)
                lblACT.Text = Format(GetTime("AUS Eastern Standard Time", 600 + DSToffset), MyDateFormat)
                lblVIC.Text = Format(GetTime("AUS Eastern Standard Time", 600 + DSToffset), MyDateFormat)
                lblTAS.Text = Format(GetTime("Tasmania Standard Time", 600 + DSToffset), MyDateFormat)

            Case 1 'SRR
                OSname = "SRR"

                ' This slot uses a fixed UTC+6:30 (390 minutes) with no zone lookup, so no
                ' daylight rule reaches it; FindTime's COCOS case uses the matching -390 and +390.
                lblWA.Text = Format(DateAdd(DateInterval.Minute, 390, Date.UtcNow), MyDateFormat)
                lblNT.Text = Format(GetTime("SE Asia Standard Time", 420), MyDateFormat)
                lblSA.Text = Format(GetTime("W. Australia Standard Time", 480), MyDateFormat)
                lblQLD.Text = Format(GetTime("AUS Central Standard Time", 570), MyDateFormat)
                lblNSW.Text = Format(GetTime("E. Australia Standard Time", 600), MyDateFormat)
                ' The ACT and VIC slots share one zone in this region.
                lblACT.Text = Format(GetTime("Central Pacific Standard Time", 660), MyDateFormat)
                lblVIC.Text = Format(GetTime("Central Pacific Standard Time", 660), MyDateFormat)
                ' NZ is the only slot in this region whose fallback adds DSToffset.
                lblTAS.Text = Format(GetTime("New Zealand Standard Time", 720 + DSToffset), MyDateFormat)

            Case 2 'Regional
                OSname = "Regional"

                lblWA.Text = Format(GetTime("Mauritius Standard Time", 240), MyDateFormat)
                lblNT.Text = Format(GetTime("Sri Lanka Standard Time", 330), MyDateFormat)
                lblSA.Text = Format(GetTime("SE Asia Standard Time", 420), MyDateFormat)
                ' Fixed UTC+9 (540 minutes) with no lookup, paired with FindTime's TIMOR case,
                ' which takes 540 off and adds it back.
                lblQLD.Text = Format(DateAdd(DateInterval.Minute, 540, Date.UtcNow), MyDateFormat)
                lblNSW.Text = Format(GetTime("West Pacific Standard Time", 600), MyDateFormat)
                lblACT.Text = Format(GetTime("AUS Eastern Standard Time", 600 + DSToffset), MyDateFormat)
                lblVIC.Text = Format(GetTime("Central Pacific Standard Time", 660), MyDateFormat)
                lblTAS.Text = Format(GetTime("New Zealand Standard Time", 720 + DSToffset), MyDateFormat)


            Case 3 'Pacific Islands (1)
                OSname = "Pacific Islands (1)"

                ' Five slots here use fixed offsets with no lookup: 540, 660 and three of 720
                ' minutes. FindTime calls TimeOffset for those same captions except PALAU, so the
                ' live and compared figures for them come from different calculations.
                lblWA.Text = Format(DateAdd(DateInterval.Minute, 540, Date.UtcNow), MyDateFormat)
                lblNT.Text = Format(GetTime("West Pacific Standard Time", 600), MyDateFormat)
                lblSA.Text = Format(GetTime("Central Pacific Standard Time", 660), MyDateFormat)
                lblQLD.Text = Format(DateAdd(DateInterval.Minute, 660, Date.UtcNow), MyDateFormat)
                lblNSW.Text = Format(DateAdd(DateInterval.Minute, 720, Date.UtcNow), MyDateFormat)
                lblACT.Text = Format(DateAdd(DateInterval.Minute, 720, Date.UtcNow), MyDateFormat)
                lblVIC.Text = Format(DateAdd(DateInterval.Minute, 720, Date.UtcNow), MyDateFormat)
                lblTAS.Text = Format(GetTime("Fiji Standard Time", 720), MyDateFormat)


            Case 4 'Pacific Islands (2)
                OSname = "Pacific Islands (2)"

                ' Seven slots use fixed offsets: 720 twice, 780 twice, -660 once and -600 twice,
                ' the negative ones being UTC-11 and UTC-10. At 20:00 UTC the +780 slots read
                ' 09:00 on the next day and the -660 slot reads 09:00 on the same day; the
                ' time-only format shows them alike.
                lblWA.Text = Format(DateAdd(DateInterval.Minute, 720, Date.UtcNow), MyDateFormat)
                lblNT.Text = Format(DateAdd(DateInterval.Minute, 720, Date.UtcNow), MyDateFormat)
                lblSA.Text = Format(GetTime("Tonga Standard Time", 780), MyDateFormat)
                lblQLD.Text = Format(DateAdd(DateInterval.Minute, 780, Date.UtcNow), MyDateFormat)
                lblNSW.Text = Format(DateAdd(DateInterval.Minute, 780, Date.UtcNow), MyDateFormat)
                lblACT.Text = Format(DateAdd(DateInterval.Minute, -660, Date.UtcNow), MyDateFormat)
                lblVIC.Text = Format(DateAdd(DateInterval.Minute, -600, Date.UtcNow), MyDateFormat)
                lblTAS.Text = Format(DateAdd(DateInterval.Minute, -600, Date.UtcNow), MyDateFormat)

            Case 5 'Indian Ocean
                OSname = "Indian Ocean"


                ' Every slot in this region goes through GetTime and none adds DSToffset; the
                ' SEYCHELL and MAURITIUS slots share one zone.
                lblWA.Text = Format(GetTime("South Africa Standard Time", 120), MyDateFormat)
                lblNT.Text = Format(GetTime("E.Africa Standard Time", 180), MyDateFormat)
                lblSA.Text = Format(GetTime("Mauritius Standard Time", 240), MyDateFormat)
                lblQLD.Text = Format(GetTime("Mauritius Standard Time", 240), MyDateFormat)
                lblNSW.Text = Format(GetTime("West Asia Standard Time", 300), MyDateFormat)
                lblACT.Text = Format(GetTime("Sri Lanka Standard Time", 330), MyDateFormat)
                lblVIC.Text = Format(GetTime("India Standard Time", 330), MyDateFormat)
                lblTAS.Text = Format(GetTime("SE Asia Standard Time", 420), MyDateFormat)

        End Select

    End Sub

    ''' <summary>
    ''' Returns the current time in the named Windows zone, with that zone's own daylight rules
    ''' taken from the system. If the lookup or conversion throws for any reason, it returns UTC
    ''' plus GMToffset minutes instead: at 22:00 UTC with 600 that is 08:00 the next day.
    ''' </summary>
    Shared Function GetTime(ByVal ZoneID As String, ByVal GMToffset As Integer) As Date

        Dim Time1 As Date
        Dim ZoneKind1 As TimeZoneInfo

        Try
            ' FindSystemTimeZoneById throws when the ID is not known to the system, which is the
            ' case the Catch turns into the fixed offset.
            ZoneKind1 = TimeZoneInfo.FindSystemTimeZoneById(ZoneID)
            ' ConvertTimeFromUtc applies the zone's daylight rule for this moment, so on this path
            ' no DSToffset is needed.
            Time1 = TimeZoneInfo.ConvertTimeFromUtc(Date.UtcNow, ZoneKind1)
            Return Time1
        Catch ex As Exception
            Return DateAdd(DateInterval.Minute, GMToffset, Date.UtcNow)
        End Try

    End Function

    ''' <summary>
    ''' Clears comparison marks: FindTime paints the chosen zone label or lblUTC red, and this puts
    ''' the zone labels back to Lime and lblUTC to Yellow. Unlike ResetHighlight it also resets
    ''' lblUTC. It changes neither label text nor CompareActive.
    ''' </summary>
    Sub ResetTimeFind()
        lblWA.ForeColor = Color.Lime
        lblNT.ForeColor = Color.Lime
        lblSA.ForeColor = Color.Lime
        lblQLD.ForeColor = Color.Lime
        lblNSW.ForeColor = Color.Lime
        lblACT.ForeColor = Color.Lime
        lblVIC.ForeColor = Color.Lime
        lblTAS.ForeColor = Color.Lime
        lblUTC.ForeColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Type 0 labels the zones as cancellable while a comparison shows; type 1 restores the
    ''' highlight hint, ends the comparison and puts back the title saved in NormalTitle. Any other
    ''' value leaves ttxt unset for every label and changes no state.
    ''' </summary>
    Sub SetToolTip(ByVal TTtype As Integer)

        Dim ttxt As String

        If TTtype = 0 Then ttxt = "Click to Cancel"
        If TTtype = 1 Then ttxt = "Click to Highlight"

        ToolTip1.SetToolTip(lblWA, ttxt)
        ToolTip1.SetToolTip(lblSA, ttxt)
        ToolTip1.SetToolTip(lblNT, ttxt)
        ToolTip1.SetToolTip(lblQLD, ttxt)
        ToolTip1.SetToolTip(lblNSW, ttxt)
        ToolTip1.SetToolTip(lblACT, ttxt)
        ToolTip1.SetToolTip(lblVIC, ttxt)
        ToolTip1.SetToolTip(lblTAS, ttxt)

        ' Callers pair this with ResetTimeFind, so the flag is down before the colours are
        ' restored; the title comes back only if FindTime has saved one.
        If TTtype = 1 Then
            CompareActive = False
            If NormalTitle IsNot Nothing Then Me.Text = NormalTitle
        End If
    End Sub

    ''' <summary>
    ''' Handles single clicks on all eight zone labels, using sender for the clicked one. During a
    ''' comparison a click only cancels it. Otherwise a Lime label becomes the sole Aqua highlight
    ''' and a label that isn't Lime goes back to Lime, so repeated clicks toggle one highlight.
    ''' </summary>
    Sub lblSA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWA.Click, lblSA.Click, lblTAS.Click, lblQLD.Click, lblNT.Click, lblVIC.Click, lblACT.Click, lblNSW.Click


        If CompareActive = True Then
            SetToolTip(1)
            ResetTimeFind()
            Exit Sub
        End If

        ' sender is typed Object, so ForeColor is read by late binding and CType turns it into a
        ' Color for the equality test.
        If CType(sender.ForeColor, Color) = Color.Lime Then

            ' All labels go to Lime first so that at most one label is Aqua afterwards.
            lblWA.ForeColor = Color.Lime
            lblNT.ForeColor = Color.Lime
            lblSA.ForeColor = Color.Lime
            lblQLD.ForeColor = Color.Lime
            lblNSW.ForeColor = Color.Lime
            lblACT.ForeColor = Color.Lime
            lblVIC.ForeColor = Color.Lime
            lblTAS.ForeColor = Color.Lime
            sender.ForeColor = Color.Aqua

            Exit Sub
        End If

        ' Any label that wasn't Lime is set back to Lime, removing its highlight.
        sender.ForeColor = Color.Lime
    End Sub
    ''' <summary>
    ''' Clicking the WA group box toggles the same single highlight as a label click: an Aqua label
    ''' returns to Lime, otherwise all labels reset and this one turns Aqua. The seven group
    ''' handlers below repeat this for their own slot; none of them checks CompareActive, and
    ''' ResetHighlight leaves lblUTC's colour as it is.
    ''' </summary>
    Private Sub grpWA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpWA.Click
        If lblWA.ForeColor = Color.Aqua Then
            lblWA.ForeColor = Color.Lime
        Else
            ResetHighlight()
            lblWA.ForeColor = Color.Aqua
        End If

    End Sub

    Private Sub grpNT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpNT.Click
        If lblNT.ForeColor = Color.Aqua Then
            lblNT.ForeColor = Color.Lime
        Else
            ResetHighlight()
            lblNT.ForeColor = Color.Aqua
        End If

    End Sub

    Private Sub grpSA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpSA.Click
        If lblSA.ForeColor = Color.Aqua Then
            lblSA.ForeColor = Color.Lime
        Else
            ResetHighlight()
            lblSA.ForeColor = Color.Aqua
        End If

    End Sub

    Private Sub grpQLD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpQLD.Click
        If lblQLD.ForeColor = Color.Aqua Then
            lblQLD.ForeColor = Color.Lime
        Else
            ResetHighlight()
            lblQLD.ForeColor = Color.Aqua
        End If

    End Sub

    Private Sub grpNSW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpNSW.Click
        If lblNSW.ForeColor = Color.Aqua Then
            lblNSW.ForeColor = Color.Lime
        Else
            ResetHighlight()
            lblNSW.ForeColor = Color.Aqua
        End If

    End Sub

    Private Sub grpACT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpACT.Click
        If lblACT.ForeColor = Color.Aqua Then
            lblACT.ForeColor = Color.Lime
        Else
            ResetHighlight()
            lblACT.ForeColor = Color.Aqua
        End If

    End Sub

    Private Sub grpVIC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpVIC.Click
        If lblVIC.ForeColor = Color.Aqua Then
            lblVIC.ForeColor = Color.Lime
        Else
            ResetHighlight()
            lblVIC.ForeColor = Color.Aqua
        End If
    End Sub

    Private Sub grpTAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpTAS.Click
        If lblTAS.ForeColor = Color.Aqua Then
            lblTAS.ForeColor = Color.Lime
        Else
            ResetHighlight()
            lblTAS.ForeColor = Color.Aqua
        End If

    End Sub
    ''' <summary>
    ''' Opens the time-entry box over whichever group box was double-clicked, reading its position
    ''' through late-bound sender members, and records its caption as the zone FindTime will match.
    ''' The box is centred across; the spare height is divided by 1.5, so a group 60 high with a
    ''' 20-high box gives Top plus 26.67, stored as 27 in the Integer property.
    ''' </summary>
    Public Sub grpWA_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpWA.DoubleClick, grpNT.DoubleClick, grpSA.DoubleClick, grpQLD.DoubleClick, grpNSW.DoubleClick, grpTAS.DoubleClick, grpVIC.DoubleClick, grpACT.DoubleClick


        txtTime.Left = sender.left + (sender.width - txtTime.Width) / 2
        txtTime.Top = sender.top + (sender.height - txtTime.Height) / 1.5
        ' The box opens holding "0000" with focus and its text selected, ready to be typed over.
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        ' CompZone keeps the caption text, not the control, so FindTime's Case strings must equal
        ' the captions SetLabels sets.
        CompZone = sender.text

    End Sub
    ''' <summary>
    ''' Puts all eight zone labels back to Lime, clearing the Aqua highlight and any red comparison
    ''' mark on them; lblUTC is left alone, which is where this differs from ResetTimeFind.
    ''' </summary>
    Public Sub ResetHighlight()
        lblWA.ForeColor = Color.Lime
        lblNT.ForeColor = Color.Lime
        lblSA.ForeColor = Color.Lime
        lblQLD.ForeColor = Color.Lime
        lblNSW.ForeColor = Color.Lime
        lblACT.ForeColor = Color.Lime
        lblVIC.ForeColor = Color.Lime
        lblTAS.ForeColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Switches to 12-hour display after ending any comparison. Only ClockFormat and the indicator
    ''' colours change here; the labels take the new format on the next timer tick.
    ''' </summary>
    Private Sub lbl12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl12.Click
        If CompareActive = True Then
            SetToolTip(1)
            ResetTimeFind()
        End If
        ClockFormat = 1
        lbl12.BackColor = System.Drawing.Color.Green
        lbl24.BackColor = System.Drawing.Color.DimGray
    End Sub

    ''' <summary>
    ''' ClockFormat 0 selects "HH:mm" in both Timer1_Tick and FindTime; the indicator colours are
    ''' the reverse of lbl12_Click's.
    ''' </summary>
    Private Sub lbl24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24.Click
        If CompareActive = True Then
            SetToolTip(1)
            ResetTimeFind()
        End If
        ClockFormat = 0
        lbl24.BackColor = System.Drawing.Color.Green
        lbl12.BackColor = System.Drawing.Color.DimGray
    End Sub

    ''' <summary>
    ''' Cycles through the six regions and wraps: region 5 becomes 6 and then 0. SetLabels relabels
    ''' the groups at once, while the times under them follow on the next tick.
    ''' </summary>
    Private Sub pictRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictRegion.Click
        If CompareActive = True Then
            SetToolTip(1)
            ResetTimeFind()
        End If
        ClockRegion = ClockRegion + 1
        If ClockRegion = 6 Then ClockRegion = 0
        SetLabels()
    End Sub

    ''' <summary>
    ''' Brings the window into line with ClockRegion and ClockFormat: ends any comparison, lights
    ''' the 12/24 indicator, clears highlights, then writes each group's caption and full-name
    ''' tooltip. These captions are what the double-click handlers copy into CompZone and what
    ''' FindTime's Case strings compare against, so a caption changed here needs the same change
    ''' there.
    ''' </summary>
    Public Sub SetLabels()


        If CompareActive = True Then
            SetToolTip(1)
            ResetTimeFind()
        End If
        ' Any ClockFormat other than 1 lights the 24-hour indicator.
        If ClockFormat = 1 Then
            lbl12.BackColor = System.Drawing.Color.Green
            lbl24.BackColor = System.Drawing.Color.DimGray
        Else
            lbl12.BackColor = System.Drawing.Color.DimGray
            lbl24.BackColor = System.Drawing.Color.Green
        End If
        ResetHighlight()

        ' Caption order per region must match the slot order in ShowZoneTimes and FindTime; a
        ' ClockRegion outside 0 to 5 leaves the earlier captions in place.
        Select Case ClockRegion
            Case 0 'Australia
                grpWA.Text = "W.A"
                ToolTip1.SetToolTip(grpWA, "Western Australia")
                grpNT.Text = "N.T"
                ToolTip1.SetToolTip(grpNT, "Northern Territory")
                grpSA.Text = "S.A"
                ToolTip1.SetToolTip(grpSA, "South Australia")
                grpQLD.Text = "QLD"
                ToolTip1.SetToolTip(grpQLD, "Queensland")
                grpNSW.Text = "NSW"
                ToolTip1.SetToolTip(grpNSW, "New South Wales")
                grpACT.Text = "ACT"
                ToolTip1.SetToolTip(grpACT, "Australian Capital Territory")
                grpVIC.Text = "VIC"
                ToolTip1.SetToolTip(grpVIC, "Victoria")
                grpTAS.Text = "TAS"
                ToolTip1.SetToolTip(grpTAS, "Tasmania")

            Case 1 'SRR
                grpWA.Text = "COCOS"
                ToolTip1.SetToolTip(grpWA, "Cocos Island")
                grpNT.Text = "CHRIS IS"
                ToolTip1.SetToolTip(grpNT, "Christmas Island")
                grpSA.Text = "WST"
                ToolTip1.SetToolTip(grpSA, "Western Australia Standard Time")
                grpQLD.Text = "CST"
                ToolTip1.SetToolTip(grpQLD, "Central Australia Standard Time")
                grpNSW.Text = "EST"
                ToolTip1.SetToolTip(grpNSW, "Eastern Australia Standard Time")
                grpACT.Text = "SOL IS"
                ToolTip1.SetToolTip(grpACT, "Solomon Islands")
                grpVIC.Text = "NEW CAL"
                ToolTip1.SetToolTip(grpVIC, "New Caledonia")
                grpTAS.Text = "NZ"
                ToolTip1.SetToolTip(grpTAS, "New Zealand")

            Case 2 'Regional
                ' The accented caption must equal FindTime's RÉUNION case character for character,
                ' since Select Case compares the strings by value.
                grpWA.Text = "RÉUNION"
                ToolTip1.SetToolTip(grpWA, "Réunion")
                grpNT.Text = "SRI"
                ToolTip1.SetToolTip(grpNT, "Sri Lanka")
                grpSA.Text = "INDON"
                ToolTip1.SetToolTip(grpSA, "Indonesia (West)")
                grpQLD.Text = "TIMOR"
                ToolTip1.SetToolTip(grpQLD, "Timor-Leste")
                grpNSW.Text = "PNG"
                ToolTip1.SetToolTip(grpNSW, "Papua New Guinea")
                ' In this region the ACT slot is captioned AUS, and FindTime matches AUS here, not
                ' ACT.
                grpACT.Text = "AUS"
                ToolTip1.SetToolTip(grpACT, "Australian Capital Territory")
                grpVIC.Text = "NEW CAL"
                ToolTip1.SetToolTip(grpVIC, "New Caledonia")
                grpTAS.Text = "NZ"
                ToolTip1.SetToolTip(grpTAS, "New Zealand")

            Case 3 'Pacific Islands (1)
                grpWA.Text = "PALAU"
                ToolTip1.SetToolTip(grpWA, "Palau")
                grpNT.Text = "GUAM"
                ToolTip1.SetToolTip(grpNT, "Guam")
                ' SOL IS also captions the ACT slot in region 1; FindTime keeps separate cases per
                ' region, so the same caption marks a different label depending on ClockRegion.
                grpSA.Text = "SOL IS"
                ToolTip1.SetToolTip(grpSA, "Solomon Islands")
                grpQLD.Text = "VANUATU"
                ToolTip1.SetToolTip(grpQLD, "Vanuatu")
                grpNSW.Text = "NAURU"
                ToolTip1.SetToolTip(grpNSW, "Nauru")
                grpACT.Text = "MARSH IS"
                ToolTip1.SetToolTip(grpACT, "Marshall Islands")
                grpVIC.Text = "KIRIBATI"
                ToolTip1.SetToolTip(grpVIC, "Kiribati")
                grpTAS.Text = "FIJI"
                ToolTip1.SetToolTip(grpTAS, "Fiji")

            Case 4 'Pacific Islands (2)
                grpWA.Text = "TUVALU"
                ToolTip1.SetToolTip(grpWA, "Tuvalu")
                grpNT.Text = "WAL-FUT"
                ToolTip1.SetToolTip(grpNT, "Wallis & Futuna")
                grpSA.Text = "TONGA"
                ToolTip1.SetToolTip(grpSA, "Tonga")
                grpQLD.Text = "TOKELAU"
                ToolTip1.SetToolTip(grpQLD, "Tokelau")
                grpNSW.Text = "SAMOA"
                ToolTip1.SetToolTip(grpNSW, "Samoa")
                grpACT.Text = "NIUE"
                ToolTip1.SetToolTip(grpACT, "Niue")
                grpVIC.Text = "COOK IS"
                ToolTip1.SetToolTip(grpVIC, "Cook Islands")
                grpTAS.Text = "FR POLYN"
                ToolTip1.SetToolTip(grpTAS, "French Polynesia")


            Case 5 'Indian Ocean
                grpWA.Text = "S.AFRICA"
                ToolTip1.SetToolTip(grpWA, "South Africa")
                grpNT.Text = "MADAGAS"
                ToolTip1.SetToolTip(grpNT, "Madagascar")
                grpSA.Text = "SEYCHELL"
                ToolTip1.SetToolTip(grpSA, "Seychelles")
                grpQLD.Text = "MAURITIUS"
                ToolTip1.SetToolTip(grpQLD, "Mauritius")
                grpNSW.Text = "MALDIVES"
                ToolTip1.SetToolTip(grpNSW, "Maldives")
                grpACT.Text = "SRI LANKA"
                ToolTip1.SetToolTip(grpACT, "Sri Lanka")
                grpVIC.Text = "INDIA"
                ToolTip1.SetToolTip(grpVIC, "India")
                ' INDON also captions the SA slot in region 2; FindTime resolves both to the SE
                ' Asia zone ID with 420.
                grpTAS.Text = "INDON"
                ToolTip1.SetToolTip(grpTAS, "Indonesia")

        End Select


    End Sub

    ''' <summary>
    ''' Enter runs the comparison for the zone saved at double-click and hides the box; Escape hides
    ''' it after clearing highlights, without starting a comparison. Other keys reach the text box
    ''' as usual.
    ''' </summary>
    Private Sub txtTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTime.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' FindTime catches its own failures, such as text that can't form a date, so the box
            ' is hidden on the next line either way.
            FindTime(txtTime.Text, CompZone)
            txtTime.Visible = False
        End If

        If e.KeyCode = Keys.Escape Then
            ResetHighlight()
            txtTime.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Treats TheTime as a clock time in the zone captioned Zone, turns it into one moment and
    ''' writes that moment in every zone of the current region. It joins today's UTC date with
    ''' TheTime, converts the string to a Date, shifts it by the chosen zone's value, then each
    ''' label shifts it back by its own zone's value. The picked label therefore shows the entered
    ''' time again and the others show the same instant in their zones. Any exception lands in the
    ''' Catch and cancels the comparison.
    ''' </summary>
    Public Sub FindTime(ByVal TheTime As String, ByVal Zone As String)

        Try
            Dim CompDate As Date
            Dim DSToffset As Integer
            Dim ZoneOffset As Integer
            Dim DOM As Integer
            Dim DOY As Integer
            Dim WOY As Integer

            Dim DtComp As String

            ' SetShortDate runs before ShortDateFormat is read, so the Select below sees whatever
            ' value it leaves.
            SetShortDate()

            ' DOM, DOY and WOY receive the UTC day, month and year.
            DOM = Date.UtcNow.Day
            DOY = Date.UtcNow.Month
            WOY = Date.UtcNow.Year

            ' ShortDateFormat picks the part order: 1 is day/month/year, 2 is month/day/year, 3 is
            ' year/month/day, each followed by a space and TheTime. With day 5 and month 3, format
            ' 1 starts "5/3/" and format 2 starts "3/5/". Any other value leaves DtComp unset.
            Select Case ShortDateFormat
                Case 1
                    DtComp = DOM & "/" & DOY & "/" & WOY & " " & TheTime
                Case 2
                    DtComp = DOY & "/" & DOM & "/" & WOY & " " & TheTime
                Case 3
                    DtComp = WOY & "/" & DOY & "/" & DOM & " " & TheTime
            End Select

            ' The implicit String-to-Date conversion uses the current culture; text it can't parse
            ' throws, which the Catch turns into a cancelled comparison.
            CompDate = DtComp

            ' As in Timer1_Tick, DSToffset reflects only the local machine's daylight state; here
            ' it is added to some of the values passed to TimeOffset.
            If System.TimeZoneInfo.Local.IsDaylightSavingTime(Now()) Then
                DSToffset = 60
            Else
                DSToffset = 0
            End If

            ' The title is saved only when no comparison is showing yet, so a second comparison
            ' can't store the comparison title as the one to restore.
            If CompareActive = False Then NormalTitle = Me.Text
            CompareActive = True
            ' Clearing colours before painting removes the red mark left by an earlier comparison.
            ResetTimeFind()
            SetToolTip(0)
            Dim MyDateFormat2 As String
            ' Same format choice as Timer1_Tick, held separately for the comparison labels.
            If ClockFormat = 0 Then MyDateFormat2 = "HH:mm"
            If ClockFormat = 1 Then MyDateFormat2 = "hh:mm tt"


            ' Every region repeats one pattern: the matching Zone case adds that zone's value,
            ' from TimeOffset or a hard-coded minute count, to CompDate and paints its label red,
            ' then every slot subtracts its own value. If Zone matches no case, CompDate stays the
            ' entered time unshifted and no label turns red.
            Select Case ClockRegion

                Case 0

                    Select Case Zone

                        ' For UTC the entered time already is the moment wanted, so CompDate keeps
                        ' the same value and only lblUTC is marked.
                        Case "UTC"
                            CompDate = DtComp
                            lblUTC.ForeColor = Color.Red

                        Case "W.A"
                            ZoneOffset = TimeOffset("W. Australia Standard Time", 480)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblWA.ForeColor = Color.Red

                        Case "N.T"
                            ZoneOffset = TimeOffset("AUS Central Standard Time", 570)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNT.ForeColor = Color.Red

                        Case "S.A"
                            ZoneOffset = TimeOffset("Cen. Australia Standard Time", 570 + DSToffset)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblSA.ForeColor = Color.Red

                        Case "QLD"
                            ZoneOffset = TimeOffset("E. Australia Standard Time", 600)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblQLD.ForeColor = Color.Red

                        Case "NSW"
                            ZoneOffset = TimeOffset("AUS Eastern Standard Time", 600 + DSToffset)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNSW.ForeColor = Color.Red

                        Case "ACT"
                            ZoneOffset = TimeOffset("AUS Eastern Standard Time", 600 + DSToffset)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblACT.ForeColor = Color.Red

                        Case "VIC"
                            ZoneOffset = TimeOffset("AUS Eastern Standard Time", 600 + DSToffset)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblVIC.ForeColor = Color.Red

                        Case "TAS"
                            ZoneOffset = TimeOffset("Tasmania Standard Time", 600 + DSToffset)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblTAS.ForeColor = Color.Red

                    End Select


                    ' During a comparison lblUTC shows only hour and minute as four digits, not
                    ' the six-digit day, hour and minute form the timer writes.
                    lblUTC.Text = Format(CompDate.Hour, "00") & Format(CompDate.Minute, "00")


                    ZoneOffset = TimeOffset("W. Australia Standard Time", 480)
                    ' Multiplying by -1 reverses the shift made for the picked zone, so as long as
                    ' TimeOffset gives the same value for the same pair, that zone's label
                    ' reproduces TheTime.
                    lblWA.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("AUS Central Standard Time", 570)
                    lblNT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("Cen. Australia Standard Time", 570 + DSToffset)
                    lblSA.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("E. Australia Standard Time", 600)
                    lblQLD.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ' One lookup feeds NSW, ACT and VIC, matching their shared zone in
                    ' ShowZoneTimes.
                    ZoneOffset = TimeOffset("AUS Eastern Standard Time", 600 + DSToffset)
                    lblNSW.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)
                    lblACT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)
                    lblVIC.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("Tasmania Standard Time", 600 + DSToffset)
                    lblTAS.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ' SetToolTip(1) undoes this title change by restoring NormalTitle when the
                    ' comparison ends.
                    Me.Text = "Zone Clocks - Time Comparison"

                Case 1

                    Select Case Zone

                        Case "UTC"
                            CompDate = DtComp
                            lblUTC.ForeColor = Color.Red

                        Case "COCOS"
                            ' COCOS uses a hand-coded shift in the opposite direction to the
                            ' TimeOffset cases: entering 12:00 gives CompDate 05:30, lblUTC shows
                            ' 0530, and the lblWA line below adds the 390 back to show 12:00. The
                            ' two literals must stay equal and opposite in sign.
                            CompDate = DateAdd(DateInterval.Minute, -390, CompDate)
                            lblWA.ForeColor = Color.Red

                        Case "CHRIS IS"
                            ZoneOffset = TimeOffset("SE Asia Standard Time", 420)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNT.ForeColor = Color.Red

                        Case "WST"
                            ZoneOffset = TimeOffset("W. Australia Standard Time", 480)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblSA.ForeColor = Color.Red

                        Case "CST"
                            ZoneOffset = TimeOffset("AUS Central Standard Time", 570)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblQLD.ForeColor = Color.Red

                        Case "EST"
                            ZoneOffset = TimeOffset("E. Australia Standard Time", 600)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNSW.ForeColor = Color.Red

                        Case "SOL IS"
                            ZoneOffset = TimeOffset("Central Pacific Standard Time", 660)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblACT.ForeColor = Color.Red

                        Case "NEW CAL"
                            ZoneOffset = TimeOffset("Central Pacific Standard Time", 660)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblVIC.ForeColor = Color.Red

                        Case "NZ"
                            ZoneOffset = TimeOffset("New Zealand Standard Time", 720 + DSToffset)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblTAS.ForeColor = Color.Red

                    End Select


                    lblUTC.Text = Format(CompDate.Hour, "00") & Format(CompDate.Minute, "00")

                    ' Adds back the 390 minutes the COCOS case took off; ShowZoneTimes uses the
                    ' same 390 for this slot.
                    lblWA.Text = Format(DateAdd(DateInterval.Minute, 390, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("SE Asia Standard Time", 420)
                    lblNT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("W. Australia Standard Time", 480)
                    lblSA.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("AUS Central Standard Time", 570)
                    lblQLD.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("E. Australia Standard Time", 600)
                    lblNSW.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("Central Pacific Standard Time", 660)
                    lblACT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)
                    lblVIC.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("New Zealand Standard Time", 720 + DSToffset)
                    lblTAS.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    Me.Text = "Zone Clocks - Time Comparison"

                Case 2

                    Select Case Zone

                        Case "UTC"
                            CompDate = DtComp
                            lblUTC.ForeColor = Color.Red

                        Case "RÉUNION"
                            ZoneOffset = TimeOffset("Mauritius Standard Time", 240)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblWA.ForeColor = Color.Red

                        Case "SRI"
                            ZoneOffset = TimeOffset("Sri Lanka Standard Time", 330)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNT.ForeColor = Color.Red

                        Case "INDON"
                            ZoneOffset = TimeOffset("SE Asia Standard Time", 420)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblSA.ForeColor = Color.Red

                        Case "TIMOR"
                            ' TIMOR mirrors COCOS with 540 minutes: 18:00 entered gives a UTC
                            ' reading of 0900.
                            CompDate = DateAdd(DateInterval.Minute, -540, CompDate)
                            lblQLD.ForeColor = Color.Red

                        Case "PNG"
                            ZoneOffset = TimeOffset("West Pacific Standard Time", 600)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNSW.ForeColor = Color.Red

                        Case "AUS"
                            ZoneOffset = TimeOffset("AUS Eastern Standard Time", 600 + DSToffset)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblACT.ForeColor = Color.Red

                        Case "NEW CAL"
                            ZoneOffset = TimeOffset("Central Pacific Standard Time", 660)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblVIC.ForeColor = Color.Red

                        Case "NZ"
                            ZoneOffset = TimeOffset("New Zealand Standard Time", 720 + DSToffset)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblTAS.ForeColor = Color.Red

                    End Select


                    lblUTC.Text = Format(CompDate.Hour, "00") & Format(CompDate.Minute, "00")

                    ZoneOffset = TimeOffset("Mauritius Standard Time", 240)
                    lblWA.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("Sri Lanka Standard Time", 330)
                    lblNT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("SE Asia Standard Time", 420)
                    lblSA.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ' Adds back the 540 minutes the TIMOR case took off.
                    lblQLD.Text = Format(DateAdd(DateInterval.Minute, 540, CompDate), MyDateFormat2)


                    ZoneOffset = TimeOffset("West Pacific Standard Time", 600)
                    lblNSW.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("AUS Eastern Standard Time", 600 + DSToffset)
                    lblACT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)


                    ZoneOffset = TimeOffset("Central Pacific Standard Time", 660)
                    lblVIC.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("New Zealand Standard Time", 720 + DSToffset)
                    lblTAS.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    Me.Text = "Zone Clocks - Time Comparison"

                Case 3

                    Select Case Zone

                        Case "UTC"
                            CompDate = DtComp
                            lblUTC.ForeColor = Color.Red

                        Case "PALAU"
                            ' PALAU uses the same hard-coded 540 minutes as TIMOR, here in the WA
                            ' slot.
                            CompDate = DateAdd(DateInterval.Minute, -540, CompDate)
                            lblWA.ForeColor = Color.Red

                        Case "GUAM"
                            ZoneOffset = TimeOffset("West Pacific Standard Time", 600)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNT.ForeColor = Color.Red

                        Case "SOL IS"
                            ZoneOffset = TimeOffset("Central Pacific Standard Time", 660)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblSA.ForeColor = Color.Red

                        Case "VANUATU"
                            ' Each case in this region passes TimeOffset the same ID and number as
                            ' its display line below, which keeps the picked label reproducing the
                            ' entered time.
                            ZoneOffset = TimeOffset("VANUATU Pacific Standard Time", 660)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblQLD.ForeColor = Color.Red

                        Case "NAURU"
                            ZoneOffset = TimeOffset("NAURU Standard Time", 720)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNSW.ForeColor = Color.Red

                        Case "MARSH IS"
                            ZoneOffset = TimeOffset("MARSH IS Standard Time", 720)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblACT.ForeColor = Color.Red

                        Case "KIRIBATI"
                            ZoneOffset = TimeOffset("KIRIBATI Standard Time", 720)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblVIC.ForeColor = Color.Red

                        Case "FIJI"
                            ZoneOffset = TimeOffset("Fiji Standard Time", 720)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblTAS.ForeColor = Color.Red

                    End Select


                    lblUTC.Text = Format(CompDate.Hour, "00") & Format(CompDate.Minute, "00")

                    ' Adds back the 540 minutes the PALAU case took off.
                    lblWA.Text = Format(DateAdd(DateInterval.Minute, 540, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("West Pacific Standard Time", 600)
                    lblNT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("Central Pacific Standard Time", 660)
                    lblSA.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("VANUATU Pacific Standard Time", 660)
                    lblQLD.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("NAURU Standard Time", 720)
                    lblNSW.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("MARSH IS Standard Time", 720)
                    lblACT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("KIRIBATI Standard Time", 720)
                    lblVIC.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("Fiji Standard Time", 720)
                    lblTAS.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    Me.Text = "Zone Clocks - Time Comparison"

                Case 4

                    Select Case Zone

                        Case "UTC"
                            CompDate = DtComp
                            lblUTC.ForeColor = Color.Red

                        Case "TUVALU"
                            ZoneOffset = TimeOffset("TUVALU Standard Time", 720)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblWA.ForeColor = Color.Red

                        Case "WAL-FUT"
                            ZoneOffset = TimeOffset("WAL-FUT Standard Time", 720)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNT.ForeColor = Color.Red

                        Case "TONGA"
                            ZoneOffset = TimeOffset("Tonga Standard Time", 780)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblSA.ForeColor = Color.Red

                        Case "TOKELAU"
                            ZoneOffset = TimeOffset("TOKELAU Standard Time", 780)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblQLD.ForeColor = Color.Red

                        Case "SAMOA"
                            ' The SAMOA case and its display line both use the West Samoa ID with
                            ' 780.
                            ZoneOffset = TimeOffset("West Samoa Standard Time", 780)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNSW.ForeColor = Color.Red

                        Case "NIUE"
                            ' The three places behind UTC pass negative numbers; the
                            ' add-then-subtract pattern is unchanged.
                            ZoneOffset = TimeOffset("NIUE Standard Time", -660)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblACT.ForeColor = Color.Red

                        Case "COOK IS"
                            ZoneOffset = TimeOffset("COOK IS Standard Time", -600)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblVIC.ForeColor = Color.Red

                        Case "FR POLYN"
                            ZoneOffset = TimeOffset("Tahiti Standard Time", -600)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblTAS.ForeColor = Color.Red

                    End Select


                    lblUTC.Text = Format(CompDate.Hour, "00") & Format(CompDate.Minute, "00")

                    ZoneOffset = TimeOffset("TUVALU Standard Time", 720)
                    lblWA.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("WAL-FUT Standard Time", 720)
                    lblNT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("Tonga Standard Time", 780)
                    lblSA.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("TOKELAU Standard Time", 780)
                    lblQLD.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("West Samoa Standard Time", 780)
                    lblNSW.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("NIUE Standard Time", -660)
                    lblACT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("COOK IS Standard Time", -600)
                    lblVIC.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("Tahiti Standard Time", -600)
                    lblTAS.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    Me.Text = "Zone Clocks - Time Comparison"

                Case 5

                    Select Case Zone

                        Case "UTC"
                            CompDate = DtComp
                            lblUTC.ForeColor = Color.Red

                        Case "S.AFRICA"
                            ' SEYCHELL and MAURITIUS pass the same ID and offset, so their labels
                            ' show the same compared time.
                            ZoneOffset = TimeOffset("South Africa Standard Time", 120)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblWA.ForeColor = Color.Red

                        Case "MADAGAS"
                            ZoneOffset = TimeOffset("E.Africa Standard Time", 180)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNT.ForeColor = Color.Red

                        Case "SEYCHELL"
                            ZoneOffset = TimeOffset("Mauritius Standard Time", 240)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblSA.ForeColor = Color.Red

                        Case "MAURITIUS"
                            ZoneOffset = TimeOffset("Mauritius Standard Time", 240)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblQLD.ForeColor = Color.Red

                        Case "MALDIVES"
                            ZoneOffset = TimeOffset("West Asia Standard Time", 300)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblNSW.ForeColor = Color.Red

                        Case "SRI LANKA"
                            ZoneOffset = TimeOffset("Sri Lanka Standard Time", 330)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblACT.ForeColor = Color.Red

                        Case "INDIA"
                            ZoneOffset = TimeOffset("India Standard Time", 330)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblVIC.ForeColor = Color.Red

                        Case "INDON"
                            ZoneOffset = TimeOffset("SE Asia Standard Time", 420)
                            CompDate = DateAdd(DateInterval.Minute, ZoneOffset, CompDate)
                            lblTAS.ForeColor = Color.Red

                    End Select


                    lblUTC.Text = Format(CompDate.Hour, "00") & Format(CompDate.Minute, "00")

                    ZoneOffset = TimeOffset("South Africa Standard Time", 120)
                    lblWA.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("E.Africa Standard Time", 180)
                    lblNT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("Mauritius Standard Time", 240)
                    lblSA.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("Mauritius Standard Time", 240)
                    lblQLD.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("West Asia Standard Time", 300)
                    lblNSW.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("Sri Lanka Standard Time", 330)
                    lblACT.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("India Standard Time", 330)
                    lblVIC.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    ZoneOffset = TimeOffset("SE Asia Standard Time", 420)
                    lblTAS.Text = Format(DateAdd(DateInterval.Minute, ZoneOffset * -1, CompDate), MyDateFormat2)

                    Me.Text = "Zone Clocks - Time Comparison"

            End Select

        Catch ex As Exception
            ' Reached on any exception above, most plainly an unparsable time: colours and
            ' tooltips are restored, the flag cleared and the saved title put back. Label text
            ' already written stays until the next timer tick redraws it.
            ResetTimeFind()
            SetToolTip(1)
            CompareActive = False


        End Try
    End Sub

    ''' <summary>
    ''' Same as the group double-click, for a double-click on the ACT time label itself: the box is
    ''' placed over grpACT and grpACT's caption becomes CompZone. The label goes back to Lime first
    ''' because these clicks also reach the shared label click handler, which toggles the Aqua
    ''' highlight. The seven handlers below do the same for their own slots.
    ''' </summary>
    Private Sub lblACT_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblACT.DoubleClick
        lblACT.ForeColor = Color.Lime
        ' Centred over grpACT with the same divisors as the group double-click handler.
        txtTime.Left = grpACT.Left + (grpACT.Width - txtTime.Width) / 2
        txtTime.Top = grpACT.Top + (grpACT.Height - txtTime.Height) / 1.5
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpACT.Text
    End Sub

    Private Sub lblNSW_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNSW.DoubleClick
        lblNSW.ForeColor = Color.Lime
        txtTime.Left = grpNSW.Left + (grpNSW.Width - txtTime.Width) / 2
        txtTime.Top = grpNSW.Top + (grpNSW.Height - txtTime.Height) / 1.5
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpNSW.Text
    End Sub

    Private Sub lblNT_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNT.DoubleClick
        lblNT.ForeColor = Color.Lime
        txtTime.Left = grpNT.Left + (grpNT.Width - txtTime.Width) / 2
        txtTime.Top = grpNT.Top + (grpNT.Height - txtTime.Height) / 1.5
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpNT.Text
    End Sub

    Private Sub lblQLD_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblQLD.DoubleClick
        lblQLD.ForeColor = Color.Lime
        txtTime.Left = grpQLD.Left + (grpQLD.Width - txtTime.Width) / 2
        txtTime.Top = grpQLD.Top + (grpQLD.Height - txtTime.Height) / 1.5
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpQLD.Text
    End Sub

    Private Sub lblSA_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSA.DoubleClick
        lblSA.ForeColor = Color.Lime
        txtTime.Left = grpSA.Left + (grpSA.Width - txtTime.Width) / 2
        txtTime.Top = grpSA.Top + (grpSA.Height - txtTime.Height) / 1.5
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpSA.Text
    End Sub

    Private Sub lblTAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTAS.DoubleClick
        lblTAS.ForeColor = Color.Lime
        txtTime.Left = grpTAS.Left + (grpTAS.Width - txtTime.Width) / 2
        txtTime.Top = grpTAS.Top + (grpTAS.Height - txtTime.Height) / 1.5
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpTAS.Text
    End Sub

    Private Sub lblVIC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVIC.DoubleClick
        lblVIC.ForeColor = Color.Lime
        txtTime.Left = grpVIC.Left + (grpVIC.Width - txtTime.Width) / 2
        txtTime.Top = grpVIC.Top + (grpVIC.Height - txtTime.Height) / 1.5
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpVIC.Text
    End Sub

    Private Sub lblWA_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWA.DoubleClick
        lblWA.ForeColor = Color.Lime
        txtTime.Left = grpWA.Left + (grpWA.Width - txtTime.Width) / 2
        txtTime.Top = grpWA.Top + (grpWA.Height - txtTime.Height) / 1.5
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpWA.Text
    End Sub

    ''' <summary>
    ''' Hands over to frmClocks: hides this window, has frmClocks relabel itself, ends any
    ''' comparison here, copies the 12/24 indicator and the always-on-top setting across, and shows
    ''' it. StdView stays True for the whole switch, so the FormClosing handler leaves frmClocks
    ''' open if it is raised meanwhile.
    ''' </summary>
    Private Sub btnHorizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHorizontal.Click
        StdView = True

        Me.Visible = False
        ' frmClocks is used through its default instance, so the same window is relabelled and
        ' shown each time.
        frmClocks.SetLabels()

        If CompareActive = True Then
            SetToolTip(1)
            ResetTimeFind()
        End If

        If ClockFormat = 1 Then
            frmClocks.lbl12.BackColor = System.Drawing.Color.Green
            frmClocks.lbl24.BackColor = System.Drawing.Color.DimGray
        Else
            frmClocks.lbl12.BackColor = System.Drawing.Color.DimGray
            frmClocks.lbl24.BackColor = System.Drawing.Color.Green
        End If

        ' The menu check and the window's TopMost are copied together so frmClocks's menu matches
        ' its real state.
        If mnuTopMost.Checked = True Then
            frmClocks.mnuTopMost.Checked = True
            frmClocks.TopMost = True
        Else
            frmClocks.mnuTopMost.Checked = False
            frmClocks.TopMost = False
        End If

        frmClocks.Show()
        ' Cleared only after frmClocks is shown, closing the window in which a close of this form
        ' spares frmClocks.
        StdView = False
    End Sub

    ''' <summary>
    ''' Closing this window also closes frmClocks, except while btnHorizontal_Click has StdView set.
    ''' </summary>
    Private Sub frmClocks2_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If StdView = False Then
            frmClocks.Close()
        End If
    End Sub

    ''' <summary>
    ''' Places the window at the top-left corner, lights the current 12/24 choice and takes
    ''' frmClocks's TopMost setting, so both views open in matching state.
    ''' </summary>
    Private Sub frmClocks2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 5
        Me.Top = 5

        If ClockFormat = 1 Then
            lbl12.BackColor = System.Drawing.Color.Green
            lbl24.BackColor = System.Drawing.Color.DimGray
        Else
            lbl12.BackColor = System.Drawing.Color.DimGray
            lbl24.BackColor = System.Drawing.Color.Green
        End If
        If frmClocks.TopMost = True Then
            TopMost = True
        Else
            TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' A single click on the UTC label only cancels a comparison; outside one it does nothing.
    ''' </summary>
    Private Sub lblUTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUTC.Click
        If CompareActive = True Then
            SetToolTip(1)
            ResetTimeFind()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Opens the time box for a UTC comparison. It is placed from grpUTC's corner using grpACT's
    ''' width and height, and grpUTC's caption becomes CompZone; FindTime's UTC cases match only if
    ''' that caption reads exactly UTC.
    ''' </summary>
    Private Sub lblUTC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUTC.DoubleClick


        txtTime.Left = grpUTC.Left + (grpACT.Width - txtTime.Width) / 2
        txtTime.Top = grpUTC.Top + (grpACT.Height - txtTime.Height) / 1.5
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpUTC.Text
    End Sub

    ''' <summary>
    ''' Toggles always-on-top and keeps the menu check in step; btnHorizontal_Click copies this
    ''' check to frmClocks.
    ''' </summary>
    Private Sub mnuTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        If TopMost = True Then
            TopMost = False
            mnuTopMost.Checked = False
        Else
            TopMost = True
            mnuTopMost.Checked = True
        End If
    End Sub
End Class
