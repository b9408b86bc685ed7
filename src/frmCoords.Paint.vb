' Draws a schematic search-area diagram on the form each time it repaints: a rotated,
' gradient-filled square or creeping-line rectangle, an optional yellow zigzag of search legs, a
' red drift arrow, numbered corner labels, a corner-coordinate list and a short footer. Every size
' is derived from one third of the form width, so the picture scales with the form but does not
' match the real area. The shape, leg pattern, orientation and text all come from form-level state
' (AreaShape, StartWpt, NoOfLegs, TrkSpace, SA_Orientation, AllowOrientate and the coordinate
' arrays), which other code sets before the form repaints. The sector shape is handed to
' DrawSector instead of being drawn here.
Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole picture on every Paint event. An exception anywhere inside is caught, and
    ''' the rest of that repaint is skipped.
    ''' </summary>
    Private Sub frmCoords_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim FormHt As Integer
        Dim FormWd As Integer
        ' FormPartThird is the single unit from which every rectangle, leg spacing and offset
        ' below is scaled.
        Dim FormPartThird As Integer
        Dim ShapeRect As Rectangle
        ' MultFact scales the vertical start positions of the legs. As a Single it is 0 until the
        ' shape or a start case assigns it.
        Dim MultFact As Single

        Dim ShapeCentreY, ShapeCentreX As Double

        Dim ShapeWd As Integer

        Try
            'Find the avaialable drawing area
            FormHt = Me.Height - grpCoord.Height
            FormWd = Me.Width
            ' The Integer assignment rounds the division: a form 900 pixels wide gives 300, and
            ' one 1000 pixels wide gives 333.
            FormPartThird = FormWd / 3
            ' While Loading is set, the handler leaves before touching the Graphics, so nothing is
            ' drawn.
            If Loading Then
                Exit Sub
            End If


            ' Shape 1 is a square and 2 is a shorter, lower rectangle, and both are drawn below. 0
            ' draws nothing, and 3 is drawn by DrawSector. Any other value leaves ShapeRect and
            ' MultFact at zero.
            Select Case AreaShape
                Case 0 'No shape
                    Exit Sub


                    'Find the rectangle required
                Case 1 'box
                    ' The square is one third of the width on each side, offset one third from the
                    ' top-left. With FormPartThird 300 the rectangle is (300, 300, 300, 300).
                    ShapeRect.Y = FormPartThird
                    ShapeRect.X = FormPartThird
                    ShapeRect.Width = FormPartThird
                    ShapeRect.Height = FormPartThird
                    ' ShapeWd sets how far the corner numbers sit from the centre (ShapeWd times
                    ' root 2). For 300 it is 167, which gives about 236 pixels against the
                    ' square's half-diagonal of 212, so the labels fall just outside the corners.
                    ShapeWd = FormPartThird / 1.8
                    MultFact = 1
                Case 2 'Creeping line
                    ShapeRect.X = FormPartThird
                    ' With FormPartThird 300 the creeping-line rectangle is 300 wide and 225 high
                    ' and starts at y 351, so its bottom is at 576; ShapeWd becomes 137.
                    ShapeRect.Y = FormPartThird * 1.17
                    ShapeRect.Width = FormPartThird
                    ShapeRect.Height = FormPartThird * 0.75
                    ' MultFact is not set for this shape here; each StartWpt case below assigns
                    ' its own value when AreaShape is 2.
                    ShapeWd = FormPartThird / 2.19
                Case 3  ' Sector
                    ' The sector path clears to black and returns at once, so the rotation, legs,
                    ' drift line, labels and text below are never drawn for it.
                    e.Graphics.Clear(Color.Black)
                    DrawSector()
                    Exit Sub
            End Select

            'Define the pen and brushes to be used during drawing
            Using Pen As New Pen(Color.Blue, 1), _
                Font As New Font("Arial", 9), _
                Brush As New SolidBrush(Color.White), _
                BrushWpt As New SolidBrush(Color.LimeGreen), _
                Twist As New Drawing2D.Matrix

            'ShapeCentre is the shape's centre
            Dim ShapeCentre As New PointF(ShapeRect.Left + ShapeRect.Width \ 2, ShapeRect.Top + ShapeRect.Height \ 2)

            ' Double copies of the centre are kept, computed with integer division, because the
            ' drift line and corner labels are drawn after the rotation is reset and must use the
            ' same pivot point.
            ShapeCentreX = ShapeRect.Left + ShapeRect.Width \ 2
            ShapeCentreY = ShapeRect.Top + ShapeRect.Height \ 2

            ' StartPt is the rectangle's bottom edge; the vertical-leg patterns place their lower
            ' ends from it.
            Dim StartPt As Integer = ShapeRect.Bottom
            Dim CircRad As Integer
            ' This is the drift line's length: the mean side length times 0.82, so a 300 by 300
            ' square gives 246 pixels.
            CircRad = (ShapeRect.Height + ShapeRect.Width) / 2 * 0.82

            'Rotate around the centre by orientation degrees
            Twist.RotateAt(SA_Orientation, ShapeCentre)

            ' The order matters here. The surface is cleared before the rotation is set, and the
            ' rotation then applies to every shape and leg until the transform is reset after the
            ' legs.
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            e.Graphics.Clear(Color.Black)
            e.Graphics.Transform = Twist
            ' The gradient points are given in unrotated coordinates, so under the transform the
            ' blue-to-aqua fade turns with the rectangle, running from its top-right corner to its
            ' bottom-left.
            Dim LinGrBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(ShapeRect.Right, ShapeRect.Top), New Point(ShapeRect.Left, ShapeRect.Bottom), Color.Blue, Color.Aqua)

            e.Graphics.FillRectangle(LinGrBrush, ShapeRect)
            e.Graphics.DrawRectangle(Pens.White, ShapeRect)

            ' Draws the track legs
            Dim Conn1 As Point() = {New Point(ShapeRect.Left, ShapeRect.Top), New Point(ShapeRect.Right, ShapeRect.Top)}
            Dim Conn2 As Point() = {New Point(ShapeRect.Left, ShapeRect.Top), New Point(ShapeRect.Left, ShapeRect.Bottom)}

            Dim TrkTop As Integer  'Top of the search area at 0 track
            Dim TrkBase As Integer  'Base (side at 90 Track)
            Dim NoOfPts As Integer 'Number of legs
            Dim TPt, BPt As Integer 'Top and base of each segment
            Dim Counter As Integer
            Dim LegArrow As Drawing.Pen
            Dim TrkAdjust As Boolean
            Dim AltLeg As Boolean
            Dim Expand As Integer
            Dim ArrowPos As Integer
            Dim LegCentreY As Integer
            Dim LegCentreX As Integer 'For the legs to DrawString
            Dim PosX, PosY As Double
            Dim AngRad As Integer
            Dim LineMove As Integer

            ' One pen draws every leg. Its caps are switched around the first and last segments,
            ' so only the opening leg gets a round anchor and only the closing leg gets an
            ' arrowhead.
            LegArrow = New Pen(Color.Yellow, 2)
            ' This is the default spacing; each start case below overwrites Expand with a value
            ' chosen by the parity of the leg count.
            Expand = FormPartThird / 12.7

            ' Legs need the checkbox, a positive leg count and a positive track spacing, and And
            ' evaluates all three without short-circuiting. The zigzag is a fixed schematic:
            ' NoOfLegs only decides whether the closing leg ends on the same side as the opening
            ' leg or the other side, and the count itself is shown in the footer.
            If chkLegs.Checked And NoOfLegs > 0 And TrkSpace > 0 Then

                ' An odd leg count sets TrkAdjust, which selects 10 points at FormPartThird / 12.7
                ' spacing instead of 11 at FormPartThird / 14.1. With FormPartThird 300 that is 10
                ' steps of 24 (240 pixels) or 11 steps of 21 (231 pixels), so both patterns cover
                ' nearly the same width.
                If NoOfLegs Mod 2 = 0 Then
                    TrkAdjust = False
                Else
                    TrkAdjust = True
                End If

                ' Cases 1, 3, 6 and 8 draw vertical legs stepped sideways with a fixed 10 or 11
                ' points. Cases 2, 4, 5 and 7 draw horizontal legs stepped up or down, with a
                ' count taken from LineMove. The cases differ in their starting corner and first
                ' direction, and any other StartWpt draws no legs.
                Select Case StartWpt 'Where do the search legs start?
                    'Coordinates are for 1/3 drawing area width and height

                    Case 1 'The Start trcik when using a Track star from search area datum point

                        If AreaShape = 2 Then 'Adjust for creeping lines

                            ' For the creeping line this pushes the upper ends of the legs down
                            ' into the shorter rectangle: 300 times 0.98 times 1.165 gives 343,
                            ' against a top edge at 351.
                            MultFact = 1.165
                        End If

                        If TrkAdjust = False Then

                            NoOfPts = 11
                            Expand = FormPartThird / 14.1

                        End If

                        If TrkAdjust Then
                            NoOfPts = 10
                            Expand = FormPartThird / 12.7

                        End If

                        ' TPt and TrkTop are x positions that move together, while BPt and TrkBase
                        ' are the lower and upper y limits. For the square with FormPartThird 300,
                        ' the legs start at x 330 and run from y 294 to 609, just past the top and
                        ' bottom edges.
                        TPt = FormPartThird * 1.1
                        BPt = StartPt * 1.015
                        TrkTop = FormPartThird * 1.1
                        TrkBase = FormPartThird * 0.98 * MultFact

                        LegArrow.StartCap = Drawing2D.LineCap.RoundAnchor
                        ArrowPos = BPt * 1.02
                        ' The opening leg is drawn upward from slightly below the base, with a
                        ' round anchor marking the start.
                        e.Graphics.DrawLine(LegArrow, TPt, ArrowPos, TrkTop, TrkBase)
                        LegArrow.StartCap = Drawing2D.LineCap.NoAnchor

                        ' Each pass draws a connector Expand long, moves right by Expand, then
                        ' draws the next vertical leg. The last pass draws no leg, because the
                        ' closing leg is drawn with an arrowhead after the loop.
                        For Counter = 1 To NoOfPts

                            'Draw the Legs
                            If AltLeg = False Then
                                e.Graphics.DrawLine(LegArrow, TPt + Expand, TrkBase, TPt, TrkBase)
                            Else
                                e.Graphics.DrawLine(LegArrow, TPt + Expand, BPt, TPt, BPt)
                            End If
                            TPt = TPt + Expand
                            TrkTop = TrkTop + Expand

                            If Counter < NoOfPts Then

                                ' TPt and TrkTop are equal here, so this is a vertical leg from
                                ' the base up to the top limit.
                                e.Graphics.DrawLine(LegArrow, TPt, BPt, TrkTop, TrkBase)

                            End If

                            ' AltLeg flips on each pass, so connectors alternate between the top
                            ' and the base. CBool(Expand) is True for any non-zero spacing; if
                            ' Expand rounds to 0 (a FormPartThird of 6 or less), AltLeg stays
                            ' False and every connector lands at the top.
                            If AltLeg = False Then
                                AltLeg = CBool(Expand)
                            Else
                                AltLeg = False
                            End If

                        Next

                        LegArrow.EndCap = Drawing2D.LineCap.ArrowAnchor

                        ' Parity decides the final direction. The opening leg goes up and the
                        ' connectors start at the top, so after 10 passes the pattern sits at the
                        ' base and the closing leg goes up; after 11 passes it sits at the top and
                        ' the closing leg goes down past the base. That gives 11 or 12 legs in
                        ' all, matching NoOfLegs as odd or even.
                        If TrkAdjust Then
                            ArrowPos = TrkBase * 0.94
                            e.Graphics.DrawLine(LegArrow, TPt, BPt, TrkTop, ArrowPos)
                        Else

                            ArrowPos = BPt * 1.025
                            e.Graphics.DrawLine(LegArrow, TrkTop, TrkBase, TPt, ArrowPos)
                        End If

                    ' Here TPt and TrkTop are the left and right x limits, and BPt and TrkBase are
                    ' the current y, which moves down by Expand on each pass.
                    Case 2 'Track star start at 0 Track from Search area datum point

                        'Draw the top of the shape

                        LineMove = Math.Floor(ShapeRect.Height / 12)
                        ' The height-based LineMove is replaced for both drawable shapes: the
                        ' creeping line always gets 8, since the Height / 11 result is overwritten
                        ' at once, and the square gets 10 just below.
                        If AreaShape = 2 Then 'Adjust for creeping lines
                            LineMove = Math.Floor(ShapeRect.Height / 11)
                            LineMove = 8
                            MultFact = 1.12
                        End If

                        If AreaShape = 1 Then LineMove = 10

                        If TrkAdjust = False Then
                            NoOfPts = LineMove + 1
                            Expand = FormPartThird / 14.1
                        End If
                        If TrkAdjust Then
                            NoOfPts = LineMove
                            Expand = FormPartThird / 12.7
                        End If
                        TPt = FormPartThird * 0.98
                        ' With FormPartThird 300 the square's legs run from x 294 to 609, starting
                        ' at y 330. For the creeping line, MultFact 1.12 moves the start to y 370,
                        ' inside its top edge at 351.
                        BPt = FormPartThird * 1.1 * MultFact
                        TrkTop = FormPartThird * 2.03
                        TrkBase = FormPartThird * 1.1 * MultFact
                        ArrowPos = TPt * 0.97
                        LegArrow.StartCap = Drawing2D.LineCap.RoundAnchor

                        ' The opening leg runs left to right from just left of the left limit, so
                        ' the first connector is on the right side.
                        e.Graphics.DrawLine(LegArrow, ArrowPos, BPt, TrkTop, TrkBase)
                        LegArrow.StartCap = Drawing2D.LineCap.NoAnchor


                        For Counter = 1 To NoOfPts

                            If AltLeg = False Then
                                ' This draws a vertical connector Expand long on the right side
                                ' (AltLeg False) or the left side (True), joining this leg to the
                                ' next one below.
                                e.Graphics.DrawLine(LegArrow, TrkTop, BPt + Expand, TrkTop, TrkBase)
                            Else
                                e.Graphics.DrawLine(LegArrow, TPt, TrkBase + Expand, TPt, TrkBase)
                            End If
                            TrkBase = TrkBase + Expand
                            BPt = BPt + Expand
                            If Counter < NoOfPts Then

                                e.Graphics.DrawLine(LegArrow, TPt, BPt, TrkTop, TrkBase)

                            End If

                            If AltLeg = False Then
                                AltLeg = CBool(Expand)
                            Else
                                AltLeg = False
                            End If

                        Next

                        LegArrow.EndCap = Drawing2D.LineCap.ArrowAnchor

                        ' The same parity rule applies. After an even number of passes the pattern
                        ' is back on the left and the closing leg runs right, past the right
                        ' limit; otherwise it runs left.
                        If TrkAdjust Then
                            ArrowPos = TrkTop * 1.02
                            e.Graphics.DrawLine(LegArrow, TPt, BPt, ArrowPos, TrkBase)
                        Else
                            ArrowPos = TPt * 0.95
                            e.Graphics.DrawLine(LegArrow, TrkTop, TrkBase, ArrowPos, BPt)
                        End If

                    ' This mirrors case 1 from the right: both x values start at 1.9 times
                    ' FormPartThird (570 for 300) and step left. The opening leg runs downward
                    ' from just above the top limit, so the first connector is at the base.
                    Case 3 ' Start on Short side (90 to Tracks)

                        If AreaShape = 2 Then 'Adjust for creeping lines

                            MultFact = 1.165
                        End If

                        If TrkAdjust = False Then

                            NoOfPts = 11
                            Expand = FormPartThird / 14.1
                        End If
                        If TrkAdjust Then
                            NoOfPts = 10
                            Expand = FormPartThird / 12.7
                        End If


                        TPt = FormPartThird * 1.9
                        BPt = StartPt * 1.015
                        TrkTop = FormPartThird * 1.9
                        TrkBase = FormPartThird * 0.98 * MultFact

                        LegArrow.StartCap = Drawing2D.LineCap.RoundAnchor
                        ArrowPos = TrkBase * 0.98

                        e.Graphics.DrawLine(LegArrow, TrkTop, ArrowPos, TPt, BPt)
                        LegArrow.StartCap = Drawing2D.LineCap.NoAnchor

                        For Counter = 1 To NoOfPts

                            'Draw the Legs
                            If AltLeg = False Then
                                e.Graphics.DrawLine(LegArrow, TPt - Expand, BPt, TPt, BPt)
                            Else

                                e.Graphics.DrawLine(LegArrow, TPt - Expand, TrkBase, TPt, TrkBase)
                            End If
                            TPt = TPt - Expand

                            TrkTop = TrkTop - Expand
                            If Counter < NoOfPts Then

                                e.Graphics.DrawLine(LegArrow, TPt, BPt, TrkTop, TrkBase)
                            End If


                            If AltLeg = False Then
                                AltLeg = CBool(Expand)
                            Else
                                AltLeg = False
                            End If

                        Next

                        LegArrow.EndCap = Drawing2D.LineCap.ArrowAnchor
                        If TrkAdjust Then
                            ArrowPos = BPt * 1.025
                            e.Graphics.DrawLine(LegArrow, TPt, TrkBase, TrkTop, ArrowPos)
                        Else
                            ArrowPos = TrkBase * 0.94
                            e.Graphics.DrawLine(LegArrow, TrkTop, BPt, TPt, ArrowPos)
                        End If

                    ' Horizontal legs climb from near the base here. TrkTop and TPt are the left
                    ' and right x limits, while BPt and TrkBase start at 1.9 times FormPartThird
                    ' times MultFact and shrink by Expand on each pass. The opening leg runs right
                    ' to left, so the first connector is on the left.
                    Case 4

                        LineMove = Math.Floor(ShapeRect.Height / 12)
                        If AreaShape = 2 Then 'Adjust for creeping lines
                            LineMove = Math.Floor(ShapeRect.Height / 11)
                            LineMove = 8
                            ' For the creeping line, 300 times 1.9 times 0.98 puts the first leg
                            ' at y 559, above the rectangle's bottom edge at 576.
                            MultFact = 0.98
                        End If

                        If AreaShape = 1 Then LineMove = 10

                        If TrkAdjust = False Then
                            NoOfPts = LineMove + 1
                            Expand = FormPartThird / 14.1
                        End If
                        If TrkAdjust Then
                            NoOfPts = LineMove
                            Expand = FormPartThird / 12.7
                        End If
                        TrkTop = FormPartThird * 0.98
                        TrkBase = FormPartThird * 1.9 * MultFact
                        TPt = FormPartThird * 2.03
                        BPt = FormPartThird * 1.9 * MultFact
                        LegArrow.StartCap = Drawing2D.LineCap.RoundAnchor
                        ArrowPos = TPt * 1.02

                        e.Graphics.DrawLine(LegArrow, ArrowPos, TrkBase, TrkTop, BPt)
                        LegArrow.StartCap = Drawing2D.LineCap.NoAnchor

                        For Counter = 1 To NoOfPts

                            If AltLeg = False Then
                                e.Graphics.DrawLine(LegArrow, TrkTop, TrkBase - Expand, TrkTop, BPt)
                            Else
                                e.Graphics.DrawLine(LegArrow, TPt, BPt - Expand, TPt, BPt)
                            End If
                            BPt = BPt - Expand
                            TrkBase = TrkBase - Expand

                            If Counter < NoOfPts Then

                                e.Graphics.DrawLine(LegArrow, TrkTop, TrkBase, TPt, BPt)
                            End If


                            If AltLeg = False Then
                                AltLeg = CBool(Expand)
                            Else
                                AltLeg = False
                            End If

                        Next

                        LegArrow.EndCap = Drawing2D.LineCap.ArrowAnchor
                        If TrkAdjust Then
                            ArrowPos = TrkTop * 0.95
                            e.Graphics.DrawLine(LegArrow, TPt, TrkBase, ArrowPos, BPt)
                        Else
                            ArrowPos = TPt * 1.025
                            e.Graphics.DrawLine(LegArrow, TrkTop, BPt, ArrowPos, TrkBase)
                        End If

                    ' This uses the same starting geometry as case 4, but the opening leg runs
                    ' left to right. Connectors therefore begin on the right side, and the
                    ' closing-leg directions are swapped.
                    Case 5 ' Start at 90 Track on Tracks
                        'Create a line in the drawing box for legs

                        LineMove = Math.Floor(ShapeRect.Height / 12)
                        If AreaShape = 2 Then 'Adjust for creeping lines
                            LineMove = Math.Floor(ShapeRect.Height / 11)
                            LineMove = 8
                            MultFact = 0.985
                        End If

                        If AreaShape = 1 Then LineMove = 10

                        If TrkAdjust = False Then
                            NoOfPts = LineMove + 1
                            Expand = FormPartThird / 14.1
                        End If
                        If TrkAdjust Then
                            NoOfPts = LineMove
                            Expand = FormPartThird / 12.7
                        End If
                        TrkTop = FormPartThird * 0.98
                        TrkBase = FormPartThird * 1.9 * MultFact
                        TPt = FormPartThird * 2.03
                        BPt = FormPartThird * 1.9 * MultFact
                        LegArrow.StartCap = Drawing2D.LineCap.RoundAnchor
                        ArrowPos = TrkTop * 0.98

                        e.Graphics.DrawLine(LegArrow, ArrowPos, TrkBase, TPt, BPt)
                        LegArrow.StartCap = Drawing2D.LineCap.NoAnchor


                        ' Draw the predefined lines (track down to base) on the screen

                        For Counter = 1 To NoOfPts

                            If AltLeg = False Then
                                e.Graphics.DrawLine(LegArrow, TPt, TrkBase - Expand, TPt, BPt)
                            Else
                                e.Graphics.DrawLine(LegArrow, TrkTop, BPt - Expand, TrkTop, BPt)

                            End If
                            BPt = BPt - Expand
                            TrkBase = TrkBase - Expand

                            If Counter < NoOfPts Then

                                e.Graphics.DrawLine(LegArrow, TrkTop, TrkBase, TPt, BPt)
                            End If


                            If AltLeg = False Then
                                AltLeg = CBool(Expand)
                            Else
                                AltLeg = False
                            End If

                        Next

                        LegArrow.EndCap = Drawing2D.LineCap.ArrowAnchor
                        If TrkAdjust Then
                            ArrowPos = TPt * 1.025
                            e.Graphics.DrawLine(LegArrow, TrkTop, TrkBase, ArrowPos, BPt)
                        Else
                            ArrowPos = TrkTop * 0.95

                            e.Graphics.DrawLine(LegArrow, TPt, BPt, ArrowPos, TrkBase)
                        End If


                    ' The coordinates are the same as case 1, but the opening leg runs downward
                    ' from the top limit, so connectors start at the base.
                    Case 6 ' Start on the tops (from datum point)

                        If AreaShape = 2 Then 'Adjust for creeping lines

                            MultFact = 1.165
                        End If

                        If TrkAdjust = False Then
                            NoOfPts = 11
                            Expand = FormPartThird / 14.1
                        End If
                        If TrkAdjust Then
                            NoOfPts = 10
                            Expand = FormPartThird / 12.7
                        End If

                        TPt = FormPartThird * 1.1
                        BPt = StartPt * 1.015
                        TrkTop = FormPartThird * 1.1
                        TrkBase = FormPartThird * 0.98 * MultFact
                        LegArrow.StartCap = Drawing2D.LineCap.RoundAnchor
                        ArrowPos = TrkBase * 0.98

                        e.Graphics.DrawLine(LegArrow, TrkTop, ArrowPos, TPt, BPt)
                        LegArrow.StartCap = Drawing2D.LineCap.NoAnchor

                        For Counter = 1 To NoOfPts

                            'Draw the Legs
                            If AltLeg = False Then
                                ' Connectors are drawn before TrkTop advances, so each one spans
                                ' from the current leg to the next.
                                e.Graphics.DrawLine(LegArrow, TrkTop + Expand, BPt, TrkTop, BPt)
                            Else

                                e.Graphics.DrawLine(LegArrow, TrkTop + Expand, TrkBase, TrkTop, TrkBase)
                            End If

                            TPt = TPt + Expand

                            TrkTop = TrkTop + Expand
                            If Counter < NoOfPts Then

                                ' TPt and TrkTop are equal here, which makes this a vertical leg
                                ' from the base to the top limit.
                                e.Graphics.DrawLine(LegArrow, TrkTop, BPt, TPt, TrkBase)
                            End If


                            If AltLeg = False Then
                                AltLeg = CBool(Expand)
                            Else
                                AltLeg = False
                            End If

                        Next

                        LegArrow.EndCap = Drawing2D.LineCap.ArrowAnchor
                        If TrkAdjust Then
                            ArrowPos = BPt * 1.025
                            e.Graphics.DrawLine(LegArrow, TrkTop, TrkBase, TPt, ArrowPos)
                        Else
                            ArrowPos = TrkBase * 0.94

                            e.Graphics.DrawLine(LegArrow, TPt, BPt, TrkTop, ArrowPos)
                        End If

                    ' Horizontal legs descend from the top as in case 2, but the opening leg runs
                    ' right to left, so connectors begin on the left.
                    Case 7 'Start on Short side on bases

                        LineMove = Math.Floor(ShapeRect.Height / 12)
                        If AreaShape = 2 Then 'Adjust for creeping lines
                            LineMove = Math.Floor(ShapeRect.Height / 11)
                            LineMove = 8
                            ' For the creeping line, 300 times 1.1 times 1.1298 puts the first leg
                            ' at y 373, just inside the top edge at 351.
                            MultFact = 1.1298
                        End If

                        If AreaShape = 1 Then LineMove = 10


                        If TrkAdjust = False Then
                            NoOfPts = LineMove + 1
                            Expand = FormPartThird / 14.1
                        End If
                        If TrkAdjust Then
                            NoOfPts = LineMove
                            Expand = FormPartThird / 12.7
                        End If
                        TrkTop = FormPartThird * 0.98
                        TPt = FormPartThird * 2.03
                        BPt = FormPartThird * 1.1 * MultFact
                        TrkBase = FormPartThird * 1.1 * MultFact

                        LegArrow.StartCap = Drawing2D.LineCap.RoundAnchor
                        ArrowPos = TPt * 1.02

                        e.Graphics.DrawLine(LegArrow, ArrowPos, BPt, TrkTop, TrkBase)
                        LegArrow.StartCap = Drawing2D.LineCap.NoAnchor


                        For Counter = 1 To NoOfPts

                            If AltLeg = False Then

                                e.Graphics.DrawLine(LegArrow, TrkTop, BPt + Expand, TrkTop, TrkBase)
                            Else
                                e.Graphics.DrawLine(LegArrow, TPt, TrkBase + Expand, TPt, TrkBase)
                            End If
                            TrkBase = TrkBase + Expand
                            BPt = BPt + Expand
                            If Counter < NoOfPts Then

                                e.Graphics.DrawLine(LegArrow, TrkTop, BPt, TPt, TrkBase)
                            End If


                            If AltLeg = False Then
                                AltLeg = CBool(Expand)
                            Else
                                AltLeg = False
                            End If

                        Next

                        LegArrow.EndCap = Drawing2D.LineCap.ArrowAnchor
                        If TrkAdjust Then

                            ArrowPos = TrkTop * 0.95
                            e.Graphics.DrawLine(LegArrow, TPt, BPt, ArrowPos, TrkBase)
                        Else
                            ArrowPos = TPt * 1.025
                            e.Graphics.DrawLine(LegArrow, TrkTop, TrkBase, ArrowPos, BPt)
                        End If

                    ' The coordinates and right-to-left stepping are the same as case 3, but the
                    ' opening leg runs upward from below the base, so connectors begin at the top.
                    Case 8 'Finishing at 0 Track from the Base
                        ' Basically a mirror of the Start at Base but finishes at base

                        If AreaShape = 2 Then 'Adjust for creeping lines

                            MultFact = 1.165
                        End If

                        If TrkAdjust = False Then

                            NoOfPts = 11
                            Expand = FormPartThird / 14.1
                        End If
                        If TrkAdjust Then
                            NoOfPts = 10
                            Expand = FormPartThird / 12.7
                        End If

                        ' Draw the side limit, 0 Track, 2 X TrkSpace

                        TPt = FormPartThird * 1.9
                        BPt = StartPt * 1.015
                        TrkTop = FormPartThird * 1.9
                        TrkBase = FormPartThird * 0.98 * MultFact

                        LegArrow.StartCap = Drawing2D.LineCap.RoundAnchor
                        ArrowPos = BPt * 1.02

                        e.Graphics.DrawLine(LegArrow, TPt, ArrowPos, TrkTop, TrkBase)
                        LegArrow.StartCap = Drawing2D.LineCap.NoAnchor

                        For Counter = 1 To NoOfPts

                            'Draw the Legs
                            If AltLeg = False Then
                                e.Graphics.DrawLine(LegArrow, TPt - Expand, TrkBase, TPt, TrkBase)
                            Else

                                e.Graphics.DrawLine(LegArrow, TPt - Expand, BPt, TPt, BPt)
                            End If

                            TPt = TPt - Expand

                            TrkTop = TrkTop - Expand
                            If Counter < NoOfPts Then

                                e.Graphics.DrawLine(LegArrow, TPt, BPt, TrkTop, TrkBase)

                            End If


                            If AltLeg = False Then
                                AltLeg = CBool(Expand)
                            Else
                                AltLeg = False
                            End If

                        Next

                        LegArrow.EndCap = Drawing2D.LineCap.ArrowAnchor
                        If TrkAdjust Then
                            ArrowPos = TrkBase * 0.94
                            e.Graphics.DrawLine(LegArrow, TPt, BPt, TrkTop, ArrowPos)
                        Else
                            ArrowPos = BPt * 1.025
                            e.Graphics.DrawLine(LegArrow, TrkTop, TrkBase, TPt, ArrowPos)
                        End If
                End Select
            End If

            'Reset the Transform matrix to object
            e.Graphics.ResetTransform()

            ' The rotation has been reset, so the drift arrow and all text below are in screen
            ' coordinates. They are placed around the shape centre, which was the pivot of the
            ' rotation.
            If chkDrift.Checked = True Then

                'Add drift line if required
                If lblDriftline.Text > "" Then
                    Dim LinePen As New Pen(Color.Red, 2.5)
                    LinePen.StartCap = Drawing2D.LineCap.ArrowAnchor
                    LinePen.EndCap = Drawing2D.LineCap.RoundAnchor

                    ' DriftLine is taken as a bearing in degrees; subtracting 90 makes 0 point
                    ' straight up, because screen y grows downward. With DriftLine 90 and CircRad
                    ' 246, the outer point is 246 pixels to the right of the centre.
                    PosX = ShapeCentreX + (CircRad * Math.Cos((DriftLine - 90) * Math.PI / 180))
                    PosY = ShapeCentreY + (CircRad * Math.Sin((DriftLine - 90) * Math.PI / 180))
                    ' The line runs from the rim to the centre, so the arrowhead (the start cap)
                    ' sits on the rim and the round anchor sits at the centre.
                    e.Graphics.DrawLine(LinePen, CInt(PosX), CInt(PosY), CInt(ShapeCentreX), CInt(ShapeCentreY))
                End If
            End If

            ' Corner labels start at 135 degrees, which is lower-left in screen coordinates, and
            ' step 90 degrees clockwise. Adding SA_Orientation makes them follow the rotated
            ' corners; at orientation 0 they read 1 lower-left, 2 upper-left, 3 upper-right, 4
            ' lower-right.
            AngRad = 135

            'Draw the orientation text
            For Counter = 1 To 4

                'Define the length of Shape string width/ height
                LegCentreY = e.Graphics.MeasureString(Counter, Font).Width / 2
                ' LegCentreY holds half the text width and LegCentreX half its height; subtracting
                ' them centres the label on the computed point.
                LegCentreX = e.Graphics.MeasureString(Counter, Font).Height / 2
                PosX = ShapeCentreX + (ShapeWd * Math.Sqrt(2) * Math.Cos((SA_Orientation + AngRad) * Math.PI / 180))
                PosY = ShapeCentreY + (ShapeWd * Math.Sqrt(2) * Math.Sin((SA_Orientation + AngRad) * Math.PI / 180))

                ' Counter is passed as the text and is converted to its digit string.
                e.Graphics.DrawString(Counter, Font, Brush, PosX - LegCentreY, PosY - LegCentreX)
                AngRad = AngRad + 90
                ' Only the step from 315 to 405 triggers this, wrapping it to 45.
                If AngRad > 360 Then
                    AngRad = AngRad - 360
                End If
            Next

            ' Txt starts as Nothing, which & concatenation treats as an empty string.
            Dim Txt As String

            ' With orientation allowed, BoxCoords computes each corner from the datum, radius,
            ' orientation and corner number. Otherwise the entered corners are read from
            ' ManCoordsX and ManCoordsY, converted from radians and formatted as latitude and
            ' longitude. Exactly one of the two loops runs.
            If AllowOrientate Then
                'put the Box corners data in the text
                For Counter = 1 To 4
                    Txt = Txt & Counter & ") " & BoxCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, Counter) & vbNewLine
                Next
            End If

            If Not AllowOrientate Then
                For Counter = 1 To 4
                    Txt = Txt & Counter & ") " & ConvLatDecDeg(RadToDeg(ManCoordsX(Counter))) & " " & ConvLonDecDeg(RadToDeg(ManCoordsY(Counter))) & vbNewLine
                Next
            End If

            ' The list is drawn at the fixed point (5, 30) near the form's upper-left corner,
            ' independent of the shape.
            e.Graphics.DrawString("Bounded Area Coordinates" + vbNewLine + Txt, Font, BrushWpt, 5, 30)

            'Add the extra information

            Dim BrushText As New SolidBrush(Color.Gray)
            Dim FontText As New Font("Arial", 7)

            Txt = "Not to Scale"
            ' Footer lines are centred horizontally under PictureBox1, starting at its bottom
            ' edge.
            PosY = PictureBox1.Top + PictureBox1.Height
            PosX = PictureBox1.Left + (PictureBox1.Width / 2)

            'Target the centre of drawing area

            LegCentreY = e.Graphics.MeasureString(Txt, FontText).Width / 2
            LegCentreX = e.Graphics.MeasureString(Txt, FontText).Height / 2

            ' The first footer line is pushed down by half its own height; later lines step down
            ' by fixed 18 and 12 pixels.
            e.Graphics.DrawString(Txt, FontText, BrushText, PosX - LegCentreY, PosY + LegCentreX)

            PosY = PosY + 18

            ' The dimensions are read from BoxArea entries 2 and 3 as they are stored.
            Txt = "Dim: " & BoxArea(2) & " x " & BoxArea(3)

            'Target the centre of drawing area

            LegCentreY = e.Graphics.MeasureString(Txt, FontText).Width / 2
            LegCentreX = e.Graphics.MeasureString(Txt, FontText).Height / 2

            e.Graphics.DrawString(Txt, FontText, BrushText, PosX - LegCentreY, PosY)

            PosY = PosY + 12

            ' Unlike the legs themselves, this line ignores TrkSpace and is shown whenever legs
            ' are ticked and the count is positive.
            If chkLegs.Checked And NoOfLegs > 0 Then
                Txt = "No of Legs: " & NoOfLegs

                LegCentreY = e.Graphics.MeasureString(Txt, FontText).Width / 2
                LegCentreX = e.Graphics.MeasureString(Txt, FontText).Height / 2

                e.Graphics.DrawString(Txt, FontText, BrushText, PosX - LegCentreY, PosY)

            End If
            ' These two were created outside the Using list, so they are disposed here by hand.
            ' The Using block disposes the pen, font, brushes and matrix at End Using.
            FontText.Dispose() : BrushText.Dispose()
            End Using


        Catch ex As Exception

        End Try
    End Sub
End Class
