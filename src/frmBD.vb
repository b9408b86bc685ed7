' Works out one navigation quantity from two others: the second waypoint from the first plus a
' bearing and distance, the bearing and distance between two waypoints, or the first waypoint from
' the second plus a bearing and distance. Calculate picks the case from which text fields are
' filled. It turns each position into signed radians through the imported modFunctions and
' modMagVar helpers, then writes the answer back into the empty fields. DistType and BrgType hold
' the unit and bearing reference the fields currently show, and the combo handlers compare against
' them so that a shown value is converted only when the selection really changes. The LostFocus
' handlers reformat typed coordinates before any calculation reads them.
Imports Search_Area_Calculator.modFunctions
Imports Search_Area_Calculator.modMagVar

Public Class frmBD

    ''' <summary>
    ''' Unit the distance field currently shows, "NM" or "KM"; cmbDist_SelectedIndexChanged compares
    ''' a new selection with it to decide whether txtDist must be rescaled.
    ''' </summary>
    Private DistType As String
    ''' <summary>
    ''' Bearing reference the bearing field currently shows, "T" or "M"; Calculate adds or removes
    ''' magnetic variation only when it is "M".
    ''' </summary>
    Private BrgType As String

    Private Sub frmBD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' **************************************************************************************
        'Name:              frmBD_Load
        'Date Created:      4th August 2001
        ' **************************************************************************************

        DistType = "NM"
        BrgType = "T"

        ' Both waypoints take their hemisphere and meridian selections from Hemi and Merid, so
        ' they start on the same side.
        cmbLat.SelectedIndex = Hemi
        cmbLong.SelectedIndex = Merid
        cmbLat2.SelectedIndex = Hemi
        cmbLong2.SelectedIndex = Merid

    End Sub

    ''' <summary>
    ''' Empties only the six text fields; the hemisphere, unit and bearing combos keep their
    ''' selections, so DistType and BrgType stay in step with them.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' **************************************************************************************
        'Name:              btnClear_Click
        'Date Last Edited:  3 August 2002
        ' **************************************************************************************

        txtLat.Text = ""
        txtLong.Text = ""
        txtLat2.Text = ""
        txtLong2.Text = ""
        txtBrg.Text = ""
        txtDist.Text = ""


    End Sub

    Private Sub txtBrg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBrg.TextChanged
        ' **************************************************************************************
        'Name:              txtBrg_TextChanged
        'Date Created:      4th August 2002
        ' **************************************************************************************

        If IsNumeric(txtBrg.Text) = False Then
            ' A blank field also lands here, since IsNumeric is false for it. A first key of "-"
            ' or "." is wiped at once, so the bearing can never be negative or begin with a
            ' decimal point.
            txtBrg.Text = ""
        End If

        ' 360 itself is kept, but 361 is cleared; Val reads the leading number, so "360.5" is
        ' cleared too.
        If Val(txtBrg.Text) > 360 Then
            txtBrg.Text = ""
        End If
    End Sub

    Private Sub txtDist_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDist.TextChanged
        ' **************************************************************************************
        'Name:              txtDist_TextChanged
        'Date Created:      4th August 2002
        ' **************************************************************************************

        If IsNumeric(txtDist.Text) = False Then

            ' A lone "." is let through so a distance such as ".5" can be typed from its first
            ' key, which the bearing field does not allow.
            If txtDist.Text = "." Then
                'do nothing
            Else
                txtDist.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exactly two of the three groups (WPT 1 lat/long, bearing with distance, WPT 2 lat/long) must
    ''' be complete, and the third is computed and written back. A latitude field counts as filled
    ''' when its text sorts after "     ." and a longitude after "      ." by plain string
    ''' comparison. A position that fails its range check blanks that field and ends the sub with no
    ''' output.
    ''' </summary>
    Sub Calculate()
        ' **************************************************************************************
        'Name:              Calculate
        'Date Last Edited:  3 August 2002
        'Purpose:           Performs the necessary calculations
        '
        'Description:       Converts the input figures into the required data for calculations.
        '                   Raises a message is calculation isn't requested properly
        ' **************************************************************************************

        'This sub calculates the position of the 2nd waypoint given the
        ' first waypoint, either the bearing and distance or the lat and
        ' long of the second waypoint

        Dim Lat1 As Double
        Dim Lat2 As Double
        Dim Long1 As Double
        Dim Long2 As Double
        Dim Brg As Double
        Dim MV As Double
        Dim Dr As Single
        Dim result As String
        Dim Calc As Integer = 0

        ' With all three groups filled there is nothing to solve, so the user is told to clear one
        ' and no field changes.
        If txtLat.Text > "     ." And txtLong.Text > "      ." And txtBrg.Text > "" And txtDist.Text > "" And txtLat2.Text > "     ." And txtLong2.Text > "      ." Then
            MsgBox("You must leave one of the three fields clear for a calculation to take place. Complete two of the three fields only.", MsgBoxStyle.Information, "Bearing & Distance Calculator")
        Else
            ' The order of these tests sets the case: 1 solves WPT 2, 2 solves bearing and
            ' distance, 3 solves WPT 1. Calc stays 0 when no pair is complete.
            If txtLat.Text > "     ." And txtLong.Text > "      ." And txtBrg.Text > "" And txtDist.Text > "" Then
                Calc = 1
            ElseIf txtLat.Text > "     ." And txtLong.Text > "      ." And txtLat2.Text > "     ." And txtLong2.Text > "      ." Then
                Calc = 2
            ElseIf txtLat2.Text > "     ." And txtLong2.Text > "      ." And txtBrg.Text > "" And txtDist.Text > "" Then
                Calc = 3
            End If

            Select Case Calc
                Case 1
                    Lat1 = ConvLatDegDec(txtLat.Text)

                    ' South and West are made negative before the range checks, so each check sees
                    ' the signed decimal degree value with its raw text.
                    If cmbLat.SelectedItem = "S" Then
                        Lat1 = Lat1 * -1
                    End If

                    If CheckLatitude(Lat1, txtLat.Text) = False Then
                        txtLat.Text = ""
                        Exit Sub
                    Else
                        ' Radians are taken only after the check passes, because CheckLatitude
                        ' works on degrees.
                        Lat1 = DegToRad(Lat1)
                    End If

                    Long1 = ConvLonDegDec(txtLong.Text)

                    If cmbLong.SelectedItem = "W" Then
                        Long1 = Long1 * -1
                    End If

                    If CheckLongitude(Long1, txtLong.Text) = False Then
                        txtLong.Text = ""
                        Exit Sub
                    Else
                        Long1 = DegToRad(Long1)
                    End If

                    ' In magnetic mode the typed bearing is turned to true by adding the variation
                    ' at WPT 1; here the variation is not rounded, unlike the whole-degree
                    ' rounding used when a magnetic bearing is shown.
                    If BrgType = "M" Then
                        MV = MagVar(Lat1, Long1)

                        Brg = Val(txtBrg.Text) + MV

                    Else
                        Brg = Val(txtBrg.Text)
                    End If
                    Brg = DegToRad(Brg)

                    If cmbDist.SelectedItem = "KM" Then
                        ' Kilometres become nautical miles before DistNMtoRad, e.g. 10 km / 1.852
                        ' = about 5.3996 NM, then narrowed to Single.
                        Dr = DistNMtoRad(CSng(Val(CDbl(txtDist.Text) / 1.852)))
                    Else
                        Dr = DistNMtoRad(CSng(txtDist.Text))
                    End If

                    result = BrgDistToCoord(Lat1, Long1, Brg, Dr)

                    ' The result string is read by fixed positions: characters 1 to 8 are the
                    ' latitude, 9 its hemisphere letter, 12 to 20 the longitude and 21 its
                    ' meridian letter, so these four lines depend on that layout.
                    txtLat2.Text = Mid(result, 1, 8)
                    txtLong2.Text = Mid(result, 12, 9)
                    cmbLat2.Text = Mid(result, 9, 1)
                    cmbLong2.Text = Mid(result, 21, 1)

                ' Both positions pass through the same sign, check and radian steps as case 1
                ' before bearing and distance are derived.
                Case 2
                    Lat1 = ConvLatDegDec(txtLat.Text)

                    If cmbLat.SelectedItem = "S" Then
                        Lat1 = Lat1 * -1
                    End If

                    If CheckLatitude(Lat1, txtLat.Text) = False Then
                        txtLat.Text = ""
                        Exit Sub
                    Else
                        Lat1 = DegToRad(Lat1)
                    End If

                    Long1 = ConvLonDegDec(txtLong.Text)

                    If cmbLong.SelectedItem = "W" Then
                        Long1 = Long1 * -1
                    End If

                    If CheckLongitude(Long1, txtLong.Text) = False Then
                        txtLong.Text = ""
                        Exit Sub
                    Else
                        Long1 = DegToRad(Long1)
                    End If

                    Lat2 = ConvLatDegDec(txtLat2.Text)

                    If cmbLat2.SelectedItem = "S" Then
                        Lat2 = Lat2 * -1
                    End If

                    If CheckLatitude(Lat2, txtLat2.Text) = False Then
                        txtLat2.Text = ""
                        Exit Sub
                    Else
                        Lat2 = DegToRad(Lat2)
                    End If

                    Long2 = ConvLonDegDec(txtLong2.Text)

                    If cmbLong2.SelectedItem = "W" Then
                        Long2 = Long2 * -1
                    End If

                    If CheckLongitude(Long2, txtLong2.Text) = False Then
                        txtLong2.Text = ""
                        Exit Sub
                    Else
                        Long2 = DegToRad(Long2)
                    End If

                    ' The bearing is rounded to whole degrees and zero-padded to three digits,
                    ' e.g. 45.6 shows as "046".
                    txtBrg.Text = Format(BrgPtToPt(Lat1, Lat2, Long1, Long2), "000")
                    ' The distance is written in nautical miles first and rescaled below, so in KM
                    ' mode 5.4 NM becomes 5.4 × 1.852 = 10.0008 and shows as "10".
                    txtDist.Text = CStr(BD_DistRadtoNM(Distance(Lat1, Lat2, Long1, Long2)))

                    If cmbDist.SelectedItem = "KM" Then
                        txtDist.Text = Format(Val(CDbl(txtDist.Text) * 1.852), "###,###.##")
                    End If

                    If BrgType = "M" Then
                        ' BrgPtToPt gives a true bearing, so a magnetic result subtracts the
                        ' variation rounded to a whole degree. The variation is taken at WPT 1.
                        ' A result above 360 wraps before the write, as txtBrg blanks such values.
                        Brg = Val(txtBrg.Text) - Math.Round(MagVar(Lat1, Long1), 0)
                        If Brg > 360 Then Brg = Brg - 360
                        txtBrg.Text = Format(Brg, "000")

                        ' A result at or below zero wraps up, e.g. true 005 with a variation of 10
                        ' gives -5, shown as "-005", which becomes 355.
                        If Val(txtBrg.Text) < 1 Then
                            txtBrg.Text = Format(Val(txtBrg.Text) + 360, "000")
                        End If
                    End If


                ' Solves WPT 1 from WPT 2, so Lat1 and Long1 hold WPT 2 here. The bearing is
                ' reversed with RevBrg so the same forward routine can run from WPT 2, and the
                ' answer goes into the WPT 1 fields.
                Case 3
                    Lat1 = ConvLatDegDec(txtLat2.Text)

                    If cmbLat2.SelectedItem = "S" Then
                        Lat1 = Lat1 * -1
                    End If

                    If CheckLatitude(Lat1, txtLat2.Text) = False Then
                        txtLat2.Text = ""
                        Exit Sub
                    Else
                        Lat1 = DegToRad(Lat1)
                    End If

                    Long1 = ConvLonDegDec(txtLong2.Text)

                    If cmbLong2.SelectedItem = "W" Then
                        Long1 = Long1 * -1
                    End If

                    If CheckLongitude(Long1, txtLong2.Text) = False Then
                        txtLong2.Text = ""
                        Exit Sub
                    Else
                        Long1 = DegToRad(Long1)
                    End If

                    ' CInt rounds a decimal bearing to a whole degree before reversing, e.g. 45.6
                    ' becomes 46.
                    Brg = RevBrg(CInt(txtBrg.Text))

                    ' The variation is taken at WPT 2, the only known position in this case.
                    If BrgType = "M" Then
                        Brg = Val(Brg) + MagVar(Lat1, Long1)
                    End If
                    Brg = DegToRad(Brg)

                    If cmbDist.SelectedItem = "KM" Then
                        Dr = DistNMtoRad(CSng(Val(CDbl(txtDist.Text) / 1.852)))
                    Else
                        Dr = DistNMtoRad(CSng(txtDist.Text))
                    End If

                    result = BrgDistToCoord(Lat1, Long1, Brg, Dr)

                    txtLat.Text = Mid(result, 1, 8)
                    txtLong.Text = Mid(result, 12, 9)
                    cmbLat.Text = Mid(result, 9, 1)
                    cmbLong.Text = Mid(result, 21, 1)
            End Select

            ' Tidy up
            If Calc = 0 Then
                ' Reached when fewer than two groups are complete, e.g. only WPT 1 is filled.
                MsgBox("Complete the appropriate fields before proceeding", MsgBoxStyle.Information, "Bearing & Distance Calculator")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rescales a distance already shown when the unit changes, e.g. 10 NM becomes 18.52 KM. Each
    ''' switch rounds to two decimals, so switching back and forth can drift slightly.
    ''' </summary>
    Private Sub cmbDist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDist.SelectedIndexChanged
        ' **************************************************************************************
        'Name:              cmbDist_SelectedIndexChanged
        'Date Created:      4th August 2002     
        'Purpose:           Changes DIST value between NM and KM
        ' **************************************************************************************

        If cmbDist.SelectedItem = DistType Then
            Exit Sub
        Else
            ' The unit is recorded before the empty check, so a distance typed later is read in
            ' the new unit.
            DistType = cmbDist.SelectedItem
            If txtDist.Text = "" Then
                Exit Sub
            Else
                If DistType = "KM" Then
                    txtDist.Text = Format(Val(CDbl(txtDist.Text) * 1.852), "###,###.##")
                End If

                If DistType = "NM" Then
                    txtDist.Text = Format(Val(CDbl(txtDist.Text) / 1.852), "###,###.##")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Converts a bearing already shown between true and magnetic, using the variation at WPT 1 if
    ''' that position is complete, otherwise at WPT 2.
    ''' </summary>
    Private Sub cmbBrg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBrg.SelectedIndexChanged
        ' **************************************************************************************
        'Name:              cmbBrg_SelectedIndexChanged
        'Date Created:      4th August 2002
        'Purpose:           change BRG between True and Magnetic.
        ' **************************************************************************************

        Dim Lat1 As Double
        Dim Long1 As Double
        Dim MV

        If cmbBrg.SelectedItem = BrgType Then
            Exit Sub
        Else
            ' The reference is recorded before any exit, so when no position is complete the shown
            ' number stays the same but Calculate reads it under the new reference.
            BrgType = cmbBrg.SelectedItem
            If txtBrg.Text = "" Then
                Exit Sub

            Else
                'get lat & lon form which ever position is completed. Need to do this
                ' for bearing direction computation.
                If txtLat.Text > "     ." And txtLong.Text > "      ." Then
                    ' Unlike in Calculate, this position is not range-checked before MagVar uses
                    ' it.
                    Lat1 = ConvLatDegDec(txtLat.Text)
                    If cmbLat.SelectedItem = "S" Then
                        Lat1 = Lat1 * -1
                    End If
                    Lat1 = DegToRad(Lat1)
                    Long1 = ConvLonDegDec(txtLong.Text)
                    If cmbLong.SelectedItem = "W" Then
                        Long1 = Long1 * -1
                    End If
                    Long1 = DegToRad(Long1)
                ElseIf txtLat2.Text > "     ." And txtLong2.Text > "      ." Then

                    Lat1 = ConvLatDegDec(txtLat2.Text)
                    If cmbLat2.SelectedItem = "S" Then
                        Lat1 = Lat1 * -1
                    End If
                    Lat1 = DegToRad(Lat1)
                    Long1 = ConvLonDegDec(txtLong2.Text)
                    If cmbLong2.SelectedItem = "W" Then
                        Long1 = Long1 * -1
                    End If
                    Long1 = DegToRad(Long1)
                Else
                    ' With neither position complete there is no place to take the variation from,
                    ' so the shown bearing is left unchanged.
                    Exit Sub
                End If

                If BrgType = "M" Then
                    ' Variation is rounded to whole degrees so the shown bearing stays an integer,
                    ' e.g. true 350 with a variation of -15 gives 365, written as 005.
                    MV = Math.Round(MagVar(Lat1, Long1), 0)
                    ' A westerly (negative) variation can take it above 360, so it wraps before
                    ' the write, as txtBrg blanks values above 360.
                    Dim MagBrg As Double = Val(txtBrg.Text) - MV
                    If MagBrg > 360 Then MagBrg = MagBrg - 360
                    txtBrg.Text = Format(MagBrg, "000")

                    ' A zero or negative magnetic bearing wraps up, so 000 shows as 360.
                    If Val(txtBrg.Text) < 1 Then
                        txtBrg.Text = Format(Val(txtBrg.Text) + 360, "000")
                    End If
                End If

                If BrgType = "T" Then
                    ' Going from magnetic back to true adds the rounded variation, e.g. magnetic
                    ' 355 with a variation of 10 gives 365, shown as 005.
                    Dim TrueBrg As Double = Val(txtBrg.Text) + Math.Round(MagVar(Lat1, Long1), 0)

                    ' This mirrors the wraps in the magnetic branch, so 360 stays 360 and a westerly
                    ' variation below 001 wraps up. It wraps before the write, as txtBrg blanks
                    ' values above 360.
                    If TrueBrg > 360 Then
                        TrueBrg = TrueBrg - 360
                    End If
                    If TrueBrg < 1 Then TrueBrg = TrueBrg + 360
                    txtBrg.Text = Format(TrueBrg, "000")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Calculate runs only from this button; editing fields or changing combos never starts it.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ' **************************************************************************************
        'Name:              btnCalc_Click
        'Date Created:      8th December 2003
        'Purpose:           Perform the calculations
        ' **************************************************************************************
        Calculate()
    End Sub

    Private Sub txtLat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLat.LostFocus
        ' **************************************************************************************
        'Name:              txtLat_LostFocus
        'Date Created:      6th December 2003
        'Date Last Edited:  8th December 2003
        'Purpose:           Hooks into GeneralFunctions to do latitude tests and automagically
        '                   check and format input.
        ' **************************************************************************************
        sender.text = AutoLatitude(sender.text)
        ' AutoLatitude's reformatted text is written back first, so CheckLat tests the reformatted
        ' value; sender is Object, so Text is reached by late binding.
        CheckLat(sender.text, sender)

    End Sub

    Private Sub txtLat2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLat2.LostFocus
        ' **************************************************************************************
        'Name:              txtLat2_LostFocus
        'Date Created:      6th December 2003
        'Purpose:           Hooks into GeneralFunctions to do latitude tests and automagically
        '                   check and format input.
        ' **************************************************************************************

        sender.text = AutoLatitude(sender.text)
        ' Same order as the first latitude field: reformat, write back, then check.
        CheckLat(sender.text, sender)

    End Sub

    Private Sub txtLong_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLong.LostFocus
        ' **************************************************************************************
        'Name:              txtLong_LostFocus
        'Date Created:      6th December 2003
        'Purpose:           Hooks into GeneralFunctions to do longitude tests and automagically
        '                   check and format input.
        ' **************************************************************************************

        sender.text = AutoLongitude(sender.text)
        ' AutoLongitude's result is written back before CheckLon, so the check sees the
        ' reformatted text.
        CheckLon(sender.text, sender)

    End Sub

    Private Sub txtLong2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLong2.LostFocus
        ' **************************************************************************************
        'Name:              txtLong2_LostFocus
        'Date Created:      6th December 2003
        'Purpose:           Hooks into GeneralFunctions to do longitude tests and automagically
        '                   check and format input.
        ' **************************************************************************************

        sender.text = AutoLongitude(sender.text)
        ' Same order as the first longitude field: reformat, write back, then check.
        CheckLon(sender.text, sender)

    End Sub

    ''' <summary>
    ''' Toggles whether the form stays above other windows and keeps the menu tick matching the real
    ''' TopMost state.
    ''' </summary>
    Private Sub mnuTopMost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click

        If Me.TopMost = True Then
            Me.TopMost = False
            Me.mnuTopMost.Checked = False
        Else
            Me.TopMost = True
            Me.mnuTopMost.Checked = True
        End If

    End Sub
End Class
