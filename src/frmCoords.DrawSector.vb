' Paints a sector search diagram straight onto the form: a gradient disc, an optional drift arrow,
' an optional fan of search legs joined by turns and labelled Entry and Exit, then datum, radius
' and leg-count text. DrawSector reads form controls and the members DriftLine, SearchRadius,
' SA_Orientation, TrkSpace, DatumLat and DatumLong, and derives every position from the form's
' Width, so each call redraws from the current values. Each leg is a diameter through the disc
' centre, rotated by a fixed step per leg, clockwise or anticlockwise by cmbSectorTurn. Because
' drawing goes through CreateGraphics, the picture is not kept and is lost when the form repaints.
Imports System.Drawing.Drawing2D

Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

    Sub DrawSector() 'Canadian SAR Technical Manual Method

        Dim Note As String
        Dim noLeg As Integer
        Dim X1, Y1, X2, Y2 As Integer
        Dim oX, oY As Double
        Dim SRbrush, Lbrush As SolidBrush
        Dim legPen As Pen
        Dim dspFont As Font = New Font("Arial", 9)
        ' clean decides which end of the current leg the connecting turn uses; it starts False, so
        ' leg 2 is joined at its finish end.
        Dim clean As Boolean

        SRbrush = New SolidBrush(Color.White)
        Lbrush = New SolidBrush(Color.LimeGreen)
        legPen = New Pen(Color.Yellow, 2)

        Dim Gfx As Graphics = Nothing
        ' Any exception is swallowed by the empty Catch, so a failure part way leaves a partly
        ' drawn picture with no message, while Finally still disposes the shared drawing objects.
        Try
            Dim cwHeading As Integer
            Dim side1, side2 As Integer
            Dim textwidth, textheight As Integer
            Dim textcentre As Integer

            Dim fmSearchArea As Integer = Height - grpCoord.Height
            Dim fmSearchWdth As Integer = Width

            ' Integer assignment rounds the Double: Width 700 gives circleSize 200, centre (340,
            ' 340) and a 280-pixel box whose centre is that same point, so the disc radius is 0.7
            ' * circleSize.
            Dim circleSize As Integer = fmSearchWdth / 3.5
            Dim centreX As Integer = circleSize + (circleSize * 0.7)
            Dim centreY As Integer = circleSize + (circleSize * 0.7)

            Dim circleArea As New Rectangle(circleSize, circleSize, circleSize * 1.4, circleSize * 1.4)

            Gfx = Me.CreateGraphics

            ' The gradient runs from the box's top-right corner (blue) to its bottom-left (aqua);
            ' the brush is disposed straight after the fill.
            Dim lgcb As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(circleArea.Right, circleArea.Top), _
                                                                        New Point(circleArea.Left, circleArea.Bottom), _
                                                                        Color.Blue, Color.Aqua)

            Gfx.FillEllipse(lgcb, circleArea)
            lgcb.Dispose()

            'TRK Lines

            If chkDrift.Checked = True Then
                If lblDriftline.Text > "" Then
                    Dim legPen1 As New Pen(Color.Red, 2.5)
                    legPen1.StartCap = LineCap.ArrowAnchor
                    legPen1.EndCap = LineCap.RoundAnchor

                    'Draw drift line
                    X1 = centreX + circleSize * 0.9 * Math.Cos((DriftLine - 90) * Math.PI / 180)
                    Y2 = centreY + circleSize * 0.9 * Math.Sin((DriftLine - 90) * Math.PI / 180)

                    ' Subtracting 90 turns a compass bearing into a screen angle, since angle 0
                    ' points right and Y grows downward: DriftLine 0 puts the point straight above
                    ' the centre. The point sits at 0.9 * circleSize, outside the disc, and the
                    ' line runs from it to the centre, so the arrow cap is on the outer end.
                    Gfx.DrawLine(legPen1, X1, Y2, centreX, centreY) 'Draw drift vector
                    legPen1.Dispose()
                End If
            End If

            If chkLegs.Checked = True And TrkSpace > 0 Then
                Dim origin As New Point(centreX, centreY)
                ' Val yields 0 for text that does not start with a number, and doubling it gives
                ' LWidth.
                Dim LWidth As Single = Val(txtTS.Text) * 2
                Dim outerRad As Integer = circleSize * 0.6
                ' The angle between legs is 60 / SearchRadius * LWidth degrees, and noLeg is how
                ' many steps fit in 180 degrees, rounded: SearchRadius 10 and txtTS 1 give a 12
                ' degree step and 15 legs. A zero LWidth makes the quotient infinite and the
                ' Integer conversion throws into the empty Catch; a zero SearchRadius gives noLeg
                ' 0, so no legs are drawn.
                noLeg = 180 / (60 / SearchRadius * LWidth)

                'Sector flown Clockwise ------------------------------------------------------
                If cmbSectorTurn.SelectedIndex = 1 Then
                    ' Leg 1 lies at 90 degrees past SA_Orientation and each later leg adds one
                    ' step, so a 12 degree step gives 90, 102, 114 and so on, turning clockwise on
                    ' screen.
                    For x = 1 To noLeg

                        If x = 1 Then
                            cwHeading = 90
                        Else
                            cwHeading = (x - 1) * (60 / SearchRadius * LWidth) + 90
                        End If


                        ' Start ends use 0.53 except on leg 1 and, for an even count, the last
                        ' leg, which exits on the start side; those unjoined ends use 0.6 and
                        ' carry a cap. Times sqrt(2) these reach about 0.75 and 0.85 of
                        ' circleSize, both beyond the 0.7 disc edge.
                        If noLeg Mod 2 = 0 Then 'Set outer radius
                            If x = noLeg Then
                                outerRad = circleSize * 0.6
                                legPen.StartCap = LineCap.ArrowAnchor
                            Else
                                outerRad = circleSize * 0.53
                            End If
                        End If

                        If x = 1 Then
                            outerRad = circleSize * 0.6
                            legPen.StartCap = LineCap.RoundAnchor
                        End If

                        'Draw leg on SA start line
                        X1 = centreX + outerRad * Math.Sqrt(2) * Math.Cos((SA_Orientation + cwHeading) * Math.PI / 180)
                        Y2 = centreY + outerRad * Math.Sqrt(2) * Math.Sin((SA_Orientation + cwHeading) * Math.PI / 180)

                        ' Reset before the finish end, so later legs start at 0.53 unless a branch
                        ' above raises it; the odd-count branch below raises only the last leg's
                        ' finish end.
                        outerRad = circleSize * 0.53

                        If noLeg Mod 2 > 0 Then 'Set outer radius
                            If x = noLeg Then
                                outerRad = circleSize * 0.6
                                legPen.EndCap = LineCap.ArrowAnchor
                            End If
                        End If

                        'Draw leg on SA finish line
                        X2 = centreX + outerRad * Math.Sqrt(2) * Math.Cos((SA_Orientation + cwHeading + 180) * Math.PI / 180)
                        Y1 = centreY + outerRad * Math.Sqrt(2) * Math.Sin((SA_Orientation + cwHeading + 180) * Math.PI / 180)

                        ' The start cap lands on (X1, Y2), the start-line end, and the end cap on
                        ' (X2, Y1).
                        Gfx.DrawLine(legPen, X1, Y2, X2, Y1)

                        ' Cleared at once so the cap appears neither on the next leg nor on the
                        ' turns below; the end cap is cleared in the Exit block after the last
                        ' leg.
                        legPen.StartCap = LineCap.NoAnchor

                        If x = 1 Then
                            ' side1 and side2 hold the previous leg's loose end, here leg 1's
                            ' finish end, for the first turn.
                            side1 = X2 : side2 = Y1

                            ' The Entry label is centred across and sits a full text height above
                            ' leg 1's start point.
                            textwidth = Gfx.MeasureString("Entry", dspFont).Width / 2
                            textheight = Gfx.MeasureString("Entry", dspFont).Height

                            oX = centreX + (circleSize * 0.6 * Math.Sqrt(2)) * Math.Cos((SA_Orientation + cwHeading) * Math.PI / 180)
                            oY = centreY + (circleSize * 0.6 * Math.Sqrt(2)) * Math.Sin((SA_Orientation + cwHeading) * Math.PI / 180)

                            Gfx.DrawString("Entry", dspFont, SRbrush, oX - textwidth, oY - textheight)

                        End If

                        If x = noLeg Then
                            Dim exitX, exitY As Integer

                            textwidth = Gfx.MeasureString("Exit", dspFont).Width / 2
                            textheight = Gfx.MeasureString("Exit", dspFont).Height / 2

                            ' An even count finishes on the start side and an odd count on the
                            ' finish side, so Exit goes just past the capped end, at 0.61 *
                            ' sqrt(2), centred both ways.
                            If noLeg Mod 2 = 0 Then
                                exitX = centreX + (circleSize * 0.61 * Math.Sqrt(2)) * Math.Cos((SA_Orientation + cwHeading) * Math.PI / 180)
                                exitY = centreY + (circleSize * 0.61 * Math.Sqrt(2)) * Math.Sin((SA_Orientation + cwHeading) * Math.PI / 180)
                            Else
                                exitX = centreX + (circleSize * 0.61 * Math.Sqrt(2)) * Math.Cos((SA_Orientation + cwHeading + 180) * Math.PI / 180)
                                exitY = centreY + (circleSize * 0.61 * Math.Sqrt(2)) * Math.Sin((SA_Orientation + cwHeading + 180) * Math.PI / 180)
                            End If

                            Gfx.DrawString("Exit", dspFont, SRbrush, exitX - textwidth, exitY - textheight)

                            legPen.EndCap = LineCap.NoAnchor

                        End If

                        ' Turns alternate sides: leg 2 joins leg 1 at the finish ends, leg 3 joins
                        ' leg 2 at the start ends, and side1 and side2 then move to the current
                        ' leg's other end for the next turn.
                        If x > 1 Then
                            If clean = False Then
                                clean = True
                                Gfx.DrawLine(legPen, X2, Y1, side1, side2)
                                side1 = X1 : side2 = Y2
                            Else
                                clean = False
                                Gfx.DrawLine(legPen, X1, Y2, side1, side2)
                                side1 = X2 : side2 = Y1

                            End If
                        End If

                    Next

                Else 'Sector flown anti-clockwise ------------------------------------------------------
                    For x = 1 To noLeg

                        If x = 1 Then
                            cwHeading = 90
                        Else
                            ' Negating gives -(step + 90) for leg 2, the same diameter as 90 -
                            ' step but with its start end opposite leg 1's, which is why this
                            ' branch swaps X1/Y2 with X2/Y1 and the cap roles.
                            cwHeading = ((x - 1) * (60 / SearchRadius * LWidth) + 90) * -1
                        End If


                        ' An odd count ends on the cwHeading end, (X2, Y1), which gets 0.6 and the
                        ' end cap; an even count ends on the +180 end, (X1, Y2), handled below
                        ' with the start cap.
                        If noLeg Mod 2 > 0 Then 'Set outer radius
                            If x = noLeg Then
                                outerRad = circleSize * 0.6
                                legPen.EndCap = LineCap.ArrowAnchor
                            Else
                                outerRad = circleSize * 0.53
                            End If
                        End If

                        If x = 1 Then
                            outerRad = circleSize * 0.6
                            legPen.EndCap = LineCap.RoundAnchor
                        End If

                        'Draw leg on SA start line
                        X2 = centreX + outerRad * Math.Sqrt(2) * Math.Cos((SA_Orientation + cwHeading) * Math.PI / 180)
                        Y1 = centreY + outerRad * Math.Sqrt(2) * Math.Sin((SA_Orientation + cwHeading) * Math.PI / 180)

                        outerRad = circleSize * 0.53

                        If noLeg Mod 2 = 0 Then 'Set outer radius
                            If x = noLeg Then
                                outerRad = circleSize * 0.6
                                legPen.StartCap = LineCap.ArrowAnchor
                            End If
                        End If

                        'Draw leg on SA finish line
                        X1 = centreX + outerRad * Math.Sqrt(2) * Math.Cos((SA_Orientation + cwHeading + 180) * Math.PI / 180)
                        Y2 = centreY + outerRad * Math.Sqrt(2) * Math.Sin((SA_Orientation + cwHeading + 180) * Math.PI / 180)

                        Gfx.DrawLine(legPen, X1, Y2, X2, Y1)

                        ' Both caps are cleared after every leg, so a round or arrow cap applies
                        ' only to the line just drawn.
                        legPen.EndCap = LineCap.NoAnchor
                        legPen.StartCap = LineCap.NoAnchor

                        If x = 1 Then
                            ' Leg 1's entry is (X2, Y1) in this branch, so the turn to leg 2
                            ' starts from its other end.
                            side1 = X1 : side2 = Y2

                            textwidth = Gfx.MeasureString("Entry", dspFont).Width / 2
                            textheight = Gfx.MeasureString("Entry", dspFont).Height

                            oX = centreX + (circleSize * 0.6 * Math.Sqrt(2)) * Math.Cos((SA_Orientation + cwHeading) * Math.PI / 180)
                            oY = centreY + (circleSize * 0.6 * Math.Sqrt(2)) * Math.Sin((SA_Orientation + cwHeading) * Math.PI / 180)

                            Gfx.DrawString("Entry", dspFont, SRbrush, oX - textwidth, oY - textheight)

                        End If

                        If x = noLeg Then
                            Dim exitX, exitY As Integer

                            textwidth = Gfx.MeasureString("Exit", dspFont).Width / 2
                            textheight = Gfx.MeasureString("Exit", dspFont).Height / 2

                            ' The mirror of the clockwise choice, because the ends are swapped in
                            ' this branch.
                            If noLeg Mod 2 = 0 Then
                                exitX = centreX + (circleSize * 0.61 * Math.Sqrt(2)) * Math.Cos((SA_Orientation + cwHeading + 180) * Math.PI / 180)
                                exitY = centreY + (circleSize * 0.61 * Math.Sqrt(2)) * Math.Sin((SA_Orientation + cwHeading + 180) * Math.PI / 180)
                            Else
                                exitX = centreX + (circleSize * 0.61 * Math.Sqrt(2)) * Math.Cos((SA_Orientation + cwHeading) * Math.PI / 180)
                                exitY = centreY + (circleSize * 0.61 * Math.Sqrt(2)) * Math.Sin((SA_Orientation + cwHeading) * Math.PI / 180)
                            End If

                            Gfx.DrawString("Exit", dspFont, SRbrush, exitX - textwidth, exitY - textheight)

                            legPen.EndCap = LineCap.NoAnchor

                        End If

                        If x > 1 Then
                            If clean = False Then
                                clean = True
                                Gfx.DrawLine(legPen, X2, Y1, side1, side2)
                                side1 = X1 : side2 = Y2
                            Else
                                clean = False
                                Gfx.DrawLine(legPen, X1, Y2, side1, side2)
                                side1 = X2 : side2 = Y1

                            End If
                        End If

                    Next

                End If

            End If

            'Datum infor----------------------------------------------
            Note = Note & "Datum: " & ConvLatDecDeg(RadToDeg(DatumLat)) & " " & ConvLonDecDeg(RadToDeg(DatumLong)) & vbNewLine
            ' Note starts as Nothing, which concatenates as an empty string, so it holds only the
            ' datum line, drawn in lime at the top left.
            Gfx.DrawString(Note, dspFont, Lbrush, 5, 30)
            Dim SRbrush1 As New SolidBrush(Color.Gray)
            Dim smFont As New Font("Arial", 7)

            'Displasy heading angle and number of legs to be flown---------------------
            Y2 = PictureBox1.Top + PictureBox1.Height
            ' Radius and leg count are centred under PictureBox1, the radius half a text height
            ' below its bottom and the count 18 pixels lower.
            X1 = PictureBox1.Left + PictureBox1.Width / 2

            Note = "Radius: " & SearchRadius & "nm"

            textwidth = Gfx.MeasureString(Note, smFont).Width / 2
            textheight = Gfx.MeasureString(Note, smFont).Height / 2
            Gfx.DrawString(Note, smFont, SRbrush1, X1 - textwidth, Y2 + textheight)

            Y2 = Y2 + 18 'move down 1.5 lines
            ' noLeg stays 0 when the legs block was skipped, so the count appears only after legs
            ' were computed.
            If chkLegs.Checked = True And noLeg > 0 Then
                Note = "No of Legs: " & noLeg

                textwidth = Gfx.MeasureString(Note, smFont).Width / 2
                textheight = Gfx.MeasureString(Note, smFont).Height / 2
                Gfx.DrawString(Note, smFont, SRbrush1, X1 - textwidth, Y2)
            End If
            SRbrush1.Dispose()
            smFont.Dispose()
        Catch ex As Exception
        Finally
            ' Runs on success and after a swallowed exception alike, releasing the form's Graphics
            ' and the font, brushes and pen made at the top.
            If Gfx IsNot Nothing Then Gfx.Dispose()
            dspFont.Dispose()
            SRbrush.Dispose()
            Lbrush.Dispose()
            legPen.Dispose()
        End Try
    End Sub

End Class
