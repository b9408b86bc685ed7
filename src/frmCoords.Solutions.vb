' Menu handlers on the coordinates form send each output request to a writer chosen by shared form
' state: CoordType 6 takes the trackline path, otherwise AreaShape picks WPTStoTXT for shapes 1
' and 2 or SectorWPTStoFile for shape 3. Each handler passes its own mode number to the writers.
' Area output first calls RefreshCoords, and the text and PDF paths refuse an unbounded area that
' has no track spacing. Two edit handlers change TrkSpace or DriftLine through an input box, copy
' the value into the form's fields and call RefreshCoords again. TotalLegs derives a leg count
' from SearchRadius, TrkSpace or the four corner coordinates.
Imports System.IO
Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This handler passes 6 to the trackline writers and 1 to the area writers; the PDF handler
    ''' passes 4 and 3, and the mapping handler passes 2.
    ''' </summary>
    Private Sub mnuWptTxt_Click(sender As System.Object, e As System.EventArgs) Handles mnuWptTxt.Click
        Try
            If CoordType = 6 Then
                ' Calc_TL runs before either trackline writer. A cmbTL_Style index of 0 picks
                ' Trackline, and any other index picks the offset variant.
                Calc_TL()
                If cmbTL_Style.SelectedIndex = 0 Then
                    Trackline(6)
                Else
                    Trackline_Offset(6)
                End If

                ' Exiting here keeps trackline output from falling through into the area checks
                ' and writers below.
                Exit Sub
            End If

            ' RefreshCoords runs before validation and writing, so the writers see coordinates
            ' built from the current inputs.
            RefreshCoords()

            ' Bounded areas skip this check. TotalLegs divides by TrkSpace on the unbounded path,
            ' so zero spacing is stopped here.
            If Bounded = False And TrkSpace = 0 Then
                MsgBox("Please enter the track spacing before proceeding", MsgBoxStyle.Information, "SAR Calculator")
                Exit Sub
            End If

            ' Shapes 1 and 2 share one writer. An AreaShape outside 1 to 3 writes nothing and
            ' shows no message.
            If AreaShape = 1 Then WPTStoTXT(1)
            If AreaShape = 2 Then WPTStoTXT(1)
            If AreaShape = 3 Then SectorWPTStoFile(1)

        Catch ex As Exception
            ' Any exception from the calls above lands here, and the cursor is set back to default
            ' in case it was changed before the failure.
            Me.Cursor = Cursors.Default
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub

    ''' <summary>
    ''' Routing is the same as in the text handler, with mode 4 for trackline output and mode 3 for
    ''' area output.
    ''' </summary>
    Private Sub mnuWptPDF_Click(sender As System.Object, e As System.EventArgs) Handles mnuWptPDF.Click

        Try
            If CoordType = 6 Then
                Calc_TL()
                If cmbTL_Style.SelectedIndex = 0 Then
                    Trackline(4)
                Else
                    Trackline_Offset(4)
                End If
                Exit Sub
            End If

            RefreshCoords()

            If Bounded = False And TrkSpace = 0 Then
                MsgBox("Please enter the track spacing before proceeding", MsgBoxStyle.Information, "SAR Calculator")
                Exit Sub
            End If

            If AreaShape = 1 Then WPTStoTXT(3)
            If AreaShape = 2 Then WPTStoTXT(3)
            If AreaShape = 3 Then SectorWPTStoFile(3)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding and that the PDF file isn't already open.", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the text and PDF handlers, this one has no track-spacing check. Its trackline path
    ''' calls TL_SARC_Map without Calc_TL, so it writes whatever TLWPTS already holds.
    ''' </summary>
    Private Sub mnuGMaps_Click(sender As System.Object, e As System.EventArgs) Handles mnuGMaps.Click
        Try
            If CoordType = 6 Then
                TL_SARC_Map()
                Exit Sub
            End If

            RefreshCoords()

            If AreaShape = 1 Then WPTStoTXT(2)
            If AreaShape = 2 Then WPTStoTXT(2)
            If AreaShape = 3 Then SectorWPTStoFile(2)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("An error has occured. Please make sure that all fields are complete.", MsgBoxStyle.Critical, "SAR Calculator - Waypoints")
        End Try
        ' This line runs after both success and a caught failure, so the cursor always ends at
        ' default.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The file holds the word "Trackline", then NoOfLegs, then the text of lblTLMiles, then one
    ''' "X,Y" line per waypoint with each value passed through RadToDeg. Because ln ends with vbCrLf
    ''' and WriteLine adds another, the file ends with a blank line.
    ''' </summary>
    Public Sub TL_SARC_Map()
        Dim ln As String
        ' ln starts as Nothing, which VB concatenation treats as empty text. If TLWPTS has no
        ' points, ln stays Nothing and that line of the file is empty.
        For P As Integer = 0 To TLWPTS.Length - 1
            ln = ln & RadToDeg(TLWPTS(P).X) & "," & RadToDeg(TLWPTS(P).Y) & vbCrLf
        Next

        SaveFileDialog1.Filter = "SAR Calculator files (*.scm)|*.scm"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.FileName = "Trackline Mapping File.scm"

        ' Cancelling the dialog writes nothing and shows no message.
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim w As StreamWriter
            ' Append is False, so an existing file with the chosen name is overwritten.
            w = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)

            w.WriteLine("Trackline")
            w.WriteLine(NoOfLegs)
            w.WriteLine(lblTLMiles.Text)
            w.WriteLine(ln)
            w.Close()
            MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
        End If
    End Sub

    ''' <summary>
    ''' This uses mode 2, as the mapping menu does, and then marks the solution step on frmWizard as
    ''' done. With no Try here, an exception from a writer reaches the caller; the form is already
    ''' hidden and the tick stays unset.
    ''' </summary>
    Public Sub CreateSolution()

        Me.Hide()

        If AreaShape = 1 Then WPTStoTXT(2)
        If AreaShape = 2 Then WPTStoTXT(2)
        If AreaShape = 3 Then SectorWPTStoFile(2)

        frmWizard.lblSolution.ForeColor = Color.ForestGreen
        frmWizard.pictTick5.Visible = True

    End Sub

    ''' <summary>
    ''' TopMost is cleared while the InputBox is open, so the form cannot cover the dialog, and is
    ''' restored afterwards. The current TrkSpace is shown as the default text.
    ''' </summary>
    Private Sub mnuEditTS_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditTS.Click
        Dim TS As String
        If Me.TopMost = True Then
            Me.TopMost = False
            TS = InputBox("Enter Track Spacing:", "Coords", TrkSpace)
            Me.TopMost = True
        Else
            TS = InputBox("Enter Track Spacing:", "Coords", TrkSpace)
        End If

        ' AndAlso stops non-numeric text, including the empty string returned on Cancel, before
        ' the "> 0" comparison converts it to a number. Zero and negative values are ignored
        ' without a message.
        If IsNumeric(TS) AndAlso TS > 0 Then
            If Not IsNumeric(TS) Then Exit Sub

            TrkSpace = CSng(TS)

            ' The text box and TrkSpace are kept in step before RefreshCoords rebuilds coordinates
            ' from the new spacing.
            txtTS.Text = TrkSpace
            RefreshCoords()
        End If
    End Sub

    ''' <summary>
    ''' TopMost is handled the same way as in mnuEditTS_Click, and the current DriftLine is the
    ''' default text.
    ''' </summary>
    Private Sub mnuEditDrift_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditDrift.Click
        Dim TS As String

        If Me.TopMost = True Then
            Me.TopMost = False
            TS = InputBox("Enter Drift Line:", "Coords", DriftLine)
            Me.TopMost = True
        Else
            TS = InputBox("Enter Drift Line:", "Coords", DriftLine)
        End If

        ' This is a string comparison, so any non-empty text passes and Cancel does nothing.
        ' Non-numeric text then exits on the next line.
        If TS > "" Then
            If Not IsNumeric(TS) Then Exit Sub

            ' CInt rounds fractional input, so "45.4" gives 45. Text too large for Integer raises
            ' an exception out of this handler.
            DriftLine = CInt(TS)

            ' The "000" format pads to three digits, so "7" shows as "007". Both labels show the
            ' padded text, while DriftLine keeps the integer.
            txtEstDrift.Text = Format(Val(TS), "000")

            lblDriftline.Text = Format(Val(TS), "000")
            lblDrift.Text = "Estimated Target Driftline:"

            RefreshCoords()
        End If
    End Sub

    ''' <summary>
    ''' When Bounded is True, no branch assigns the result, so the function returns the Integer
    ''' default 0.
    ''' </summary>
    Public Function TotalLegs(ByVal startleg As Integer) As Integer
        Dim MaxLegLength As Single
        Dim length1 As Single
        Dim length2 As Single

        Dim startPOINT As New PointF
        Dim finishPOINT As New PointF

        If Bounded = True Then
        Else
            If CoordType < 4 Then
                If AreaShape = 1 And TrkSpace > 0 Then
                    ' The area's width is twice SearchRadius, and Ceiling turns a partial leg into
                    ' a whole one. With radius 5 and spacing 3, 10 / 3 = 3.33, which gives 4 legs.
                    TotalLegs = CInt(Math.Ceiling(((SearchRadius * 2) / TrkSpace)))
                    Exit Function
                ElseIf AreaShape = 3 Then
                    ' CInt rounds to the nearest whole number rather than up. With radius 10 and
                    ' spacing 1, 60 / 10 = 6, times 2 gives 12, and 180 / 12 = 15 legs.
                    TotalLegs = CInt(((180 / (60 / SearchRadius * (TrkSpace * 2)))))
                    Exit Function
                End If
            End If

            ' This point is reached for AreaShape 2, for shape 1 with zero TrkSpace, and whenever
            ' CoordType is 4 or more. Each case measures the two opposite sides that leave its
            ' start and finish corners. Cases 1 and 6 compare the same sides, as do 2 and 7, 3 and
            ' 8, and 4 and 5. A startleg outside 1 to 8 leaves MaxLegLength at 0, which gives 0
            ' legs.
            Select Case startleg
                Case 1
                    '1-4, 2-3
                    startPOINT.X = ManCoordsX(1)
                    startPOINT.Y = ManCoordsY(1)
                    finishPOINT.X = ManCoordsX(2)
                    finishPOINT.Y = ManCoordsY(2)

                    ' Distance takes both X values before both Y values, and its result passes
                    ' through DistRadtoNM before the comparison.
                    length1 = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(4), ManCoordsY(1), ManCoordsY(4)))
                    length2 = DistRadtoNM(Distance(ManCoordsX(2), ManCoordsX(3), ManCoordsY(2), ManCoordsY(3)))

                    ' On a tie length1 is kept. Either way the longer side sets the count, so the
                    ' legs suffice for the wider side.
                    If length1 >= length2 Then
                        MaxLegLength = length1
                    Else
                        MaxLegLength = length2
                    End If
                Case 2
                    '2-1, 3-4
                    startPOINT.X = ManCoordsX(2)
                    startPOINT.Y = ManCoordsY(2)
                    finishPOINT.X = ManCoordsX(3)
                    finishPOINT.Y = ManCoordsY(3)

                    length1 = DistRadtoNM(Distance(ManCoordsX(2), ManCoordsX(1), ManCoordsY(2), ManCoordsY(1)))
                    length2 = DistRadtoNM(Distance(ManCoordsX(3), ManCoordsX(4), ManCoordsY(3), ManCoordsY(4)))

                    If length1 >= length2 Then
                        MaxLegLength = length1
                    Else
                        MaxLegLength = length2
                    End If
                Case 3
                    '3-2, 4-1
                    startPOINT.X = ManCoordsX(3)
                    startPOINT.Y = ManCoordsY(3)
                    finishPOINT.X = ManCoordsX(4)
                    finishPOINT.Y = ManCoordsY(4)

                    length1 = DistRadtoNM(Distance(ManCoordsX(3), ManCoordsX(2), ManCoordsY(3), ManCoordsY(2)))
                    length2 = DistRadtoNM(Distance(ManCoordsX(4), ManCoordsX(1), ManCoordsY(4), ManCoordsY(1)))

                    If length1 >= length2 Then
                        MaxLegLength = length1
                    Else
                        MaxLegLength = length2
                    End If
                Case 4
                    '4-3, 1-2
                    startPOINT.X = ManCoordsX(4)
                    startPOINT.Y = ManCoordsY(4)
                    finishPOINT.X = ManCoordsX(1)
                    finishPOINT.Y = ManCoordsY(1)

                    length1 = DistRadtoNM(Distance(ManCoordsX(4), ManCoordsX(3), ManCoordsY(4), ManCoordsY(3)))
                    length2 = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(2), ManCoordsY(1), ManCoordsY(2)))

                    If length1 >= length2 Then
                        MaxLegLength = length1
                    Else
                        MaxLegLength = length2
                    End If
                Case 5
                    '1-2, 4-3
                    startPOINT.X = ManCoordsX(1)
                    startPOINT.Y = ManCoordsY(1)
                    finishPOINT.X = ManCoordsX(4)
                    finishPOINT.Y = ManCoordsY(4)

                    length1 = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(2), ManCoordsY(1), ManCoordsY(2)))
                    length2 = DistRadtoNM(Distance(ManCoordsX(4), ManCoordsX(3), ManCoordsY(4), ManCoordsY(3)))

                    If length1 >= length2 Then
                        MaxLegLength = length1
                    Else
                        MaxLegLength = length2
                    End If
                Case 6
                    '2-3, 1-4
                    startPOINT.X = ManCoordsX(2)
                    startPOINT.Y = ManCoordsY(2)
                    finishPOINT.X = ManCoordsX(1)
                    finishPOINT.Y = ManCoordsY(1)

                    length1 = DistRadtoNM(Distance(ManCoordsX(2), ManCoordsX(3), ManCoordsY(2), ManCoordsY(3)))
                    length2 = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(4), ManCoordsY(1), ManCoordsY(4)))

                    If length1 >= length2 Then
                        MaxLegLength = length1
                    Else
                        MaxLegLength = length2
                    End If
                Case 7
                    '3-4, 2-1
                    startPOINT.X = ManCoordsX(3)
                    startPOINT.Y = ManCoordsY(3)
                    finishPOINT.X = ManCoordsX(2)
                    finishPOINT.Y = ManCoordsY(2)

                    length1 = DistRadtoNM(Distance(ManCoordsX(3), ManCoordsX(4), ManCoordsY(3), ManCoordsY(4)))
                    length2 = DistRadtoNM(Distance(ManCoordsX(2), ManCoordsX(1), ManCoordsY(2), ManCoordsY(1)))

                    If length1 >= length2 Then
                        MaxLegLength = length1
                    Else
                        MaxLegLength = length2
                    End If
                Case 8
                    '4-1, 3-2
                    startPOINT.X = ManCoordsX(4)
                    startPOINT.Y = ManCoordsY(4)
                    finishPOINT.X = ManCoordsX(3)
                    finishPOINT.Y = ManCoordsY(3)

                    length1 = DistRadtoNM(Distance(ManCoordsX(4), ManCoordsX(1), ManCoordsY(4), ManCoordsY(1)))
                    length2 = DistRadtoNM(Distance(ManCoordsX(3), ManCoordsX(2), ManCoordsY(3), ManCoordsY(2)))

                    If length1 >= length2 Then
                        MaxLegLength = length1
                    Else
                        MaxLegLength = length2
                    End If

            End Select

            ' With sides of 3.2 and 2.9 and TrkSpace 1, 3.2 rounds up to 4 legs. TrkSpace must be
            ' nonzero here, because a zero makes the quotient infinite or NaN and CInt then
            ' throws.
            TotalLegs = CInt(Math.Ceiling((MaxLegLength / TrkSpace)))
        End If

    End Function
End Class
