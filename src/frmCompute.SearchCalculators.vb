' Hosts a set of search-planning calculators on frmCompute, arranged in two panels that each show
' one group box at a time. Selector buttons (ATVS, effective hours and creep on one panel; CCL,
' turn and horizon on the other) clear their own group, make it the only visible group in that
' panel and turn their own caption blue. The shared Calc and Clear buttons then dispatch to
' whichever group is visible. Each calculator reads its text boxes, computes, and writes a
' formatted result to a label; on an exception it blanks the result and shows a generic error box.
' The ATVS calculator keeps its inputs in the ATVSdata slots 1 to 4 and the chosen unknown in
' ATVS, both of which ClearATVS resets, while KeyUp handlers blank a text box as soon as its
' content stops being numeric.
Partial Public Class frmCompute
    Inherits System.Windows.Forms.Form

#Region "ATVS"
    ' ====================================================================
    '                  ATVS Calculation
    ' ====================================================================
    Public Sub CalcATVS()
        ' Solves for whichever one of the four ATVSdata slots ATVS names (1 to 4) from the other
        ' three; any other ATVS value, such as the 0 left by ClearATVS, matches no case and does
        ' nothing.
        Try
            Dim valNeeded As Boolean
            Select Case ATVS
                Case 1
                    ' A zero in any input counts as missing, which also keeps the divisions in the
                    ' later cases from dividing by zero; the target slot and its label are blanked
                    ' before leaving.
                    valNeeded = (ATVSdata(2) = 0) Or (ATVSdata(3) = 0) Or (ATVSdata(4) = 0)
                    If valNeeded = True Then
                        ATVSdata(1) = 0 : lblA.Text = "" : MsgBox("Enter All Required Field Data", , "ATVS") : Exit Sub
                    End If
                    ' Slot 1 is the product of the other three, e.g. 2, 150 and 1 give 300, shown
                    ' with one decimal as "300.0".
                    ATVSdata(1) = Format((ATVSdata(2) * ATVSdata(3) * ATVSdata(4)), "##.0")
                    lblA.Text = ATVSdata(1)

                Case 2
                    valNeeded = (ATVSdata(1) = 0) Or (ATVSdata(3) = 0) Or (ATVSdata(4) = 0)
                    If valNeeded = True Then
                        ATVSdata(2) = 0 : lblT.Text = "" : MsgBox("Enter All Required Field Data", , "ATVS") : Exit Sub
                    End If

                    ' Slot 2 is slot 1 divided by the product of slots 3 and 4, e.g. 300 / (150 *
                    ' 1) = 2, shown with two decimals.
                    ATVSdata(2) = Format((ATVSdata(1) / (ATVSdata(3) * ATVSdata(4))), "##.00")
                    lblT.Text = ATVSdata(2)

                Case 3
                    valNeeded = (ATVSdata(1) = 0) Or (ATVSdata(2) = 0) Or (ATVSdata(4) = 0)
                    If valNeeded = True Then
                        ATVSdata(3) = 0 : lblV.Text = "" : MsgBox("Enter All Required Field Data", , "ATVS") : Exit Sub
                    End If
                    ' Int truncates rather than rounds, so 300 / (2 * 1.6) = 93.75 gives 93.
                    ATVSdata(3) = Int(ATVSdata(1) / (ATVSdata(2) * ATVSdata(4)))
                    lblV.Text = ATVSdata(3)
                Case 4
                    valNeeded = (ATVSdata(1) = 0) Or (ATVSdata(2) = 0) Or (ATVSdata(3) = 0)
                    If valNeeded = True Then
                        ATVSdata(4) = 0 : lblS.Text = "" : MsgBox("Enter All Required Field Data", , "ATVS") : Exit Sub
                    End If

                    ' Slot 4 is slot 1 divided by the product of slots 2 and 3, e.g. 300 / (2 *
                    ' 150) = 1, shown with one decimal.
                    ATVSdata(4) = Format((ATVSdata(1) / (ATVSdata(2) * ATVSdata(3))), "##.0")
                    lblS.Text = ATVSdata(4)
            End Select

        Catch ex As Exception
            ' Any exception shows this box and leaves the result label as it was.
            MsgBox("An error occured. Please check the input and try again.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub

    ' ====================================================================
    '                 Clear The Current Input Data
    ' ====================================================================
    Private Sub btnClearATVS_Click(sender As Object, e As EventArgs) Handles btnClearATVS.Click
        ' Only one of these groups is visible at a time, because btnATVS, btnEffHrs and btnCreep
        ' each show their own group and hide the other two, so only the calculator on screen is
        ' cleared.
        If grpEffHrs.Visible = True Then ClearEffHrs()
        If grpATVS.Visible = True Then ClearATVS()
        If grpCreep.Visible = True Then ClearCreep()

    End Sub

    ' ====================================================================
    '                  Clear CCL Input Data
    ' ====================================================================
    Public Sub ClearCCL()
        txtCCLspeed.Text = ""
        txtCCLleg.Text = ""
        txtCCLS.Text = ""
        lblCCLans.Text = ""
    End Sub

    ' ====================================================================
    '                 ATVS CLEAR
    ' ====================================================================
    Public Sub ClearATVS()
        ' Dropping the selection first lets the prompt text be written into the combo box without
        ' a chosen item.
        cmbATVS.SelectedIndex = -1
        txtA.Text = "" : txtT.Text = "" : txtV.Text = "" : txtS.Text = ""
        ' The answer labels are hidden as well as emptied.
        lblA.Text = "" : lblA.Visible = False : lblT.Text = "" : lblT.Visible = False 'ans only
        lblV.Text = "" : lblV.Visible = False : lblS.Text = "" : lblS.Visible = False 'ans only
        ' Disabled here, so Calc cannot run CalcATVS straight after a reset.
        btnCalcATVS.Enabled = False
        For n = 1 To 4
            ATVSdata(n) = 0
        Next n
        ' With ATVS at 0 CalcATVS matches no case, and the zeroed slots would fail its
        ' required-field check anyway.
        ATVS = 0
        cmbATVS.Text = "Select Calculation Type"
    End Sub

    ' ====================================================================
    '                Compute Utility Calculation
    ' ====================================================================
    Private Sub btnCalcATVS_Click(sender As Object, e As EventArgs) Handles btnCalcATVS.Click
        ' Same visible-group dispatch as btnClearATVS_Click.
        If grpATVS.Visible = True Then CalcATVS()
        If grpEffHrs.Visible = True Then CalcEffHrs()
        If grpCreep.Visible = True Then CalcCreep()
    End Sub

    ' ====================================================================
    '                ATVS Selected...set colors
    ' ====================================================================
    Private Sub btnATVS_Click(sender As Object, e As EventArgs) Handles btnATVS.Click
        ClearATVS()
        grpATVS.Visible = True
        grpCreep.Visible = False
        grpEffHrs.Visible = False
        ' Unlike btnEffHrs_Click and btnCreep_Click, Calc is left disabled when ATVS is chosen,
        ' matching the state ClearATVS leaves.
        btnCalcATVS.Enabled = False
        'Set Colors
        btnATVS.ForeColor = Color.Blue
        btnCreep.ForeColor = Color.Black
        btnEffHrs.ForeColor = Color.Black
    End Sub

#End Region

#Region "CCL"
    ' ====================================================================
    '                  CCL Calculate
    ' ====================================================================
    Private Sub btnCCL_Click(sender As Object, e As EventArgs) Handles btnCCL.Click
        ClearCCL()
        ' CCL, turn and horizon form the second panel, driven by btnCalcMisc and btnClrMisc.
        grpHzn.Visible = False : grpTurn.Visible = False : grpCCL.Visible = True
        btnCCL.ForeColor = Color.Blue : btnTurn.ForeColor = Color.Black : btnHorizon.ForeColor = Color.Black
    End Sub

    Private Sub txtCCLspeed_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCCLspeed.KeyUp
        Dim nonvalues As Boolean
        If txtCCLspeed.Text = "." Then Exit Sub
        ' nonvalues is never assigned and stays False, so the test is true exactly when the text
        ' is not numeric, e.g. "12a" is wiped while "12" or "1." stays; a lone "." is let through
        ' above so a decimal can be started.
        If nonvalues = IsNumeric(txtCCLspeed.Text) Then txtCCLspeed.Text = ""
    End Sub
    Private Sub txtCCLS_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCCLS.KeyUp
        Dim nonvalues As Boolean
        If txtCCLS.Text = "." Then Exit Sub
        If nonvalues = IsNumeric(txtCCLS.Text) Then txtCCLS.Text = ""
    End Sub
    Private Sub txtCCLleg_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCCLleg.KeyUp
        Dim nonvalues As Boolean
        If txtCCLleg.Text = "." Then Exit Sub
        If nonvalues = IsNumeric(txtCCLleg.Text) Then txtCCLleg.Text = ""
    End Sub
    Public Sub CalcCCL()
        Try
            ' Val reads the leading number and gives 0 for empty or non-numeric text; storing into
            ' Integer rounds speed and leg, so "12.6" becomes 13.
            Dim speed As Integer = Val(txtCCLspeed.Text)
            Dim leg As Integer = Val(txtCCLleg.Text)
            Dim CCLS As Single = Val(txtCCLS.Text)
            ' The result is CCLS * speed / (leg + CCLS), e.g. speed 120, leg 10 and CCLS 2 give
            ' 240 / 12 = 20.
            lblCCLans.Text = Format(((CCLS * speed) / (leg + CCLS)), "0.#")
        Catch ex As Exception
            lblCCLans.Text = ""
            MsgBox("An error occured. Please check the input and try again.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub
#End Region

#Region "Effective Search Hours"
    ' ====================================================================
    '                  Effective Search Hours
    ' ====================================================================
    ''' <summary>
    ''' Effective Search Hours Button Clear & Calculated
    ''' </summary>
    Private Sub btnEffHrs_Click(sender As Object, e As EventArgs) Handles btnEffHrs.Click
        ClearEffHrs()
        grpATVS.Visible = False : grpCreep.Visible = False : grpEffHrs.Visible = True
        'Set Colors
        btnCalcATVS.Enabled = True
        btnATVS.ForeColor = Color.Black
        btnCreep.ForeColor = Color.Black
        btnEffHrs.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Calculate Effective Search Hours 
    ''' </summary>
    Public Sub CalcEffHrs()
        Try
            ' The text values are converted implicitly by * and /, so an empty box throws and
            ' lands in the Catch; e.g. 10 * 3 / 4 shows "7.5".
            lblEffSrchHrs.Text = Format(((txtEffV.Text * txtEffHr.Text) / txtEffEqiv.Text), "##.#")
        Catch ex As Exception
            lblEffSrchHrs.Text = ""
            MsgBox("An error occured. Please check the input and try again.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub

    ''' <summary>
    ''' Effective Search Hours Button Clear Text
    ''' </summary>
    Public Sub ClearEffHrs()
        txtEffV.Text = ""
        txtEffHr.Text = ""
        txtEffEqiv.Text = ""
        lblEffSrchHrs.Text = ""
    End Sub
#End Region

#Region "Creeping Line"
    ' ====================================================================
    '                  Creeping Line
    ' ====================================================================
    Public Sub ClearCreep()
        txtCreepL.Text = ""
        txtCreepS.Text = ""
        txtCreepV.Text = ""
        lblCreep.Text = ""
    End Sub

    Public Sub CalcCreep()
        Try
            ' Assigning text directly to Single throws on empty or non-numeric input, which the
            ' Catch turns into the error message.
            Dim cL As Single = txtCreepL.Text
            Dim cLa As Single
            Dim cNm As Single
            Dim cS As Single = txtCreepS.Text
            ' txtCreepV is divided by 60 before use, and cR expresses cS in units of that reduced
            ' value.
            Dim cV As Single = txtCreepV.Text / 60
            Dim cR As Single = cS / cV
            ' cR is floored at 1, so a small cS relative to cV still adds at least 1 to each leg
            ' term in the next line.
            If cR < 1 Then cR = 1
            ' Example: L 10, S 2 and V 120 give cV 2 and cR 1, so cNm = 60 / (10 / 2 + 1) = 10.
            cNm = 60 / ((cL / cV) + cR)
            ' One cS is taken off cNm spacings, so the example gives 10 * 2 - 2 = 18.
            cLa = (cNm * cS) - cS
            lblCreep.Text = Format(cLa, "##0.#")
        Catch ex As Exception
            lblCreep.Text = ""
            MsgBox("An error occured. Please check the input and try again.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub
#End Region

#Region "Horizon Range"
    Public Sub CalcHzn()
        Try
            ' Direct conversion throws on empty or non-numeric text, which clears both result
            ' labels in the Catch.
            Dim feet As Single = txtHzn.Text
            ' Example: 100 feet gives 1.17 * 10 = 11.7.
            Dim nm As Single = 1.17 * Math.Sqrt(feet)
            lblHznNm.Text = Format(nm, "#,###.#")
            ' There are 1.852 km in a nautical mile, so 11.7 becomes about 21.7.
            Dim km As Single = nm * 1.852
            lblHznKm.Text = Format(km, "#,###.#")
        Catch ex As Exception
            lblHznKm.Text = ""
            lblHznNm.Text = ""
            MsgBox("An error occured. Please check the input and try again.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub
#End Region

    Private Sub btnClrMisc_Click(sender As Object, e As EventArgs) Handles btnClrMisc.Click
        ' Same visible-group dispatch as the first panel; btnCCL_Click and btnHorizon_Click each
        ' leave only their own group of this panel visible.
        If grpCCL.Visible = True Then ClearCCL()
        If grpTurn.Visible = True Then ClearTurn()
        If grpHzn.Visible = True Then ClearHzn()
    End Sub

    Private Sub btnCalcMisc_Click(sender As Object, e As EventArgs) Handles btnCalcMisc.Click
        If grpTurn.Visible = True Then Turn()
        If grpCCL.Visible = True Then CalcCCL()
        If grpHzn.Visible = True Then CalcHzn()
    End Sub

    ' ====================================================================
    '                        Horizon Range
    ' ====================================================================
    Private Sub btnHorizon_Click(sender As Object, e As EventArgs) Handles btnHorizon.Click
        ClearHzn()
        grpHzn.Visible = True : grpTurn.Visible = False : grpCCL.Visible = False
        btnCCL.ForeColor = Color.Black : btnTurn.ForeColor = Color.Black : btnHorizon.ForeColor = Color.Blue
    End Sub

    ' ====================================================================
    '               Clear The Current Input Data at Start
    ' ====================================================================
    Public Sub ClearTurn()
        lblTurnRad.Text = ""
        lblTurnRate.Text = ""
        txtTurnTAS.Text = ""
        txtAOB.Text = ""
    End Sub

    Public Sub ClearHzn()
        txtHzn.Text = ""
        lblHznKm.Text = ""
        lblHznNm.Text = ""
    End Sub

    Private Sub frmCompute_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NewShape = -1
    End Sub

    Private Sub btnCreep_Click(sender As Object, e As EventArgs) Handles btnCreep.Click
        ClearCreep()
        grpATVS.Visible = False : grpEffHrs.Visible = False : grpCreep.Visible = True
        btnCalcATVS.Enabled = True
        'Set Colors
        btnATVS.ForeColor = Color.Black
        btnCreep.ForeColor = Color.Blue
        btnEffHrs.ForeColor = Color.Black
    End Sub

    Private Sub txtHzn_KeyUp(sender As Object, e As KeyEventArgs) Handles txtHzn.KeyUp
        ' A lone "." is kept so a value like .5 can be typed; any other non-numeric text is wiped
        ' on the key that made it so.
        If Not IsNumeric(txtHzn.Text) Then
            If (txtHzn.Text = ".") Then Exit Sub
            txtHzn.Text = ""
        Else
        End If
    End Sub

    Private Sub txtAOB_KeyUp(sender As Object, e As KeyEventArgs) Handles txtAOB.KeyUp
        ' There is no "." exemption here, so a leading "." is wiped and decimals must start with a
        ' digit, e.g. "0.5".
        If Not IsNumeric(txtAOB.Text) Then txtAOB.Text = ""
    End Sub
    Private Sub txtTurnTAS_KeyUp(sender As Object, e As KeyEventArgs) Handles txtTurnTAS.KeyUp
        If Not IsNumeric(txtTurnTAS.Text) Then txtTurnTAS.Text = ""
    End Sub
    Private Sub txtCCLspeed_KeyUp1(sender As Object, e As KeyEventArgs)
        ' Unlike txtCCLspeed_KeyUp, this version also wipes a lone ".".
        If Not IsNumeric(txtCCLspeed.Text) Then txtCCLspeed.Text = ""
    End Sub
    Private Sub txtCCLleg_KeyUp1(sender As Object, e As KeyEventArgs)
        If Not IsNumeric(txtCCLleg.Text) Then
            If (txtCCLleg.Text = ".") Then Exit Sub
            txtCCLleg.Text = ""
        Else
        End If
    End Sub
    Private Sub txtCCLS_KeyUp1(sender As Object, e As KeyEventArgs)
        If Not IsNumeric(txtCCLS.Text) Then
            If (txtCCLS.Text = ".") Then Exit Sub
            txtCCLS.Text = ""
        Else
        End If
    End Sub

    Private Sub txtHR1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtHR1.KeyUp
        If Not IsNumeric(txtHR1.Text) Then txtHR1.Text = ""
    End Sub
    Private Sub txtLOS1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtLOS1.KeyUp
        If Not IsNumeric(txtLOS1.Text) Then txtLOS1.Text = ""
    End Sub
    Private Sub txtLOS2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtLOS2.KeyUp
        If Not IsNumeric(txtLOS2.Text) Then txtLOS2.Text = ""
    End Sub
    Private Sub txtTOD1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtTOD1.KeyUp
        If Not IsNumeric(txtTOD1.Text) Then txtTOD1.Text = ""
    End Sub
    Private Sub txtTOD2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtTOD2.KeyUp
        If Not IsNumeric(txtTOD2.Text) Then txtTOD2.Text = ""
    End Sub
    Private Sub txtTOD3_KeyUp(sender As Object, e As KeyEventArgs) Handles txtTOD3.KeyUp
        If Not IsNumeric(txtTOD3.Text) Then txtTOD3.Text = ""
    End Sub
    Private Sub txtTOD4_KeyUp(sender As Object, e As KeyEventArgs) Handles txtTOD4.KeyUp
        If Not IsNumeric(txtTOD4.Text) Then
            If (txtTOD4.Text = ".") Then Exit Sub
            txtTOD4.Text = ""
        Else
        End If
    End Sub
    Private Sub txtQNH_KeyUp(sender As Object, e As KeyEventArgs) Handles txtQNH.KeyUp
        If Not IsNumeric(txtQNH.Text) Then
            If (txtQNH.Text = ".") Then Exit Sub
            txtQNH.Text = ""
        Else
        End If
    End Sub
    Private Sub txtAlt_KeyUp(sender As Object, e As KeyEventArgs) Handles txtAlt.KeyUp
        If Not IsNumeric(txtAlt.Text) Then txtAlt.Text = ""
    End Sub
    Private Sub txtOAT_KeyUp(sender As Object, e As KeyEventArgs) Handles txtOAT.KeyUp
        If Not IsNumeric(txtOAT.Text) Then
            If (txtOAT.Text = ".") Then Exit Sub
            txtOAT.Text = ""
        Else
        End If
    End Sub
    Private Sub txtWD_KeyUp(sender As Object, e As KeyEventArgs) Handles txtWD.KeyUp
        ' Only whole numbers up to 360 survive: any ".", any non-numeric text or a value above 360
        ' such as "361" blanks the box, and a leading "-" is blanked too since it is not numeric
        ' on its own.
        If txtWD.Text.Contains(".") Then txtWD.Text = ""
        If Not IsNumeric(txtWD.Text) Then txtWD.Text = ""
        If Val(txtWD.Text) > 360 Then txtWD.Text = ""
    End Sub
    Private Sub txtTrack_KeyUp(sender As Object, e As KeyEventArgs) Handles txtTrack.KeyUp
        ' Same whole-number limit of 360 as txtWD_KeyUp.
        If txtTrack.Text.Contains(".") Then txtTrack.Text = ""
        If Not IsNumeric(txtTrack.Text) Then txtTrack.Text = ""
        If Val(txtTrack.Text) > 360 Then txtTrack.Text = ""
    End Sub
    Private Sub txtTAS_KeyUp(sender As Object, e As KeyEventArgs) Handles txtTAS.KeyUp
        If Not IsNumeric(txtTAS.Text) Then txtTAS.Text = ""
    End Sub
    Private Sub txtDist_KeyUp(sender As Object, e As KeyEventArgs) Handles txtDist.KeyUp
        If Not IsNumeric(txtDist.Text) Then
            If (txtDist.Text = ".") Then Exit Sub
            txtDist.Text = ""
        Else
        End If
    End Sub
    Private Sub txtSide1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSide1.KeyUp
        If Not IsNumeric(txtSide1.Text) Then
            If (txtSide1.Text = ".") Then Exit Sub
            txtSide1.Text = ""
        Else
        End If
    End Sub
    Private Sub txtSide2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSide2.KeyUp
        If Not IsNumeric(txtSide2.Text) Then
            If (txtSide2.Text = ".") Then Exit Sub
            txtSide2.Text = ""
        Else
        End If
    End Sub
    Private Sub txtSide3_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSide3.KeyUp
        If Not IsNumeric(txtSide3.Text) Then
            If (txtSide3.Text = ".") Then Exit Sub
            txtSide3.Text = ""
        Else
        End If
    End Sub
    Private Sub txtQty_KeyUp(sender As Object, e As KeyEventArgs) Handles txtQty.KeyUp
        If Not IsNumeric(txtQty.Text) Then
            If (txtQty.Text = ".") Then Exit Sub
            txtQty.Text = ""
        Else
        End If
    End Sub
    Private Sub txtEffEqiv_KeyUp(sender As Object, e As KeyEventArgs) Handles txtEffEqiv.KeyUp
        ' Unlike txtEffHr and txtEffV, a lone "." is wiped here.
        If Not IsNumeric(txtEffEqiv.Text) Then txtEffEqiv.Text = ""
    End Sub
    Private Sub txtEffHr_KeyUp(sender As Object, e As KeyEventArgs) Handles txtEffHr.KeyUp
        If Not IsNumeric(txtEffHr.Text) Then
            If (txtEffHr.Text = ".") Then Exit Sub
            txtEffHr.Text = ""
        Else
        End If
    End Sub
    Private Sub txtEffV_KeyUp(sender As Object, e As KeyEventArgs) Handles txtEffV.KeyUp
        If Not IsNumeric(txtEffV.Text) Then
            If (txtEffV.Text = ".") Then Exit Sub
            txtEffV.Text = ""
        Else
        End If
    End Sub
    Private Sub txtCreepL_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCreepL.KeyUp
        If Not IsNumeric(txtCreepL.Text) Then
            If (txtCreepL.Text = ".") Then Exit Sub
            txtCreepL.Text = ""
        Else
        End If
    End Sub
    Private Sub txtCreepS_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCreepS.KeyUp
        If Not IsNumeric(txtCreepS.Text) Then
            If (txtCreepS.Text = ".") Then Exit Sub
            txtCreepS.Text = ""
        Else
        End If
    End Sub
    Private Sub txtCreepV_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCreepV.KeyUp
        If Not IsNumeric(txtCreepV.Text) Then
            If (txtCreepV.Text = ".") Then Exit Sub
            txtCreepV.Text = ""
        Else
        End If
    End Sub
    Private Sub txtWS_KeyUp(sender As Object, e As KeyEventArgs) Handles txtWS.KeyUp
        If Not IsNumeric(txtWS.Text) Then txtWS.Text = ""
    End Sub

    Private Sub mnuTopMost_Click(sender As Object, e As EventArgs) Handles mnuTopMost.Click
        ' Toggles whether the form stays above other windows and keeps the menu tick in step with
        ' TopMost.
        If Me.TopMost = True Then
            Me.TopMost = False
            mnuTopMost.Checked = False
        Else
            Me.TopMost = True
            mnuTopMost.Checked = True
        End If
    End Sub

    Private Sub txtWD_TextChanged(sender As Object, e As EventArgs) Handles txtWD.TextChanged

    End Sub

    Private Sub txtTrack_TextChanged(sender As Object, e As EventArgs) Handles txtTrack.TextChanged

    End Sub
End Class
