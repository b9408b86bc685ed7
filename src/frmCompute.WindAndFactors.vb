' Computes a wind triangle from track, airspeed, wind direction and wind speed, and shows drift,
' heading, ground speed, ground speed minus airspeed, and a time for a distance. It also drives a
' cascading set of combo boxes for unit conversions. Choosing a category in cmbFactor stores it in
' ConvFact and has GetFactors fill the 'from' list. Choosing a 'from' unit stores its index in
' SubConvFact and has SubFactors fill the 'to' list, and choosing the 'to' unit completes the pair
' in Resolve(1) and Resolve(2). The handlers must fire in that order, because SubFactors reads
' both ConvFact and SubConvFact and relies on the order in which GetFactors added the 'from'
' units.
Partial Public Class frmCompute
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every box through Val, so an empty or non-numeric box counts as 0. Drift comes from
    ''' the sine rule, heading is track plus drift, and ground speed is airspeed plus the wind
    ''' projected on the track. Worked example: with Track2 = 30, wind speed 20 and TAS 100, the
    ''' drift is 5.7 degrees, shown as "6 L", and ground speed comes out as 117.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click 'The CMD button that works out the final answers that are printed across the screen.
        Dim Drift As Object
        Dim DriftDeg As Object
        Dim DriftAngle As Object
        Dim ReciprocalWd As Integer
        Dim DriftBearing As Object
        Dim Track2 As Integer
        Dim CaClc As Integer
        Dim Hdg As Object
        Dim ErrCatcher As Exception
        Try
            ' Every step below sits inside the Try. Any exception clears all the result labels and
            ' shows a message, so no earlier result stays on screen.
            ReciprocalWd = RevBrg(txtWD.Text)
            ' Track2 is the angle between the track and the value RevBrg returns for the wind
            ' direction text. Its sine gives the crosswind part and its cosine gives the
            ' along-track part.
            Track2 = Val(txtTrack.Text) - ReciprocalWd
            ' Crosswind part divided by airspeed, which is the sine of the drift angle, e.g. 20 *
            ' sin(30°) / 100 = 0.1.
            DriftBearing = ((Val(txtWS.Text)) * Math.Sin((Track2 / 180.0) * Math.PI)) / Val(txtTAS.Text)
            ' Atan(x / Sqrt(1 - x²)) is the arcsine of x, so 0.1 gives about 0.1002 radians. If
            ' the crosswind part is larger than airspeed, the square root is taken of a negative
            ' number and yields NaN, and converting that into the Integer CaClc throws, which
            ' lands in the Catch.
            DriftAngle = Math.Atan(DriftBearing / Math.Sqrt((-DriftBearing * DriftBearing) + 1))
            ' Converted to degrees and kept to one decimal (0.1002 rad becomes 5.7), because
            ' heading and ground speed use this value rather than the whole-degree Drift.
            DriftDeg = Math.Round(DriftAngle * 180 / Math.PI, 1)
            ' Airspeed along the heading plus wind along the track: 100 * cos(5.7°) + 20 *
            ' cos(30°) ≈ 99.5 + 17.3. Assigning to the Integer CaClc rounds this to 117, so ground
            ' speed, HWC and time all work from a whole number.
            CaClc = (Val(txtTAS.Text) * Math.Cos(((DriftDeg / 180) * Math.PI))) + ((Val(txtWS.Text)) * Math.Cos(Val((Track2 / 180.0) * Math.PI)))
            ' Math.Round rounds halves to even by default, so a one-decimal drift of 2.5 is shown
            ' as 2.
            Drift = Math.Round(DriftDeg, 0)
            ' A negative drift is shown as a positive number followed by " R", and a positive one
            ' by " L". Zero gets no letter and shows "0".
            If Val(Drift) < 0 Then
                Drift = CStr((Val(Drift) * -1)) & " R"
            ElseIf Val(Drift) > 0 Then
                Drift = Drift & " L"
            Else
            End If
            lblDrift.Text = Drift
            ' Heading is track plus the one-decimal drift, rounded and padded to three digits,
            ' e.g. 90 + 5.7 gives "096". From here Hdg holds a string, so the tests read it
            ' through Val and the arithmetic relies on late-bound conversion.
            Hdg = Format(Math.Round(Val(txtTrack.Text) + Val(DriftDeg), 0), "000")
            ' Only one correction is made in each direction. For example, 358 + 5.7 rounds to 364
            ' and becomes "004". A result of exactly 360 is left unchanged.
            If Val(Hdg) > 360 Then
                Hdg = Format(Hdg - 360, "000")
            End If
            ' Format turns -3 into "-003", which Val reads back as -3, so a track of 5 with a
            ' drift of -8 ends as "357".
            If Val(Hdg) < 0 Then
                Hdg = Format(Hdg + 360, "000")
            End If
            ' North is shown as 360 instead of 000. This assignment stores an unpadded number.
            If Val(Hdg) = 0 Then
                Hdg = 360
            End If
            lblHdg.Text = Hdg
            '------------------------------------------------------------------------------------------
            lblGS.Text = Math.Round(CaClc, 0)
            '------------------------------------------------------------------------------------------
            lblHWC.Text = Math.Round(Val(CaClc) - Val(txtTAS.Text), 0)
            ' The HWC figure above is ground speed minus airspeed, e.g. 117 - 100 = 17. The time
            ' label is blanked first so that a zero or empty distance leaves it empty instead of
            ' keeping an old value.
            lblETI.Text = ""
            If Val(txtDist.Text) > 0 Then
                ' Distance divided by ground speed, times 60, e.g. 58.5 / 117 * 60 = 30.
                lblETI.Text = Math.Round(((Val(txtDist.Text) / CaClc) * 60), 0)
            End If
            'Catch errors
        Catch ErrCatcher
            lblDrift.Text = ""
            lblHdg.Text = ""
            lblGS.Text = ""
            lblHWC.Text = ""
            lblETI.Text = ""
            MsgBox("These values cannot be calculated. Please check the inputs.", MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try
    End Sub
    ''' <summary>
    ''' Resets only the wind inputs and results. The conversion combo boxes, quantity box and
    ''' coordinate boxes are left as they are.
    ''' </summary>
    Private Sub btnCLear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLear.Click 'Clears all the text boxes so you can re-enter values.
        txtDist.Text = ""
        txtTAS.Text = ""
        txtTrack.Text = ""
        txtWD.Text = ""
        txtWS.Text = ""
        lblDrift.Text = ""
        lblETI.Text = ""
        lblGS.Text = ""
        lblHdg.Text = ""
        lblHWC.Text = ""
    End Sub
    Private Sub cmbFactor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFactor.SelectedIndexChanged     'When you select which factor you want to calculate, it acetps the factor selected and loads lists of values in the combo boxes below it.
        ' ConvFact holds the category text, which GetFactors and SubFactors compare against exact
        ' literal strings. An item whose text matches none of them fills no list.
        ConvFact = cmbFactor.SelectedItem

        'Clears all lists and input boxes
        cmbConvT.Items.Clear()
        ' The 'to' list and Resolve are also reset so that no unit or unit pair from the previous
        ' category survives the change.
        cmbConvF.Items.Clear()
        txtQty.Text = ""
        lblAnswer.Text = ""
        Resolve(1) = ""
        Resolve(2) = ""
        lblQty.Text = "Quantity:"

        'Coordinates stuff
        lblCoord.Visible = False
        ' The label and coordinate controls are put back in their non-coordinate state before
        ' GetFactors runs, because only its Coordinates case shows them again. Running these steps
        ' after the call would hide them straight after they were shown.
        txtCoord.Visible = False
        txtCoord2.Visible = False
        txtCoord.Enabled = False
        txtCoord2.Enabled = False
        lblAnswer2.Visible = False
        lblAnswer2.Text = ""
        txtCoord.Text = ""
        txtCoord2.Text = ""

        GetFactors()

    End Sub
    Private Sub cmbConvF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbConvF.SelectedIndexChanged     'When you select which variable to convert from, it accepts the index and the subsequent variable. Clears the lists and text boxes and loads lists into the variable to convert to box.
        ' SubConvFact is the zero-based position in the 'from' list. SubFactors chooses targets by
        ' this number, so it depends on the order in which GetFactors added the items.
        SubConvFact = cmbConvF.SelectedIndex
        txtQty.Text = ""
        lblAnswer.Text = ""
        lblAnswer2.Text = ""
        txtCoord.Text = ""
        txtCoord2.Text = ""
        ' The coordinate boxes stay disabled until a target unit is picked, when cmbConvT's
        ' handler enables them.
        txtCoord.Enabled = False
        txtCoord2.Enabled = False

        cmbConvT.Items.Clear()
        ' The 'to' list is cleared before SubFactors adds to it, otherwise each new 'from' choice
        ' would append to the old items.
        SubFactors()
        Resolve(1) = cmbConvF.Text
    End Sub
    Private Sub cmbConvT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbConvT.SelectedIndexChanged     'Clears input boxes, enables coordinate input boxes.
        lblAnswer.Text = ""
        lblAnswer2.Text = ""
        ' Enabled for every category. Whether the boxes are seen depends on the Visible flags set
        ' by cmbFactor's handler and GetFactors.
        txtCoord.Enabled = True
        txtCoord2.Enabled = True
        Resolve(2) = cmbConvT.Text
    End Sub
    ''' <summary>
    ''' Appends to cmbConvF, so it relies on the caller having cleared it. Item order matters,
    ''' because SubFactors picks each target list by the index of the chosen item here.
    ''' </summary>
    Sub GetFactors()        'Gets the main factors from main combo box and loads them into a list of results.
        Select Case ConvFact
            Case "Distance / Speed"
                cmbConvF.Items.Add("Kilometre")
                cmbConvF.Items.Add("Nautical Mile")
                cmbConvF.Items.Add("Statute Mile")
                cmbConvF.Items.Add("Metre")
                cmbConvF.Items.Add("Feet")
            Case "Measurements"
                cmbConvF.Items.Add("Inch")
                cmbConvF.Items.Add("Centimeter")
                cmbConvF.Items.Add("Feet")
                cmbConvF.Items.Add("Metre")
                cmbConvF.Items.Add("Fathom")
            Case "Weight"
                cmbConvF.Items.Add("Gram")
                cmbConvF.Items.Add("Ounce")
                cmbConvF.Items.Add("Pound")
                cmbConvF.Items.Add("Kilogram")
            Case "Volume"
                cmbConvF.Items.Add("USG")
                cmbConvF.Items.Add("Imp. Gallon")
                cmbConvF.Items.Add("Litre")
            Case "Spec. Gravity"
                cmbConvF.Items.Add("Avtur Lb")
                cmbConvF.Items.Add("Avtur Kg")
                cmbConvF.Items.Add("Avtur Ltr")
                cmbConvF.Items.Add("Avtur USG")
                cmbConvF.Items.Add("Avgas Lb")
                cmbConvF.Items.Add("Avgas Kg")
                cmbConvF.Items.Add("Avgas Ltr")
                cmbConvF.Items.Add("Avgas USG")
            Case "Time Zone"
                cmbConvF.Items.Add("UTC")
                cmbConvF.Items.Add("EST")
                cmbConvF.Items.Add("CST")
                cmbConvF.Items.Add("WST")
            Case "Temperature"
                cmbConvF.Items.Add("Celsius")
                cmbConvF.Items.Add("Fahrenheit")
                cmbConvF.Items.Add("Kelvin")
            Case "Area (sq)"
                cmbConvF.Items.Add("Nautical Miles")
                cmbConvF.Items.Add("Statute Miles")
                cmbConvF.Items.Add("Kilometres")
            Case "Coordinates"
                cmbConvF.Items.Add("Deg Min Sec")
                cmbConvF.Items.Add("Deg Min Dec")
                cmbConvF.Items.Add("Deg Dec")
                lblQty.Text = "Lattitude:"                      'Coordinate stuff - generates the masked textboxes so you can enter an accurate input to convert.
                ' This is the only place that undoes the hiding in cmbFactor_SelectedIndexChanged,
                ' so the coordinate controls appear for this category alone.
                lblCoord.Visible = True
                txtCoord.Visible = True
                txtCoord2.Visible = True
                lblAnswer2.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' For most categories, case n lists every unit from GetFactors except the n-th, in the same
    ''' order. For example, Distance index 2 (Statute Mile) gets the other four. An index with no
    ''' case, such as -1, adds nothing.
    ''' </summary>
    Sub SubFactors()        'Loads lists of items to convert to after you have selected what you are converting from.
        ' These are separate If blocks, but ConvFact equals at most one of the literals, so at
        ' most one block adds items.
        If ConvFact = "Distance / Speed" Then
            Select Case SubConvFact
                Case 0
                    cmbConvT.Items.Add("Nautical Mile")
                    cmbConvT.Items.Add("Statute Mile")
                    cmbConvT.Items.Add("Metre")
                    cmbConvT.Items.Add("Feet")
                Case 1
                    cmbConvT.Items.Add("Kilometre")
                    cmbConvT.Items.Add("Statute Mile")
                    cmbConvT.Items.Add("Metre")
                    cmbConvT.Items.Add("Feet")
                Case 2
                    cmbConvT.Items.Add("Kilometre")
                    cmbConvT.Items.Add("Nautical Mile")
                    cmbConvT.Items.Add("Metre")
                    cmbConvT.Items.Add("Feet")
                Case 3
                    cmbConvT.Items.Add("Kilometre")
                    cmbConvT.Items.Add("Nautical Mile")
                    cmbConvT.Items.Add("Statute Mile")
                    cmbConvT.Items.Add("Feet")
                Case 4
                    cmbConvT.Items.Add("Kilometre")
                    cmbConvT.Items.Add("Nautical Mile")
                    cmbConvT.Items.Add("Statute Mile")
                    cmbConvT.Items.Add("Metre")
            End Select
        End If

        If ConvFact = "Measurements" Then
            Select Case SubConvFact
                Case 0
                    cmbConvT.Items.Add("Centimeter")
                    cmbConvT.Items.Add("Feet")
                    cmbConvT.Items.Add("Metre")
                    cmbConvT.Items.Add("Fathom")
                Case 1
                    cmbConvT.Items.Add("Inch")
                    cmbConvT.Items.Add("Feet")
                    cmbConvT.Items.Add("Metre")
                    cmbConvT.Items.Add("Fathom")
                Case 2
                    cmbConvT.Items.Add("Inch")
                    cmbConvT.Items.Add("Centimeter")
                    cmbConvT.Items.Add("Metre")
                    cmbConvT.Items.Add("Fathom")
                Case 3
                    cmbConvT.Items.Add("Inch")
                    cmbConvT.Items.Add("Centimeter")
                    cmbConvT.Items.Add("Feet")
                    cmbConvT.Items.Add("Fathom")
                Case 4
                    cmbConvT.Items.Add("Inch")
                    cmbConvT.Items.Add("Centimeter")
                    cmbConvT.Items.Add("Feet")
                    cmbConvT.Items.Add("Metre")
            End Select
        End If

        If ConvFact = "Weight" Then
            Select Case SubConvFact
                Case 0
                    cmbConvT.Items.Add("Ounce")
                    cmbConvT.Items.Add("Pound")
                    cmbConvT.Items.Add("Kilogram")
                Case 1
                    cmbConvT.Items.Add("Gram")
                    cmbConvT.Items.Add("Pound")
                    cmbConvT.Items.Add("Kilogram")
                Case 2
                    cmbConvT.Items.Add("Gram")
                    cmbConvT.Items.Add("Ounce")
                    cmbConvT.Items.Add("Kilogram")
                Case 3
                    cmbConvT.Items.Add("Gram")
                    cmbConvT.Items.Add("Ounce")
                    cmbConvT.Items.Add("Pound")
            End Select
        End If

        If ConvFact = "Volume" Then
            Select Case SubConvFact
                Case 0
                    cmbConvT.Items.Add("Imp. Gallon")
                    cmbConvT.Items.Add("Litre")
                Case 1
                    cmbConvT.Items.Add("USG")
                    cmbConvT.Items.Add("Litre")
                Case 2
                    cmbConvT.Items.Add("USG")
                    cmbConvT.Items.Add("Imp. Gallon")
            End Select
        End If

        ' Cases 0 to 3 are the Avtur units and 4 to 7 the Avgas units, following GetFactors'
        ' order. Each unit converts only to the other three units of the same fuel, and changing
        ' that list would shift these indices.
        If ConvFact = "Spec. Gravity" Then
            Select Case SubConvFact
                Case 0
                    cmbConvT.Items.Add("Avtur Kg")
                    cmbConvT.Items.Add("Avtur Ltr")
                    cmbConvT.Items.Add("Avtur USG")
                Case 1
                    cmbConvT.Items.Add("Avtur Lb")
                    cmbConvT.Items.Add("Avtur Ltr")
                    cmbConvT.Items.Add("Avtur USG")
                Case 2
                    cmbConvT.Items.Add("Avtur Lb")
                    cmbConvT.Items.Add("Avtur Kg")
                    cmbConvT.Items.Add("Avtur USG")
                Case 3
                    cmbConvT.Items.Add("Avtur Lb")
                    cmbConvT.Items.Add("Avtur Kg")
                    cmbConvT.Items.Add("Avtur Ltr")
                Case 4
                    cmbConvT.Items.Add("Avgas Kg")
                    cmbConvT.Items.Add("Avgas Ltr")
                    cmbConvT.Items.Add("Avgas USG")
                Case 5
                    cmbConvT.Items.Add("Avgas Lb")
                    cmbConvT.Items.Add("Avgas Ltr")
                    cmbConvT.Items.Add("Avgas USG")
                Case 6
                    cmbConvT.Items.Add("Avgas Lb")
                    cmbConvT.Items.Add("Avgas Kg")
                    cmbConvT.Items.Add("Avgas USG")
                Case 7
                    cmbConvT.Items.Add("Avgas Lb")
                    cmbConvT.Items.Add("Avgas Kg")
                    cmbConvT.Items.Add("Avgas Ltr")
            End Select
        End If

        ' UTC converts to the three other zones, but each of those converts back only to UTC.
        If ConvFact = "Time Zone" Then
            Select Case SubConvFact
                Case 0
                    cmbConvT.Items.Add("EST")
                    cmbConvT.Items.Add("CST")
                    cmbConvT.Items.Add("WST")
                Case 1
                    cmbConvT.Items.Add("UTC")
                Case 2
                    cmbConvT.Items.Add("UTC")
                Case 3
                    cmbConvT.Items.Add("UTC")
            End Select
        End If
        If ConvFact = "Temperature" Then
            Select Case SubConvFact
                Case 0
                    cmbConvT.Items.Add("Fahrenheit")
                    cmbConvT.Items.Add("Kelvin")
                Case 1
                    cmbConvT.Items.Add("Celsius")
                    cmbConvT.Items.Add("Kelvin")
                Case 2
                    cmbConvT.Items.Add("Celsius")
                    cmbConvT.Items.Add("Fahrenheit")
            End Select
        End If

        If ConvFact = "Area (sq)" Then
            Select Case SubConvFact
                Case 0
                    cmbConvT.Items.Add("Statute Miles")
                    cmbConvT.Items.Add("Kilometres")
                Case 1
                    cmbConvT.Items.Add("Nautical Miles")
                    cmbConvT.Items.Add("Kilometres")
                Case 2
                    cmbConvT.Items.Add("Nautical Miles")
                    cmbConvT.Items.Add("Statute Miles")
            End Select
        End If

        If ConvFact = "Coordinates" Then        'If statements used to set which masked text boxes are generated and is used to set the mast for it to allow only the correct input.
            Select Case SubConvFact
                Case 0
                    cmbConvT.Items.Add("Deg Min Dec")
                    cmbConvT.Items.Add("Deg Dec")
                    ' In a MaskedTextBox, 0 requires a digit, and the space, ' and " (written as
                    ' "" inside the string) are literals. The first box therefore takes two degree
                    ' digits and the second three, each followed by two-digit minutes and seconds.
                    txtCoord.Mask = "00 00' 00"""
                    txtCoord2.Mask = "000 00' 00"""
                Case 1
                    cmbConvT.Items.Add("Deg Min Sec")
                    cmbConvT.Items.Add("Deg Dec")
                    ' A "." in a mask is the culture's decimal separator, so here the minutes
                    ' carry two decimals.
                    txtCoord.Mask = "00 00.00"
                    txtCoord2.Mask = "000 00.00"
                Case 2
                    cmbConvT.Items.Add("Deg Min Sec")
                    cmbConvT.Items.Add("Deg Min Dec")
                    ' Degrees only, with six required decimals, and again two degree digits in the
                    ' first box and three in the second.
                    txtCoord.Mask = "00.000000"
                    txtCoord2.Mask = "000.000000"

            End Select
        End If

    End Sub

End Class
