Public Class frmATVS

    ''' <summary>
    ''' Indexes 1 to 4 hold Area (sq nm), Time (hrs), Velocity (kts) and Spacing (nm); index 0 is
    ''' never used. Results are stored after Format, so later steps see the rounded value.
    ''' </summary>
    Dim ATVSdata(4) As Single
    ''' <summary>
    ''' 0 means no calculation type is chosen. 1 to 4 follow the cmbATVS order and name which
    ''' ATVSdata entry is computed.
    ''' </summary>
    Dim ATVS As Integer
    ''' <summary>
    ''' Hours one aircraft can work a task. It starts at 2 to match the default "2.0" in cmbAcft.
    ''' </summary>
    Dim SortieTime As Single
    ''' <summary>
    ''' This is set while the comparison panel is open. Compare also uses it to decide when
    ''' numbering restarts at 1.
    ''' </summary>
    Dim CompareActive As Boolean
    ''' <summary>
    ''' The design-time layout is captured on Load; the animation and ShowComparison return controls
    ''' to these values.
    ''' </summary>
    Dim FrmW, FrmH, BtnPos, GrpPos As Integer

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompare.Click
        'Compares the Calculation to a similar one

        ' Show Comparison window if not active
        If CompareActive = False Then ShowComparison()
        Compare()
        'Reset
        btnCompare.Enabled = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'Moves ATVS Calculator right or left depending on Window size
        If btnType.Text = "<< Basic" Then
            ' The button caption is the direction flag. "<< Basic" shrinks toward the basic layout
            ' and ">> Advanced" grows back, so renaming either caption stops the animation.
            Me.Width = Me.Width - 10
            ' Moving Left by half the width change keeps the form centred on the same point.
            Me.Left = Me.Left + 5
            grpATVS.Width = grpATVS.Width - 10
            btnCalc.Left = btnCalc.Left - 10
            btnClear.Left = btnClear.Left - 10
            btnCompare.Left = btnCompare.Left - 10
            btnType.Left = btnType.Left - 10
            ' Stops once btnClear reaches or passes grpAdvanced, whatever the font scaling made the gap.
            If btnClear.Left <= grpAdvanced.Left Then
                'Reached end, conclude
                Timer1.Enabled = False
                btnType.Text = ">> Advanced"
                'Focus
                RadioButton1.Focus()
            End If
        End If
        ' This is a separate If, not ElseIf, so the tick that switches the caption above also runs
        ' this block once.
        If btnType.Text = ">> Advanced" Then
            Me.Width = Me.Width + 10
            Me.Left = Me.Left - 5
            grpATVS.Width = grpATVS.Width + 10
            btnCalc.Left = btnCalc.Left + 10
            btnClear.Left = btnClear.Left + 10
            btnCompare.Left = btnCompare.Left + 10
            btnType.Left = btnType.Left + 10
            ' BtnPos is the btnClear position saved on Load, so growth stops at the design-time
            ' layout.
            If btnClear.Left >= BtnPos Then
                'Reached end, conclude
                Timer1.Enabled = False
                btnType.Text = "<< Basic"
                RadioButton1.Focus()
            End If
        End If
    End Sub

    Private Sub btnType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnType.Click
        'Enable timer: Move form and switch between basic and advanced
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' This blocks for 500 ms while pumping messages, so other event handlers can run before it
    ''' returns.
    ''' </summary>
    Public Sub Pause()
        'Used to pause process
        Dim myWatch As New Stopwatch()
        myWatch.Start()
        'Wait 500ms, then end
        While myWatch.Elapsed.TotalMilliseconds < 500
            Application.DoEvents()
        End While
        myWatch.Stop()
    End Sub

    Private Sub cmbATVS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbATVS.SelectedIndexChanged
        'Change frmATVS depending on the selection

        'Reset
        txtA.Enabled = True
        txtT.Enabled = True
        txtV.Enabled = True
        txtS.Enabled = True
        ' Each result label sits over the input box for the same value, so showing it hides that
        ' box for the computed field.
        lblA.Visible = False
        lblT.Visible = False
        lblV.Visible = False
        lblS.Visible = False
        txtWidth.Enabled = True
        txtLength.Enabled = True
        lblETI.BackColor = Color.White
        lblLegs.BackColor = Color.White

        ' SelectedIndex is -1 with nothing chosen, giving ATVS 0, which no Case below handles.
        ATVS = cmbATVS.SelectedIndex + 1
        Select Case ATVS
            Case 1
                'This selection is the same as the Basic
                lblA.Visible = True
                ' Width and length are derived from the area, which is unknown until Calculate;
                ' CalcATVS turns them back on.
                txtWidth.Enabled = False
                txtLength.Enabled = False

                ' Alter color of results to show not enabled
                lblETI.BackColor = SystemColors.Control
                lblLegs.BackColor = SystemColors.Control

                ' Clear unused or unenabled sections
                txtWidth.Text = ""
                txtLength.Text = ""
                lblETI.Text = ""
                lblLegs.Text = ""

            Case 2
                lblT.Visible = True
            Case 3
                lblV.Visible = True
            Case 4
                lblS.Visible = True
        End Select

        'Set code for any transfer information
        SetCalcType()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        'Clears entire ATVS form, user selection
        ClearATVS()
        RadioButton1.Focus()
    End Sub

    Public Sub ClearATVS()
        'Clear ATVS form
        cmbATVS.SelectedIndex = -1
        Dim ctrl As Control
        For Each ctrl In grpATVS.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Text = ""
                ctrl.Enabled = False
            End If
        Next
        For Each ctrl In grpAdvanced.Controls
            If TypeOf ctrl Is TextBox Then
                ctrl.Text = ""
                ctrl.Enabled = False
            End If
        Next
        btnCompare.Enabled = False
        btnCalc.Enabled = False
        ' Rows are removed, but CompareCount and CompareActive keep their values.
        lstCompare.Items.Clear()

        lblETI.Text = ""
        lblETI.BackColor = SystemColors.Control
        lblLegs.Text = ""
        lblLegs.BackColor = SystemColors.Control
        lblACFT.Text = ""
        lblA.Text = ""
        lblA.Visible = False
        lblT.Text = ""
        lblT.Visible = False
        lblV.Text = ""
        lblV.Visible = False
        lblS.Text = ""
        lblS.Visible = False
        For i = 1 To 4
            ATVSdata(i) = 0
        Next
        ' With ATVS at 0, CxIfCalc and CalcATVS match no Case.
        ATVS = 0
        cmbATVS.Text = "Select Calculation Type"
    End Sub

    ''' <summary>
    ''' This refills every input box except the computed one from ATVSdata and blanks that one's
    ''' result label. A stored 0 shows as "0".
    ''' </summary>
    Public Sub SetCalcType()
        'Display values in ATVS array

        'First, put any data that was changed from the last display into the array
        Select Case ATVS
            Case 1 'TAVS
                lblA.Text = ""
                txtT.Text = ATVSdata(2)
                txtV.Text = ATVSdata(3)
                txtS.Text = ATVSdata(4)
            Case 2 'VAVS
                lblT.Text = ""
                txtA.Text = ATVSdata(1)
                txtV.Text = ATVSdata(3)
                txtS.Text = ATVSdata(4)
            Case 3 'SAVS
                lblV.Text = ""
                txtT.Text = ATVSdata(2)
                txtA.Text = ATVSdata(1)
                txtS.Text = ATVSdata(4)
            Case 4 'ATVS
                lblS.Text = ""
                txtT.Text = ATVSdata(2)
                txtV.Text = ATVSdata(3)
                txtA.Text = ATVSdata(1)
        End Select
    End Sub

    Private Sub frmATVS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        RadioButton1.Focus()
    End Sub

    Private Sub frmATVS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i = 1 To 4
            ATVSdata(i) = 0
        Next
        SortieTime = 2
        BtnPos = btnClear.Left
        FrmW = Me.Width
        FrmH = Me.Height
        GrpPos = grpATVS.Width
    End Sub

    Private Sub txtA_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtA.KeyUp
        'Ensure only numeric values are entered in box
        If IsNumeric(txtA.Text) Then
        Else
            ' IsNumeric rejects a lone "-" or ".", so a value cannot be started with either. txtS
            ' is the only box that lets "." through.
            txtA.Text = ""
        End If
        CxIfCalc()
    End Sub

    Private Sub txtA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtA.LostFocus
        Try
            ' Text > "" is a string comparison and is true for any non-empty text. An emptied box
            ' leaves the previous value in ATVSdata; a failed conversion clears the box instead.
            If txtA.Text > "" Then ATVSdata(1) = txtA.Text
        Catch ex As Exception
            txtA.Text = ""
        End Try
    End Sub

    Private Sub txtT_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT.KeyUp
        If IsNumeric(txtT.Text) Then
        Else
            txtT.Text = ""
        End If
        CxIfCalc()
    End Sub

    Private Sub txtT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtT.LostFocus
        Try
            If txtT.Text > "" Then ATVSdata(2) = txtT.Text
            CalcLegs()
            RadioButton1.Focus()
        Catch ex As Exception
            txtT.Text = ""
        End Try
    End Sub

    Private Sub txtV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtV.KeyUp
        If IsNumeric(txtV.Text) Then
        Else
            txtV.Text = ""
        End If
        CxIfCalc()
    End Sub

    Private Sub txtV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtV.LostFocus
        Try
            If txtV.Text > "" Then ATVSdata(3) = txtV.Text
            CalcLegs()
            RadioButton1.Focus()
        Catch ex As Exception
            txtV.Text = ""
        End Try
    End Sub

    Private Sub txtS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS.KeyUp
        'Allow period to pass
        If txtS.Text = "." Then
        Else
            If IsNumeric(txtS.Text) Then
                'Allow numbers to pass
            Else
                txtS.Text = ""
            End If
            CxIfCalc()
        End If
    End Sub

    Private Sub txtS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtS.LostFocus
        Try
            If txtS.Text > "" Then ATVSdata(4) = txtS.Text
            CalcLegs()
            RadioButton1.Focus()
        Catch ex As Exception
            txtS.Text = ""
        End Try
    End Sub


    Private Sub txtWidth_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWidth.KeyUp
        If IsNumeric(txtWidth.Text) Then
        Else
            txtWidth.Text = ""
        End If
    End Sub

    Private Sub txtWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWidth.LostFocus
        ' Prevent loop by clicking
        Dim cancel As Boolean
        ' With no area yet, LoopEnd first takes the area from width × length, then the jump back
        ' to LoopHere derives the other side from it.
        If ATVSdata(1) = 0 Then
            cancel = True
            GoTo LoopEnd
        End If
LoopHere:
        ' Calculates Width/Length values, so user does not have to manually perform calculation
        On Error GoTo LoopEnd
        ' Only perform this function if data has not already been entered into field
        If txtWidth.Text > "" Then
            ' The box just left is the fixed side, and the other becomes area divided by it,
            ' rounded to a whole number. For example, area 250 and width 12 give length "21".
            ' "###" gives "" for results below 0.5.
            txtLength.Text = Format(ATVSdata(1) / Val(txtWidth.Text), "###")
            CalcLegs()
            RadioButton1.Focus()
            Exit Sub
        ElseIf txtLength.Text > "" Then
            txtWidth.Text = Format(ATVSdata(1) / Val(txtLength.Text), "###")
            CalcLegs()
            RadioButton1.Focus()
            Exit Sub
        End If

LoopEnd:
        ' Text * Text multiplies the two strings as numbers, so 12 and 8 give area 96.
        If txtWidth.Text > "" And txtLength.Text > "" Then
            ' Set area
            txtA.Text = Val(txtWidth.Text * txtLength.Text)
            ' Determine total area (variable)
            ATVSdata(1) = Val(txtA.Text)
            ' The jump back runs at most once, because both boxes are filled here and the first
            ' branch at LoopHere exits the sub.
            If cancel Then GoTo LoopHere
        End If

    End Sub

    Private Sub txtLength_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLength.KeyUp
        If IsNumeric(txtLength.Text) Then
        Else
            txtLength.Text = ""
        End If
    End Sub

    Private Sub txtLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLength.LostFocus
        ' Look at txtWidth_LostFocus for comments

        Dim cancel As Boolean
        If ATVSdata(1) = 0 Then
            cancel = True
            GoTo LoopEnd
        End If
        cancel = False
LoopHere:
        On Error GoTo LoopEnd
        ' This mirrors txtWidth_LostFocus with length as the fixed side, so editing either box
        ' overwrites the other.
        If txtLength.Text > "" Then
            txtWidth.Text = Format(ATVSdata(1) / Val(txtLength.Text), "###")
            CalcLegs()
            RadioButton1.Focus()
            Exit Sub
        ElseIf txtWidth.Text > "" Then
            txtLength.Text = Format(ATVSdata(1) / Val(txtWidth.Text), "###")
            CalcLegs()
            RadioButton1.Focus()
            Exit Sub
        End If
        Exit Sub
LoopEnd:
        If txtWidth.Text > "" And txtLength.Text > "" Then
            txtA.Text = Val(txtWidth.Text * txtLength.Text)
            ATVSdata(1) = Val(txtA.Text)
            If cancel Then GoTo LoopHere
        End If
    End Sub

    Public Sub CalcATVS()
        'Calculates ATVS based on ATVS selection
        Select Case ATVS
            ' Area = time × velocity × spacing, for example 2 h × 120 kt × 1.5 nm = 360 sq nm. Any
            ' zero input counts as missing, which also keeps the other cases from dividing by
            ' zero.
            Case 1
                'Search Area Coverage Given Time, Velocity, Spacing
                'Perform calculation among data
                If ATVSdata(2) = 0 Or ATVSdata(3) = 0 Or ATVSdata(4) = 0 Then
                    'Inform user all fields require data
                    ATVSdata(1) = 0
                    lblA.Text = ""
                    MsgBox("Enter All Required Field Data", 0, "ATVS")
                    Exit Sub
                Else
                    'Calculate area
                    ATVSdata(1) = Format(ATVSdata(2) * ATVSdata(3) * ATVSdata(4), "##.0")
                    lblA.Text = ATVSdata(1)
                    'Enable width/length
                    txtWidth.Enabled = True
                    ' Only now is there an area for the width and length boxes to derive from.
                    txtLength.Enabled = True
                    lblETI.BackColor = Color.White
                    lblLegs.BackColor = Color.White
                End If
            ' Time = area / (velocity × spacing), so 360 / (120 × 1.5) = 2.00 h.
            Case 2
                'Search Time Given Area, Velocity, Spacing
                'Perform calculation among data
                If ATVSdata(1) = 0 Or ATVSdata(3) = 0 Or ATVSdata(4) = 0 Then
                    'Inform user all fields require data
                    ATVSdata(2) = 0
                    lblT.Text = ""
                    MsgBox("Enter All Required Field Data", 0, "ATVS")
                    Exit Sub
                Else
                    'Calculate time
                    ATVSdata(2) = Format(ATVSdata(1) / (ATVSdata(3) * ATVSdata(4)), "##.00")
                    lblT.Text = ATVSdata(2)
                End If
            ' Velocity is truncated by Int, not rounded, so 360 / (2 × 1.6) = 112.5 gives 112 kt.
            Case 3
                'Search Speed Given Area, Time, Spacing
                'Perform calculation among data
                If ATVSdata(1) = 0 Or ATVSdata(2) = 0 Or ATVSdata(4) = 0 Then
                    'Inform user all fields require data
                    ATVSdata(3) = 0
                    lblV.Text = ""
                    MsgBox("Enter All Required Field Data", 0, "ATVS")
                    Exit Sub
                Else
                    'Calculate Speed
                    ATVSdata(3) = Int(ATVSdata(1) / (ATVSdata(2) * ATVSdata(4)))
                    lblV.Text = ATVSdata(3)
                End If
            ' Spacing rounds to one decimal, so 360 / (2 × 130) = 1.38 gives 1.4 nm.
            Case 4
                'Track Spacing Given Area, Time, Velocity
                'Perform calculation among data
                If ATVSdata(1) = 0 Or ATVSdata(2) = 0 Or ATVSdata(3) = 0 Then
                    'Inform user all fields require data
                    ATVSdata(4) = 0
                    lblS.Text = ""
                    MsgBox("Enter All Required Field Data", 0, "ATVS")
                    Exit Sub
                Else
                    'Calculate Spacing
                    ATVSdata(4) = Format(ATVSdata(1) / (ATVSdata(2) * ATVSdata(3)), "##.0")
                    lblS.Text = ATVSdata(4)
                End If
        End Select

        ' This runs after the Select so it sees the new time. Legs need both width and length, so
        ' they wait for those.
        CalcAcft()
        ' Calculate legs from Width and Length if Width and Length are given
        If txtWidth.Text > "" And txtLength.Text > "" Then
            CalcLegs()
        End If
        ' Enable Compare button
        btnCompare.Enabled = True
    End Sub

    ''' <summary>
    ''' This reads the text boxes, while CalcATVS reads ATVSdata, which only changes on LostFocus.
    ''' Val of an empty box is 0, so a blank counts as missing.
    ''' </summary>
    Public Sub CxIfCalc()
        'Determine if criteria are met to allow calculate button to be used
        Select Case ATVS
            Case 1
                'Included fields (Search Area): Time, Velocity, Spacing
                If Val(txtT.Text) = 0 Or Val(txtV.Text) = 0 Or Val(txtS.Text) = 0 Then
                    btnCalc.Enabled = False
                    Exit Sub
                End If
            Case 2
                'Included fields (Time): Area, Velocity, Spacing
                If Val(txtA.Text) = 0 Or Val(txtV.Text) = 0 Or Val(txtS.Text) = 0 Then
                    btnCalc.Enabled = False
                    Exit Sub
                End If
            Case 3
                'Included fields (Velocity): Area, Time, Spacing
                If Val(txtA.Text) = 0 Or Val(txtT.Text) = 0 Or Val(txtS.Text) = 0 Then
                    btnCalc.Enabled = False
                    Exit Sub
                End If
            Case 4
                'Included fields (Spacing): Area, Time, Velocity
                If Val(txtA.Text) = 0 Or Val(txtT.Text) = 0 Or Val(txtV.Text) = 0 Then
                    btnCalc.Enabled = False
                    Exit Sub
                End If
        End Select
        ' If criteria are met, let user activate button
        btnCalc.Enabled = True
    End Sub

    ''' <summary>
    ''' By default, legs run across the longer side. Width 10, length 30, velocity 120 kt and
    ''' spacing 2 nm give 30 / 2 = 15 legs of 10 / (120 / 60) = 5 min each. Reverse swaps the two
    ''' sides.
    ''' </summary>
    Public Sub CalcLegs()
        ' Calculates the number of legs given the area's Length and width and the selected Spacing
        ' Returns ETI to complete all legs at indicated speed

        On Error GoTo LoopEnd

        Dim Small, Large As Single

        ' Determine smallest and largest dimensions, make them numeric
        If Val(txtWidth.Text) < Val(txtLength.Text) Then
            Small = Val(txtWidth.Text)
            Large = Val(txtLength.Text)
        Else
            ' On equal sides, width is taken as the larger.
            Large = Val(txtWidth.Text)
            Small = Val(txtLength.Text)
        End If

        ' Without velocity or spacing, the legs label is left as it was and only near-zero results
        ' are blanked.
        If ATVSdata(3) = 0 Then GoTo LoopEnd
        If ATVSdata(4) = 0 Then GoTo LoopEnd

        If chkReverse.Checked Then
            ' Determine the number of legs parallel to the primary axis and ETI
            lblLegs.Text = Format(Small / ATVSdata(4), "###")
            lblETI.Text = Format(Large / (ATVSdata(3) / 60), "###")
            ' Buffer of 15% added as desired, approx mins in an hr to figure number of mins to complete each leg
            If chkBuffer.Checked Then lblETI.Text = Format(Val(lblETI.Text) * 1.15, "##")
            ToolTip1.SetToolTip(lblLegs, "Parallel to the Primary Axis")
        Else
            ' Determine the number of legs perpendicular to the primary axis and ETI
            lblLegs.Text = Format(Large / ATVSdata(4), "###")
            ' The buffer multiplies the already rounded minutes, so 5 × 1.15 = 5.75 shows as 6.
            lblETI.Text = Format(Small / (ATVSdata(3) / 60), "###")
            ' Buffer of 15% added as desired, approx mins in an hr to figure number of mins to complete each leg
            If chkBuffer.Checked Then lblETI.Text = Format(Val(lblETI.Text) * 1.15, "##")
            ToolTip1.SetToolTip(lblLegs, "Perpendicular to the Primary Axis")
        End If

' Values under 0.1, including blanks, are shown as empty.
LoopEnd:
        ' Set fields to null if appropriate
        If Val(lblETI.Text) < 0.1 Then lblETI.Text = ""
        If Val(lblACFT.Text) < 0.1 Then lblACFT.Text = ""

    End Sub

    ''' <summary>
    ''' Aircraft = task time / sortie time, for example 6 h / 2.0 = 3.0, or 3.45 shown as 3.5 with
    ''' the buffer. With no time yet, the result is 0 and is blanked.
    ''' </summary>
    Public Sub CalcAcft()
        'Determine the number of aircraft required until end of daylight
        ' Calculate only if the data is present
        On Error GoTo LoopEnd
        If Not chkBuffer.Checked Then lblACFT.Text = Format(ATVSdata(2) / SortieTime, "##.0")
        If chkBuffer.Checked Then lblACFT.Text = Format(ATVSdata(2) / SortieTime * 1.15, "##.0")
LoopEnd:
        ' Set field to null if appropriate
        If Val(lblACFT.Text) < 0.1 Then lblACFT.Text = ""
    End Sub

    Private Sub chkReverse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReverse.CheckedChanged
        ' Switches the axis the parallel or perpendicular axis number of legs are returned
        'Calculation stuff
        CalcLegs()
        RadioButton1.Focus()
    End Sub

    Private Sub chkBuffer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBuffer.CheckedChanged
        ' Increases the ETI and number of aircraft by 15%
        CalcAcft()
        CalcLegs()
        RadioButton1.Focus()
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        'Performs the ATVS calculation based on type
        CalcATVS()
        'End of calculation stuff, reset
        RadioButton1.Focus()
    End Sub

    Private Sub cmbAcft_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAcft.SelectedIndexChanged
        ' Changes sortie time based on the selection
        ' Determine index of selected value
        Dim SelectedIndex As Integer = cmbAcft.SelectedIndex
        Try
            ' A blank, cancelled or non-numeric entry fails the conversion to Single and drops
            ' into the empty Catch, so SortieTime and the list stay as they were. An entry of 0
            ' equals Nothing and also exits.
            If cmbAcft.SelectedItem = "User" Then
                'Option to add a specific, user designated value
                Dim CxTopMost As Boolean = TopMost
                Dim tcked As Single
                If CxTopMost Then
                    'This window is set to Stay on Top, any other non-TopMost item should stay beneath, so disable Always on Top temporarily
                    TopMost = False
                    Try
                        tcked = InputBox("Enter a value for the duration of the task", "ATVS")
                    Finally
                        'Reset
                        TopMost = True
                    End Try
                Else
                    tcked = InputBox("Enter a value for the duration of the task", "ATVS")
                End If
                'Cancel pressed
                If tcked = Nothing Then Exit Sub
                'Move "User" last
                cmbAcft.Items.Remove("User")
                'Add new value, keep formatting consistent
                cmbAcft.Items.Add(Format(tcked, "0.0"))
                ' SelectedIndex was read while "User" was the last item. After removing it and
                ' appending the new value, that same index now holds the new value, which the Text
                ' assignment below relies on.
                cmbAcft.Items.Add("User")
                SortieTime = tcked
            Else
                ' Preset items are strings such as "2.0", converted to hours here.
                SortieTime = cmbAcft.SelectedItem
            End If
            'Update number of aircraft required
            CalcAcft()
            'Change text (ComboBox) to current entry
            cmbAcft.Text = cmbAcft.Items(SelectedIndex)
            'Resetting focus from the debugger sticks with a Radiobutton, set it here
            RadioButton1.Focus()
        Catch ex As Exception
        End Try
        'Resetting focus from the debugger sticks with a Radiobutton, set it here
        RadioButton1.Focus()
    End Sub

    Dim CompareCount As Integer

    Public Sub Compare()
        'Compares current calculation to a previous one
        'Write to list here
        Dim lstA As New ListViewItem

        ' The first row after opening restarts numbering at 1. Hiding the panel clears
        ' CompareActive, so the next comparison starts at 1 again while earlier rows stay.
        If CompareActive = False Then
            CompareCount = 1

            lstA.Text = CompareCount
            lstA.SubItems.Add(ATVSdata(1))
            lstA.SubItems.Add(ATVSdata(2))
            lstA.SubItems.Add(ATVSdata(3))
            lstA.SubItems.Add(ATVSdata(4))
            If chkBuffer.Checked Then
                ' A trailing * marks a count that includes the 15% buffer.
                lstA.SubItems.Add(lblACFT.Text & "*")
            Else
                lstA.SubItems.Add(lblACFT.Text)
            End If
            lstA.SubItems.Add(cmbAcft.SelectedItem)
            lstCompare.Items.Add(lstA)

            CompareActive = True
        Else
            ' Increase number of comparisons
            CompareCount = CompareCount + 1
            ' Add to comparison
            lstA = New ListViewItem
            lstA.Text = CompareCount
            lstA.SubItems.Add(ATVSdata(1))
            lstA.SubItems.Add(ATVSdata(2))
            lstA.SubItems.Add(ATVSdata(3))
            lstA.SubItems.Add(ATVSdata(4))
            If chkBuffer.Checked Then
                lstA.SubItems.Add(lblACFT.Text & "*")
            Else
                lstA.SubItems.Add(lblACFT.Text)
            End If
            lstA.SubItems.Add(cmbAcft.SelectedItem)
            lstCompare.Items.Add(lstA)
        End If
    End Sub

    Private Sub pictCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictCompare.Click
        'Turning off Compare will hide any previously set values from top of grpCompare on
        'First, check to see if the grpCompare window is visible
        If CompareActive Then
            'If it is minimize ATVS
            'Assumption: All other sections are currently present, do nothing and change visual
            ' Set indicator to False
            CompareActive = False
            ' Set form back to original height
            Me.Height = FrmH
            btnType.Enabled = True
            pictCompare.Image = pictPlus.Image
            ToolTip1.SetToolTip(pictCompare, "Show Comparisons")

        Else
            'Sets indictor that compare has been activated
            CompareActive = True
            ' Displays the comparison screen and allows viewing of previously completed calculations
            ShowComparison()
        End If
    End Sub

    Public Sub ShowComparison()
        ' Displays the comparison screen and allows viewing of previously completed calculations
        Timer1.Enabled = False
        ' Disallow changing between Advanced and Basic ATVS selection
        If Me.Width < FrmW Then Me.Width = FrmW / 2
        ' (197 + 145) × 1.1 = 376.2, stored as a height of 376.
        Me.Height = (grpComp.Top + grpComp.Height) * 1.1
        Me.Width = FrmW
        grpATVS.Width = GrpPos
        btnCalc.Left = BtnPos
        btnClear.Left = BtnPos
        btnCompare.Left = BtnPos
        btnType.Left = BtnPos
        ' The caption is reset to match the advanced layout restored above, so the next animation
        ' shrinks.
        btnType.Text = "<< Basic"
        ' It is re-enabled in pictCompare_Click when the panel is hidden.
        btnType.Enabled = False
        ' Image seen in upper right corner
        pictCompare.Image = pictMinus.Image
        ToolTip1.SetToolTip(pictCompare, "Hide Comparisons")
    End Sub

    Private Sub mnuTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        ' Determine if "Always on Top" is active, switch if so
        If TopMost Then
            TopMost = False
            ' Remove check
            mnuTopMost.Checked = False
        Else
            TopMost = True
            ' Place check
            mnuTopMost.Checked = True
        End If
    End Sub

    Private Sub txtWidth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWidth.TextChanged
        ' Allows only numeric values to be entered
        If IsNumeric(sender.Text) Then
        Else
            ' Permit . to get through
            If sender.Text = "." Then
            Else
                sender.Text = ""
            End If
        End If
    End Sub

    Private Sub txtLength_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLength.TextChanged
        ' Allows only numeric values to be entered
        If IsNumeric(sender.Text) Then
        Else
            ' Permit . to get through
            If sender.Text = "." Then
            Else
                sender.Text = ""
            End If
        End If
    End Sub

    Private Sub cmbAcft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAcft.TextChanged
        ' Allows only numeric values to be entered
        If IsNumeric(sender.Text) Then
        Else
            ' Permit . to get through
            If sender.Text = "." Then
            Else
                sender.Text = ""
            End If
        End If
    End Sub
End Class
