' Prints a trackline and reads and writes the calculator's .scc files, which are plain text with
' one value per line and the fields in a fixed order. The first line is CoordType. A value of 6
' marks the trackline layout: style, legs, spacing, turn, a row count and then a pair of lines per
' grid row. Any other value marks the search area layout, which may end with an allocation block
' that begins at a line reading "Allocation". Save and SaveNew must write fields in exactly the
' order mnuOpen_Click reads them. All of them share SavedFile, FileName, MyTitle and BoolDirty,
' which set the form title and which menus are enabled.
Imports System.IO
Imports System.Math
Imports System.Threading
Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

#Region "Search Area Data"

#End Region

#Region "Print Trackline"
    ''' <summary>
    ''' Builds PrtList, a 1-based array whose index 0 is unused, from the trackline text and sets
    ''' PrintPages before opening the preview. Calc_TL runs first, so the text reflects the current
    ''' grid.
    ''' </summary>
    Sub PrtTL()
        Dim LineNo As Integer
        Calc_TL()
        Try
            Dim l As Integer
            ' Style index 0 prints the text from Trackline(5). Any other style prints the text
            ' from Trackline_Offset(5).
            If cmbTL_Style.SelectedIndex = 0 Then
                PrtCoords = Trackline(5)
            Else
                PrtCoords = Trackline_Offset(5)
            End If
            Dim Reader As New StringReader(PrtCoords)
            Do
                Dim MyLine As String = Reader.ReadLine()
                ' ReadLine returns Nothing at the end of the text, and VB treats that as equal to
                ' "". So the loop ends either at the end of the text or at the first blank line.
                If MyLine = "" Then Exit Do
                LineNo = LineNo + 1
                ' The For bound is fixed at the starting length while MyLine shrinks, so Mid past
                ' the new end just returns "". For example, "1) 50 12.3N" becomes "50 12.3N" when
                ' the area is bounded.
                For l = 1 To Len(MyLine)
                    If Bounded = True Then
                        If Mid(MyLine, l, 1) = ")" Then
                            MyLine = Trim(Mid(MyLine, l + 1, Len(MyLine) - (l - 1)))
                        End If
                    Else
                        If Mid(MyLine, l, 1) = ":" Then
                            MyLine = Trim(Mid(MyLine, l + 1, Len(MyLine) - (l - 1)))
                        End If
                    End If
                Next
                ReDim Preserve PrtList(LineNo)
                PrtList(LineNo) = MyLine
            Loop
            ' Uses 30 lines per page on LineNo - 1. For example, 61 lines give 60/30 = 2 pages and
            ' 62 lines give 3.
            PrintPages = Ceiling((LineNo - 1) / 30)
            prtPreview.Document = prtDoc
            ' The menu form drops its TopMost flag so the preview can appear above it. The Finally
            ' block restores it even if building the text fails.
            frmMenu.TopMost = False
            prtPreview.ShowDialog()
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("An error has occured. Please make sure that all fields are complete before proceeding", MsgBoxStyle.Critical, "SAR Calculator")
        Finally
            frmMenu.TopMost = True
        End Try

    End Sub

#End Region

#Region "Open File"
    ''' <summary>
    ''' Loads an .scc file into the form. The area layout returns early from inside the Try, and the
    ''' trackline layout runs after the If block.
    ''' </summary>
    Private Sub mnuOpen_Click(sender As Object, e As EventArgs) Handles mnuOpen.Click
        'opens file into program (probably best to use *.scc)
        Dim myReader As System.IO.StreamReader
        ' CheckSave runs before the dialog opens, so it happens before any current values are
        ' replaced.
        CheckSave()
        OpenFileDialog1.Filter = "Compatible files (*.scc)|*.scc"
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Try
                Me.Cursor = Cursors.WaitCursor
                FileName = OpenFileDialog1.SafeFileName
                Dim Length As Integer = Len(FileName)
                ' SafeFileName has no folder, so cutting the last four characters removes ".scc".
                ' For example, "Area.scc" gives the title "Area".
                MyTitle = Mid(FileName, 1, Length - 4)
                myReader = My.Computer.FileSystem.OpenTextFileReader(OpenFileDialog1.FileName)
                SavedFile = OpenFileDialog1.FileName
                CoordType = myReader.ReadLine()
                Dim i, i1, i2 As Integer
                If CoordType = 6 Then
                Else
                    AreaShape = myReader.ReadLine()
                    SearchRadius = myReader.ReadLine()
                    DatumLat = myReader.ReadLine()
                    DatumLong = myReader.ReadLine()
                    Bounded = myReader.ReadLine()
                    ' Only coordinate types above 3 store four manual corner points. The X and Y
                    ' values for each point are stored on alternating lines.
                    If CoordType > 3 Then
                        ReDim ManCoordsX(4)
                        ReDim ManCoordsY(4)
                        For i = 1 To 4
                            ManCoordsX(i) = myReader.ReadLine()
                            ManCoordsY(i) = myReader.ReadLine()
                        Next
                    End If
                    TrkSpace = myReader.ReadLine()
                    DriftLine = myReader.ReadLine()
                    SA_Orientation = myReader.ReadLine()
                    txtTS.Text = TrkSpace
                    ' Each pass reads three lines. The two reads into the same BoxArea element
                    ' match the two writes in Save and SaveNew, so the line count stays in step.
                    For i1 = 1 To 3
                        BoxArea(i1) = myReader.ReadLine()
                        BoxArea(i1) = myReader.ReadLine()
                        Buffer(i1) = myReader.ReadLine()
                    Next
                    For i2 = 1 To 2
                        RteCoordsX(i2) = myReader.ReadLine()
                        RteCoordsY(i2) = myReader.ReadLine()
                    Next
                    ' Peek is -1 at the end of the file, so files without the trailing legs and
                    ' sector-turn lines keep the current combo selections.
                    If myReader.Peek > 0 Then
                        cmbLegs.SelectedIndex = Val(myReader.ReadLine())
                        cmbSectorTurn.SelectedIndex = Val(myReader.ReadLine())
                    End If
                    myReader.Close()
                    If CoordType > 3 Then
                        ' Orientation is recalculated from the first two manual points rather than
                        ' taken from the file. It is then wrapped into 0 to 360, so 370 becomes 10
                        ' and -20 becomes 340.
                        SA_Orientation = Format(BrgPtToPt(ManCoordsX(1), ManCoordsX(2), ManCoordsY(1), ManCoordsY(2)), "000")
                        ManOrienate = SA_Orientation
                        If ManOrienate > 360 Then
                            ManOrienate = ManOrienate - 360
                        End If
                        If ManOrienate < 0 Then
                            ManOrienate = ManOrienate + 360
                        End If
                    End If
                    Setup()
                    BoolDirty = False
                    mnuAllocate.Enabled = True
                    mnuSaveAs.Enabled = True
                    btnRefresh.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' Loading stays True while controls are filled from the file. Both the normal path
                ' and the Catch block set it back to False.
                Loading = True
                pnlNew.Visible = True
                pnlTrack.Visible = True
                cmbNewSearch.SelectedIndex = 3
                cmbNewSearch.Enabled = False
                cmbTL_Style.SelectedIndex = myReader.ReadLine()
                NoOfLegs = myReader.ReadLine()
                txtTLLegs.Text = NoOfLegs
                TrkSpace = myReader.ReadLine()
                txtTLSpace.Text = TrkSpace
                cmbTLTurn.SelectedIndex = myReader.ReadLine()
                Dim RowNo, i3 As Integer
                gridTrkLine.RowCount = 0
                RowNo = myReader.ReadLine()
                ' Adds RowNo empty rows. Column 0 gets a 1-based row number, and columns 1 and 2
                ' take the next two lines of the file for each row.
                gridTrkLine.Rows.Add(RowNo)
                For i3 = 0 To gridTrkLine.RowCount - 1
                    gridTrkLine.Rows(i3).Cells(0).Value = i3 + 1
                    gridTrkLine.Rows(i3).Cells(1).Value = myReader.ReadLine()
                    gridTrkLine.Rows(i3).Cells(2).Value = myReader.ReadLine()
                Next
                myReader.Close()
                Calc_TL()
                Me.Text = MyTitle
                BoolDirty = False
                mnuAllocate.Enabled = True
                mnuSaveAs.Enabled = True
                btnBuild.ForeColor = Color.Black
                Loading = False
                btnRefresh.Focus()
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                ' On any read or parse error the reader is closed and the file name and path are
                ' cleared. Allocate and Save As are disabled, so the form no longer points at the
                ' failed file.
                If myReader IsNot Nothing Then myReader.Close()
                Me.Cursor = Cursors.Default
                MsgBox("There was a problem opening the file", MsgBoxStyle.Critical, "SAR Calculator")
                FileName = ""
                SavedFile = ""
                mnuAllocate.Enabled = False
                mnuSaveAs.Enabled = False
                Loading = False
            End Try
        End If
    End Sub

#End Region

#Region "Save File"
    ''' <summary>
    ''' Saves in place when a path is known, and otherwise asks for a new name. CoordType 6 goes to
    ''' the trackline savers and every other type goes to the area savers.
    ''' </summary>
    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        'Saves the current values to the file
        If SavedFile > "" Then
            If frmAllocation.Visible = True Then
                ' Saving stops if the allocation editor has this same path open.
                If SavedFile = frmAllocation.AllocFileName Then
                    MsgBox("The File is currently in use by the Allocation Editor." & vbCrLf & "Please close the Allocation Editor to save the file.", MsgBoxStyle.Information, "SAR Calculator")
                    Exit Sub
                End If
            End If
            If CoordType = 6 Then
                Save_Trackline()
            Else
                Save()
            End If
        Else
            If CoordType = 6 Then
                Save_New_TL()
            Else
                SaveNew()
            End If
        End If
    End Sub

    Private Sub mnuSaveAs_Click(sender As Object, e As EventArgs) Handles mnuSaveAs.Click
        'Saves the data in a new file
        SaveNew()
    End Sub

    ''' <summary>
    ''' Rewrites SavedFile with the current area values and keeps any allocation block already in
    ''' that file. It does nothing for CoordType 0 and passes the trackline and unsaved cases to
    ''' other routines.
    ''' </summary>
    Sub Save()
        Dim x As StreamWriter
        If CoordType = 0 Then Exit Sub
        If CoordType = 6 Then
            Save_Trackline()
            Exit Sub
        End If
        If SavedFile = "" Then
            SaveNew()
            Exit Sub
        End If
        RefreshCoords()
        Me.Cursor = Cursors.WaitCursor
        ' Pauses for one second on the UI thread with the wait cursor showing, before the existing
        ' file is read.
        Thread.Sleep(1000)
        Dim ExFlag, AllocatedBA As Boolean
        Dim crs As Integer
        Dim AllocLine As String
        If IO.File.Exists(SavedFile) Then
            Dim AllocationFile As StreamReader = IO.File.OpenText(SavedFile)
            Dim AllocText As String = AllocationFile.ReadLine
            Dim i As Integer
            ' From the "Allocation" line onward, every line is collected into AllocLine, with i
            ' counting from 1 at that marker. Peek is checked after each read, so the file's last
            ' line is never appended. The writer adds "True" after the block instead.
            Do While AllocationFile.Peek > 0
                If AllocText = "Allocation" Then ExFlag = True
                If ExFlag Then
                    i = i + 1
                    ' The third line of the block records whether the allocation was made for a
                    ' bounded area. That line is then written back blank.
                    If i = 3 Then
                        If AllocText = "Bounded Area" Then
                            AllocatedBA = True
                        End If
                    End If
                    If i = 3 Then AllocText = ""
                    ' The fifth line of the block is rewritten to match the current area. A
                    ' bounded-area allocation keeps its value unless the area is bounded and the
                    ' value is above 10, in which case it becomes 1. Otherwise the value becomes
                    ' NoOfLegs, or 1 when the area is bounded.
                    If i = 5 Then
                        If AllocatedBA And Bounded = True And Val(AllocText) > 10 Then
                            AllocText = 1
                        End If
                        If AllocatedBA = False Then
                            AllocText = NoOfLegs
                        End If
                        If AllocatedBA = False And Bounded = True Then
                            AllocText = 1
                        End If
                    End If
                    If i = 1 Then
                        AllocLine = AllocText
                    Else
                        AllocLine = AllocLine & vbCrLf & AllocText
                    End If
                End If
                AllocText = AllocationFile.ReadLine
            Loop
            AllocationFile.Close()
        End If
        If ExFlag Then
            ' Saving continues only if the user answers Yes. Otherwise the cursor is reset and
            ' nothing is written.
            crs = MsgBox("This area has already been allocated." & vbCrLf & "Any changes made to the search area (or parameters) will not be applied to the allocation." & vbCrLf & "Do you want to continue to save the changes anyway?", CType(MsgBoxStyle.Question + _
                        MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), "SAR Calculator")
            If crs = vbNo Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        Dim Length As Integer = Len(SavedFile)
        Dim J As Integer
        ' Scans backward for the last backslash to take the bare file name from the full path. For
        ' example, "C:\SAR\Area.scc" gives "Area.scc" and then the title "Area".
        For J = Length To 1 Step -1
            If Mid(SavedFile, J, 1) = "\" Then
                FileName = Mid(SavedFile, J + 1, Length - J)
                Exit For
            End If
        Next
        Length = Len(FileName)
        MyTitle = Mid(FileName, 1, Length - 4)
        Try
        ' Passing False overwrites the file. The write order below must match the read order in
        ' mnuOpen_Click.
        x = My.Computer.FileSystem.OpenTextFileWriter(SavedFile, False)
        x.WriteLine(CoordType)
        x.WriteLine(AreaShape)
        x.WriteLine(SearchRadius)
        x.WriteLine(DatumLat)
        x.WriteLine(DatumLong)
        x.WriteLine(Bounded)
        If CoordType > 3 Then
            Dim i As Integer
            For i = 1 To 4
                x.WriteLine(ManCoordsX(i))
                x.WriteLine(ManCoordsY(i))
            Next
        End If
        x.WriteLine(TrkSpace)
        x.WriteLine(DriftLine)
        x.WriteLine(SA_Orientation)
        Dim i1, i2 As Integer
        For i1 = 1 To 3
            x.WriteLine(BoxArea(i1))
            x.WriteLine(BoxArea(i1))
            x.WriteLine(Buffer(i1))
        Next
        For i2 = 1 To 2
            x.WriteLine(RteCoordsX(i2))
            x.WriteLine(RteCoordsY(i2))
        Next
        x.WriteLine(cmbLegs.SelectedIndex)
        x.WriteLine(cmbSectorTurn.SelectedIndex)
        ' The allocation block is written back only when the old file had one.
        If ExFlag Then
            x.WriteLine(AllocLine)
            x.WriteLine("True")
        End If
        x.Close()
        BoolDirty = False
        Me.Text = MyTitle
        mnuAllocate.Enabled = True
        Me.Cursor = Cursors.Default
        Catch ex As Exception
            If x IsNot Nothing Then x.Close()
            Me.Cursor = Cursors.Default
            MsgBox("A problem occurred saving the file", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a file name and writes the current area values to it. The resulting file has no
    ''' allocation block.
    ''' </summary>
    Sub SaveNew()
        Dim x As StreamWriter
        If CoordType = 0 Then Exit Sub
        If CoordType = 6 Then
            Save_New_TL()
            Exit Sub
        End If
        RefreshCoords()
        Try
            Dim AllocationDetails As String
            Dim AllocationFlag As Boolean
            ' These default names are used only when FileName is still empty. The wizard branch
            ' below replaces the name whatever it holds, according to Solution_One(16).
            If Bounded Then
                If FileName = "" Then FileName = "Bounded Area.scc"
            End If
            If AreaShape = 1 Then
                If FileName = "" Then FileName = "Parallel Search.scc"
            End If
            If AreaShape = 2 Then
                If FileName = "" Then FileName = "Parallel Search.scc"
            End If
            If AreaShape = 3 Then
                If FileName = "" Then FileName = "Sector Search.scc"
            End If
            If WizardActive Then
                If Solution_One(16) = 1 Then FileName = "Oceanic Drift Solution.scc"
                If Solution_One(16) = 2 Then FileName = "Coastal Drift Solution.scc"
                If Solution_One(16) = 3 Then
                    If AllowOrientate Then FileName = "Land Plot Datum Solution.scc"
                    If Not AllowOrientate Then FileName = "Land Plot Route Trapezoid Solution.scc"
                End If
                If Solution_One(16) = 4 Then FileName = "Land Plot Route Buffer Solution.scc"
            End If
            SaveFileDialog1.Filter = "SAR Calculator files (*.scc)|*.scc"
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.RestoreDirectory = True
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.CreatePrompt = False
            SaveFileDialog1.OverwritePrompt = True
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' While the wizard is active, the same-name check and the allocation copy offer
                ' are skipped.
                If WizardActive Then
                Else
                    'checks if exactly the same file name and location is being used - Warns
                    If SavedFile = SaveFileDialog1.FileName Then
                        MsgBox("The file must be saved as a different name to the original." & vbCrLf & "Please try again.", MsgBoxStyle.Critical, "SAR Calculator")
                        Exit Sub
                    End If
                    If SavedFile > "" Then
                        Dim AllocationFile As StreamReader = IO.File.OpenText(SavedFile)
                        Dim AllocText As String = AllocationFile.ReadLine
                        Do While AllocationFile.Peek > 0
                            ' The loop only looks for the "Allocation" marker and leaves as soon
                            ' as it finds it.
                            If AllocText = "Allocation" Then
                                AllocationFlag = True
                                Exit Do
                            End If
                            If AllocationFlag Then
                                AllocationDetails = AllocationDetails & AllocText & vbCrLf
                            End If
                            AllocText = AllocationFile.ReadLine
                        Loop
                        AllocationFile.Close()
                    End If
                    If AllocationFlag = True Then
                        Dim SaveCopy As Integer
                        SaveCopy = MsgBox("Do you want to save a copy with the allocation details?", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), "SAR Calculator")
                        If SaveCopy = vbYes Then
                            If System.IO.File.Exists(SaveFileDialog1.FileName) Then System.IO.File.Delete(SaveFileDialog1.FileName)
                            ' This copies the original file as it is, allocation included. Edits
                            ' that have not been saved are not written on this path, because the
                            ' Sub exits before the writer below, so the form stays as dirty as it
                            ' was.
                            My.Computer.FileSystem.CopyFile(SavedFile, SaveFileDialog1.FileName)
                            ' After the copy, the form points at the new path, and the title is
                            ' taken from the part after the last backslash.
                            SavedFile = SaveFileDialog1.FileName
                            Me.Cursor = Cursors.WaitCursor
                            Thread.Sleep(1000)
                            Dim CopyLength As Integer = Len(SavedFile)
                            Dim CopyJ As Integer
                            For CopyJ = CopyLength To 1 Step -1
                                If Mid(SaveFileDialog1.FileName, CopyJ, 1) = "\" Then
                                    FileName = Mid(SavedFile, CopyJ + 1, CopyLength - CopyJ)
                                    Exit For
                                End If
                            Next
                            CopyLength = Len(FileName)
                            MyTitle = Mid(FileName, 1, CopyLength - 4)
                            Me.Text = MyTitle
                            mnuAllocate.Enabled = True
                            mnuSaveAs.Enabled = True
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                End If
                Me.Cursor = Cursors.WaitCursor
                Thread.Sleep(1000)
                Dim Length As Integer = Len(SaveFileDialog1.FileName)
                Dim J As Integer
                For J = Length To 1 Step -1
                    If Mid(SaveFileDialog1.FileName, J, 1) = "\" Then
                        FileName = Mid(SaveFileDialog1.FileName, J + 1, Length - J)
                        Exit For
                    End If
                Next
                Length = Len(FileName)
                MyTitle = Mid(FileName, 1, Length - 4)
                ' This is the path for a plain save. SavedFile moves to the chosen file, and the
                ' fields are written in the same order Save uses.
                x = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)
                SavedFile = SaveFileDialog1.FileName
                x.WriteLine(CoordType)
                x.WriteLine(AreaShape)
                x.WriteLine(SearchRadius)
                x.WriteLine(DatumLat)
                x.WriteLine(DatumLong)
                x.WriteLine(Bounded)
                If CoordType > 3 Then
                    Dim i As Integer
                    For i = 1 To 4
                        x.WriteLine(ManCoordsX(i))
                        x.WriteLine(ManCoordsY(i))
                    Next
                End If
                x.WriteLine(TrkSpace)
                x.WriteLine(DriftLine)
                x.WriteLine(SA_Orientation)
                Dim i1, i2 As Integer
                For i1 = 1 To 3
                    x.WriteLine(BoxArea(i1))
                    x.WriteLine(BoxArea(i1))
                    x.WriteLine(Buffer(i1))
                Next
                For i2 = 1 To 2
                    x.WriteLine(RteCoordsX(i2))
                    x.WriteLine(RteCoordsY(i2))
                Next
                x.WriteLine(cmbLegs.SelectedIndex)
                x.WriteLine(cmbSectorTurn.SelectedIndex)
                x.Close()
                BoolDirty = False
                ' While the wizard runs, the form title and menus are left as they are.
                If WizardActive = False Then
                    Me.Text = MyTitle
                    mnuAllocate.Enabled = True
                    mnuSaveAs.Enabled = True
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' Any error in this routine, including one while the old file is read, ends with only
            ' this message.
            MsgBox("A problem occurred saving the file", MsgBoxStyle.Critical, "SAR Calculator")
        End Try
    End Sub
#End Region

End Class
