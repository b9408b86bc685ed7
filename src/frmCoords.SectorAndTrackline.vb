Imports System.IO

Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sector search's counterpart of WPTStoTXT: 1 text file, 2 mapping file (in the wizard the
    ''' temporary mapping file, the map viewer and the solution PDF), 3 PDF, 4 PrtCoords, 5 GPX,
    ''' 6 the allocation fields. Legs are 2 × TrkSpace apart at the rim, as DrawSector and TotalLegs.
    ''' </summary>
    Public Sub SectorWPTStoFile(ByVal FileType As Integer)
        Dim FileWpts, FileWrite As String
        Dim FileS As StreamWriter
        ' cmbSectorTurn's index goes to SectorWPT unchanged as its turn argument, and every case
        ' uses the same Turn.
        Dim Turn As Integer = cmbSectorTurn.SelectedIndex
        Select Case FileType
            Case 1
                ' Every case asks SectorWPT for the same pattern and changes only the last
                ' argument, so the outputs differ only in the text format SectorWPT returns for
                ' that mode.
                FileWpts = SectorWPT(SearchRadius, DatumLat, DatumLong, TrkSpace * 2, SA_Orientation, Turn, 1)
                SaveFileDialog1.Filter = "SAR Calculator files (*.txt)|*.txt"
                SaveFileDialog1.FilterIndex = 2
                SaveFileDialog1.RestoreDirectory = True
                SaveFileDialog1.FileName = "Sector Search Waypoints.txt"
                If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Passing False for append means an existing file of the chosen name is
                    ' overwritten, not added to.
                    FileS = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                    FileS.WriteLine("Sector Search Waypoints")
                    FileS.WriteLine(FileWpts)
                    FileS.Close()
                    MsgBox("Your Waypoints file has been created.", MsgBoxStyle.Information, "SAR Calculator")
                End If
            Case 2
                FileWpts = SectorWPT(SearchRadius, DatumLat, DatumLong, TrkSpace * 2, SA_Orientation, Turn, 2)
                For i As Integer = 1 To 4
                    ' FileWrite starts as Nothing, which & treats as empty. The four corners are
                    ' joined with line breaks but get none after the fourth, since WriteLine ends
                    ' that line.
                    FileWrite &= CnrCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i)
                    If i < 4 Then FileWrite &= vbNewLine
                Next
                Dim MapFile As String
                ' In the wizard the file always goes to the fixed Temp\Wizard.scm path without a
                ' dialog, replacing any earlier one. The Temp folder is created first so the
                ' writer does not fail on a missing directory.
                If WizardActive = True Then
                    MapFile = SARC_Map_Path & "\Temp\Wizard.scm"
                    If Not Directory.Exists(SARC_Map_Path & "\Temp") Then Directory.CreateDirectory(SARC_Map_Path & "\Temp")
                Else
                    SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
                    SaveFileDialog1.FilterIndex = 2
                    SaveFileDialog1.RestoreDirectory = True
                    SaveFileDialog1.FileName = "Search Area Mapping File.scm"
                    If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                    MapFile = SaveFileDialog1.FileName
                End If
                FileS = My.Computer.FileSystem.OpenTextFileWriter(MapFile, False)
                ' The mapping file is a title line, the area text, the four corner lines and then
                ' the waypoint lines, in that order.
                FileS.WriteLine("Sector Search Waypoints")
                FileS.WriteLine(lblArea.Text)
                FileS.WriteLine(FileWrite)
                FileS.WriteLine(FileWpts)
                FileS.Close()
                If WizardActive = True Then
                    Try
                        ' The viewer gets at most 10 seconds before the PDF step goes on, whether
                        ' or not it has exited. Any error starting or waiting on it is swallowed,
                        ' so the PDF is still made.
                        Dim mapprocess As Process = Process.Start(SARC_Map_Path & "\SARC_Map.exe")
                        mapprocess.WaitForExit(10000)
                    Catch ex As Exception
                    End Try
                    ' The solution PDF is built from a fresh mode-1 call, the same text the
                    ' waypoint text file gets.
                    SolutionPDF(SectorWPT(SearchRadius, DatumLat, DatumLong, TrkSpace * 2, SA_Orientation, Turn, 1))
                Else
                    MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
                End If
            Case 3
                ' FileWpts is used only outside the wizard. Inside it, the call to case 2 writes
                ' the mapping file and builds the PDF from mode-1 text instead.
                FileWpts = SectorWPT(SearchRadius, DatumLat, DatumLong, TrkSpace * 2, SA_Orientation, Turn, 3)
                ' The wizard's solution goes through the mapping file and the map snapshot first.
                If WizardActive = True Then SectorWPTStoFile(2) Else WPTStoPDF(FileWpts)
            Case 4
                ' No file or dialog here: the mode-4 text is only stored in PrtCoords for other
                ' code to read.
                PrtCoords = SectorWPT(SearchRadius, DatumLat, DatumLong, TrkSpace * 2, SA_Orientation, Turn, 4)
            Case 5
                FileWpts = SectorWPT(SearchRadius, DatumLat, DatumLong, TrkSpace * 2, SA_Orientation, Turn, 5)
                SaveFileDialog1.Filter = "SAR Calculator files (*.gpx)|*.gpx"
                SaveFileDialog1.FilterIndex = 2
                SaveFileDialog1.RestoreDirectory = True
                If WizardActive = True Then SaveFileDialog1.FileName = "Solution Sector Search.gpx" Else SaveFileDialog1.FileName = "Sector Search.gpx"
                If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then GPX_File(SaveFileDialog1.FileName, FileWpts, "Sector Search")
            Case 6
                For i As Integer = 1 To 4
                    ' Unlike case 2, each corner here ends with a line break, so the waypoints
                    ' appended after them start on their own line.
                    FileWrite &= CnrCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i) & vbNewLine
                Next
                frmAllocation.AllocWPTs = SectorWPT(SearchRadius, DatumLat, DatumLong, TrkSpace * 2, SA_Orientation, Turn, 6)
                ' AllocGPX holds four corner lines followed by the waypoint lines, the same layout
                ' TL_Output's mode 2 gives for the trackline.
                frmAllocation.AllocGPX = FileWrite & SectorWPT(SearchRadius, DatumLat, DatumLong, TrkSpace * 2, SA_Orientation, Turn, 5)
        End Select
    End Sub

    ''' <summary>The trackline search, Standard style: the first leg on the route, each further leg a track space farther to the turn side.</summary>
    Public Function Trackline(ByVal Mode As Integer) As String
        Dim Offsets(NoOfLegs - 1) As Double
        For k As Integer = 0 To NoOfLegs - 1
            ' Offsets grow away from the route, so 3 legs at TrkSpace 2 give 0, 2 and 4.
            Offsets(k) = k * TrkSpace
        Next
        Return TL_Output(Mode, Offsets)
    End Function

    ''' <summary>The trackline search, Offset style: the legs a track space apart, centred on the route, moving to the turn side.</summary>
    Public Function Trackline_Offset(ByVal Mode As Integer) As String
        Dim Offsets(NoOfLegs - 1) As Double
        For k As Integer = 0 To NoOfLegs - 1
            ' The / is floating division, so the offsets are symmetric about zero: 3 legs at
            ' spacing 2 give -2, 0, 2, and 4 legs give -3, -1, 1, 3. TL_Output puts the negative
            ' ones on the other side.
            Offsets(k) = (k - (NoOfLegs - 1) / 2) * TrkSpace
        Next
        Return TL_Output(Mode, Offsets)
    End Function

    ''' <summary>
    ''' Builds the legs from TLRoute (X latitude, Y longitude, radians): leg k is the route moved
    ''' Offsets(k) NM sideways (to the right for cmbTLTurn 1, else the left), every second leg flown
    ''' back, and writes them out as Mode asks (see Trackline's callers).
    ''' </summary>
    Private Function TL_Output(ByVal Mode As Integer, ByVal Offsets() As Double) As String
        Dim Side As Integer = If(cmbTLTurn.SelectedIndex = 1, 90, -90)
        Dim Pts As New List(Of PointF)
        ' TLRoute needs at least two points, because the first point's bearing is taken towards
        ' TLRoute(1).
        Dim N As Integer = TLRoute.Length
        For k As Integer = 0 To Offsets.Length - 1
            Dim Leg As New List(Of PointF)
            For i As Integer = 0 To N - 1
                ' The offset is square to the mean of the legs meeting at the point.
                Dim BrgIn As Double = If(i > 0, BrgPtToPt(TLRoute(i - 1).X, TLRoute(i).X, TLRoute(i - 1).Y, TLRoute(i).Y), BrgPtToPt(TLRoute(0).X, TLRoute(1).X, TLRoute(0).Y, TLRoute(1).Y))
                ' The last point has no outgoing segment, so BrgOut equals BrgIn and the turn
                ' there is 0.
                Dim BrgOut As Double = If(i < N - 1, BrgPtToPt(TLRoute(i).X, TLRoute(i + 1).X, TLRoute(i).Y, TLRoute(i + 1).Y), BrgIn)
                ' Brings the turn into -180 to 180: BrgIn 350 and BrgOut 10 give (10 - 350 + 540)
                ' Mod 360 - 180 = 20, not -340.
                Dim Turn As Double = ((BrgOut - BrgIn + 540) Mod 360) - 180
                ' Adding half the turn gives the bisector of the two segments (350 + 10 = 360
                ' above), and Side puts the point square to it. Math.Sign sends a negative offset
                ' to the opposite side.
                Dim Brg As Double = BrgIn + Turn / 2 + Side * Math.Sign(Offsets(k))
                ' Dividing by the cosine of the half-turn keeps the leg at the full offset from
                ' both segments at a corner: offset 2 at a 60 degree turn gives 2 / cos 30, about
                ' 2.31 NM. Offset 0 gives 0, so that leg lies on the route.
                Dim Dist As Double = Math.Abs(Offsets(k)) / Math.Cos(DegToRad(Turn / 2))
                ' The returned point is comma-separated text, latitude then longitude. Val parses
                ' it without regard to culture, and it is stored as Single.
                Dim P() As String = BrgDistToSrchLegWpt(TLRoute(i).X, TLRoute(i).Y, DegToRad(Brg), DistNMtoRad(Dist)).Split(","c)
                Leg.Add(New PointF(CSng(Val(P(0))), CSng(Val(P(1)))))
            Next
            ' Reversing every odd leg makes the track run back and forth, so each leg begins at
            ' the end of the route where the previous leg finished.
            If k Mod 2 = 1 Then Leg.Reverse()
            Pts.AddRange(Leg)
        Next
        Dim NM As Single
        For i As Integer = 1 To Pts.Count - 1
            ' The length sums every hop between consecutive waypoints, so it includes the
            ' crossings from one leg to the next as well as the legs.
            NM += DistRadtoNM(Distance(Pts(i - 1).X, Pts(i).X, Pts(i - 1).Y, Pts(i).Y))
        Next
        Dim Coords, Decimals, Labelled As String
        For i As Integer = 0 To Pts.Count - 1
            Dim Pos As String = ConvLatDecDeg(RadToDeg(Pts(i).X)) & "  " & ConvLonDecDeg(RadToDeg(Pts(i).Y))
            Coords &= Pos & vbNewLine
            Decimals &= RadToDeg(Pts(i).X) & " " & RadToDeg(Pts(i).Y) & vbNewLine
            ' Numbers 1 to 9 get one more space than 10 and above, so the positions line up: "WPT
            ' 9:    " and "WPT 10:   ".
            Labelled &= "WPT " & (i + 1) & ":" & If(i + 1 > 9, "   ", "    ") & Pos & vbNewLine
        Next
        Select Case Mode
            Case 1
                ' Mode 1 keeps the waypoints in radians in TLWPTS and returns the total length, so
                ' 1234.56 becomes "1,234.6".
                TLWPTS = Pts.ToArray()
                Return Format(NM, "#,##0.0")
            Case 2
                ' The box spans every waypoint of every leg, not only the route.
                Dim MinLat As Double = Pts.Min(Function(p) p.X), MaxLat As Double = Pts.Max(Function(p) p.X)
                Dim MinLon As Double = Pts.Min(Function(p) p.Y), MaxLon As Double = Pts.Max(Function(p) p.Y)
                frmAllocation.AllocWPTs = Coords
                ' The box corners go out as min-min, max-min, max-max, min-max (latitude then
                ' longitude, in degrees), followed by every waypoint in decimal degrees.
                frmAllocation.AllocGPX = RadToDeg(MinLat) & " " & RadToDeg(MinLon) & vbNewLine & RadToDeg(MaxLat) & " " & RadToDeg(MinLon) & vbNewLine &
                    RadToDeg(MaxLat) & " " & RadToDeg(MaxLon) & vbNewLine & RadToDeg(MinLat) & " " & RadToDeg(MaxLon) & vbNewLine & Decimals
            Case 3
                SaveFileDialog1.Filter = "SAR Calculator files (*.gpx)|*.gpx"
                SaveFileDialog1.FilterIndex = 2
                SaveFileDialog1.RestoreDirectory = True
                SaveFileDialog1.FileName = "Trackline Search.gpx"
                If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then GPX_File(SaveFileDialog1.FileName, Decimals, "Trackline")
            Case 4
                WPTStoPDF(Labelled)
            Case 5
                ' The length follows the last coordinate line with no thousands separator, so it
                ' is the final line of the text.
                Return Coords & Format(NM, "0.0")
            Case 6
                SaveFileDialog1.Filter = "SAR Calculator files (*.txt)|*.txt"
                SaveFileDialog1.FilterIndex = 2
                SaveFileDialog1.RestoreDirectory = True
                SaveFileDialog1.FileName = "Trackline Waypoints.txt"
                If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim FileS As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                    FileS.WriteLine("Trackline Search Waypoints")
                    FileS.WriteLine(Labelled)
                    FileS.Close()
                    MsgBox("Your Waypoints file has been created.", MsgBoxStyle.Information, "SAR Calculator")
                End If
        End Select
        ' Every mode other than 1 and 5 ends here with an empty string.
        Return ""
    End Function

    ''' <summary>
    ''' The route-buffer area: the route from RteCoordsX/Y(1) to (2), its start moved back Buffer(2)
    ''' and its end on Buffer(3), widened Buffer(1) either side; the four corners go to DriftedRouteArea.
    ''' </summary>
    Public Sub RouteBuffer()
        Dim Lat(2), Lon(2) As Double
        For r As Integer = 1 To 2
            ' Each stored coordinate is fixed-width text: the first 8 characters of the latitude
            ' and 9 of the longitude hold the value, and the next character is the hemisphere
            ' letter. Index 0 of Lat and Lon is unused.
            Lat(r) = DegToRad(ConvLatDegDec(Mid(RteCoordsX(r), 1, 8)))
            Lon(r) = DegToRad(ConvLonDegDec(Mid(RteCoordsY(r), 1, 9)))
            ' S and W make the radian value negative, and any other letter leaves it positive.
            If Mid(RteCoordsX(r), 9, 1) = "S" Then Lat(r) *= -1
            If Mid(RteCoordsY(r), 10, 1) = "W" Then Lon(r) *= -1
        Next
        ' Assigning to an Integer rounds the bearing to a whole degree, half to even.
        Dim Brg As Integer = BrgPtToPt(Lat(1), Lat(2), Lon(1), Lon(2))
        ' The start is pushed back along the reverse bearing by Buffer(2) NM and the end forward
        ' by Buffer(3). Val gives 0 for a blank or non-numeric entry, which leaves that end on the
        ' route point.
        Dim P1() As String = BrgDistToSrchLegWpt(Lat(1), Lon(1), DegToRad(RevBrg(Brg)), DistNMtoRad(Val(Buffer(2)))).Split(","c)
        Dim P2() As String = BrgDistToSrchLegWpt(Lat(2), Lon(2), DegToRad(Brg), DistNMtoRad(Val(Buffer(3)))).Split(","c)
        Dim Width As Single = DistNMtoRad(Val(Buffer(1)))
        ' The corners run start and end on the -90 side, then end and start on the +90 side, so
        ' they trace the rectangle around its edge, each on its own line.
        Dim Corners As String = BrgDistToDeg(Val(P1(0)), Val(P1(1)), DegToRad(CreepBrg(Brg, -90)), Width) & vbNewLine &
            BrgDistToDeg(Val(P2(0)), Val(P2(1)), DegToRad(CreepBrg(Brg, -90)), Width) & vbNewLine &
            BrgDistToDeg(Val(P2(0)), Val(P2(1)), DegToRad(CreepBrg(Brg, 90)), Width) & vbNewLine &
            BrgDistToDeg(Val(P1(0)), Val(P1(1)), DegToRad(CreepBrg(Brg, 90)), Width) & vbNewLine
        ' DriftedRouteArea receives the corner text together with the whole-degree route bearing.
        DriftedRouteArea(Corners, Brg)
    End Sub
End Class
