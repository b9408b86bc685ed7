' Handles the calculator form's altitude, top-of-descent, turn, area, VHF range and A/T/V/S tabs,
' turning text-box entries into numbers and writing the results back to labels. Form-level fields
' carry state between handlers. AltType picks which altitude calculation btnCalcAlt runs, and
' Style names the shape that DrawShape draws and CalcArea measures. NewShape flags a pending shape
' change, while ATVS and ATVSdata record the chosen unknown and the last committed entries.
' Entries are converted implicitly from text, so most calculations sit in Try blocks that either
' swallow conversion errors or show a message box.
Partial Public Class frmCompute
    Inherits System.Windows.Forms.Form

    Private Sub btnCalcUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcUnit.Click
        ' Runs the same conversion as pressing Enter in txtQty.
        CalcFactor()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Conversion Tab
        cmbConvF.Items.Clear() : cmbConvT.Items.Clear() : cmbFactor.Items.Clear()
        ' The category list is cleared and rebuilt each time, so repeated clears never duplicate
        ' its entries.
        cmbFactor.Items.Add("Distance / Speed") : cmbFactor.Items.Add("Measurements") : cmbFactor.Items.Add("Weight") 'Add items to cmbFact
        cmbFactor.Items.Add("Volume") : cmbFactor.Items.Add("Temperature") : cmbFactor.Items.Add("Area (sq)") : cmbFactor.Items.Add("Coordinates")
        ConvFact = "" : txtQty.Text = "" : lblAnswer.Text = "" : lblAnswer2.Text = "" : lblQty.Text = "Quantity:" : lblAnswer2.Visible = False
        lblCoord.Visible = False : txtCoord.Visible = False : txtCoord2.Visible = False : txtCoord.Enabled = False : txtCoord2.Enabled = False

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Altitude Tab
        txtAlt.Text = ""
        txtOAT.Text = ""
        txtQNH.Text = ""
        lblDH.Text = ""
        lblPH.Text = ""
        txtTOD1.Text = ""
        txtTOD2.Text = ""
        txtTOD3.Text = ""
        txtTOD4.Text = ""
        lblTOD.Text = ""
        lblTOD2.Text = ""
    End Sub
    Private Sub btnCalcAlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcAlt.Click

        ' AltType picks the calculation: 0 does nothing, 2 goes to TOD and 3 to Turn. Any other
        ' value falls through to pressure and density altitude, which needs QNH and altitude but
        ' not OAT.
        If AltType = 0 Then

        ElseIf AltType = 2 Then
            Call TOD()
        ElseIf AltType = 3 Then
            Call Turn()
        ElseIf txtQNH.Text = "" Or txtAlt.Text = "" Then
            lblPH.Text = ""
            lblDH.Text = ""
        Else
            Dim PH As Integer
            Dim DH As Integer
            Dim OT As Single
            Dim DifTemp As Single

            Try
                ' Text is converted implicitly, so a blank or non-numeric box throws, and the
                ' empty Catch leaves any label not yet written showing its earlier text. Each hPa
                ' below 1013 adds 30 ft: QNH 1003 with altitude 2000 gives 10 * 30 + 2000 = 2300.
                ' PH is Integer, so a fractional result is rounded on assignment.
                PH = (1013 - txtQNH.Text) * 30
                PH = PH + txtAlt.Text                               'Calculate the Pressure Altitude

                ' The "##,###" pattern prints no digits for a value of zero, so a result of
                ' exactly 0 shows blank.
                lblPH.Text = Format(PH, "##,###")                   'Display the Pressure Altitude

                ' Without an OAT only the pressure altitude is shown, and the density label is
                ' blanked.
                If txtOAT.Text = "" Then
                    lblDH.Text = ""
                Else

                    OT = 15 - (PH / 1000 * 2)                           '15 deg Pres Alt at MSL, changing by 2 deg/1000ft
                    DifTemp = txtOAT.Text - OT                   'Difference between ISA Temp and OAT
                    ' Continuing with PH 2300, the ISA temperature is 15 - 4.6 = 10.4. An OAT of
                    ' 20 gives DifTemp 9.6 and DH = 2300 + 9.6 * 120 = 3452, rounded into the
                    ' Integer.
                    DH = PH + (DifTemp * 120)                           'Calculate Density Altitude

                    lblDH.Text = Format(DH, "##,###")                   'Display Density Altitude
                End If

            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Reads the four TOD boxes according to the mode chosen in cmbTOD, whose selected item must
    ''' equal one of the three case strings; with no match nothing is written. The txtTOD3 entry is
    ''' divided by 60, and the angle formulas multiply TIME by 60 again, so they work on the raw
    ''' entry. Conversion errors are swallowed, and the result labels keep their old text.
    ''' </summary>
    Public Sub TOD()
        Dim Alt1 As Integer, Alt2 As Integer, ROD As Single
        Dim TIME As Double, Dist As Double, DisStart As Double
        Try

            Select Case cmbTOD.SelectedItem
                Case "Rate of Descent:" 'Rate of Descent:

                    Alt1 = txtTOD1.Text 'Initial Altitude (MSL)
                    Alt2 = txtTOD2.Text 'Final Altitude (MSL)
                    ' TIME is the entry divided by 60: 150 kt gives 2.5 nm a minute.
                    TIME = txtTOD3.Text / 60 'Time to Altitude
                    DisStart = txtTOD4.Text 'ROD (Rate of Descent in FPM)
                    ' Example: 10000 to 2000 ft at 500 fpm with txtTOD3 120 gives TIME 2 and Dist
                    ' = (8000 / 500) * 2 = 32.
                    Dist = ((Alt1 - Alt2) / DisStart) * TIME 'Calculates distance before Altitude needs to be departed (in nm)
                    ' With the same inputs, (500 / 120) / 100 * 60 = 2.5. This reverses the
                    ' Descent Profile formula, where 2.5 and 120 lead back to about 500.
                    ROD = (DisStart / (TIME * 60)) / 100 * 60 'Calculates the Descent Angle into FPM

                    lblTOD.Text = Format(Dist, "0.#")
                    lblTOD2.Text = Format(ROD, "#.#")

                Case "Descent Profile:" 'Descent Profile

                    Alt1 = txtTOD1.Text 'Initial Altitude (MSL)
                    Alt2 = txtTOD2.Text 'Final Altitude (MSL)
                    TIME = txtTOD3.Text / 60 'Time to Altitude
                    ROD = txtTOD4.Text 'Descent Profile (deg)
                    'Specifically 3 degrees, 3 nm for every 1000'
                    DisStart = Int(ROD / 60 * 100 * (TIME * 60)) 'DisStart = Distance before commencing descent
                    ' With 10000 to 2000 ft and that 600, Dist = (8000 / 600) * 2 ≈ 26.67, shown
                    ' as 26.7.
                    Dist = ((Alt1 - Alt2) / DisStart) * TIME

                    lblTOD.Text = Format(Dist, "0.#")
                    lblTOD2.Text = DisStart

                Case "Descent Point:"
                    '(160 - 40) /(3/8)
                    'ft /(1 / hrs)
                    Alt1 = txtTOD1.Text 'Initial Altitude (MSL)
                    Alt2 = txtTOD2.Text 'Final Altitude (MSL)
                    TIME = txtTOD3.Text / 60 'Time to Altitude
                    Dist = txtTOD4.Text 'Distance from Descent Point
                    ' e.g. Alt1 16000, Alt2 4000, TIME 3 and Dist 8 give 12000 / (8 / 3) = 4,500.
                    ' A distance of 0 divides by zero and lands in the Catch.
                    DisStart = ((Alt1 - Alt2) / (Dist / TIME))
                    ' With the example above, ROD = (4500 / 180) / 100 * 60 = 15.
                    ROD = (DisStart / (TIME * 60)) / 100 * 60 'Calculates the Descent Angle into FPM

                    lblTOD.Text = Format(DisStart, "0.#") 'Distance before Descent is commenced (for accurate time calculation)
                    lblTOD2.Text = Format(ROD, "#.#")
            End Select


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Computes turn radius and turn rate from TAS and angle of bank, and writes both as
    ''' unformatted Double text. Example: TAS 100 with a bank whose tangent is 0.5 gives a radius of
    ''' 10000 / 5.63 * 0.000164579 ≈ 0.292 and a rate of 1092.95 * 0.5 / 100 ≈ 5.46. Bad entries are
    ''' swallowed by the empty Catch.
    ''' </summary>
    Public Sub Turn()
        Try
            lblTurnRad.Text = ((CDbl(txtTurnTAS.Text) ^ 2 / (11.26 * Math.Tan(DegToRad(CDbl(txtAOB.Text))))) * 0.000164579)
            lblTurnRate.Text = (1092.95 * Math.Tan(DegToRad(CDbl(txtAOB.Text)))) / CDbl(txtTurnTAS.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Redraws only when SelectedIndexChanged has set NewShape to -1, so opening and closing the
    ''' list without changing the pick keeps the current drawing and the entered sides. MinReset
    ''' runs first to hide every side box, because DrawShape only makes boxes visible and never
    ''' hides them.
    ''' </summary>
    Private Sub cmbShape_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShape.DropDownClosed
        If NewShape = -1 Then
            MinReset()                          'Resets the textboxes/labels
            Style = cmbShape.SelectedItem       'Creates a new Shape based on the cmbShapeItem pick
            DrawShape()                         'Draws the shape
            NewShape = 0                        'Resets the 'NewShape' value since the new shape has been drawn
        End If
    End Sub
    Private Sub cmbShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbShape.SelectedIndexChanged
        ' Defers the redraw until the drop-down closes.
        NewShape = -1
    End Sub
    ''' <summary>
    ''' Draws on a Graphics from CreateGraphics, which the control does not keep, so any repaint of
    ''' PictureBox1 wipes the drawing until this runs again. The picture is cleared first, then the
    ''' case for Style draws the outline and its captions and shows the side entries that CalcArea
    ''' reads. Circle and Square use txtSide1, Triangle and Rectangle use txtSide1 and txtSide2, and
    ''' Trapezoid uses all three. An empty or unknown Style leaves only the white background.
    ''' </summary>
    Public Sub DrawShape()
        'Sets the pen and drawing variables
        Dim RedPen As New Pen(Color.Navy, 1)
        Dim BlackPen As New Pen(Color.Black, 1)
        Dim BlackFont As New Font("Arial", 8)
        Dim BlackBrush As New SolidBrush(Color.Black)

        Dim myGraphic As Graphics = PictureBox1.CreateGraphics
        Dim myRect As New Rectangle

        myGraphic.Clear(Color.White)

        Dim TextLength As Integer

        'Based off the 'Style' variable, draws a shape (Circle, Square, Triangle etc)
        Select Case Style
            Case "Circle"
                'Set the circle based on the location and size parameters
                'Defines the radius of the search
                myRect.X = 80
                myRect.Y = 5
                myRect.Width = 100
                myRect.Height = 100
                'Draws the circle using the myRect variable
                myGraphic.DrawEllipse(RedPen, myRect)
                myGraphic.DrawLine(BlackPen, 120, 55, 180, 55)
                'Add a label next to the drawing (This label appears when creating the shape)
                myGraphic.DrawString("Radius", BlackFont, BlackBrush, 125, 40)
                'Sets the labels for the present shape
                lblSide1.Text = "Radius (nm)"
                'Makes visible the variable that a user enters for width
                lblSide1.Visible = True
                txtSide1.Visible = True

            Case "Square"

                myRect.X = 80
                ' Centres the 100-pixel square vertically in the picture box.
                myRect.Y = PictureBox1.Height / 2 - 50
                myRect.Width = 100
                myRect.Height = 100

                myGraphic.DrawRectangle(RedPen, myRect)

                Dim sf As SizeF = myGraphic.MeasureString("Width", BlackFont) 'Uses the 'Measuring String' function to draw a label
                ' The measured text width centres the caption on x = 130, the square's midline (80
                ' + 100 / 2).
                TextLength = sf.Width

                myGraphic.DrawString("Width", BlackFont, BlackBrush, 130 - (TextLength / 2), 88)

                lblSide1.Text = "Width (nm)"
                lblSide1.Visible = True
                txtSide1.Visible = True

            Case "Triangle"
                myGraphic.DrawLine(RedPen, 130, 10, 70, 100)
                myGraphic.DrawLine(RedPen, 130, 10, 190, 100)
                myGraphic.DrawLine(RedPen, 70, 100, 190, 100)
                Dim sf As SizeF = myGraphic.MeasureString("Width", BlackFont)
                TextLength = sf.Width

                myGraphic.DrawString("Base", BlackFont, BlackBrush, 130 - (TextLength / 2), 85)
                myGraphic.DrawString("Height", BlackFont, BlackBrush, 50, 40)

                'Set the appropriate labels to the variables
                lblSide1.Text = "Base (nm)"
                lblSide2.Text = "Height (nm)"
                'Makes visible the variables that the user enters
                lblSide1.Visible = True
                txtSide1.Visible = True
                lblSide2.Visible = True
                txtSide2.Visible = True

            Case "Rectangle"
                myGraphic.DrawLine(RedPen, 20, 10, 180, 10)
                myGraphic.DrawLine(RedPen, 20, 100, 180, 100)
                myGraphic.DrawLine(RedPen, 20, 10, 20, 100)
                myGraphic.DrawLine(RedPen, 180, 10, 180, 100)
                Dim sf As SizeF = myGraphic.MeasureString("Length", BlackFont)
                TextLength = sf.Width

                myGraphic.DrawString("Length", BlackFont, BlackBrush, 100 - (TextLength / 2), 85)
                myGraphic.DrawString("Width", BlackFont, BlackBrush, 25, 45)

                'Set the appropriate labels to the variables
                lblSide1.Text = "Width (nm)"
                lblSide2.Text = "Length (nm)"
                'Makes visible the variables that the user enters
                lblSide1.Visible = True
                txtSide1.Visible = True
                lblSide2.Visible = True
                txtSide2.Visible = True
            Case "Trapezoid"
                myGraphic.DrawLine(RedPen, 20, 30, 180, 10)
                myGraphic.DrawLine(RedPen, 20, 85, 180, 100)
                myGraphic.DrawLine(RedPen, 20, 30, 20, 85)
                myGraphic.DrawLine(RedPen, 180, 10, 180, 100)
                Dim sf As SizeF = myGraphic.MeasureString("Length", BlackFont)
                TextLength = sf.Width
                myGraphic.DrawString("Length", BlackFont, BlackBrush, PictureBox1.Width / 2 - (TextLength / 2) - 10, 100)
                myGraphic.DrawString("Width 1", BlackFont, BlackBrush, 25, 50)
                myGraphic.DrawString("Width 2", BlackFont, BlackBrush, 170 - TextLength, 50)
                lblSide1.Text = "Width 1 (nm)"
                lblSide2.Text = "Width 2 (nm)"
                lblSide3.Text = "Length (nm)"
                'Makes visible the variables that the user enters
                lblSide1.Visible = True
                txtSide1.Visible = True
                lblSide2.Visible = True
                txtSide2.Visible = True
                lblSide3.Visible = True
                txtSide3.Visible = True


        End Select
        ' The pens, font, brush and Graphics are disposed here; each DrawShape call creates its
        ' own.
        myGraphic.Dispose() : RedPen.Dispose() : BlackPen.Dispose() : BlackFont.Dispose() : BlackBrush.Dispose()
    End Sub

    Private Sub btnCalcArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcArea.Click
        CalcArea()
    End Sub
    ''' <summary>
    ''' Reads up to three sides into side(1) to side(3); index 0 is never used. A blank box leaves
    ''' its side at 0, and non-numeric text throws during the implicit conversion and shows the
    ''' error box. Style must match one of the five shape names, otherwise lblArea is left
    ''' unchanged.
    ''' </summary>
    Public Sub CalcArea()
        Dim side(3) As Single
        Dim area As Double
        Dim AreaDb As Double

        Try
            ' The string comparison is true for any non-empty text.
            If txtSide1.Text > "" Then
                side(1) = txtSide1.Text
            End If
            If txtSide2.Text > "" Then
                side(2) = txtSide2.Text
            End If
            If txtSide3.Text > "" Then
                side(3) = txtSide3.Text
            End If

            Select Case Style
                Case "Circle"
                    'Runs the appropriate area calculation based on the shape
                    lblArea.Text = Format((side(1) ^ 2) * Math.PI, "##,###.#")
                Case "Square"
                    lblArea.Text = Format((side(1) ^ 2), "##,###.#")
                Case "Triangle"
                    ' A base of 4 and a height of 3 give 6.
                    lblArea.Text = Format((side(1) * side(2) / 2), "##,###.#")
                Case "Rectangle"
                    lblArea.Text = Format((side(1) * side(2)), "##,###.#")
                Case "Trapezoid"
                    ' Widths 2.4 and 3.4 with length 2.5 give 5.8 / 2 * 2.5 = 7.25.
                    AreaDb = (side(1) + side(2))
                    area = side(3)
                    lblArea.Text = Format(((AreaDb / 2) * area), "##,###.#")

            End Select
        Catch ex As Exception
            MsgBox("An error occured. Please check the input and try again.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub
    ''' <summary>
    ''' Does everything MinReset does, and also rebuilds the shape list and clears Style, so a later
    ''' DrawShape or CalcArea finds no matching shape.
    ''' </summary>
    Public Sub Reset()
        lblSide1.Visible = False
        txtSide1.Text = ""
        txtSide1.Visible = False
        lblSide2.Visible = False
        txtSide2.Text = ""
        txtSide2.Visible = False
        lblSide3.Visible = False
        txtSide3.Text = ""
        txtSide3.Visible = False
        lblArea.Text = ""

        ' Using disposes the temporary Graphics once the picture is cleared.
        Using myGraphic As Graphics = PictureBox1.CreateGraphics
            myGraphic.Clear(Color.White)
        End Using

        cmbShape.Items.Clear()
        cmbShape.Items.Add("Square")
        cmbShape.Items.Add("Rectangle")
        cmbShape.Items.Add("Triangle")
        cmbShape.Items.Add("Circle")
        cmbShape.Items.Add("Trapezoid")

        Style = ""
    End Sub
    Public Sub MinReset()
        lblSide1.Visible = False
        txtSide1.Text = ""
        txtSide1.Visible = False
        lblSide2.Visible = False
        txtSide2.Text = ""
        txtSide2.Visible = False
        lblSide3.Visible = False
        txtSide3.Text = ""
        txtSide3.Visible = False
        lblArea.Text = ""

        Using myGraphic As Graphics = PictureBox1.CreateGraphics
            myGraphic.Clear(Color.White)
        End Using
    End Sub
    Private Sub btnClearArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearArea.Click
        Reset()
    End Sub
    ''' <summary>
    ''' Redraws the current shape whenever the tab strip is clicked, since a drawing made through
    ''' CreateGraphics is lost when the picture box repaints.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        DrawShape()
    End Sub
    Private Sub btnPH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPH.Click
        ' AltType 1 makes btnCalcAlt fall through to the pressure and density altitude branch.
        AltType = 1
        grpPH.Visible = True
        grpTOD.Visible = False
        btnPH.ForeColor = Color.Blue
        btnTOD.ForeColor = Color.Black
    End Sub
    Private Sub btnTOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTOD.Click
        ' AltType 2 routes btnCalcAlt to TOD.
        AltType = 2
        grpPH.Visible = False
        grpTurn.Visible = False
        grpTOD.Visible = True
        btnPH.ForeColor = Color.Black
        btnTurn.ForeColor = Color.Black
        btnTOD.ForeColor = Color.Blue

    End Sub
    Private Sub cmbTOD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTOD.SelectedIndexChanged
        ' Sets the unit and caption labels around the TOD boxes for the chosen mode by index. It
        ' then clears the fourth entry and both results, because that entry's meaning changes with
        ' the mode.
        Select Case cmbTOD.SelectedIndex
            Case 0
                lblFPM.Text = "fpm"
                lblDEG.Text = "deg"
                lblTODnm.Text = "nm"
                lblProfile.Text = "Descent Profile:"
                lblTODP.Text = "Top of Descent Point:"
            Case 1
                lblDEG.Text = "fpm"
                lblFPM.Text = "deg"
                lblTODnm.Text = "nm"
                lblProfile.Text = "Rate of Descent:"
                lblTODP.Text = "Top of Descent Point:"
            Case 2
                lblDEG.Text = "deg"
                lblFPM.Text = "nm"
                lblTODnm.Text = "fpm"
                lblProfile.Text = "Descent Profile:"
                lblTODP.Text = "Rate of Descent:"
        End Select

        txtTOD4.Text = "" : lblTOD.Text = "" : lblTOD2.Text = ""    'Reset boxes
    End Sub
    Private Sub lblFPM_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFPM.MouseHover
        'Had to use this other function sub to get the tooltips to work when the mouse was hovering over the text
        If cmbTOD.SelectedItem = "Rate of Descent:" Then
            ToolTip1.SetToolTip(lblFPM, "Unpressurised Aircraft: Standard ROD = 500fpm")
        End If
        If cmbTOD.SelectedItem = "Descent Profile:" Then
            ToolTip1.SetToolTip(lblFPM, "Pressurised Aircraft: Standard Descent Profile = 3 degrees")
        End If
        If cmbTOD.SelectedItem = "Descent Point:" Then
            ToolTip1.SetToolTip(lblFPM, "Actual distance descent commenced from")
        End If

    End Sub
    Private Sub btnCalcVHF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcVHF.Click
        Dim ht1 As Integer, los1 As Integer, los2 As Integer
        Try
            If txtHR1.Text > "" Then
                ht1 = txtHR1.Text
                ' The range is 1.2 times the square root of the height, truncated: 2500 gives 1.2
                ' * 50 = 60.
                lblVHF1.Text = Int(1.2 * Math.Sqrt(ht1))
                ' The area is read back from the truncated label text, so 60 gives 3600 * π ≈
                ' 11,310.
                lblVHFArea.Text = Format((lblVHF1.Text ^ 2) * Math.PI, "##,###")
            Else
                lblVHF1.Text = ""
                lblVHFArea.Text = ""
            End If

            ' Both heights are needed. A non-numeric entry here throws after the VHF labels above
            ' have already been updated.
            If txtLOS1.Text > "" And txtLOS2.Text > "" Then
                los1 = txtLOS1.Text
                los2 = txtLOS2.Text
                ' The range is the sum of the square roots of twice each height: 1250 and 200 give
                ' 50 + 20 = 70. los1 and los2 are Integer, so decimal entries are rounded.
                lblLOSRange.Text = Format((Math.Sqrt(los1 * 2) + Math.Sqrt(los2 * 2)), "##,###")
            Else
                lblLOSRange.Text = ""
            End If

        Catch ex As Exception
            MsgBox("Check that the correct data types are entered (numbers only).", MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        txtHR1.Text = ""
        txtLOS1.Text = ""
        txtLOS2.Text = ""

        lblVHF1.Text = ""
        lblLOSRange.Text = ""
        lblVHFArea.Text = ""
    End Sub
    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        ' Chr(13) is the Enter key, which gives the same result as btnCalcUnit.
        If e.KeyChar = Chr(13) Then
            Call CalcFactor()
        End If
    End Sub
    Private Sub btnTurn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTurn.Click
        ClearTurn()


        grpCCL.Visible = False
        grpHzn.Visible = False
        grpTurn.Visible = True
        btnCCL.ForeColor = Color.Black
        btnTurn.ForeColor = Color.Blue
        btnHorizon.ForeColor = Color.Black
    End Sub
    Private Sub txtSide1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSide1.KeyPress
        ' Enter in the first side box calculates the area straight away.
        If e.KeyChar = Chr(13) Then
            Call CalcArea()
        End If
    End Sub
    Private Sub cmbATVS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbATVS.SelectedIndexChanged
        'Changes to allow all boxes to be edited
        txtA.Enabled = True : txtT.Enabled = True : txtV.Enabled = True : txtS.Enabled = True

        'First reset the fomulae for each ATVS
        'All
        lblA.Visible = False : lblT.Visible = False : lblV.Visible = False : lblS.Visible = False
        ' ATVS runs from 1 to 4 for A, T, V and S, and the matching label is shown to hold the
        ' result. With no selection SelectedIndex is -1, so ATVS becomes 0 and no label is shown.
        ATVS = cmbATVS.SelectedIndex + 1

        Select Case ATVS 'Depend on what selection will be the 1 grayed out
            Case 1
                lblA.Visible = True


            Case 2
                lblT.Visible = True
            Case 3
                lblV.Visible = True
            Case 4
                lblS.Visible = True
        End Select

        ' Refills the three known boxes from the cached values and blanks the result label.
        Call SetCalcType()

    End Sub
    ''' <summary>
    ''' For the unknown chosen in ATVS, empties its result label and fills the other three boxes
    ''' from ATVSdata. ATVSdata(1) to (4) hold A, T, V and S as last committed by the LostFocus
    ''' handlers, so switching the unknown keeps earlier entries.
    ''' </summary>
    Public Sub SetCalcType()
        Select Case ATVS 'Depend on what selection will be the 1 grayed out

            Case 1 'Wants Area calculated based on Rest, Velocity and Distance entry
                lblA.Text = "" : txtT.Text = ATVSdata(2) : txtV.Text = ATVSdata(3) : txtS.Text = ATVSdata(4)


            Case 2 'Want Time
                lblT.Text = "" : txtA.Text = ATVSdata(1) : txtV.Text = ATVSdata(3) : txtS.Text = ATVSdata(4)
            Case 3 'Want Velocity
                lblV.Text = "" : txtT.Text = ATVSdata(2) : txtA.Text = ATVSdata(1) : txtS.Text = ATVSdata(4)
            Case 4 'want DIstance
                lblS.Text = "" : txtT.Text = ATVSdata(2) : txtV.Text = ATVSdata(3) : txtA.Text = ATVSdata(1)

        End Select
    End Sub

    Private Sub txtA_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtA.KeyUp

        ' Text that is not a complete number is wiped at once on key up. CxIfCalc then rechecks
        ' whether the calculate button can be enabled.
        If Not IsNumeric(txtA.Text) Then
            txtA.Text = ""
        Else
        End If
        CxIfCalc()


    End Sub
    Private Sub txtA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtA.LostFocus
        Try
            If txtA.Text > "" Then
                ' Commits the entry to ATVSdata(1) only when focus leaves; an empty box keeps the
                ' previous cached value.
                ATVSdata(1) = CSng(txtA.Text)
            End If
        Catch ex As Exception
            txtA.Text = ""
        End Try
    End Sub
    Private Sub txtT_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT.KeyUp
        If Not IsNumeric(txtT.Text) Then
            txtT.Text = ""
        Else
        End If
        CxIfCalc()

    End Sub
    Private Sub txtT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtT.LostFocus
        Try
            If txtT.Text > "" Then
                ATVSdata(2) = CSng(txtT.Text)
            End If
        Catch ex As Exception
            txtT.Text = ""
        End Try
    End Sub
    Private Sub txtV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtV.KeyUp

        If Not IsNumeric(txtV.Text) Then
            txtV.Text = ""
        Else
        End If
        CxIfCalc()

    End Sub
    Private Sub txtV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtV.LostFocus
        Try
            If txtV.Text > "" Then
                ATVSdata(3) = CSng(txtV.Text)
            End If
        Catch ex As Exception
            txtV.Text = ""
        End Try
    End Sub
    Private Sub txtS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS.KeyUp
        ' A lone decimal point is left alone and CxIfCalc is skipped, so a value such as .5 can be
        ' typed into this box.
        If txtS.Text = "." Then
        Else
            If Not IsNumeric(txtS.Text) Then
                txtS.Text = ""
            Else
            End If
            CxIfCalc()
        End If
    End Sub
    Private Sub txtS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtS.LostFocus
        Try
            If txtS.Text > "" Then
                ATVSdata(4) = CSng(txtS.Text)
            End If
        Catch ex As Exception
            txtS.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Enables btnCalcATVS only when the three inputs other than the chosen unknown are all
    ''' nonzero. Val reads the leading numeric part of the text and returns 0 for an empty box, so a
    ''' blank or zero entry disables the button. When ATVS is outside 1 to 4, no case matches and
    ''' the button is enabled.
    ''' </summary>
    Public Sub CxIfCalc()
        Select Case ATVS
            Case 1
                If Val(txtT.Text) = 0 Or Val(txtV.Text) = 0 Or Val(txtS.Text) = 0 Then
                    btnCalcATVS.Enabled = False
                    Exit Sub
                End If

            Case 2
                If Val(txtA.Text) = 0 Or Val(txtV.Text) = 0 Or Val(txtS.Text) = 0 Then
                    btnCalcATVS.Enabled = False
                    Exit Sub
                End If
            Case 3
                If Val(txtA.Text) = 0 Or Val(txtT.Text) = 0 Or Val(txtS.Text) = 0 Then
                    btnCalcATVS.Enabled = False
                    Exit Sub
                End If
            Case 4
                If Val(txtA.Text) = 0 Or Val(txtT.Text) = 0 Or Val(txtV.Text) = 0 Then
                    btnCalcATVS.Enabled = False
                    Exit Sub
                End If
        End Select

        btnCalcATVS.Enabled = True
        'End activation if possible


    End Sub

End Class
