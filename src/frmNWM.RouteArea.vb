Imports System.Math
Imports System.Drawing.Printing

Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills DatumLat/DatumLong(5,6), SearchRad_New(1,2) and DriftLine(5), overwriting what any
    ''' earlier call of this method or Original_RouteArea left there.
    ''' </summary>
    Public Function RouteArea(ByVal Request As Integer) As String
        'Requests 1=FAX, 2=Message, 3=Print
        'This function performs the actual calculations for the drift line
        'and drifted search centers.
        'Also, returns primary route information for fax request.

        'Variables
        Dim DistBrg(4) As Single
        Dim DriftLat(2) As Double
        Dim DriftLong(2) As Double
        Dim SearchCent(2) As String
        Dim SrchCg(2) As Single
        Dim SideRad(4) As Double
        Dim Perc(3) As Double
        Dim CstMAN As Single
        Dim Temp As Integer
        Dim PrfCst As Integer
        Dim MAN As Single
        Dim i As Integer
        Dim Route As String
        Dim SrchLine As Integer

        'Determine Search Box Sides
        SideRad(1) = modFunctions.SrchRad_Overlap_Dist(DatumLat(1), DatumLat(3), DatumLong(1), DatumLong(3), SearchRadius(1), SearchRadius(3))
        SideRad(2) = modFunctions.SrchRad_Overlap_Dist(DatumLat(2), DatumLat(4), DatumLong(2), DatumLong(4), SearchRadius(2), SearchRadius(4))
        SideRad(3) = SideRad(1)
        SideRad(4) = SideRad(2)


        'Drift Average Direction is the average of the initial reported positions bearings
        DistBrg(1) = modFunctions.BrgPtToPt(DatumLat(3), DatumLat(1), DatumLong(3), DatumLong(1))
        DistBrg(2) = modFunctions.BrgPtToPt(DatumLat(4), DatumLat(2), DatumLong(4), DatumLong(2))

        'Drift Line is the average of the bearings formed by connecting corresponding
        'reported positions
        DistBrg(3) = modFunctions.BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
        DistBrg(4) = modFunctions.BrgPtToPt(DatumLat(3), DatumLat(4), DatumLong(3), DatumLong(4))

        'Average Drift Direction  = (Drift Line Direction + Drift Average Direction)/2
        DistBrg(3) = MeanBrg(DistBrg(3), DistBrg(4))

        'Drift Angle Computations
        'Initialize Variable
        Dim DrftAng As Single
        Dim SmSide As Integer
        Dim Sm1Sin As Single 'New Variable used for Highest Drift Side
        Dim Sm1Sub As Single
        Dim Sm2Sin As Single  'New Variable used for Shortest Drift Side
        'Drift Angle = Average Drift Direction - Drift Line Direction
        DrftAng = CInt(DistBrg(3) - DistBrg(1))
        'Which side is the Shortest
        If DrftAng > 90 Then
            SmSide = 1
        ElseIf DrftAng < -90 Then
            SmSide = 1
        Else
            SmSide = 2
        End If

        'Shortest Drift Side Percentage Calculation
        'Formula is: Shortest Drift Side = Actual Drift Side  * SIN Drift ANgle
        'ie.  4SrchCgAreaNew.xls Cell I11 = C11 * SIN(RADIANS(B11))
        'NOTE:  No need to convert Degrees to Radians- BrgPtToPt Function already did.
        'Declare New Variables to help identify Higher and Shorter Drift Sides
        Perc(1) = Sin(modFunctions.DegToRad(DrftAng))
        If Perc(1) < 0 Then Perc(1) = -1 * Perc(1)
        Perc(2) = 1 - Perc(1)
        SideRad(1) = Perc(1) * SideRad(1)
        SideRad(2) = Perc(1) * SideRad(2)

        'Calculate Radius for point of intersection of Drift with Search Box Side
        'Search Box Side Radius =  SearchRadius + Shortest Drift Side Radius
        SrchCg(1) = SearchRadius(3) + SideRad(1)
        SrchCg(2) = SearchRadius(4) + SideRad(2)

        'Calculate locations for the point of intersection of Drift Line with Search
        'Box Sides
        'Search Box Side Location = Bearing & Distance to Coordinates Function using
        'Side Reported Position, Drift Average Direction and Search Box Side Radius.
        If SearchRadius(1) = SearchRadius(3) Then
            ' With equal radii the centre is found in two steps, each SideRad(1) long. The first
            ' step goes from the reported position at right angles to the averaged drift
            ' direction. The second starts from that decoded point and runs along the drift
            ' direction.
            SearchCent(1) = modFunctions.BrgDistToCoord(DatumLat(3), DatumLong(3), modFunctions.DegToRad(DistBrg(3) - 90), modFunctions.DistNMtoRad(SideRad(1)))

            For i = 1 To 1
                ' BrgDistToCoord returns text, so each point is read back by fixed character
                ' positions. Latitude comes from the first nine characters, with its hemisphere
                ' letter at position 9. Longitude runs from position 12 up to the last character,
                ' with its letter at position 21. Any change to that string layout breaks every
                ' decode in this class.
                DriftLat(i) = modFunctions.ConvLatDegDec(Mid(SearchCent(i), 1, 9))
                ' South latitudes and west longitudes are held as negative degrees. They are
                ' passed back through DegToRad before being used in further geometry.
                If Mid(SearchCent(i), 9, 1) = "S" Then DriftLat(i) = DriftLat(i) * -1
                DriftLong(i) = modFunctions.ConvLonDegDec(Mid(SearchCent(i), 12, Len(SearchCent(i)) - 12))
                If Mid(SearchCent(i), 21, 1) = "W" Then DriftLong(i) = DriftLong(i) * -1
            Next i
            SearchCent(1) = modFunctions.BrgDistToCoord(modFunctions.DegToRad(DriftLat(1)), modFunctions.DegToRad(DriftLong(1)), modFunctions.DegToRad(DistBrg(3)), modFunctions.DistNMtoRad(SideRad(1)))
        Else
            SearchCent(1) = modFunctions.BrgDistToCoord(DatumLat(3), DatumLong(3), modFunctions.DegToRad(DistBrg(1)), modFunctions.DistNMtoRad(SideRad(1)))
        End If
        If SearchRadius(2) = SearchRadius(4) Then
            SearchCent(2) = modFunctions.BrgDistToCoord(DatumLat(4), DatumLong(4), modFunctions.DegToRad(DistBrg(3) - 90), modFunctions.DistNMtoRad(SideRad(2)))
            For i = 2 To 2
                DriftLat(i) = modFunctions.ConvLatDegDec(Mid(SearchCent(i), 1, 9))
                If Mid(SearchCent(i), 9, 1) = "S" Then DriftLat(i) = DriftLat(i) * -1
                DriftLong(i) = modFunctions.ConvLonDegDec(Mid(SearchCent(i), 12, Len(SearchCent(i)) - 12))
                If Mid(SearchCent(i), 21, 1) = "W" Then DriftLong(i) = DriftLong(i) * -1
            Next i
            SearchCent(2) = modFunctions.BrgDistToCoord(modFunctions.DegToRad(DriftLat(2)), modFunctions.DegToRad(DriftLong(2)), modFunctions.DegToRad(DistBrg(3)), modFunctions.DistNMtoRad(SideRad(2)))
        Else
            SearchCent(2) = modFunctions.BrgDistToCoord(DatumLat(4), DatumLong(4), modFunctions.DegToRad(DistBrg(2)), modFunctions.DistNMtoRad(SideRad(2)))
        End If
        Dim SmSidepts(2) As Single
        ' Both centres are decoded again here because the branches above may have replaced either
        ' string.
        For i = 1 To 2
            'Extract Drifted Search Center Lat/Long to Decimal Degrees Values
            DriftLat(i) = modFunctions.ConvLatDegDec(Mid(SearchCent(i), 1, 9))
            If Mid(SearchCent(i), 9, 1) = "S" Then DriftLat(i) = DriftLat(i) * -1
            DriftLong(i) = modFunctions.ConvLonDegDec(Mid(SearchCent(i), 12, Len(SearchCent(i)) - 12))
            If Mid(SearchCent(i), 21, 1) = "W" Then DriftLong(i) = DriftLong(i) * -1
        Next i

        'Shortest Drift Side Radius is always applied against the shortest side of the
        'search box. If the side to which the Shortest Drift Side Radius is equal to or
        'less than the distance that the reported position is from the datum of a side,
        'then the Shortest Drift Side Radius is applied without any modifications.
        'Subtract the difference in Shortest Drift Side Radius and the radius of the
        'side from the Shortest Drift Side Radius.
        'Apply this product to the opposite side.
        'Side Radius[short side] = IF(Shortest Drift Side Radius <= 
        'Distance from Datum of Short Side to the reported position[short side], 
        '1)Shortest Drift Side Radius, 
        '2)(Shortest Drift Side Radius - (Reported Posisition Dist from Datum - Radius 
        'of Datum Side) * Less Drift Side Percentage)
        If SmSide = 1 Then
            SmSidepts(1) = modFunctions.Distance(DatumLat(2), DatumLat(1), DatumLong(2), DatumLong(1))
            SmSidepts(2) = modFunctions.Distance(DatumLat(2), DatumLat(3), DatumLong(2), DatumLong(3))
            ' If report 3 lies at least as far from report 2 as report 1 does, the overlap is
            ' measured from report 3. In that case the enlarged radius also grows by that overlap
            ' times Perc(1). Otherwise the overlap is measured from report 1 and the radius stays
            ' as it is.
            If SmSidepts(2) >= SmSidepts(1) Then
                SideRad(1) = modFunctions.SrchRad_Overlap_Dist(DatumLat(3), modFunctions.DegToRad(DriftLat(1)), DatumLong(3), modFunctions.DegToRad(DriftLong(1)), SearchRadius(3), SrchCg(1))
                SrchCg(1) = SrchCg(1) + (SideRad(1) * Perc(1))
            Else
                SideRad(1) = modFunctions.SrchRad_Overlap_Dist(DatumLat(1), modFunctions.DegToRad(DriftLat(1)), DatumLong(1), modFunctions.DegToRad(DriftLong(1)), SearchRadius(1), SrchCg(1))
            End If
            SearchCent(1) = modFunctions.BrgDistToCoord(modFunctions.DegToRad(DriftLat(1)), modFunctions.DegToRad(DriftLong(1)), modFunctions.DegToRad(modFunctions.RevBrg(DistBrg(3))), modFunctions.DistNMtoRad(SideRad(1) * 2))

        Else
            SmSidepts(1) = modFunctions.Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
            SmSidepts(2) = modFunctions.Distance(DatumLat(1), DatumLat(4), DatumLong(1), DatumLong(4))
            If SmSidepts(2) >= SmSidepts(1) Then
                ' SideRad(1) is reused here to hold side 2's overlap.
                SideRad(1) = modFunctions.SrchRad_Overlap_Dist(DatumLat(4), modFunctions.DegToRad(DriftLat(2)), DatumLong(4), modFunctions.DegToRad(DriftLong(2)), SearchRadius(4), SrchCg(2))
                SrchCg(2) = SrchCg(2) + (SideRad(1) * Perc(1))
            Else
                SideRad(1) = modFunctions.SrchRad_Overlap_Dist(DatumLat(2), modFunctions.DegToRad(DriftLat(2)), DatumLong(2), modFunctions.DegToRad(DriftLong(2)), SearchRadius(2), SrchCg(2))
            End If
            SearchCent(2) = modFunctions.BrgDistToCoord(modFunctions.DegToRad(DriftLat(2)), modFunctions.DegToRad(DriftLong(2)), modFunctions.DegToRad(DistBrg(3)), modFunctions.DistNMtoRad(SideRad(1) * 2))
        End If

        ' Convert search center on side with lesser radius to degrees and
        ' recalculate bearing & distance to opposite side
        If SmSide > 0 Then
            'Extract Drifted Search Center Lat/Long to Decimal Degrees Values
            DriftLat(SmSide) = modFunctions.ConvLatDegDec(Mid(SearchCent(SmSide), 1, 9))
            If Mid(SearchCent(SmSide), 9, 1) = "S" Then DriftLat(SmSide) = DriftLat(SmSide) * -1
            DriftLong(SmSide) = modFunctions.ConvLonDegDec(Mid(SearchCent(SmSide), 12, Len(SearchCent(SmSide)) - 12))
            If Mid(SearchCent(SmSide), 21, 1) = "W" Then DriftLong(SmSide) = DriftLong(SmSide) * -1
        End If

        'Calculate Drifted Search Center Bearing & Distance to Coordinates Function using
        'Reported Position and Search Box Side Radius.
        DatBrg = modFunctions.BrgPtToPt(modFunctions.DegToRad(DriftLat(1)), modFunctions.DegToRad(DriftLat(2)), modFunctions.DegToRad(DriftLong(1)), modFunctions.DegToRad(DriftLong(2)))

        Route = modFunctions.DriftedRoute(modFunctions.DegToRad(DriftLat(1)), modFunctions.DegToRad(DriftLong(1)), modFunctions.DegToRad(DriftLat(2)), modFunctions.DegToRad(DriftLong(2)), SrchCg(1), SrchCg(2), DatBrg, Request)
        ' The drifted centres are stored in radians, matching the input positions 1 to 4.
        DatumLat(5) = modFunctions.DegToRad(DriftLat(1))
        DatumLat(6) = modFunctions.DegToRad(DriftLat(2))
        DatumLong(5) = modFunctions.DegToRad(DriftLong(1))
        DatumLong(6) = modFunctions.DegToRad(DriftLong(2))
        SearchRad_New(1) = SrchCg(1)
        SearchRad_New(2) = SrchCg(2)
        DriftLine(5) = DatBrg
        Return Route
    End Function
    ''' <summary>
    ''' This takes the same inputs and writes the same fields as RouteArea, with several
    ''' differences. The drift angle is not rounded, and SideRad and Perc are Single. Each centre is
    ''' stepped along its own side's reported bearing, with no right-angle step. On side 1, when
    ''' report 1 is the nearer, the overlap is measured against the enlarged radius less 0.2.
    ''' </summary>
    Public Function Original_RouteArea(ByVal Request As Integer) As String
        'Requests 1=FAX, 2=Message, 3=Print
        'This function performs the actual calculations for the drift line
        'and drifted search centers.
        'Also, returns primary route information for fax request.

        'Variables
        Dim DistBrg(4) As Single
        Dim DriftLat(2) As Double
        Dim DriftLong(2) As Double
        Dim SearchCent(2) As String
        Dim SrchCg(2) As Single
        Dim SideRad(4) As Single
        Dim Perc(3) As Single
        Dim CstMAN As Single
        Dim Temp As Integer
        Dim PrfCst As Integer
        Dim MAN As Single
        Dim i As Integer
        Dim Route As String

        'Determine Search Box Sides
        SideRad(1) = modFunctions.SrchRad_Overlap_Dist(DatumLat(1), DatumLat(3), DatumLong(1), DatumLong(3), SearchRadius(1), SearchRadius(3))
        SideRad(2) = modFunctions.SrchRad_Overlap_Dist(DatumLat(2), DatumLat(4), DatumLong(2), DatumLong(4), SearchRadius(2), SearchRadius(4))
        SideRad(3) = SideRad(1)
        SideRad(4) = SideRad(2)


        'Drift Average Direction is the average of the initial reported positions bearings
        DistBrg(1) = modFunctions.BrgPtToPt(DatumLat(3), DatumLat(1), DatumLong(3), DatumLong(1))
        DistBrg(2) = modFunctions.BrgPtToPt(DatumLat(4), DatumLat(2), DatumLong(4), DatumLong(2))

        'Drift Line is the average of the bearings formed by connecting corresponding 
        'reported positions
        DistBrg(3) = modFunctions.BrgPtToPt(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
        DistBrg(4) = modFunctions.BrgPtToPt(DatumLat(3), DatumLat(4), DatumLong(3), DatumLong(4))

        'Average Drift Direction  = (Drift Line Direction + Drift Average Direction)/2
        DistBrg(3) = MeanBrg(DistBrg(3), DistBrg(4))

        'Drift Angle Computations
        'Initialize Variable
        Dim DrftAng As Single
        Dim SmSide As Integer
        Dim Sm1Sin As Single 'New Variable used for Highest Drift Side
        Dim Sm1Sub As Single
        Dim Sm2Sin As Single  'New Variable used for Shortest Drift Side
        'Drift Angle = Average Drift Direction - Drift Line Direction
        DrftAng = DistBrg(3) - DistBrg(1)
        'Which side is the Shortest
        If DrftAng > 90 Then
            SmSide = 1
        ElseIf DrftAng < -90 Then
            SmSide = 1
        Else
            SmSide = 2
        End If

        'Shortest Drift Side Percentage Calculation
        'Formula is: Shortest Drift Side = Actual Drift Side  * SIN Drift ANgle
        'ie.  4SrchCgAreaNew.xls Cell I11 = C11 * SIN(RADIANS(B11))
        'NOTE:  No need to convert Degrees to Radians- BrgPtToPt Function already did.
        Perc(1) = Sin(modFunctions.DegToRad(DrftAng))
        Perc(3) = Acos(modFunctions.DegToRad(DrftAng))
        'Declare New Variables to help identify Higher and Shorter Drift Sides 
        If Perc(1) < 0 Then Perc(1) = -1 * Perc(1)
        Perc(2) = 1 - Perc(1)
        SideRad(1) = Perc(1) * SideRad(1)
        SideRad(2) = Perc(1) * SideRad(2)
        SideRad(4) = Perc(3) * SideRad(1)
        'Calculate Radius for point of intersection of Drift with Search Box Side
        'Search Box Side Radius =  SearchRadius + Shortest Drift Side Radius
        SrchCg(1) = SearchRadius(3) + SideRad(1)
        SrchCg(2) = SearchRadius(4) + SideRad(2)

        'Calculate locations for the point of intersection of Drift Line with Search 
        'Box Sides
        'Search Box Side Location = Bearing & Distance to Coordinates Function using 
        'Side Reported Position, Drift Average Direction and Search Box Side Radius.

        'Drift Average Direction inserted to calculate new Search Box Side Location
        'ie. DirtAveDir used in calculating new locations
        SearchCent(1) = modFunctions.BrgDistToCoord(DatumLat(3), DatumLong(3), modFunctions.DegToRad(DistBrg(1)), modFunctions.DistNMtoRad(SideRad(1)))
        SearchCent(2) = modFunctions.BrgDistToCoord(DatumLat(4), DatumLong(4), modFunctions.DegToRad(DistBrg(2)), modFunctions.DistNMtoRad(SideRad(2)))

        'Side Location sets up just where on the side of the Searh Radius box is 
        'the Point of Intersection of the Drift
        'ie.  In 4SrchCgAreaNew for Side Loc SEC6 the location is just to the
        'right of the ISS
        For i = 1 To 2
            'Extract New Search Center Lat/Long to Decimal Degrees values
            DriftLat(i) = modFunctions.ConvLatDegDec(Mid(SearchCent(i), 1, 9))

            If Mid(SearchCent(i), 9, 1) = "S" Then DriftLat(i) = DriftLat(i) * -1

            DriftLong(i) = modFunctions.ConvLonDegDec(Mid(SearchCent(i), 12, Len(SearchCent(i)) - 12))
            If Mid(SearchCent(i), 21, 1) = "W" Then DriftLong(i) = DriftLong(i) * -1
        Next i
        Dim SmSidepts(2) As Single

        'Shortest Drift Side Radius is always applied against the shortest side of the 
        'search box. If the side to which the Shortest Drift Side Radius is equal to or
        'less than the distance that the reported position is from the datum of a side,
        'then the Shortest Drift Side Radius is applied without any modifications.
        'Subtract the difference in Shortest Drift Side Radius and the radius of the 
        'side from the Shortest Drift Side Radius.
        'Apply this product to the opposite side.
        'Side Radius[short side] = IF(Shortest Drift Side Radius <= 
        'Distance from Datum of Short Side to the reported position[short side], 
        '1)Shortest Drift Side Radius, 
        '2)(Shortest Drift Side Radius - (Reported Posisition Dist from Datum - Radius 
        'of Datum Side) * Less Drift Side Percentage)

        If SmSide = 1 Then
            SmSidepts(1) = modFunctions.Distance(DatumLat(2), DatumLat(1), DatumLong(2), DatumLong(1))
            SmSidepts(2) = modFunctions.Distance(DatumLat(2), DatumLat(3), DatumLong(2), DatumLong(3))
            If SmSidepts(2) >= SmSidepts(1) Then
                SideRad(1) = modFunctions.SrchRad_Overlap_Dist(DatumLat(3), modFunctions.DegToRad(DriftLat(1)), DatumLong(3), modFunctions.DegToRad(DriftLong(1)), SearchRadius(3), SrchCg(1))
                SrchCg(1) = SrchCg(1) + (SideRad(1) * Perc(1))
            Else
                SideRad(1) = modFunctions.SrchRad_Overlap_Dist(DatumLat(1), modFunctions.DegToRad(DriftLat(1)), DatumLong(1), modFunctions.DegToRad(DriftLong(1)), SearchRadius(1), SrchCg(1) - 0.2)
            End If
            SearchCent(1) = modFunctions.BrgDistToCoord(modFunctions.DegToRad(DriftLat(1)), modFunctions.DegToRad(DriftLong(1)), modFunctions.DegToRad(modFunctions.RevBrg(DistBrg(3))), modFunctions.DistNMtoRad(SideRad(1) * 2))

        Else
            SmSidepts(1) = modFunctions.Distance(DatumLat(1), DatumLat(2), DatumLong(1), DatumLong(2))
            SmSidepts(2) = modFunctions.Distance(DatumLat(1), DatumLat(4), DatumLong(1), DatumLong(4))
            If SmSidepts(2) >= SmSidepts(1) Then
                SideRad(1) = modFunctions.SrchRad_Overlap_Dist(DatumLat(4), modFunctions.DegToRad(DriftLat(2)), DatumLong(4), modFunctions.DegToRad(DriftLong(2)), SearchRadius(4), SrchCg(2))
                SrchCg(2) = SrchCg(2) + (SideRad(1) * Perc(1))
            Else
                SideRad(1) = modFunctions.SrchRad_Overlap_Dist(DatumLat(2), modFunctions.DegToRad(DriftLat(2)), DatumLong(2), modFunctions.DegToRad(DriftLong(2)), SearchRadius(2), SrchCg(2))
            End If

            SearchCent(2) = modFunctions.BrgDistToCoord(modFunctions.DegToRad(DriftLat(2)), modFunctions.DegToRad(DriftLong(2)), modFunctions.DegToRad(DistBrg(3)), modFunctions.DistNMtoRad(SideRad(1) * 2))

        End If

        ' Convert search center on side with lesser radius to degrees and 
        ' recalculate bearing & distance to opposite side

        If SmSide > 0 Then
            'Extract Drifted Search Center Lat/Long to Decimal Degrees Values
            DriftLat(SmSide) = modFunctions.ConvLatDegDec(Mid(SearchCent(SmSide), 1, 9))
            If Mid(SearchCent(SmSide), 9, 1) = "S" Then DriftLat(SmSide) = DriftLat(SmSide) * -1
            DriftLong(SmSide) = modFunctions.ConvLonDegDec(Mid(SearchCent(SmSide), 12, Len(SearchCent(SmSide)) - 12))
            If Mid(SearchCent(SmSide), 21, 1) = "W" Then DriftLong(SmSide) = DriftLong(SmSide) * -1
        End If

        'Calculate Drifted Search Center Bearing & Distance to Coordinates Function using
        'Reported Position and Search Box Side Radius.
        DatBrg = modFunctions.BrgPtToPt(modFunctions.DegToRad(DriftLat(1)), modFunctions.DegToRad(DriftLat(2)), modFunctions.DegToRad(DriftLong(1)), modFunctions.DegToRad(DriftLong(2)))

        Route = modFunctions.DriftedRoute(modFunctions.DegToRad(DriftLat(1)), modFunctions.DegToRad(DriftLong(1)), modFunctions.DegToRad(DriftLat(2)), modFunctions.DegToRad(DriftLong(2)), SrchCg(1), SrchCg(2), DatBrg, Request)
        DatumLat(5) = modFunctions.DegToRad(DriftLat(1))
        DatumLat(6) = modFunctions.DegToRad(DriftLat(2))
        DatumLong(5) = modFunctions.DegToRad(DriftLong(1))
        DatumLong(6) = modFunctions.DegToRad(DriftLong(2))
        SearchRad_New(1) = SrchCg(1)
        SearchRad_New(2) = SrchCg(2)
        DriftLine(5) = DatBrg

        Return Route

    End Function

    Private Sub txtDTG_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDTG.LostFocus

        'Check entered date and insert "/"
        modFunctions.CheckDate(sender.text, sender)

    End Sub

    Private Sub txtDTG_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDTG.TextChanged
        ' The title is refreshed only once Processed has been set, so edits made before that leave
        ' it unchanged.
        If Processed = True Then
            Call SetTitle()
        End If
    End Sub

End Class
