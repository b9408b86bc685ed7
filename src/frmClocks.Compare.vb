' This partial form drives the clock window's region switching, zone highlighting and time-compare
' entry. SetLabels re-captions eight fixed group boxes, their tooltips and grid columns 1 to 8
' from the shared ClockRegion value. The region buttons and pictRegion set ClockRegion and then
' call SetLabels. Clicking a group toggles an aqua highlight on its label. Double-clicking a group
' or label floats txtTime over it and stores that group's caption in CompZone, and Enter then
' hands the typed text and the zone to FindTime. While CompareActive is set, many handlers first
' call SetToolTip(1) and ResetTimeFind, which clears the flag and restores the label colours.
Partial Public Class frmClocks
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Restores every time label to its resting colour after a compare: the eight zone labels go
    ''' lime and lblUTC goes yellow. This is the only place in this file that touches lblUTC's
    ''' colour, which ResetHighlight leaves alone.
    ''' </summary>
    Public Sub ResetTimeFind()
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
    ''' Only 0 and 1 assign text. For any other value TTlabelz and TTUTC stay Nothing, and that is
    ''' what gets passed to every SetToolTip call below.
    ''' </summary>
    Public Sub SetToolTip(ByVal TTtype As Integer)
        'sets the tooltips to active/not active when the time compare is being used.
        Dim TTlabelz, TTUTC As String
        ' Type 0 gives every label the same cancel text, so clicking any of them is advertised as
        ' leaving compare mode.
        If TTtype = 0 Then
            TTlabelz = "Click to Cancel"
            TTUTC = "Click to Cancel"
        End If
        If TTtype = 1 Then
            TTlabelz = "Click to Highlight"
            TTUTC = "Double-Click to Compare"
        End If
        ToolTip2.SetToolTip(lblUTC, TTUTC)
        ToolTip1.SetToolTip(lblWA, TTlabelz)
        ToolTip1.SetToolTip(lblSA, TTlabelz)
        ToolTip1.SetToolTip(lblNT, TTlabelz)
        ToolTip1.SetToolTip(lblQLD, TTlabelz)
        ToolTip1.SetToolTip(lblNSW, TTlabelz)
        ToolTip1.SetToolTip(lblACT, TTlabelz)
        ToolTip1.SetToolTip(lblVIC, TTlabelz)
        ToolTip1.SetToolTip(lblTAS, TTlabelz)
        ' Only type 1 clears CompareActive, so callers leave compare mode with SetToolTip(1). Type
        ' 0 changes the text but leaves the flag as the caller set it.
        If TTtype = 1 Then CompareActive = False
    End Sub

    ''' <summary>
    ''' Collapses the extended panel first: it hides grpLight, stops Timer2, shrinks the form back
    ''' to FrmH and clears ListActive and SunActive. Only then does it open frmTimeFind. pictMinus
    ''' and PictureBox3 run the same collapse without opening anything.
    ''' </summary>
    Private Sub pictCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictCompare.Click
        grpLight.Visible = False
        Timer2.Enabled = False
        Me.Height = FrmH
        ListActive = False
        SunActive = False
        frmTimeFind.Show()
    End Sub

    ''' <summary>
    ''' Opens the stopwatch form. No compare or panel state is touched.
    ''' </summary>
    Private Sub pictStopWatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictStopWatch.Click
        frmStopWatch.Show()

    End Sub

    ''' <summary>
    ''' lbl12 stores ClockFormat 1 and lbl24 stores 0. The green and dim-grey back colours mark
    ''' which of the pair is selected.
    ''' </summary>
    Private Sub lbl12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl12.Click
        ' In a single-line If, every colon-separated statement belongs to the Then, so both
        ' SetToolTip(1) and ResetTimeFind run only while CompareActive is True.
        If CompareActive = True Then Call SetToolTip(1) : Call ResetTimeFind()
        ClockFormat = 1
        lbl12.BackColor = Color.Green
        lbl24.BackColor = Color.DimGray
    End Sub

    Private Sub lbl24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24.Click
        If CompareActive = True Then Call SetToolTip(1) : Call ResetTimeFind()
        ClockFormat = 0
        lbl24.BackColor = Color.Green
        lbl12.BackColor = Color.DimGray

    End Sub

    ''' <summary>
    ''' Rebuilds every zone caption for the current ClockRegion, showing the wait cursor meanwhile.
    ''' It first leaves compare mode if needed and clears highlights, so no colour from the old
    ''' region carries over to the new captions.
    ''' </summary>
    Sub SetLabels()
        Me.Cursor = Cursors.WaitCursor
        If CompareActive = True Then Call SetToolTip(1) : Call ResetTimeFind()
        Call ResetHighlight()
        ' The eight groups keep their WA to TAS control names in every region; only their visible
        ' text changes. Because CompZone is read from that text, a double-click on grpWA in region
        ' 1 yields "COCOS", not "W.A". A ClockRegion outside 0 to 5 matches no Case, so only the
        ' reset steps above run and the captions stay unchanged.
        Select Case ClockRegion
            Case 0 'AUS Region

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

                ' The headers are written after Gridset, so any header Gridset puts on columns 1
                ' to 8 is overwritten. Column n follows the nth group in the order WA, NT, SA,
                ' QLD, NSW, ACT, VIC, TAS. Column 0 is never renamed here.
                Call Gridset()
                gridTimes.Columns(1).HeaderText = "W.A"
                gridTimes.Columns(2).HeaderText = "N.T"
                gridTimes.Columns(3).HeaderText = "S.A"
                gridTimes.Columns(4).HeaderText = "QLD"
                gridTimes.Columns(5).HeaderText = "NSW"
                gridTimes.Columns(6).HeaderText = "ACT"
                gridTimes.Columns(7).HeaderText = "VIC"
                gridTimes.Columns(8).HeaderText = "TAS"
                ' The button for the active region turns blue and the other five turn black. Every
                ' Case sets all six, so exactly one shows as selected.
                btnAUS.ForeColor = Color.Blue
                btnSRR.ForeColor = Color.Black
                btnPacific.ForeColor = Color.Black
                btnRegion.ForeColor = Color.Black
                btnPacific2.ForeColor = Color.Black
                btnIndian.ForeColor = Color.Black

            ' Same slot layout as region 0. Only the captions, tooltips and short column headers
            ' differ.
            Case 1 'SRR Region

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
                Call Gridset()
                gridTimes.Columns(1).HeaderText = "COCOS"
                gridTimes.Columns(2).HeaderText = "CHRIS"
                gridTimes.Columns(3).HeaderText = "WST"
                gridTimes.Columns(4).HeaderText = "CST"
                gridTimes.Columns(5).HeaderText = "EST"
                gridTimes.Columns(6).HeaderText = "SOL"
                gridTimes.Columns(7).HeaderText = "CAL"
                gridTimes.Columns(8).HeaderText = "NZ"
                btnAUS.ForeColor = Color.Black
                btnSRR.ForeColor = Color.Blue
                btnPacific.ForeColor = Color.Black
                btnRegion.ForeColor = Color.Black
                btnPacific2.ForeColor = Color.Black
                btnIndian.ForeColor = Color.Black


            ' Region 2 marks btnRegion as active.
            Case 2 'Regional Region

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

                grpACT.Text = "AUS"
                ToolTip1.SetToolTip(grpACT, "Australian Capital Territory")

                grpVIC.Text = "NEW CAL"
                ToolTip1.SetToolTip(grpVIC, "New Caledonia")

                grpTAS.Text = "NZ"
                ToolTip1.SetToolTip(grpTAS, "New Zealand")
                Call Gridset()
                gridTimes.Columns(1).HeaderText = "RÉUNION"
                gridTimes.Columns(2).HeaderText = "SRI"
                gridTimes.Columns(3).HeaderText = "INDON"
                gridTimes.Columns(4).HeaderText = "TIMOR"
                gridTimes.Columns(5).HeaderText = "PNG"
                gridTimes.Columns(6).HeaderText = "AUS"
                gridTimes.Columns(7).HeaderText = "CAL"
                gridTimes.Columns(8).HeaderText = "NZ"
                btnAUS.ForeColor = Color.Black
                btnSRR.ForeColor = Color.Black
                btnPacific.ForeColor = Color.Black
                btnRegion.ForeColor = Color.Blue
                btnPacific2.ForeColor = Color.Black
                btnIndian.ForeColor = Color.Black

            ' Region 3 marks btnPacific as active. Grid headers in this case are three-letter
            ' abbreviations, shorter than the group captions.
            Case 3 'Pacific 1

                grpWA.Text = "PALAU"
                ToolTip1.SetToolTip(grpWA, "Palau")

                grpNT.Text = "GUAM"
                ToolTip1.SetToolTip(grpNT, "Guam")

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
                Call Gridset()
                gridTimes.Columns(1).HeaderText = "PAL"
                gridTimes.Columns(2).HeaderText = "GUA"
                gridTimes.Columns(3).HeaderText = "SOL"
                gridTimes.Columns(4).HeaderText = "VAN"
                gridTimes.Columns(5).HeaderText = "NAU"
                gridTimes.Columns(6).HeaderText = "MAR"
                gridTimes.Columns(7).HeaderText = "KIR"
                gridTimes.Columns(8).HeaderText = "FIJ"
                btnAUS.ForeColor = Color.Black
                btnSRR.ForeColor = Color.Black
                btnPacific.ForeColor = Color.Blue
                btnRegion.ForeColor = Color.Black
                btnPacific2.ForeColor = Color.Black
                btnIndian.ForeColor = Color.Black

            ' Region 4 is selected by btnPacific2, whose handler is named btnWorld_Click.
            Case 4 'World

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
                Call Gridset()
                gridTimes.Columns(1).HeaderText = "TUV"
                gridTimes.Columns(2).HeaderText = "W&F"
                gridTimes.Columns(3).HeaderText = "TON"
                gridTimes.Columns(4).HeaderText = "TOK"
                gridTimes.Columns(5).HeaderText = "SAM"
                gridTimes.Columns(6).HeaderText = "NIU"
                gridTimes.Columns(7).HeaderText = "CKI"
                gridTimes.Columns(8).HeaderText = "FPN"
                btnAUS.ForeColor = Color.Black
                btnSRR.ForeColor = Color.Black
                btnRegion.ForeColor = Color.Black
                btnPacific.ForeColor = Color.Black
                btnPacific2.ForeColor = Color.Blue
                btnIndian.ForeColor = Color.Black

            ' Region 5 marks btnIndian as active. In this file the value is reached through the
            ' pictRegion cycle.
            Case 5 ' Africa Region

                grpWA.Text = "S.AFRICA"
                ToolTip1.SetToolTip(grpWA, "South Africa")

                grpNT.Text = "MADAGAS"
                ToolTip1.SetToolTip(grpNT, "Madagasca")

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

                grpTAS.Text = "INDON"
                ToolTip1.SetToolTip(grpTAS, "Indonesia")
                Call Gridset()
                gridTimes.Columns(1).HeaderText = "SAF"
                gridTimes.Columns(2).HeaderText = "MADA"
                gridTimes.Columns(3).HeaderText = "SEYC"
                gridTimes.Columns(4).HeaderText = "MAUR"
                gridTimes.Columns(5).HeaderText = "MALD"
                gridTimes.Columns(6).HeaderText = "SRI"
                gridTimes.Columns(7).HeaderText = "INDIA"
                gridTimes.Columns(8).HeaderText = "INDON"

                btnAUS.ForeColor = Color.Black
                btnSRR.ForeColor = Color.Black
                btnRegion.ForeColor = Color.Black
                btnPacific.ForeColor = Color.Black
                btnPacific2.ForeColor = Color.Black
                btnIndian.ForeColor = Color.Blue

        End Select
        ' Restores the normal cursor once every caption and header is in place.
        Me.Cursor = Cursors.Default
    End Sub



    ''' <summary>
    ''' Same panel collapse as pictCompare_Click, without opening another form.
    ''' </summary>
    Private Sub pictMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictMinus.Click
        grpLight.Visible = False
        Timer2.Enabled = False
        Me.Height = FrmH
        ListActive = False
        SunActive = False
    End Sub

    ''' <summary>
    ''' Identical to pictMinus_Click, giving a second control the same collapse.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        grpLight.Visible = False
        Timer2.Enabled = False
        Me.Height = FrmH
        ListActive = False
        SunActive = False
    End Sub

    ''' <summary>
    ''' Each region button only stores its region number: AUS 0, SRR 1, Region 2, Pacific 3,
    ''' Pacific2 4. SetLabels does the compare reset and relabelling, so these handlers need no
    ''' reset of their own.
    ''' </summary>
    Private Sub btnAUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAUS.Click
        ClockRegion = 0
        SetLabels()
    End Sub

    Private Sub btnPacific_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPacific.Click
        ClockRegion = 3
        SetLabels()
    End Sub

    Private Sub btnSRR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSRR.Click
        ClockRegion = 1
        SetLabels()
    End Sub

    Private Sub btnRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegion.Click
        ClockRegion = 2
        SetLabels()
    End Sub

    ''' <summary>
    ''' Although it is named btnWorld_Click, this handler is wired to btnPacific2. It sets region 4,
    ''' the case in which SetLabels colours btnPacific2 blue.
    ''' </summary>
    Private Sub btnWorld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPacific2.Click
        ClockRegion = 4
        SetLabels()
    End Sub

    ''' <summary>
    ''' Enter passes the raw text and the zone caption stored by the last double-click to FindTime,
    ''' then hides the box. Escape only clears the highlights and hides the box, so no compare runs.
    ''' Any other key just edits the text.
    ''' </summary>
    Private Sub txtTime_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTime.KeyDown
        If e.KeyCode = Keys.Enter Then
            FindTime(txtTime.Text, CompZone)
            txtTime.Visible = False
        End If
        If e.KeyCode = Keys.Escape Then
            ResetHighlight()
            txtTime.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Steps through the six regions and wraps around: from 5 the value goes to 6 and is reset to
    ''' 0. Compare mode is left before SetLabels runs, so SetLabels' own CompareActive check then
    ''' finds the flag already False. The panel collapse follows the relabel.
    ''' </summary>
    Private Sub pictRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictRegion.Click
        If CompareActive = True Then Call SetToolTip(1) : Call ResetTimeFind()
        ClockRegion += 1
        If ClockRegion = 6 Then ClockRegion = 0
        SetLabels()
        Me.Height = FrmH
        SunActive = False
        ListActive = False
        Timer2.Enabled = False
    End Sub


    ''' <summary>
    ''' Toggles this zone's highlight. If the label is already aqua it alone goes back to lime.
    ''' Otherwise ResetHighlight clears every label first, so these handlers never leave more than
    ''' one label aqua.
    ''' </summary>
    Private Sub grpWA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpWA.Click
        If lblWA.ForeColor = Color.Aqua Then
            lblWA.ForeColor = Color.Lime
        Else
            Call ResetHighlight()
            lblWA.ForeColor = Color.Aqua
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as grpWA_Click, applied to lblNT.
    ''' </summary>
    Private Sub grpNT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpNT.Click
        If lblNT.ForeColor = Color.Aqua Then
            lblNT.ForeColor = Color.Lime
        Else
            Call ResetHighlight()
            lblNT.ForeColor = Color.Aqua
        End If
    End Sub

    ''' <summary>
    ''' Same toggle, applied to lblSA.
    ''' </summary>
    Private Sub grpSA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpSA.Click
        If lblSA.ForeColor = Color.Aqua Then
            lblSA.ForeColor = Color.Lime
        Else
            Call ResetHighlight()
            lblSA.ForeColor = Color.Aqua
        End If
    End Sub

    ''' <summary>
    ''' Same toggle, applied to lblQLD.
    ''' </summary>
    Private Sub grpQLD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpQLD.Click
        If lblQLD.ForeColor = Color.Aqua Then
            lblQLD.ForeColor = Color.Lime
        Else
            Call ResetHighlight()
            lblQLD.ForeColor = Color.Aqua
        End If
    End Sub

    ''' <summary>
    ''' Same toggle, applied to lblNSW.
    ''' </summary>
    Private Sub grpNSW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpNSW.Click
        If lblNSW.ForeColor = Color.Aqua Then
            lblNSW.ForeColor = Color.Lime
        Else
            Call ResetHighlight()
            lblNSW.ForeColor = Color.Aqua
        End If
    End Sub

    ''' <summary>
    ''' Same toggle, applied to lblACT.
    ''' </summary>
    Private Sub grpACT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpACT.Click
        If lblACT.ForeColor = Color.Aqua Then
            lblACT.ForeColor = Color.Lime
        Else
            Call ResetHighlight()
            lblACT.ForeColor = Color.Aqua
        End If
    End Sub

    ''' <summary>
    ''' Same toggle, applied to lblVIC.
    ''' </summary>
    Private Sub grpVIC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpVIC.Click
        If lblVIC.ForeColor = Color.Aqua Then
            lblVIC.ForeColor = Color.Lime
        Else
            Call ResetHighlight()
            lblVIC.ForeColor = Color.Aqua
        End If
    End Sub

    ''' <summary>
    ''' Same toggle, applied to lblTAS.
    ''' </summary>
    Private Sub grpTAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpTAS.Click
        If lblTAS.ForeColor = Color.Aqua Then
            lblTAS.ForeColor = Color.Lime
        Else
            Call ResetHighlight()
            lblTAS.ForeColor = Color.Aqua
        End If
    End Sub

    ' Double click on groupboxes
    Public Sub grpWA_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpWA.DoubleClick, grpNT.DoubleClick, grpSA.DoubleClick, grpQLD.DoubleClick, grpNSW.DoubleClick, grpACT.DoubleClick, grpVIC.DoubleClick, grpTAS.DoubleClick
        ' One handler serves all eight groups. Because sender is typed Object, Left, Width, Top,
        ' Height and Text are resolved late-bound at run time. The box is centred horizontally:
        ' with a group width of 100 and a box width of 40, it sits 30 pixels in. Vertically the
        ' spare height is divided by 1.5, which puts it below centre: a group height of 60 and a
        ' box height of 21 give an offset of 26.
        txtTime.Left = sender.left + ((sender.width - txtTime.Width) / 2)
        txtTime.Top = sender.top + ((sender.height - txtTime.Height) / 1.5)
        ' Starts each entry from "0000" with the text selected and focus in the box, so typing
        ' replaces the previous value.
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        ' Stores the group's current caption, which depends on the region, so FindTime receives
        ' names such as "COCOS" or "FIJI" rather than control names.
        CompZone = sender.text
    End Sub

    ''' <summary>
    ''' The label double-clicks follow the group handler, but each one names its own group directly
    ''' instead of using sender. Each also first turns its own label back to lime, clearing any aqua
    ''' highlight it had.
    ''' </summary>
    Private Sub lblACT_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblACT.DoubleClick
        lblACT.ForeColor = Color.Lime
        txtTime.Left = grpACT.Left + ((grpACT.Width - txtTime.Width) / 2)
        txtTime.Top = grpACT.Top + ((grpACT.Height - txtTime.Height) / 1.5)
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpACT.Text
    End Sub

    ''' <summary>
    ''' Same entry setup, anchored on grpNSW.
    ''' </summary>
    Private Sub lblNSW_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNSW.DoubleClick
        lblNSW.ForeColor = Color.Lime
        txtTime.Left = grpNSW.Left + ((grpNSW.Width - txtTime.Width) / 2)
        txtTime.Top = grpNSW.Top + ((grpNSW.Height - txtTime.Height) / 1.5)
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpNSW.Text
    End Sub

    ''' <summary>
    ''' Same entry setup, anchored on grpNT.
    ''' </summary>
    Private Sub lblNT_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNT.DoubleClick
        lblNT.ForeColor = Color.Lime
        txtTime.Left = grpNT.Left + ((grpNT.Width - txtTime.Width) / 2)
        txtTime.Top = grpNT.Top + ((grpNT.Height - txtTime.Height) / 1.5)
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpNT.Text
    End Sub

    ''' <summary>
    ''' Same entry setup, anchored on grpQLD.
    ''' </summary>
    Private Sub lblQLD_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblQLD.DoubleClick
        lblQLD.ForeColor = Color.Lime
        txtTime.Left = grpQLD.Left + ((grpQLD.Width - txtTime.Width) / 2)
        txtTime.Top = grpQLD.Top + ((grpQLD.Height - txtTime.Height) / 1.5)
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpQLD.Text
    End Sub

    ''' <summary>
    ''' Same entry setup, anchored on grpSA.
    ''' </summary>
    Private Sub lblSA_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSA.DoubleClick
        lblSA.ForeColor = Color.Lime
        txtTime.Left = grpSA.Left + ((grpSA.Width - txtTime.Width) / 2)
        txtTime.Top = grpSA.Top + ((grpSA.Height - txtTime.Height) / 1.5)
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpSA.Text
    End Sub

    ''' <summary>
    ''' Same entry setup, anchored on grpTAS.
    ''' </summary>
    Private Sub lblTAS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTAS.DoubleClick
        lblTAS.ForeColor = Color.Lime
        txtTime.Left = grpTAS.Left + ((grpTAS.Width - txtTime.Width) / 2)
        txtTime.Top = grpTAS.Top + ((grpTAS.Height - txtTime.Height) / 1.5)
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpTAS.Text
    End Sub

    ''' <summary>
    ''' Same entry setup, anchored on grpVIC.
    ''' </summary>
    Private Sub lblVIC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVIC.DoubleClick
        lblVIC.ForeColor = Color.Lime
        txtTime.Left = grpVIC.Left + ((grpVIC.Width - txtTime.Width) / 2)
        txtTime.Top = grpVIC.Top + ((grpVIC.Height - txtTime.Height) / 1.5)
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpVIC.Text
    End Sub

    ''' <summary>
    ''' Same entry setup, anchored on grpWA.
    ''' </summary>
    Private Sub lblWA_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWA.DoubleClick
        lblWA.ForeColor = Color.Lime
        txtTime.Left = grpWA.Left + ((grpWA.Width - txtTime.Width) / 2)
        txtTime.Top = grpWA.Top + ((grpWA.Height - txtTime.Height) / 1.5)
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpWA.Text
    End Sub

    ''' <summary>
    ''' Clears the single-zone highlight by setting the eight zone labels to lime. lblUTC is not
    ''' included, unlike ResetTimeFind.
    ''' </summary>
    Sub ResetHighlight()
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
    ''' Returns the current wall-clock time for a Windows time-zone id. It looks the zone up, then
    ''' converts the present UTC instant to that zone, which includes any daylight-saving rule the
    ''' zone defines.
    ''' </summary>
    Public Function GetTime(ByVal ZoneID As String, ByVal GMToffset As Integer) As Date
        Dim GMT As Date
        Try
            Dim TZ As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById(ZoneID) ' Get Time Zone Information
            GMT = TimeZoneInfo.ConvertTimeFromUtc(Date.UtcNow, TZ)
            Return GMT
        Catch ex As Exception  'catches non existing time zones
            ' Any failure in the lookup or conversion lands here and falls back to UTC plus a
            ' fixed number of minutes. For example, GMToffset 570 turns 00:00 UTC into 09:30. This
            ' path applies no daylight-saving adjustment.
            Return DateAdd(DateInterval.Minute, GMToffset, Date.UtcNow)
        End Try
    End Function

    ''' <summary>
    ''' Switches to the horizontal clock form. It hides this form, copies the TopMost menu state and
    ''' the TopMost setting to frmClocks2, shows it, and only then calls its SetLabels.
    ''' </summary>
    Private Sub btnHorizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHorizontal.Click
        Me.Visible = False
        If mnuTopMost.Checked = True Then
            frmClocks2.mnuTopMost.Checked = True
            frmClocks2.TopMost = True
        Else
            frmClocks2.mnuTopMost.Checked = False
            frmClocks2.TopMost = False
        End If
        frmClocks2.Show()
        frmClocks2.SetLabels()

    End Sub

    ''' <summary>
    ''' A single click on the UTC label only leaves compare mode. Unlike the zone groups, it has no
    ''' highlight toggle.
    ''' </summary>
    Private Sub lblUTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUTC.Click
        If CompareActive = True Then
            Call SetToolTip(1)
            Call ResetTimeFind()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Opens the same time-entry box over grpUTC and takes CompZone from grpUTC's caption. The
    ''' label's colour is not changed, unlike the zone label double-clicks.
    ''' </summary>
    Private Sub lblUTC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUTC.DoubleClick
        txtTime.Left = grpUTC.Left + ((grpUTC.Width - txtTime.Width) / 2)
        txtTime.Top = grpUTC.Top + ((grpUTC.Height - txtTime.Height) / 1.5)
        txtTime.Text = "0000"
        txtTime.Visible = True
        txtTime.Focus()
        txtTime.SelectAll()
        txtTime.SelectionStart = 0
        CompZone = grpUTC.Text
    End Sub

    ''' <summary>
    ''' Minimises the window. No compare or panel state changes.
    ''' </summary>
    Private Sub lblMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMin.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

End Class
