Partial Public Class frmCoords
    Inherits Form

#Region " Declarations "

    'Declarations

#End Region

#Region " Wizards "

    Public Sub LoadWizard()

        'Prevent routes drawing
        Loading = True

        'Declarations
        Dim Pt_str As String
        Dim Pt_len As Integer
        Dim PtsIn As String
        Dim Pt1X As Single
        Dim Pt1Y As Single

        If WizardActive Then
            ' Only a value of 4 reaches the route code below. Every other value loads a datum and
            ' leaves at the Exit Sub.
            If Solution_One(16) = 4 Then
            Else
                'Load Datum
                DatumLat = CDbl(Solution_One(1))
                DatumLong = CDbl(Solution_One(2))
                SA_Orientation = CInt(Solution_One(4))

                'Get searchradius
                If Solution_One(10) = 1 Then SearchRadius = Format(Math.Sqrt(CDbl(Solution_Three(1))) / 2, "#,###,###.###")
                If Solution_One(10) = 3 Then SearchRadius = CSng(Solution_Three(1))
                If Solution_One(10) = 2 Then
                    ' Int truncates both values, so 20.7 against 20.2 does not count as greater
                    ' and takes the whole drifted area in the Else.
                    If Int(Solution_One(17)) > Int(Solution_Three(1)) Then 'Lost datum lat/long
                        Dim Pts As PointF

                        Pts = Compromise(CDbl(Solution_One(1)), CDbl(Solution_One(2)), CDbl(Solution_One(5)), CDbl(Solution_One(6)),
                            CSng(Solution_One(3)), CSng(Solution_One(7)), CInt(Solution_One(8)), CSng(Solution_One(17)), CSng(Solution_Three(1)))

                        Pt1X = Pts.X
                        Pt1Y = Pts.Y

                        PtsIn = DriftedRoute(CDbl(Solution_One(1)), CDbl(Solution_One(2)), CDbl(Solution_One(5)), CDbl(Solution_One(6)), Pt1X, Pt1Y, CInt(Solution_One(8)), 2)
                        DriftedRouteArea(PtsIn, Solution_One(8))

                    Else
                        PtsIn = DriftedRoute(CDbl(Solution_One(1)), CDbl(Solution_One(2)), CDbl(Solution_One(5)), CDbl(Solution_One(6)), CSng(Solution_One(3)), CSng(Solution_One(7)), CInt(Solution_One(8)), 2)
                        DriftedRouteArea(PtsIn, Solution_One(8))
                    End If

                    ' The datum is replaced with the midpoint of the drift line's two end points,
                    ' overriding the values loaded above.
                    Pt_str = MidPt(CDbl(Solution_One(1)), CDbl(Solution_One(5)), CDbl(Solution_One(2)), CDbl(Solution_One(6)))
                    Pt_len = Len(Pt_str)

                    DatumLat = DegToRad(ConvLatDegDec(Mid(Pt_str, 1, 8)))
                    If Mid(Pt_str, 9, 1) = "S" Then DatumLat *= -1

                    DatumLong = DegToRad(ConvLonDegDec(Mid(Pt_str, Pt_len - 9, Pt_len - 9)))
                    If Mid(Pt_str, 21, 1) = "W" Then DatumLong *= -1

                End If

                'Set drift line
                DriftLine = CInt(Solution_One(4))

                'Set coord type
                CoordType = CInt(Solution_One(9))

                'Set Area Shape
                AreaShape = CInt(Solution_One(10))

                'Set Track Spacing
                TrkSpace = CSng(Solution_Three(2))

                'Set Up Form
                Setup()
                ' Leaving here keeps Setup from running twice and skips the route loading.
                Exit Sub

            End If

            'Set Coord Type
            CoordType = CInt(Solution_One(9))

            'Set Drift Line
            DriftLine = 0

            'Set Route Coords
            RteCoordsX(1) = Solution_One(1)
            RteCoordsY(1) = Solution_One(2)
            RteCoordsX(2) = Solution_One(3)
            RteCoordsY(2) = Solution_One(4)

            'Load Datum
            DatumLat = DegToRad(ConvLatDegDec(Mid(Solution_One(14), 1, 8)))
            ' Solution_One(14) is read at fixed positions: latitude in 1-8, hemisphere at 9,
            ' longitude in 12-20, hemisphere at 21.
            If Mid(Solution_One(14), 9, 1) = "S" Then DatumLat *= -1
            DatumLong = DegToRad(ConvLonDegDec(Mid(Solution_One(14), 12, 9)))
            If Mid(Solution_One(14), 21, 1) = "W" Then DatumLong *= -1

            'If datum lost, first thing is there is a corrected track to be worked out
            If Int(Solution_One(17)) > Int(Solution_Three(1)) Then
                'Use buffer to draw route

                Buffer(1) = CDbl(Solution_One(5)) * (CDbl(Solution_Three(1)) / CDbl(Solution_One(17)))
                Buffer(2) = Solution_One(6)
                Buffer(3) = Solution_One(7)
            Else
                Buffer(1) = Solution_One(5)
                Buffer(2) = Solution_One(6)
                Buffer(3) = Solution_One(7)
            End If

            'Work out buffer points
            RouteBuffer()

        End If

        'Set up Form
        Setup()

    End Sub

#End Region

End Class
