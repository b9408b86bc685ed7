''' <summary>
''' Saves and restores the entry fields of several search-planning forms as plain text files holding
''' one value per line, and also writes a blank random-access file and exports GPX route files. Each
''' SaveFileN has a matching OpenFileN that reads the lines back in exactly the order they were
''' written, so the two routines of a pair must change together. Neither side stores field names, so
''' a line added, dropped or moved on one side shifts every later value into the wrong control. The
''' routines work directly on the forms' default instances and on shared arrays such as LR, not on
''' passed-in objects. OpenFile3a reads the layout written by SaveFile3a, in which the ninth line
''' holds elapsed hours rather than txtHrs.
''' </summary>
Module modFiles

    ''' <summary>
    ''' A single fixed-width field, so every record written from this structure has the same length
    ''' and Len(RN) can serve as the random-access record length.
    ''' </summary>
    Structure ReleaseNotes
        <VBFixedString(400)> Dim Tip As String
    End Structure
    ''' <summary>
    ''' Creates or overwrites the release notes file (the path has no extension) as eight records of
    ''' 400 spaces each.
    ''' </summary>
    Public Sub RNMaster()
        Dim RN As ReleaseNotes
        Dim FileNum As Integer
        Dim Counter As Integer
        Dim RelNotePath As String

        RelNotePath = MyPath & "\Documentation\Release Notes v3"
        FileNum = FreeFile()
        ' Filling the string with spaces gives every record the same full-length blank content.
        RN.Tip = Space(400)
        ' Random mode with record length Len(RN) lets each record be addressed by its number.
        FileOpen(FileNum, RelNotePath, OpenMode.Random, , , Len(RN))
        For Counter = 1 To 8
            ' Record numbers start at 1, so this writes records 1 through 8.
            FilePut(FileNum, RN, Counter)
        Next Counter
        FileClose(FileNum)
    End Sub
    ''' <summary>
    ''' Writes ten lines from frmAirSearch in the exact order that OpenFile reads them back.
    ''' </summary>
    Public Sub SaveFile(ByVal Filename)
        'This is the routine for the Visib Form
        'Save some data to record settings
        Dim WriteData As System.IO.StreamWriter
        With My.Computer.FileSystem
            ' The False append flag means an existing file is overwritten rather than added to.
            WriteData = .OpenTextFileWriter(Filename, False)
            With frmAirSearch
                WriteData.WriteLine(.lblW.Text)
                WriteData.WriteLine(.lblC.Text)
                WriteData.WriteLine(.lblS.Text)
                WriteData.WriteLine(.lblHeight.Text)
                WriteData.WriteLine(.lblPOD.Text)
                WriteData.WriteLine(.txtArea.Text)
                WriteData.WriteLine(.txtAvHrs.Text)
                WriteData.WriteLine(.statLBL.Text)
                ' Increment and WS are form members rather than controls, so they are written in
                ' their string form, and OpenFile assigns the read text straight back to them.
                WriteData.WriteLine(.Increment)
                WriteData.WriteLine(.WS)
            End With
        End With
        WriteData.Close()
    End Sub
    ''' <summary>
    ''' Uses the same ten-line layout as SaveFile but reads from frmVSLsearch, and is paired with
    ''' OpenFile2.
    ''' </summary>
    Public Sub SaveFile2(ByVal Filename)
        'This is the routine for the Visib Form
        'Save some data to record settings
        Dim WriteData As System.IO.StreamWriter
        With My.Computer.FileSystem
            WriteData = .OpenTextFileWriter(Filename, False)
            With frmVSLsearch
                WriteData.WriteLine(.lblW.Text)
                WriteData.WriteLine(.lblC.Text)
                WriteData.WriteLine(.lblS.Text)
                WriteData.WriteLine(.lblHeight.Text)
                WriteData.WriteLine(.lblPOD.Text)
                WriteData.WriteLine(.txtArea.Text)
                WriteData.WriteLine(.txtAvHrs.Text)
                WriteData.WriteLine(.statLBL.Text)
                WriteData.WriteLine(.Increment)
                WriteData.WriteLine(.WS)
            End With
        End With
        WriteData.Close()
    End Sub
    ''' <summary>
    ''' Writes 26 lines from frmNWM: 17 form values, then LR(0) to LR(2), then elements 1 and 2 of
    ''' each route array. Element 0 of those arrays is not saved. OpenFile3 reads them back in the
    ''' same order.
    ''' </summary>
    Public Sub SaveFile3(ByVal Filename)
        'This is the routine for the NWM Form
        'Save some data to record settings
        Dim WriteData As System.IO.StreamWriter
        With My.Computer.FileSystem
            WriteData = .OpenTextFileWriter(Filename, False)
            With frmNWM
                WriteData.WriteLine(.CalcType)
                WriteData.WriteLine(.PlotType)
                WriteData.WriteLine(.lblTarget.Text)
                WriteData.WriteLine(.txtLat.Text)
                WriteData.WriteLine(.cmbLat.Text)
                WriteData.WriteLine(.txtLong.Text)
                WriteData.WriteLine(.cmbLong.Text)
                WriteData.WriteLine(.txtLKPDTG.Text)
                WriteData.WriteLine(.txtHrs.Text)
                WriteData.WriteLine(.txtBrg.Text)
                WriteData.WriteLine(.txtKts.Text)
                WriteData.WriteLine(.txtBrg2.Text)
                WriteData.WriteLine(.txtKts2.Text)
                ' The numeric control is saved through Value, but OpenFile3 restores it through
                ' Text.
                WriteData.WriteLine(.numDe.Value)
                WriteData.WriteLine(.cmbSF.Text)
                WriteData.WriteLine(.txtFEx.Text)
                WriteData.WriteLine(.txtFEy.Text)
                WriteData.WriteLine(LR(0))
                WriteData.WriteLine(LR(1))
                WriteData.WriteLine(LR(2))
                WriteData.WriteLine(.DRteLats(1))
                WriteData.WriteLine(.DRteLats(2))
                WriteData.WriteLine(.DrteLons(1))
                WriteData.WriteLine(.DrteLons(2))
                WriteData.WriteLine(.DRteDTG(1))
                WriteData.WriteLine(.DRteDTG(2))
            End With
        End With
        WriteData.Close()

    End Sub
    ''' <summary>
    ''' Uses the same 26-line layout as SaveFile3, except that the ninth line holds hours from the
    ''' LKP DTG to the search start and end times instead of txtHrs. OpenFile3a reverses this
    ''' conversion.
    ''' </summary>
    Public Sub SaveFile3a(ByVal Filename)
        Dim WriteData As System.IO.StreamWriter
        'This is the routine for the NWM Form
        'Save some data to record settings
        Dim TimDif1, TimeDIF2 As Date
        Dim strTime As String
        With My.Computer.FileSystem
            WriteData = .OpenTextFileWriter(Filename, False)
            With frmNWM
                WriteData.WriteLine(.CalcType)
                WriteData.WriteLine(.PlotType)
                WriteData.WriteLine(.lblTarget.Text)
                WriteData.WriteLine(.txtLat.Text)
                WriteData.WriteLine(.cmbLat.Text)
                WriteData.WriteLine(.txtLong.Text)
                WriteData.WriteLine(.cmbLong.Text)
                WriteData.WriteLine(.txtLKPDTG.Text)
                ' Both fields must begin with a positive number before a date conversion is tried.
                ' Otherwise the start part is left empty. And evaluates both sides.
                If Val(.txtLKPDTG.Text) > 0 And Val(.txtStartSearch.Text) > 0 Then
                    TimDif1 = .txtLKPDTG.Text
                    TimeDIF2 = .txtStartSearch.Text
                    ' A minute difference divided by 60 gives fractional hours. For example, a LKP
                    ' of 10:00 and a start of 13:30 give 210 minutes, which becomes "3.5".
                    strTime = DateDiff(DateInterval.Minute, TimDif1, TimeDIF2) / 60
                Else
                    strTime = ""
                End If
                ' The end figure is appended after a comma and a space, for example "3.5, 6" for
                ' an end time of 16:00.
                If Val(.txtLKPDTG.Text) > 0 And Val(.txtEndSearch.Text) > 0 Then
                    TimDif1 = .txtLKPDTG.Text
                    TimeDIF2 = .txtEndSearch.Text
                    strTime = strTime & ", " & DateDiff(DateInterval.Minute, TimDif1, TimeDIF2) / 60
                End If

                ' This line takes the slot that txtHrs occupies in SaveFile3's layout.
                WriteData.WriteLine(strTime)
                WriteData.WriteLine(.txtBrg.Text)
                WriteData.WriteLine(.txtKts.Text)
                WriteData.WriteLine(.txtBrg2.Text)
                WriteData.WriteLine(.txtKts2.Text)
                WriteData.WriteLine(.numDe.Value)
                WriteData.WriteLine(.cmbSF.Text)
                WriteData.WriteLine(.txtFEx.Text)
                WriteData.WriteLine(.txtFEy.Text)
                WriteData.WriteLine(LR(0))
                WriteData.WriteLine(LR(1))
                WriteData.WriteLine(LR(2))
                WriteData.WriteLine(.DRteLats(1))
                WriteData.WriteLine(.DRteLats(2))
                WriteData.WriteLine(.DrteLons(1))
                WriteData.WriteLine(.DrteLons(2))
                WriteData.WriteLine(.DRteDTG(1))
                WriteData.WriteLine(.DRteDTG(2))
            End With
        End With
        WriteData.Close()

    End Sub
    ''' <summary>
    ''' Writes nine lines from frmSrchRad, plus six route lines only when PlotType is 2. The file
    ''' therefore has either 9 or 15 lines.
    ''' </summary>
    Public Sub SaveFile4(ByVal Filename)
        'This is the routine for the Search Radius Form
        'Save some data to record settings
        Dim WriteData As System.IO.StreamWriter
        With My.Computer.FileSystem
            WriteData = .OpenTextFileWriter(Filename, False)
            With frmSrchRad
                WriteData.WriteLine(.PlotType)
                WriteData.WriteLine(.txtLat.Text)
                WriteData.WriteLine(.cmbLat.Text)
                WriteData.WriteLine(.txtLong.Text)
                WriteData.WriteLine(.cmbLong.Text)
                WriteData.WriteLine(.txtLKPDTG.Text)
                WriteData.WriteLine(.txtFEx.Text)
                WriteData.WriteLine(.txtFEy.Text)
                WriteData.WriteLine(.cmbSF.Text)
                ' OpenFile4 makes the same test on the PlotType it reads first, which keeps the
                ' line count of the two routines in step.
                If .PlotType = 2 Then
                    WriteData.WriteLine(.DRteLats(1))
                    WriteData.WriteLine(.DRteLats(2))
                    WriteData.WriteLine(.DrteLons(1))
                    WriteData.WriteLine(.DrteLons(2))
                    WriteData.WriteLine(.DRteDTG(1))
                    WriteData.WriteLine(.DRteDTG(2))
                End If
            End With
        End With
        WriteData.Close()
    End Sub
    ''' <summary>
    ''' Writes fifteen lines from frmIntercept. Combo boxes are stored through SelectedItem and the
    ''' wind check box through its numeric state.
    ''' </summary>
    Public Sub SaveFile5(ByVal Filename)
        'This is the routine for the Intercept Form
        'Save some data to record settings
        Dim WriteData As System.IO.StreamWriter
        With My.Computer.FileSystem
            WriteData = .OpenTextFileWriter(Filename, False)
            With frmIntercept
                WriteData.WriteLine(.txtLat.Text)
                WriteData.WriteLine(.cmbLat.SelectedItem)
                WriteData.WriteLine(.txtLon.Text)
                WriteData.WriteLine(.cmbLong.SelectedItem)
                WriteData.WriteLine(.txtTargDTG.Text)
                WriteData.WriteLine(.txtTarT.Text)
                WriteData.WriteLine(.txtTarV.Text)
                WriteData.WriteLine(.txtLat2.Text)
                WriteData.WriteLine(.cmbLat2.SelectedItem)
                WriteData.WriteLine(.txtLon2.Text)
                WriteData.WriteLine(.cmbLong2.SelectedItem)
                WriteData.WriteLine(.txtEscDTG.Text)
                WriteData.WriteLine(.txtEscW.Text)
                WriteData.WriteLine(.txtEscV.Text)
                ' CheckState becomes 0 (unchecked), 1 (checked) or 2 (indeterminate). OpenFile5
                ' turns this number back into a Boolean.
                WriteData.WriteLine(Convert.ToInt32(.chkWind.CheckState))
            End With
        End With
        WriteData.Close()
    End Sub
    ''' <summary>
    ''' Writes nine lines from frmSrchRad for a buffered route: PlotType, the cells in columns 1 and
    ''' 2 of the first two grid rows, the second LKP DTG and the three buffer values. OpenFile6
    ''' reads them back in this order.
    ''' </summary>
    Public Sub SaveFile6(ByVal Filename)
        Dim WriteData As System.IO.StreamWriter
        'This is the routine for the Search Radius Form
        'Save some buffer data to record settings
        With My.Computer.FileSystem
            WriteData = .OpenTextFileWriter(Filename, False)
            With frmSrchRad
                WriteData.WriteLine(.PlotType)
                ' Cell values are written as objects, so a cell with no value produces an empty
                ' line.
                WriteData.WriteLine(.gridRteBuffer.Rows(0).Cells(1).Value)
                WriteData.WriteLine(.gridRteBuffer.Rows(0).Cells(2).Value)
                WriteData.WriteLine(.gridRteBuffer.Rows(1).Cells(1).Value)
                WriteData.WriteLine(.gridRteBuffer.Rows(1).Cells(2).Value)
                WriteData.WriteLine(.txtLKPDTG2.Text)
                WriteData.WriteLine(.txtBuffer.Text)
                WriteData.WriteLine(.txtBuffBefore.Text)
                WriteData.WriteLine(.txtBuffAfter.Text)
            End With
        End With
        WriteData.Close()
    End Sub

    ''' <summary>
    ''' Reads ten lines into frmAirSearch in the order SaveFile wrote them. If the file is shorter,
    ''' the remaining ReadLine calls return Nothing.
    ''' </summary>
    Public Sub OpenFile(ByVal Filename)
        'This is the routine for the VISIB Form
        'Open a file and put variables into boxes
        Dim ReadData As System.IO.StreamReader
        With My.Computer.FileSystem
            ReadData = .OpenTextFileReader(Filename)
            With frmAirSearch
                .lblW.Text = ReadData.ReadLine()
                .lblC.Text = ReadData.ReadLine()
                .lblS.Text = ReadData.ReadLine()
                .lblHeight.Text = ReadData.ReadLine()
                .lblPOD.Text = ReadData.ReadLine()
                .txtArea.Text = ReadData.ReadLine()
                .txtAvHrs.Text = ReadData.ReadLine()
                .statLBL.Text = ReadData.ReadLine()
                ' The read text is assigned to form members, so VB's implicit conversion to each
                ' member's declared type applies.
                .Increment = ReadData.ReadLine()
                .WS = ReadData.ReadLine()
            End With
        End With
        ReadData.Close()
    End Sub
    ''' <summary>
    ''' Reads SaveFile2's ten-line layout into frmVSLsearch.
    ''' </summary>
    Public Sub OpenFile2(ByVal Filename)
        'This is the routine for the VISIB Form
        'Open a file and put variables into boxes
        Dim ReadData As System.IO.StreamReader
        With My.Computer.FileSystem
            ReadData = .OpenTextFileReader(Filename)
            With frmVSLsearch
                .lblW.Text = ReadData.ReadLine()
                .lblC.Text = ReadData.ReadLine()
                .lblS.Text = ReadData.ReadLine()
                .lblHeight.Text = ReadData.ReadLine()
                .lblPOD.Text = ReadData.ReadLine()
                .txtArea.Text = ReadData.ReadLine()
                .txtAvHrs.Text = ReadData.ReadLine()
                .statLBL.Text = ReadData.ReadLine()
                .Increment = ReadData.ReadLine()
                .WS = ReadData.ReadLine()
            End With
        End With
        ReadData.Close()
    End Sub
    ''' <summary>
    ''' Reads SaveFile3's 26-line layout into frmNWM. CalcType is read first because it picks which
    ''' plan setup to run before the remaining values are filled in.
    ''' </summary>
    Public Sub OpenFile3(ByVal Filename)
        'This is the routine for the NWM Form
        'Open a file and put variables into boxes
        Dim ReadData As System.IO.StreamReader
        With My.Computer.FileSystem
            ReadData = .OpenTextFileReader(Filename)
            With frmNWM
                .CalcType = (ReadData.ReadLine())
                ' Any CalcType other than 1 selects NewDriftCotPlan. Because the setup runs first,
                ' the saved values assigned afterwards replace anything it puts into the same
                ' controls.
                If .CalcType = 1 Then
                    .NewDriftPlan()
                Else
                    .NewDriftCotPlan()
                End If
                .PlotType = ReadData.ReadLine()
                .lblTarget.Text = ReadData.ReadLine()
                .txtLat.Text = ReadData.ReadLine()
                .cmbLat.Text = ReadData.ReadLine()
                .txtLong.Text = ReadData.ReadLine()
                .cmbLong.Text = ReadData.ReadLine()
                .txtLKPDTG.Text = ReadData.ReadLine()
                ' In files written by SaveFile3a this line holds the elapsed-hours text rather
                ' than a txtHrs value.
                .txtHrs.Text = ReadData.ReadLine()
                .txtBrg.Text = ReadData.ReadLine()
                .txtKts.Text = ReadData.ReadLine()
                .txtBrg2.Text = ReadData.ReadLine()
                .txtKts2.Text = ReadData.ReadLine()
                ' The numeric control is restored through its Text property.
                .numDe.Text = ReadData.ReadLine()
                .cmbSF.Text = ReadData.ReadLine()
                .txtFEx.Text = ReadData.ReadLine()
                .txtFEy.Text = ReadData.ReadLine()
                ' LR is a shared array outside the form, filled in the same order SaveFile3 wrote
                ' it.
                LR(0) = (ReadData.ReadLine())
                LR(1) = (ReadData.ReadLine())
                LR(2) = (ReadData.ReadLine())
                .DRteLats(1) = ReadData.ReadLine()
                .DRteLats(2) = ReadData.ReadLine()
                .DrteLons(1) = ReadData.ReadLine()
                .DrteLons(2) = ReadData.ReadLine()
                .DRteDTG(1) = ReadData.ReadLine()
                .DRteDTG(2) = ReadData.ReadLine()
            End With
        End With
        ReadData.Close()
    End Sub
    ''' <summary>
    ''' Reads SaveFile3a's layout. The elapsed-hours line is turned back into start and end DTGs
    ''' counted from the LKP DTG, formatted according to SARC_DTG. The Try/Finally closes the reader
    ''' even when a line fails to convert. The exception still reaches the caller, and fields set
    ''' before the failure keep their new values.
    ''' </summary>
    Public Sub OpenFile3a(ByVal Filename)
        Dim ReadData As System.IO.StreamReader
        'This is the routine for the NWM Form
        'Open a file and put variables into boxes
        With My.Computer.FileSystem
            Dim ts_LKP_Hrs As String
            Dim si_LKP_Hrs As Integer
            Dim sf_LKP_Hrs As Integer
            Dim i As Integer
            Dim LkpDateTime, StartDateTime, EndDateTime As Date
            ReadData = .OpenTextFileReader(Filename)
            Try
            With frmNWM
                .CalcType = (ReadData.ReadLine())
                If .CalcType = 1 Then
                    .NewDriftPlan()
                Else
                    .NewDriftCotPlan()
                End If
                .PlotType = ReadData.ReadLine()
                .lblTarget.Text = ReadData.ReadLine()
                .txtLat.Text = ReadData.ReadLine()
                .cmbLat.Text = ReadData.ReadLine()
                .txtLong.Text = ReadData.ReadLine()
                .cmbLong.Text = ReadData.ReadLine()
                .txtLKPDTG.Text = ReadData.ReadLine()
                ' Both fields are cleared first, so an empty hours line or an empty LKP DTG leaves
                ' them blank instead of keeping earlier values.
                .txtStartSearch.Text = ""
                .txtEndSearch.Text = ""
                ts_LKP_Hrs = ReadData.ReadLine()
                ' An empty hours line means nothing is computed, and reading continues with the
                ' bearing lines.
                If ts_LKP_Hrs = "" Then
                Else
                    ' String comparison with "" is true for any non-empty text.
                    If .txtLKPDTG.Text > "" Then
                        'OK, if they were using a time from LKP, then there may be only one time from LKP, or there may be two times from LKP
                        'Let's figure out if there are two times listed.

                        LkpDateTime = .txtLKPDTG.Text
                        ' Scans for the first comma. Text before it is the start offset in hours
                        ' and text after it is the end offset.
                        For i = 1 To Len(ts_LKP_Hrs)
                            If Mid(ts_LKP_Hrs, i, 1) = "," Then
                                ' For "3.5, 6" the comma is at position 4, so "3.5" becomes 210
                                ' minutes and " 6" becomes 360 minutes (Val skips the leading
                                ' blank). With a LKP of 10:00 this gives a start of 13:30 and an
                                ' end of 16:00. Minutes are stored as Integer, so fractions of a
                                ' minute are rounded.
                                si_LKP_Hrs = (Val(Mid(ts_LKP_Hrs, 1, i - 1)) * 60)
                                sf_LKP_Hrs = (Val(Mid(ts_LKP_Hrs, i + 1, Len(ts_LKP_Hrs) - i)) * 60)
                                StartDateTime = DateAdd(DateInterval.Minute, si_LKP_Hrs, LkpDateTime)
                                EndDateTime = DateAdd(DateInterval.Minute, sf_LKP_Hrs, LkpDateTime)
                                ' SARC_DTG sets the date order: 1 gives day-month-year, 2 gives
                                ' month-day-year and 3 gives year-month-day. Each is followed
                                ' directly by HH:mm with no separator after the year. Any other
                                ' value leaves both fields blank.
                                Select Case SARC_DTG
                                    Case 1
                                        .txtStartSearch.Text = Format(StartDateTime.Day, "00") & Format(StartDateTime.Month, "00") & Format(StartDateTime.Year, "0000") & Format(StartDateTime.Hour, "00") & ":" & Format(StartDateTime.Minute, "00")
                                        .txtEndSearch.Text = Format(EndDateTime.Day, "00") & Format(EndDateTime.Month, "00") & Format(EndDateTime.Year, "0000") & Format(EndDateTime.Hour, "00") & ":" & Format(EndDateTime.Minute, "00")
                                    Case 2
                                        .txtStartSearch.Text = Format(StartDateTime.Month, "00") & Format(StartDateTime.Day, "00") & Format(StartDateTime.Year, "0000") & Format(StartDateTime.Hour, "00") & ":" & Format(StartDateTime.Minute, "00")
                                        .txtEndSearch.Text = Format(EndDateTime.Month, "00") & Format(EndDateTime.Day, "00") & Format(EndDateTime.Year, "0000") & Format(EndDateTime.Hour, "00") & ":" & Format(EndDateTime.Minute, "00")
                                    Case 3
                                        .txtStartSearch.Text = Format(StartDateTime.Year, "0000") & Format(StartDateTime.Month, "00") & Format(StartDateTime.Day, "00") & Format(StartDateTime.Hour, "00") & ":" & Format(StartDateTime.Minute, "00")
                                        .txtEndSearch.Text = Format(EndDateTime.Year, "0000") & Format(EndDateTime.Month, "00") & Format(EndDateTime.Day, "00") & Format(EndDateTime.Hour, "00") & ":" & Format(EndDateTime.Minute, "00")
                                End Select
                                ' The jump skips the single-time branch below. The label sits at
                                ' the end of the outer If, so reading resumes at the bearing
                                ' lines.
                                GoTo Exit_For_Loop
                            End If
                        Next
                        'OK, we've made it this far, so, we didn't find a comma separating times, and we know there was one at least
                        si_LKP_Hrs = (Val(ts_LKP_Hrs) * 60)
                        ' With no comma, the whole text is the start offset and the end field
                        ' stays blank.
                        StartDateTime = DateAdd(DateInterval.Minute, si_LKP_Hrs, LkpDateTime)
                        'OK, display the dates
                        Select Case SARC_DTG
                            ' These cases use the same three date orders as the two-time branch
                            ' above.
                            Case 1
                                .txtStartSearch.Text = Format(StartDateTime.Day, "00") & Format(StartDateTime.Month, "00") & Format(StartDateTime.Year, "0000") & Format(StartDateTime.Hour, "00") & ":" & Format(StartDateTime.Minute, "00")
                            Case 2
                                .txtStartSearch.Text = Format(StartDateTime.Month, "00") & Format(StartDateTime.Day, "00") & Format(StartDateTime.Year, "0000") & Format(StartDateTime.Hour, "00") & ":" & Format(StartDateTime.Minute, "00")
                            Case 3
                                .txtStartSearch.Text = Format(StartDateTime.Year, "0000") & Format(StartDateTime.Month, "00") & Format(StartDateTime.Day, "00") & Format(StartDateTime.Hour, "00") & ":" & Format(StartDateTime.Minute, "00")
                        End Select
                    End If
' Target of the jump taken once both times have been set from a comma-separated value.
Exit_For_Loop:
                End If
                ' The remaining lines follow the same order as in OpenFile3.
                .txtBrg.Text = ReadData.ReadLine()
                .txtKts.Text = ReadData.ReadLine()
                .txtBrg2.Text = ReadData.ReadLine()
                .txtKts2.Text = ReadData.ReadLine()
                .numDe.Text = ReadData.ReadLine()
                .cmbSF.Text = ReadData.ReadLine()
                .txtFEx.Text = ReadData.ReadLine()
                .txtFEy.Text = ReadData.ReadLine()
                LR(0) = (ReadData.ReadLine())
                LR(1) = (ReadData.ReadLine())
                LR(2) = (ReadData.ReadLine())
                .DRteLats(1) = ReadData.ReadLine()
                .DRteLats(2) = ReadData.ReadLine()
                .DrteLons(1) = ReadData.ReadLine()
                .DrteLons(2) = ReadData.ReadLine()
                .DRteDTG(1) = ReadData.ReadLine()
                .DRteDTG(2) = ReadData.ReadLine()
            End With
            Finally
                ' This runs whether the reads succeed or throw.
                ReadData.Close()
            End Try
        End With


    End Sub
    ''' <summary>
    ''' Reads SaveFile4's layout into frmSrchRad. The six route lines are read only when the
    ''' PlotType just read is 2.
    ''' </summary>
    Public Sub OpenFile4(ByVal Filename)
        'This is the routine for the Search Radius Form
        'Open a file and put variables into boxes
        Dim ReadData As System.IO.StreamReader
        With My.Computer.FileSystem
            ReadData = .OpenTextFileReader(Filename)
            With frmSrchRad
                .PlotType = ReadData.ReadLine()
                .txtLat.Text = ReadData.ReadLine()
                .cmbLat.Text = ReadData.ReadLine()
                .txtLong.Text = ReadData.ReadLine()
                .cmbLong.Text = ReadData.ReadLine()
                .txtLKPDTG.Text = ReadData.ReadLine()
                .txtFEx.Text = ReadData.ReadLine()
                .txtFEy.Text = ReadData.ReadLine()
                .cmbSF.Text = ReadData.ReadLine()
                ' This must stay the same test that SaveFile4 uses, or the route lines are skipped
                ' or misread.
                If .PlotType = 2 Then
                    .DRteLats(1) = ReadData.ReadLine()
                    .DRteLats(2) = ReadData.ReadLine()
                    .DrteLons(1) = ReadData.ReadLine()
                    .DrteLons(2) = ReadData.ReadLine()
                    .DRteDTG(1) = ReadData.ReadLine()
                    .DRteDTG(2) = ReadData.ReadLine()
                End If
            End With
        End With
        ReadData.Close()
    End Sub
    ''' <summary>
    ''' Reads SaveFile5's fifteen lines into frmIntercept. Combo boxes are restored through
    ''' SelectedItem, matching how they were saved.
    ''' </summary>
    Public Sub OpenFile5(ByVal Filename)
        'This is the routine for the Intercept Form
        'Open a file and put variables into boxes
        Dim ReadData As System.IO.StreamReader
        With My.Computer.FileSystem
            ReadData = .OpenTextFileReader(Filename)
            With frmIntercept
                .txtLat.Text = ReadData.ReadLine()
                .cmbLat.SelectedItem = ReadData.ReadLine()
                .txtLon.Text = ReadData.ReadLine()
                .cmbLong.SelectedItem = ReadData.ReadLine()
                .txtTargDTG.Text = ReadData.ReadLine()
                .txtTarT.Text = ReadData.ReadLine()
                .txtTarV.Text = ReadData.ReadLine()
                .txtLat2.Text = ReadData.ReadLine()
                .cmbLat2.SelectedItem = ReadData.ReadLine()
                .txtLon2.Text = ReadData.ReadLine()
                .cmbLong2.SelectedItem = ReadData.ReadLine()
                .txtEscDTG.Text = ReadData.ReadLine()
                .txtEscW.Text = ReadData.ReadLine()
                .txtEscV.Text = ReadData.ReadLine()
                ' The text "0" converts to False and any other number converts to True, so a saved
                ' indeterminate state (2) comes back as checked.
                .chkWind.Checked = ReadData.ReadLine()
            End With
        End With
        ReadData.Close()
    End Sub
    ''' <summary>
    ''' Reads SaveFile6's nine lines into frmSrchRad. The grid must already have at least two rows
    ''' and three columns, or the cell indexing throws.
    ''' </summary>
    Public Sub OpenFile6(ByVal Filename)
        'This is the routine for the Search Radius Form
        'Open buffered route data to re-create a buffered route
        Dim ReadData As System.IO.StreamReader
        With My.Computer.FileSystem
            ReadData = .OpenTextFileReader(Filename)
            With frmSrchRad
                .PlotType = ReadData.ReadLine()
                .gridRteBuffer.Rows(0).Cells(1).Value = ReadData.ReadLine()
                .gridRteBuffer.Rows(0).Cells(2).Value = ReadData.ReadLine()
                .gridRteBuffer.Rows(1).Cells(1).Value = ReadData.ReadLine()
                .gridRteBuffer.Rows(1).Cells(2).Value = ReadData.ReadLine()
                .txtLKPDTG2.Text = ReadData.ReadLine()
                .txtBuffer.Text = ReadData.ReadLine()
                .txtBuffBefore.Text = ReadData.ReadLine()
                .txtBuffAfter.Text = ReadData.ReadLine()
            End With
        End With
        ReadData.Close()
    End Sub


    'The Global Variables
    Public Firstload As Boolean
    Public DontUpdate As Boolean
    Public STA As Boolean
    Public STA2 As Boolean
    ''' <summary>
    ''' An upper bound of 4 gives each of these arrays five elements, indexed 0 to 4.
    ''' </summary>
    Public TrkNm(4) As Integer
    Public RteLats(4) As String
    Public RteLons(4) As String
    Public RteWpt(4) As String
    Public RteBrg(4) As String
    Public ClockRegion As Integer
    Public ClockFormat As Integer

    ''' <summary>
    ''' Holds a coordinate pair. The constructor stores x as Latitude and y as Longitude.
    ''' </summary>
    Structure LatLongTest
        Dim Latitude As Double
        Dim Longitude As Double
        Public Sub New(ByVal x As Double, ByVal y As Double)
            Me.Latitude = x
            Me.Longitude = y
        End Sub
    End Structure

    ''' <summary>
    ''' Builds a GPX file from two text templates held in labels on frmCoords: a header, and a
    ''' waypoint filled in once per coordinate line of GPX_WPT. For "Bounded Area", the first point
    ''' is written again at the end to close the shape. The routine then writes closing tags and
    ''' reports success or any exception in a message box.
    ''' </summary>
    Public Sub GPX_File(ByVal Filename, ByVal GPX_WPT, ByVal SrchType)
        Dim Cntr As Integer
        Dim i As Integer
        Dim tempTXT As String
        Dim tempTXT2 As String
        Dim outputFile As System.IO.StreamWriter
        ' ReadLine on this reader returns each line of the text in turn, then Nothing once the
        ' text is used up.
        Dim DegCons As New System.IO.StringReader(GPX_WPT)
        Dim Header_Txt As String
        Dim PlotTxt As String
        Dim Line As String
        Dim FirstLat, FirstLon As String
        Try
            ' The TimeGoesHere placeholder is replaced by the current date and time in their
            ' default string forms.
            Header_Txt = frmCoords.lblGPX_Header.Text.Replace("TimeGoesHere", Today & " " & TimeOfDay)
            PlotTxt = frmCoords.lblGPX_WPT.Text
            outputFile = My.Computer.FileSystem.OpenTextFileWriter(Filename, False)
            outputFile.WriteLine(Header_Txt)

            Do
                'Read contents of file into a string
                Line = DegCons.ReadLine()
                ' In VB, Nothing compares equal to "", so the loop ends at the end of the text or
                ' at the first blank line. Any lines after a blank line are not exported.
                If Line = "" Then
                    Exit Do
                End If
                ' Splits each line at its first space or comma. For "12.5,-45.25" the comma is at
                ' position 5, giving "12.5" and "-45.25". A line with neither character produces
                ' no waypoint.
                For i = 1 To Len(Line)
                    If Mid(Line, i, 1) = " " Or Mid(Line, i, 1) = "," Then
                        tempTXT = Trim(Mid(Line, 1, i - 1))
                        tempTXT2 = Trim(Mid(Line, i + 1, Len(Line) - (i - 1)))
                        ' Cntr is still 0 only on the first waypoint written, so that pair is kept
                        ' for the closing point.
                        If SrchType = "Bounded Area" And Cntr = 0 Then
                            FirstLat = tempTXT
                            FirstLon = tempTXT2
                        End If
                        ' Counting happens before naming, so the first waypoint is numbered 01.
                        ' The format "##00" always gives at least two digits, so 7 becomes "07"
                        ' and 123 stays "123".
                        Cntr = Cntr + 1
                        PlotTxt = frmCoords.lblGPX_WPT.Text.Replace("GPX_Lat", tempTXT)
                        PlotTxt = PlotTxt.Replace("GPX_Lon", tempTXT2)
                        PlotTxt = PlotTxt.Replace("Fix Leg_WPT_Count", SrchType & "_WPT" & Format(Cntr, "##00"))
                        ' Every occurrence of "2d" in the template is replaced, but only for
                        ' bounded areas.
                        If SrchType = "Bounded Area" Then PlotTxt = PlotTxt.Replace("2d", "This waypoint is the corner of a bounded area")
                        outputFile.WriteLine(PlotTxt)
                        ' Leaves the scan after the first separator, so later spaces or commas on
                        ' the line belong to the longitude text.
                        GoTo Leave1
                    End If
                Next i
Leave1:
            Loop While 1
            ' The closing waypoint reuses the first pair and takes the next number, Cntr + 1.
            If SrchType = "Bounded Area" Then
                PlotTxt = frmCoords.lblGPX_WPT.Text.Replace("GPX_Lat", FirstLat)
                PlotTxt = PlotTxt.Replace("GPX_Lon", FirstLon)
                PlotTxt = PlotTxt.Replace("Fix Leg_WPT_Count", SrchType & "_WPT" & Format(Cntr + 1, "##00"))
                PlotTxt = PlotTxt.Replace("2d", "This waypoint is the corner of a bounded area")
                outputFile.WriteLine(PlotTxt)
            End If
            ' These tags are written as literal text, so the output nests properly only if the
            ' header template opened both elements.
            outputFile.WriteLine("</rte>")
            outputFile.WriteLine("</gpx>")
            outputFile.Close()
            ' Any exception ends the export and shows its message. This box appears only after every
            ' line has been written.
            MsgBox("Your GPX file has been created.", MsgBoxStyle.Information, "SAR Calculator")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SAR Calculator")
        End Try
    End Sub

End Module
