' Exports the current search area in one of six forms chosen by FileType: a text waypoint file, a
' mapping file (or, with the wizard active, a temporary mapping file plus map launch and a
' solution PDF), a PDF, the PrtCoords string, a GPX file, or the two allocation strings on
' frmAllocation. The geometry comes from one of three branches: parallel legs laid out from the
' datum when not Bounded and CoordType <= 3, legs across the four manual corners when not Bounded
' and CoordType > 3, and the bare four-corner box when Bounded. Every branch reads module-level
' state (datum, radius, orientation, track spacing, StartWpt, ManCoordsX/ManCoordsY), so
' RefreshCoords runs first to bring the corner arrays in line with those values. Leg text is built
' by SearchLegs, ManualSearchLegs or TrapezoidPSearchLegs, whose last argument picks the output
' format and matches FileType in every call except the PDF paths, which ask for format 1.
Imports System.Math
Imports System.IO

Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FileType 1 = text file, 2 = mapping file, 3 = PDF, 4 = fill PrtCoords, 5 = GPX, 6 =
    ''' allocation strings; any other value writes nothing. Each FileType test is a separate If, so
    ''' exactly one block runs per call.
    ''' </summary>
    Public Sub WPTStoTXT(ByVal FileType As Integer)
        ' FileWpts holds waypoint or corner text, FileWrite the four corner lines for mapping and
        ' allocation output, and FilePtG the wizard's temporary mapping file path.
        Dim FileWpts, FileWrite, FilePtG As String
        Dim FileS As StreamWriter
        ' WptC and WptD hold one corner's decimal latitude and longitude when box corners are
        ' parsed for GPX and allocation output.
        Dim WptC, WptD, Cordinates As String
        ' Must run before any branch, because all three geometry branches read ManCoordsX and
        ' ManCoordsY.
        RefreshCoords() 'Refreshes the Manual Coords array given the module variable values
        'Decides whether it is a Bounded Area or Parallel Leg wpts
        If Bounded = False Then
            ' CoordType 1 to 3 lays legs out from the datum and radius; higher values use the four
            ' manual corners instead.
            If CoordType <= 3 Then
                'Parallel Leg Mode
                Dim Wpts As String
                ' BoxO marks the second set of start options (StartWpt 5 to 8), which flips the
                ' leg pattern below.
                Dim BoxO As Boolean
                'need to setup start point, datum, dirn and orientation
                ' A local copy: the form's start point stays as chosen for the diagram and later exports.
                Dim StartWpt As Integer = Me.StartWpt
                ' Values 5 to 8 reuse corners 1 to 4 with BoxO set; for example StartWpt 6 becomes
                ' corner 2 (NE) with BoxO True.
                If StartWpt > 4 Then BoxO = True : StartWpt -= 4
                Dim FirstW, LastW As Integer
                Dim errval, Testy As Double
                ' FirstW is SA_Orientation turned through 0, 90, 180 or 270 by CreepBrg according
                ' to the start corner; LastW starts at 90 for every corner and only its sign
                ' changes later. A value outside 1 to 4 here leaves both at 0.
                Select Case StartWpt
                    Case 1 'NW
                        FirstW = SA_Orientation
                        LastW = 90
                    Case 2 'NE
                        FirstW = CreepBrg(SA_Orientation, 90)
                        LastW = 90
                    Case 3 'SE
                        FirstW = CreepBrg(SA_Orientation, 180)
                        LastW = 90
                    Case 4 'SW
                        FirstW = CreepBrg(SA_Orientation, 270)
                        LastW = 90
                End Select
                ' The second start set turns the first leg through a further 90 with CreepBrg and
                ' negates LastW to -90.
                If BoxO = True Then FirstW = CreepBrg(FirstW, 90) : LastW *= -1
                'This creates the Waypoints
                Wpts = SrchLegWPT1(DatumLat, DatumLong, SearchRadius, SA_Orientation, StartWpt)
                ' The string is split at its last comma into errval (the text before it) and Testy
                ' (the text after it). With no comma both stay 0. Val reads each side's "." as
                ' the decimal point, as Str wrote it.
                For i As Integer = 1 To Len(Wpts)
                    ' Because the loop does not stop at the first comma, each later comma
                    ' overwrites both values. Val stops reading at any comma, so for "1.2,3.4,5.6"
                    ' errval becomes 1.2 (from "1.2,3.4") and Testy 5.6.
                    If Mid(Wpts, i, 1) = "," Then
                        errval = Val(Mid(Wpts, 1, i - 1))
                        Testy = Val(Mid(Wpts, i + 1, Len(Wpts) - i))
                    End If
                Next
                ' The leg length passed is twice SearchRadius; errval and Testy serve as the start
                ' position for the legs.
                If FileType = 1 Then
                    FileWpts = SearchLegs(errval, Testy, FirstW, SearchRadius * 2, TrkSpace, LastW, 1)
                    SaveFileDialog1.Filter = "SAR Calculator files (*.txt)|*.txt"
                    SaveFileDialog1.FilterIndex = 2
                    SaveFileDialog1.RestoreDirectory = True
                    SaveFileDialog1.FileName = "Search Area Waypoints.txt"
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' False opens the writer in overwrite mode, so an existing file with the
                        ' chosen name is replaced.
                        FileS = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                        FileS.WriteLine("Parallel Search Waypoints")
                        FileS.WriteLine(FileWpts)
                        FileS.Close()
                        MsgBox("Your Waypoints file has been created.", MsgBoxStyle.Information, "SAR Calculator")
                    End If
                End If
                ' The mapping text is built in format 2 before the wizard test, so both the dialog
                ' path and the wizard path write the same waypoint text.
                If FileType = 2 Then
                    FileWpts = SearchLegs(errval, Testy, FirstW, SearchRadius * 2, TrkSpace, LastW, 2)
                    ' With the wizard active there is no save dialog; control jumps to the fixed
                    ' temporary file path below.
                    If WizardActive = True Then GoTo WIZARDT
                    SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
                    SaveFileDialog1.FilterIndex = 2
                    SaveFileDialog1.RestoreDirectory = True
                    SaveFileDialog1.FileName = "Search Area Mapping File.scm"
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        FileS = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                        FileS.WriteLine("Parallel Search Waypoints")
                        ' Mapping file layout: header line, the area label text, four corner
                        ' lines, then the waypoint text.
                        FileS.WriteLine(lblArea.Text)
                        ' With AllowOrientate the corners are computed by CnrCoords from the
                        ' datum, radius and orientation; otherwise the manual corners are
                        ' converted from radians to degrees.
                        If AllowOrientate = True Then
                            For i As Integer = 1 To 4
                                FileWrite += CnrCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i)
                                ' No newline after the fourth corner, so the WriteLine below ends
                                ' the corner block without leaving a blank line before the
                                ' waypoints.
                                If i < 4 Then FileWrite &= vbNewLine
                            Next
                        Else
                            For i As Integer = 1 To 4
                                FileWrite &= RadToDeg(ManCoordsX(i)) & ", " & RadToDeg(ManCoordsY(i))
                                If i < 4 Then FileWrite &= vbNewLine
                            Next
                        End If
                        FileS.WriteLine(FileWrite)
                        FileS.WriteLine(FileWpts)
                        FileS.Close()
                        MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
                    End If
                    ' Stops the dialog path here so it never falls into the wizard code under the
                    ' label.
                    Exit Sub
WIZARDT:
                    FilePtG = SARC_Map_Path & "\Temp\Wizard.scm"
                    ' If the temporary folder cannot be created, control jumps to MISSREF,
                    ' skipping the mapping file and map launch but still producing the PDF.
                    If System.IO.Directory.Exists(SARC_Map_Path & "\Temp") = False Then
                        Try
                            System.IO.Directory.CreateDirectory(SARC_Map_Path & "\Temp")
                        Catch ex As Exception
                            GoTo MISSREF
                        End Try
                    End If
                    ' FileWrite is still empty here, because the corner loops in the dialog block
                    ' were skipped by the jump.
                    FileS = My.Computer.FileSystem.OpenTextFileWriter(FilePtG, False)
                    FileS.WriteLine("Parallel Search Waypoints")
                    FileS.WriteLine(lblArea.Text)
                    If AllowOrientate = True Then
                        For i As Integer = 1 To 4
                            FileWrite += CnrCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i)
                            If i < 4 Then FileWrite &= vbNewLine
                        Next
                    Else
                        For i As Integer = 1 To 4
                            FileWrite &= RadToDeg(ManCoordsX(i)) & ", " & RadToDeg(ManCoordsY(i))
                            If i < 4 Then FileWrite &= vbNewLine
                        Next
                    End If
                    FileS.WriteLine(FileWrite)
                    FileS.WriteLine(FileWpts)
                    FileS.Close()
                    Try
                        ' Launches the map program and blocks for at most 10000 ms (10 seconds)
                        ' for it to exit. Any exception, such as a missing executable, is
                        ' swallowed so the PDF step still runs.
                        Dim mapprocess As Process = Process.Start(SARC_Map_Path & "\SARC_Map.exe")
                        mapprocess.WaitForExit(10000)
                    Catch ex As Exception
                    End Try
                    FileWpts = ""
MISSREF:
                    ' The PDF is built from format-1 legs, the same format as the text export, not
                    ' from the format-2 mapping text.
                    FileWpts = SearchLegs(errval, Testy, FirstW, SearchRadius * 2, TrkSpace, LastW, 1)
                    'outputs the pdf of the search plan
                    SolutionPDF(FileWpts)
                    Exit Sub
                End If
                If FileType = 3 Then
                    FileWpts = SearchLegs(errval, Testy, FirstW, SearchRadius * 2, TrkSpace, LastW, 1)
                    ' No save dialog here; WPTStoPDF receives the format-1 leg text directly.
                    WPTStoPDF(FileWpts)
                End If
                If FileType = 4 Then
                    ' Only stores the format-4 legs in PrtCoords; nothing is written or shown in
                    ' this method.
                    PrtCoords = SearchLegs(errval, Testy, FirstW, SearchRadius * 2, TrkSpace, LastW, 4)
                End If
                If FileType = 5 Then
                    FileWpts = SearchLegs(errval, Testy, FirstW, SearchRadius * 2, TrkSpace, LastW, 5)
                    'write to a GPX file
                    SaveFileDialog1.Filter = "SAR Calculator files (*.gpx)|*.gpx"
                    SaveFileDialog1.FilterIndex = 2
                    SaveFileDialog1.RestoreDirectory = True
                    ' The wizard changes only the suggested file name; the dialog and GPX content
                    ' are the same.
                    If WizardActive = True Then SaveFileDialog1.FileName = "Solution Parallel Leg Search.gpx" Else SaveFileDialog1.FileName = "Parallel Leg Search.gpx"
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        GPX_File(SaveFileDialog1.FileName, FileWpts, "Parallel Leg")
                        ' Cleared once GPX_File has used it; if the dialog is cancelled the text
                        ' is left as built.
                        FileWpts = ""
                    End If
                End If
                ' Each corner line here ends in a newline, so in AllocGPX the format-5 legs start
                ' on a fresh line after the fourth corner.
                If FileType = 6 Then
                    If AllowOrientate = True Then
                        For i As Integer = 1 To 4
                            FileWrite &= CnrCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i) & vbNewLine
                        Next
                    Else
                        For i As Integer = 1 To 4
                            FileWrite &= RadToDeg(ManCoordsX(i)) & ", " & RadToDeg(ManCoordsY(i))
                            FileWrite &= vbNewLine
                        Next
                    End If
                    ' AllocWPTs receives the format-6 legs alone; AllocGPX receives the corner
                    ' block followed by the format-5 legs.
                    frmAllocation.AllocWPTs = SearchLegs(errval, Testy, FirstW, SearchRadius * 2, TrkSpace, LastW, 6)
                    frmAllocation.AllocGPX = FileWrite & SearchLegs(errval, Testy, FirstW, SearchRadius * 2, TrkSpace, LastW, 5)
                End If
            Else
                'set up start points, one of four possible points plus searchbearing, one of edge bearings, length, search size
                Dim BoxO As Boolean
                'Need Start Point, Lengths, Search Bearing, Search Spacing, Edge Bearings
                Dim SPoint As New PointF
                Dim EPoint As New PointF
                Dim SrBrg, EdgeBrg As Double
                Dim DistEWNM, DistFromSNM, MinorD As Single
                'now SrBrg available so points in the right order and then do the sides etc
                Select Case StartWpt
                    Case 1
                        BoxO = False
                        SPoint.X = ManCoordsX(1)
                        SPoint.Y = ManCoordsY(1)
                        EPoint.X = ManCoordsX(2)
                        EPoint.Y = ManCoordsY(2)
                        ' BrgPtToPt and Distance take both X values first and then both Y values,
                        ' not point by point.
                        SrBrg = BrgPtToPt(ManCoordsX(1), ManCoordsX(4), ManCoordsY(1), ManCoordsY(4))
                        EdgeBrg = BrgPtToPt(ManCoordsX(2), ManCoordsX(3), ManCoordsY(2), ManCoordsY(3))
                        DistEWNM = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(4), ManCoordsY(1), ManCoordsY(4)))
                        DistFromSNM = DistRadtoNM(Distance(ManCoordsX(2), ManCoordsX(3), ManCoordsY(2), ManCoordsY(3)))
                        ' MinorD takes the larger of the two side lengths; for example sides of
                        ' 5.2 NM and 4.8 NM give 5.2.
                        If DistEWNM >= DistFromSNM Then MinorD = DistEWNM Else MinorD = DistFromSNM
                    Case 2
                        BoxO = True
                        SPoint.X = ManCoordsX(2)
                        SPoint.Y = ManCoordsY(2)
                        EPoint.X = ManCoordsX(3)
                        EPoint.Y = ManCoordsY(3)
                        SrBrg = BrgPtToPt(ManCoordsX(2), ManCoordsX(1), ManCoordsY(2), ManCoordsY(1))
                        EdgeBrg = BrgPtToPt(ManCoordsX(3), ManCoordsX(4), ManCoordsY(3), ManCoordsY(4))
                        DistEWNM = DistRadtoNM(Distance(ManCoordsX(2), ManCoordsX(1), ManCoordsY(2), ManCoordsY(1)))
                        DistFromSNM = DistRadtoNM(Distance(ManCoordsX(3), ManCoordsX(4), ManCoordsY(3), ManCoordsY(4)))
                        If DistEWNM >= DistFromSNM Then MinorD = DistEWNM Else MinorD = DistFromSNM
                    Case 3
                        BoxO = False
                        SPoint.X = ManCoordsX(3)
                        SPoint.Y = ManCoordsY(3)
                        EPoint.X = ManCoordsX(4)
                        EPoint.Y = ManCoordsY(4)
                        SrBrg = BrgPtToPt(ManCoordsX(3), ManCoordsX(2), ManCoordsY(3), ManCoordsY(2))
                        EdgeBrg = BrgPtToPt(ManCoordsX(4), ManCoordsX(1), ManCoordsY(4), ManCoordsY(1))
                        DistEWNM = DistRadtoNM(Distance(ManCoordsX(3), ManCoordsX(2), ManCoordsY(3), ManCoordsY(2)))
                        DistFromSNM = DistRadtoNM(Distance(ManCoordsX(4), ManCoordsX(1), ManCoordsY(4), ManCoordsY(1)))
                        If DistEWNM >= DistFromSNM Then MinorD = DistEWNM Else MinorD = DistFromSNM
                    Case 4
                        BoxO = True
                        SPoint.X = ManCoordsX(4)
                        SPoint.Y = ManCoordsY(4)
                        EPoint.X = ManCoordsX(1)
                        EPoint.Y = ManCoordsY(1)
                        SrBrg = BrgPtToPt(ManCoordsX(4), ManCoordsX(3), ManCoordsY(4), ManCoordsY(3))
                        EdgeBrg = BrgPtToPt(ManCoordsX(1), ManCoordsX(2), ManCoordsY(1), ManCoordsY(2))
                        DistEWNM = DistRadtoNM(Distance(ManCoordsX(4), ManCoordsX(3), ManCoordsY(4), ManCoordsY(3)))
                        DistFromSNM = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(2), ManCoordsY(1), ManCoordsY(2)))
                        If DistEWNM >= DistFromSNM Then MinorD = DistEWNM Else MinorD = DistFromSNM
                    Case 5
                        ' Case 5 starts at corner 1 like case 1, but searches toward corner 2 and
                        ' ends at corner 4.
                        BoxO = True
                        SPoint.X = ManCoordsX(1)
                        SPoint.Y = ManCoordsY(1)
                        EPoint.X = ManCoordsX(4)
                        EPoint.Y = ManCoordsY(4)
                        SrBrg = BrgPtToPt(ManCoordsX(1), ManCoordsX(2), ManCoordsY(1), ManCoordsY(2))
                        EdgeBrg = BrgPtToPt(ManCoordsX(4), ManCoordsX(3), ManCoordsY(4), ManCoordsY(3))
                        DistEWNM = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(2), ManCoordsY(1), ManCoordsY(2)))
                        DistFromSNM = DistRadtoNM(Distance(ManCoordsX(4), ManCoordsX(3), ManCoordsY(4), ManCoordsY(3)))
                        If DistEWNM >= DistFromSNM Then MinorD = DistEWNM Else MinorD = DistFromSNM
                    Case 6
                        BoxO = False
                        SPoint.X = ManCoordsX(2)
                        SPoint.Y = ManCoordsY(2)
                        EPoint.X = ManCoordsX(1)
                        EPoint.Y = ManCoordsY(1)
                        SrBrg = BrgPtToPt(ManCoordsX(2), ManCoordsX(3), ManCoordsY(2), ManCoordsY(3))
                        EdgeBrg = BrgPtToPt(ManCoordsX(1), ManCoordsX(4), ManCoordsY(1), ManCoordsY(4))
                        DistEWNM = DistRadtoNM(Distance(ManCoordsX(2), ManCoordsX(3), ManCoordsY(2), ManCoordsY(3)))
                        DistFromSNM = DistRadtoNM(Distance(ManCoordsX(1), ManCoordsX(4), ManCoordsY(1), ManCoordsY(4)))
                        If DistEWNM >= DistFromSNM Then MinorD = DistEWNM Else MinorD = DistFromSNM
                    Case 7
                        BoxO = True
                        SPoint.X = ManCoordsX(3)
                        SPoint.Y = ManCoordsY(3)
                        EPoint.X = ManCoordsX(2)
                        EPoint.Y = ManCoordsY(2)
                        SrBrg = BrgPtToPt(ManCoordsX(3), ManCoordsX(4), ManCoordsY(3), ManCoordsY(4))
                        EdgeBrg = BrgPtToPt(ManCoordsX(2), ManCoordsX(1), ManCoordsY(2), ManCoordsY(1))
                        DistEWNM = DistRadtoNM(Distance(ManCoordsX(3), ManCoordsX(4), ManCoordsY(3), ManCoordsY(4)))
                        DistFromSNM = DistRadtoNM(Distance(ManCoordsX(2), ManCoordsX(1), ManCoordsY(2), ManCoordsY(1)))
                        If DistEWNM >= DistFromSNM Then MinorD = DistEWNM Else MinorD = DistFromSNM
                    Case 8
                        BoxO = False
                        SPoint.X = ManCoordsX(4)
                        SPoint.Y = ManCoordsY(4)
                        EPoint.X = ManCoordsX(3)
                        EPoint.Y = ManCoordsY(3)
                        SrBrg = BrgPtToPt(ManCoordsX(4), ManCoordsX(1), ManCoordsY(4), ManCoordsY(1))
                        EdgeBrg = BrgPtToPt(ManCoordsX(3), ManCoordsX(2), ManCoordsY(3), ManCoordsY(2))
                        DistEWNM = DistRadtoNM(Distance(ManCoordsX(4), ManCoordsX(1), ManCoordsY(4), ManCoordsY(1)))
                        DistFromSNM = DistRadtoNM(Distance(ManCoordsX(3), ManCoordsX(2), ManCoordsY(3), ManCoordsY(2)))
                        If DistEWNM >= DistFromSNM Then MinorD = DistEWNM Else MinorD = DistFromSNM
                End Select
                If FileType = 1 Then
                    'Creates a waypoint file for the Box Path
                    'DistEWNM long edge, DistFromSNM other short edge
                    If BoxO = True And RectTrap = 2 Then
                        FileWpts = TrapezoidPSearchLegs(SPoint, EPoint, SrBrg, TrkSpace, DistEWNM, DistFromSNM, 1)
                    Else
                        FileWpts = ManualSearchLegs(SPoint, EPoint, SrBrg, EdgeBrg, TrkSpace, MinorD, 1)
                    End If
                    SaveFileDialog1.Filter = "SAR Calculator files (*.txt)|*.txt"
                    SaveFileDialog1.FilterIndex = 2
                    SaveFileDialog1.RestoreDirectory = True
                    SaveFileDialog1.FileName = "Search Area Waypoints.txt"
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        FileS = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                        FileS.WriteLine("Parallel Search Waypoints")
                        FileS.WriteLine(FileWpts)
                        FileS.Close()
                        MsgBox("Your Waypoints file has been created.", MsgBoxStyle.Information, "SAR Calculator")
                    End If
                End If
                If FileType = 2 Then
                    If BoxO = True And RectTrap = 2 Then
                        FileWpts = TrapezoidPSearchLegs(SPoint, EPoint, SrBrg, TrkSpace, DistEWNM, DistFromSNM, 2)
                    Else
                        FileWpts = ManualSearchLegs(SPoint, EPoint, SrBrg, EdgeBrg, TrkSpace, MinorD, 2)
                    End If
                    ' Jumps to the wizard's temporary file path, skipping the save dialog as in
                    ' the datum branch.
                    If WizardActive = True Then GoTo WIZARDT2
                    SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
                    SaveFileDialog1.FilterIndex = 2
                    SaveFileDialog1.RestoreDirectory = True
                    SaveFileDialog1.FileName = "Search Area Mapping File.scm"
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        FileS = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                        FileS.WriteLine("Parallel Search Waypoints")
                        FileS.WriteLine(lblArea.Text)
                        ' The manual-corner branch always writes the ManCoords corners converted
                        ' to degrees; AllowOrientate is not consulted here.
                        For i As Integer = 1 To 4
                            FileWrite &= RadToDeg(ManCoordsX(i)) & ", " & RadToDeg(ManCoordsY(i))
                            If i < 4 Then FileWrite &= vbNewLine
                        Next
                        FileS.WriteLine(FileWrite)
                        FileS.WriteLine(FileWpts)
                        FileS.Close()
                        MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
                    End If
                    ' Keeps the dialog path out of the wizard code below the label.
                    Exit Sub
WIZARDT2:
                    FilePtG = SARC_Map_Path & "\Temp\Wizard.scm"
                    If System.IO.Directory.Exists(SARC_Map_Path & "\Temp") = False Then
                        Try
                            System.IO.Directory.CreateDirectory(SARC_Map_Path & "\Temp")
                        Catch ex As Exception
                            ' Failing to create the folder skips the mapping file and map launch;
                            ' BADREF still builds the PDF.
                            GoTo BADREF
                        End Try
                    End If
                    FileS = My.Computer.FileSystem.OpenTextFileWriter(FilePtG, False)
                    FileS.WriteLine("Parallel Search Waypoints")
                    FileS.WriteLine(lblArea.Text)
                    For i As Integer = 1 To 4
                        FileWrite &= RadToDeg(ManCoordsX(i)) & ", " & RadToDeg(ManCoordsY(i))
                        If i < 4 Then FileWrite &= vbNewLine
                    Next
                    FileS.WriteLine(FileWrite)
                    FileS.WriteLine(FileWpts)
                    FileS.Close()
                    Try
                        Dim mapprocess As Process = Process.Start(SARC_Map_Path & "\SARC_Map.exe")
                        ' Waits at most 10 seconds; launch errors are ignored so the PDF still
                        ' follows.
                        mapprocess.WaitForExit(10000)
                    Catch ex As Exception
                    End Try
                    FileWpts = ""
BADREF:
                    'outputs the pdf of the search plan
                    If BoxO = True And RectTrap = 2 Then
                        ' The PDF is rebuilt from format-1 legs with the same trapezoid-or-manual
                        ' choice used everywhere else in this branch.
                        FileWpts = TrapezoidPSearchLegs(SPoint, EPoint, SrBrg, TrkSpace, DistEWNM, DistFromSNM, 1)
                    Else
                        FileWpts = ManualSearchLegs(SPoint, EPoint, SrBrg, EdgeBrg, TrkSpace, MinorD, 1)
                    End If
                    SolutionPDF(FileWpts)
                    Exit Sub
                End If
                If FileType = 3 Then
                    If BoxO = True And RectTrap = 2 Then
                        FileWpts = TrapezoidPSearchLegs(SPoint, EPoint, SrBrg, TrkSpace, DistEWNM, DistFromSNM, 1)
                    Else
                        FileWpts = ManualSearchLegs(SPoint, EPoint, SrBrg, EdgeBrg, TrkSpace, MinorD, 1)
                    End If
                    ' Format-1 legs go straight to WPTStoPDF without a save dialog.
                    WPTStoPDF(FileWpts)
                End If
                If FileType = 4 Then
                    If BoxO = True And RectTrap = 2 Then
                        ' Only PrtCoords is set, in format 4.
                        PrtCoords = TrapezoidPSearchLegs(SPoint, EPoint, SrBrg, TrkSpace, DistEWNM, DistFromSNM, 4)
                    Else
                        PrtCoords = ManualSearchLegs(SPoint, EPoint, SrBrg, EdgeBrg, TrkSpace, MinorD, 4)
                    End If
                End If
                If FileType = 5 Then
                    If BoxO = True And RectTrap = 2 Then
                        FileWpts = TrapezoidPSearchLegs(SPoint, EPoint, SrBrg, TrkSpace, DistEWNM, DistFromSNM, 5)
                    Else
                        FileWpts = ManualSearchLegs(SPoint, EPoint, SrBrg, EdgeBrg, TrkSpace, MinorD, 5)
                    End If
                    'write to a GPX file
                    SaveFileDialog1.Filter = "SAR Calculator files (*.gpx)|*.gpx"
                    SaveFileDialog1.FilterIndex = 2
                    SaveFileDialog1.RestoreDirectory = True
                    ' Only the suggested file name depends on the wizard.
                    If WizardActive = True Then SaveFileDialog1.FileName = "Solution Parallel Leg Search.gpx" Else SaveFileDialog1.FileName = "Parallel Leg Search.gpx"
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        GPX_File(SaveFileDialog1.FileName, FileWpts, "Parallel Leg")
                        FileWpts = ""
                    End If
                End If
                If FileType = 6 Then
                    For i As Integer = 1 To 4
                        ' Each corner line ends in a newline, so the legs appended below start on
                        ' a new line.
                        FileWrite &= RadToDeg(ManCoordsX(i)) & ", " & RadToDeg(ManCoordsY(i)) & vbNewLine
                    Next
                    If BoxO = True And RectTrap = 2 Then
                        ' AllocWPTs gets format-6 legs and AllocGPX gets the corners followed by
                        ' format-5 legs, with the same trapezoid test as the other outputs.
                        frmAllocation.AllocWPTs = TrapezoidPSearchLegs(SPoint, EPoint, SrBrg, TrkSpace, DistEWNM, DistFromSNM, 6)
                        frmAllocation.AllocGPX = FileWrite & TrapezoidPSearchLegs(SPoint, EPoint, SrBrg, TrkSpace, DistEWNM, DistFromSNM, 5)
                    Else
                        frmAllocation.AllocWPTs = ManualSearchLegs(SPoint, EPoint, SrBrg, EdgeBrg, TrkSpace, MinorD, 6)
                        frmAllocation.AllocGPX = FileWrite & ManualSearchLegs(SPoint, EPoint, SrBrg, EdgeBrg, TrkSpace, MinorD, 5)
                    End If
                End If
            End If
            ' Keeps every parallel-leg export from running the Bounded Area code below.
            Exit Sub
        End If
        'Bounded Area Mode
        If FileType = 1 Then
            If AllowOrientate = True Then
                For i As Integer = 1 To 4
                    ' Builds numbered corner lines such as "1) " followed by BoxCoords' text, each
                    ' line ending in a newline.
                    FileWpts &= "" & i & ") " & BoxCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i) & vbNewLine
                Next
            Else
                For i As Integer = 1 To 4
                    ' Manual corners are converted from radians to decimal degrees and then
                    ' formatted by ConvLatDecDeg and ConvLonDecDeg.
                    FileWpts &= "" & i & ") " & ConvLatDecDeg(RadToDeg(ManCoordsX(i))) & " " & ConvLonDecDeg(RadToDeg(ManCoordsY(i))) & vbNewLine
                Next
            End If
            SaveFileDialog1.Filter = "SAR Calculator files (*.txt)|*.txt"
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.RestoreDirectory = True
            SaveFileDialog1.FileName = "Bounded Area Coordinates.txt"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FileS = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                FileS.WriteLine("Bounded Area Coordinates")
                FileS.WriteLine(FileWpts)
                FileS.Close()
                MsgBox("Your Waypoints file has been created.", MsgBoxStyle.Information, "SAR Calculator")
            End If
        End If
        ' Two texts are built: FileWpts, the numbered corner list used by the PDF, and FileWrite,
        ' the decimal-degree corner lines for the mapping file.
        If FileType = 2 Then
            If AllowOrientate = True Then
                For i As Integer = 1 To 4
                    FileWpts &= "" & i & ") " & BoxCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i) & vbNewLine
                Next
                For i As Integer = 1 To 4
                    FileWrite += CnrCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i)
                    If i < 4 Then FileWrite &= vbNewLine
                Next
            End If
            If AllowOrientate = False Then
                For i As Integer = 1 To 4
                    FileWpts &= "" & i & ") " & ConvLatDecDeg(RadToDeg(ManCoordsX(i))) & " " & ConvLonDecDeg(RadToDeg(ManCoordsY(i))) & vbNewLine
                Next
                For i As Integer = 1 To 4
                    FileWrite &= RadToDeg(ManCoordsX(i)) & ", " & RadToDeg(ManCoordsY(i))
                    If i < 4 Then FileWrite &= vbNewLine
                Next
            End If
            ' Unlike the leg branches, FileWpts is not cleared on this path, so SolutionPDF
            ' receives the numbered corner list.
            If WizardActive = True Then GoTo WIZARDT3
            SaveFileDialog1.Filter = "SAR Calculator files (*scm)|*.scm"
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.RestoreDirectory = True
            SaveFileDialog1.FileName = "Bounded Area Mapping File.scm"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FileS = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                FileS.WriteLine("Bounded Area Coordinates")
                FileS.WriteLine(lblArea.Text)
                ' The bounded mapping file has no waypoint section, only the header, the area
                ' label and the four corner lines.
                FileS.WriteLine(FileWrite)
                FileS.Close()
                MsgBox("Your Mapping file has been created.", MsgBoxStyle.Information, "SAR Calculator")
            End If
            ' Only the dialog path exits here; the wizard path goes on through the PDF step and
            ' then past the other FileType tests, none of which match.
            Exit Sub
WIZARDT3:
            FilePtG = SARC_Map_Path & "\Temp\Wizard.scm"
            If System.IO.Directory.Exists(SARC_Map_Path & "\Temp") = False Then
                Try
                    System.IO.Directory.CreateDirectory(SARC_Map_Path & "\Temp")
                Catch ex As Exception
                    ' Folder creation failure skips the mapping file and map launch and goes
                    ' straight to the PDF.
                    GoTo BADREF2
                End Try
            End If
            FileS = My.Computer.FileSystem.OpenTextFileWriter(FilePtG, False)
            FileS.WriteLine("Bounded Area Coordinates")
            FileS.WriteLine(lblArea.Text)
            FileS.WriteLine(FileWrite)
            FileS.Close()
            Try
                Dim mapprocess As Process = Process.Start(SARC_Map_Path & "\SARC_Map.exe")
                ' The map program gets at most 10 seconds; any launch error is ignored.
                mapprocess.WaitForExit(10000)
            Catch ex As Exception
            End Try
BADREF2:
            'outputs the pdf of the search plan
            SolutionPDF(FileWpts)
        End If
        If FileType = 3 Then
            If AllowOrientate = True Then
                For i As Integer = 1 To 4
                    FileWpts &= "" & i & ") " & BoxCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i) & vbNewLine
                Next
            End If
            If AllowOrientate = False Then
                For i As Integer = 1 To 4
                    FileWpts &= "" & i & ") " & ConvLatDecDeg(RadToDeg(ManCoordsX(i))) & " " & ConvLonDecDeg(RadToDeg(ManCoordsY(i))) & vbNewLine
                Next
            End If
            ' Receives the numbered corner list, built the same way as for the text file.
            WPTStoPDF(FileWpts)
        End If
        If FileType = 4 Then
            If AllowOrientate = True Then
                For i As Integer = 1 To 4
                    FileWpts &= "" & i & ") " & BoxCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i) & vbNewLine
                Next
            End If
            If AllowOrientate = False Then
                For i As Integer = 1 To 4
                    FileWpts &= "" & i & ") " & ConvLatDecDeg(RadToDeg(ManCoordsX(i))) & " " & ConvLonDecDeg(RadToDeg(ManCoordsY(i))) & vbNewLine
                Next
            End If
            ' PrtCoords receives the numbered corner text; nothing is written to disk.
            PrtCoords = FileWpts
        End If
        If FileType = 5 Then
            If AllowOrientate = True Then
                For i As Integer = 1 To 4
                    Cordinates = BoxCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i)
                    For j As Integer = 1 To Len(Cordinates)
                        ' A double space splits BoxCoords' text into latitude and longitude. The
                        ' character just before it is read as the latitude hemisphere and the last
                        ' character of the whole string as the longitude hemisphere; "S" or "W"
                        ' negates the parsed value. If the text has no double space, WptC and WptD
                        ' keep the previous corner's values; if it has more than one, the last
                        ' match wins.
                        If Mid(Cordinates, j, 2) = "  " Then
                            ' Takes characters 1 to j-2, which leaves the hemisphere letter at j-1
                            ' out of the latitude text.
                            WptC = ConvLatDegDec(Trim(Mid(Cordinates, 1, j - 2)))
                            If Trim(Mid(Cordinates, j - 1, 1)) = "S" Then WptC = WptC * -1
                            WptD = ConvLonDegDec(Trim(Mid(Cordinates, j + 1, Len(Cordinates) - (j - 1))))
                            If Trim(Mid(Cordinates, Len(Cordinates), 1)) = "W" Then WptD = WptD * -1
                        End If
                    Next
                    ' GPX input is one "latitude longitude" pair per line in signed decimal
                    ' degrees.
                    FileWpts &= WptC & " " & WptD & vbNewLine
                Next
            End If
            If AllowOrientate = False Then
                For i As Integer = 1 To 4
                    ' Manual corners are already stored in radians, so only RadToDeg is needed; no
                    ' text parsing happens on this path.
                    FileWpts &= RadToDeg(ManCoordsX(i)) & " " & RadToDeg(ManCoordsY(i)) & vbNewLine
                Next
            End If
            'write to a GPX file
            SaveFileDialog1.Filter = "SAR Calculator files (*.gpx)|*.gpx"
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.RestoreDirectory = True
            ' Only the suggested name differs in wizard mode.
            If WizardActive = True Then SaveFileDialog1.FileName = "Solution Bounded Area Search.gpx" Else SaveFileDialog1.FileName = "Bounded Area Search.gpx"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                GPX_File(SaveFileDialog1.FileName, FileWpts, "Bounded Area")
                ' Cleared after writing; a cancelled dialog leaves the corner text in place.
                FileWpts = ""
            End If
        End If
        ' AllocWPTs gets formatted corner text without the "n) " numbering, and AllocGPX gets
        ' signed decimal pairs. FileWpts is cleared between the two so the second string does not
        ' include the first.
        If FileType = 6 Then
            'For Allocation Tool
            If AllowOrientate = True Then
                For i As Integer = 1 To 4
                    FileWpts &= BoxCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i) & vbNewLine
                Next
                frmAllocation.AllocWPTs = FileWpts
                FileWpts = ""
                For i As Integer = 1 To 4
                    ' Same double-space parse as the GPX export, producing signed decimal degrees
                    ' for each corner.
                    Cordinates = BoxCoords(DatumLat, DatumLong, SearchRadius, SA_Orientation, i)
                    For j As Integer = 1 To Len(Cordinates)
                        If Mid(Cordinates, j, 2) = "  " Then
                            WptC = ConvLatDegDec(Trim(Mid(Cordinates, 1, j - 2)))
                            If Trim(Mid(Cordinates, j - 1, 1)) = "S" Then WptC = WptC * -1
                            WptD = ConvLonDegDec(Trim(Mid(Cordinates, j + 1, Len(Cordinates) - (j - 1))))
                            If Trim(Mid(Cordinates, Len(Cordinates), 1)) = "W" Then WptD = WptD * -1
                        End If
                    Next
                    FileWpts &= WptC & " " & WptD & vbNewLine
                Next
                frmAllocation.AllocGPX = FileWpts
            End If
            If AllowOrientate = False Then
                For i As Integer = 1 To 4
                    ' Formatted latitude and longitude for display, with no numbering prefix.
                    FileWpts &= ConvLatDecDeg(RadToDeg(ManCoordsX(i))) & " " & ConvLonDecDeg(RadToDeg(ManCoordsY(i))) & vbNewLine
                Next
                frmAllocation.AllocWPTs = FileWpts
                FileWpts = ""
                For i As Integer = 1 To 4
                    ' Plain decimal degrees from radians, one space between latitude and
                    ' longitude, matching the GPX export's line layout.
                    FileWpts &= RadToDeg(ManCoordsX(i)) & " " & RadToDeg(ManCoordsY(i)) & vbNewLine
                Next
                frmAllocation.AllocGPX = FileWpts
            End If
        End If
    End Sub

End Class
