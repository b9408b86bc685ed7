Imports System.IO

Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

    '*****************************************************************************
    '* This file contains the setup screen for 'Coordinate' arrival formats
    '*
    '* Created   November 2010 (V2.5.0)
    '*
    '* Modified  June 2013 (V3.0.2) 
    '*           Re-designed form
    '*           Added routines:
    '*              Save_New_TL
    '*              Save_TrackLine
    '*****************************************************************************

#Region "Public Variables"

    '                                         0 = Circlar datum
    '                                         1 = Om expansion
    '                                         2 = Exec Rectangle
    '                                         3 = Sweep Width rectangle
    '                                         4 = Satic area allocation
    '                                         5 = Normal Distribution reference
    '                                         6 = Track line search
    '                                         7 = Square with central datum
    '                                         8 = Bivariate Normal Distribution reference
    '                                         9 = Coverage Factor

#End Region

#Region "Private Variables"
#End Region

    Public Sub Save_Trackline()

        '*****************************************************************************
        '****************************************************************************

        'Routine is for saving a standard format trackline

        'Loads the file for reading and the changes pasted to a modified version.
        'If no changes have occured - no re-calculation occurs

        '*****************************************************************************

        Dim AllocationFound As Boolean
        Dim BoundedFound As Boolean
        Dim LineCount As Integer
        Dim Response As Integer
        Dim Lend As Integer
        Dim FileBuffer As String
        Dim MyFileR As System.IO.StreamReader
        Dim MyLine As String
        Dim MyFileW As System.IO.StreamWriter
        Dim TLcount As Integer
        Dim i As Integer

        ' Only track line searches (type 6) are saved here; any other type returns without
        ' writing.
        If CoordType <> 6 Then Exit Sub
        If SavedFile = "" Then
            'A new trackline
            Call SaveNew()
            Exit Sub
        Else
            Call Calc_TL()

            Cursor = Cursors.WaitCursor
            System.Threading.Thread.Sleep(1000)

            If File.Exists(SavedFile) Then
                'Loads the file and removes the allocation data
                'All data before the allocation data is placed into FileBuffer
                MyFileR = File.OpenText(SavedFile)
                MyLine = MyFileR.ReadLine
                ' Peek is tested before the line already read is handled, so the file's last line
                ' is never examined or copied. When allocation data exists, the closing "True"
                ' written after the buffer takes its place.
                Do While MyFileR.Peek > 0
                    'Is allocation included?                   
                    If MyLine = "Allocation" Then AllocationFound = True
                    If AllocationFound = True Then
                        'Copy Allocation data from file to FileBuffer
                        LineCount += 1
                        ' LineCount treats the "Allocation" line itself as 1, so 3 and 5 are the
                        ' third and fifth lines of the allocation block.
                        If LineCount = 3 Then
                            'If bounded is False, and a bounded area selected 
                            ' - new allocation to be constructed
                            If MyLine = "Bounded Area" Then BoundedFound = True
                        End If
                        ' The third allocation line is always written back empty, after it has
                        ' been checked for "Bounded Area".
                        If LineCount = 3 Then MyLine = ""   'Bounded area - not allocated
                        If LineCount = 5 Then
                            ' Ignores these three lines 
                            ' Bounded/Unbounded, No of Legs, Sweep Wodth
                            ' Which will then be constructed from current values
                            If BoundedFound = True And Bounded = True And (Val(MyLine) > 10) Then
                                ' This to allow for the previous line to be in all bounded areas.
                                ' Replaces with correct number for one leg
                                MyLine = 1
                            End If
                            ' The next test runs after this one. So with no stored bounded area
                            ' and Bounded True, the value ends as 1, not NoOfLegs.
                            If BoundedFound = False Then MyLine = NoOfLegs
                            If BoundedFound = False And Bounded = True Then MyLine = 1
                        End If
                        ' Place everything into the buffer, except the above lines
                        If LineCount = 1 Then
                            FileBuffer = MyLine
                        Else
                            FileBuffer = FileBuffer & vbCrLf & MyLine
                        End If
                    End If
                    MyLine = MyFileR.ReadLine
                Loop

                ' The reader is closed before the same path is reopened for writing below. That
                ' write truncates the file, so anything to keep must already be in FileBuffer.
                MyFileR.Close()
            End If

            If AllocationFound = True Then
                'Notifies user file is to be modified
                Response = MsgBox("This area has already been allocated." & vbCrLf & _
                       "Any changes made to the search area (or parameters) will not be applied to the allocation." & vbCrLf & _
                       "Do you want to continue to save the changes anyway?", _
                       vbExclamation Or vbYesNo + vbCritical, "SAR Calculator")
                ' Answering No leaves the file on disk untouched.
                If Response = vbNo Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            Lend = Len(SavedFile)
            ' Takes the text after the last backslash, so "C:\Plans\Area1.scc" gives "Area1.scc".
            ' With no backslash, FileName keeps its previous value.
            For i = Lend To 1 Step -1
                If Mid(SavedFile, i, 1) = "\" Then
                    FileName = Mid(SavedFile, i + 1, Lend - i)
                    Exit For
                End If
            Next i
            Lend = Len(FileName)
            ' Drops the last four characters, the extension, so "Area1.scc" gives the title
            ' "Area1". A name shorter than four characters makes Mid throw, and nothing here
            ' catches it.
            MyTitle = Mid(FileName, 1, Lend - 4)

            'Start of new file (without allocation data)
            MyFileW = My.Computer.FileSystem.OpenTextFileWriter(SavedFile, False)

            ' File layout: type, style, legs, spacing, turn, pair count, then a latitude line and
            ' a longitude line for each pair. The allocation block, when present, follows.
            MyFileW.WriteLine(CoordType)                          'write 'trackline'
            MyFileW.WriteLine(cmbTL_Style.SelectedIndex)          'write style
            MyFileW.WriteLine(NoOfLegs)                           'write no of legs
            MyFileW.WriteLine(TrkSpace)                           'write trackline spacing
            MyFileW.WriteLine(cmbTLTurn.SelectedIndex)            'write turn direction
            'How many of the entries have both values filled in:
            For i = 0 To gridTrkLine.RowCount - 1
                If gridTrkLine.Rows(i).Cells(1).Value > "" And gridTrkLine.Rows(i).Cells(2).Value > "" Then
                    TLcount += 1
                End If
            Next
            MyFileW.WriteLine(TLcount)                            'Write no of pairs
            For i = 0 To gridTrkLine.RowCount - 1
                If gridTrkLine.Rows(i).Cells(1).Value > "" And gridTrkLine.Rows(i).Cells(2).Value > "" Then
                    MyFileW.WriteLine(gridTrkLine.Rows(i).Cells(1).Value)   'write Olat values
                    MyFileW.WriteLine(gridTrkLine.Rows(i).Cells(2).Value)   'write Olong values
                End If
            Next

            If AllocationFound = True Then
                ' FileBuffer starts with the "Allocation" line, so the whole block is appended
                ' after the pairs.
                MyFileW.WriteLine(FileBuffer)
                MyFileW.WriteLine("True")
            End If

            MyFileW.Close()

            BoolDirty = False
            Me.Text = MyTitle
            mnuAllocate.Enabled = True
            Cursor = Cursors.Default
        End If
    End Sub

    Public Sub Save_New_TL()

        '*****************************************************************************
        '* Saves a trackline that has not been previously saved
        '*****************************************************************************

        Dim AllocationFound As Boolean
        Dim Response As Integer
        Dim AreaBuffer As String
        Dim Lend As Integer
        Dim MyFileR As System.IO.StreamReader
        Dim MyLine As String
        Dim MyFileW As System.IO.StreamWriter
        Dim TLcount As Integer
        Dim i As Integer


        ' Only type 0 is refused here. Every other type is written in the track-line layout below.
        If CoordType = 0 Then Exit Sub
        Call Calc_TL()

        'Gets the file name 
        Try

            If FileName = "" Then FileName = "Trackline Search.scc"
            SaveFileDialog1.Filter = "SAR Calculator files (*.scc)|*.scc"
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.RestoreDirectory = True
            SaveFileDialog1.FileName = FileName
            SaveFileDialog1.CreatePrompt = False
            SaveFileDialog1.OverwritePrompt = True
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' In wizard mode the same-name check and the allocation copy are skipped, and the
                ' plan is written straight to the chosen path.
                If WizardActive = True Then
                Else
                    'Checks the filename is not the same as the original
                    ' To overcome over-writing the allocation data bug in the base program
                    ' The program does not like ovewriting a file that contains allocation data with a different name
                    If SavedFile = SaveFileDialog1.FileName Then
                        MsgBox("The file must be saved as a different name to the original." & vbCrLf & _
                               "Please try again.", MsgBoxStyle.Critical, "SAR Calculator")
                        Exit Sub
                    End If

                    If SavedFile > "" AndAlso File.Exists(SavedFile) Then
                        'Loads the file and removes the allocation data
                        'All data before the allocation data is placed into AreaBuffer
                        MyFileR = File.OpenText(SavedFile)
                        MyLine = MyFileR.ReadLine
                        ' Only the presence of an "Allocation" line is recorded; the loop stops as
                        ' soon as it is found.
                        Do While MyFileR.Peek > 0
                            'Is allocation included?                   
                            If MyLine = "Allocation" Then AllocationFound = True : Exit Do
                            If AllocationFound = True Then
                                'Copy Allocation data from file to AreaBuffer
                                AreaBuffer = AreaBuffer & MyLine & vbCrLf
                            End If
                            MyLine = MyFileR.ReadLine
                        Loop
                        MyFileR.Close()
                    End If

                    If AllocationFound = True Then
                        Response = MsgBox("Do you want to save a copy with the allocation details?", _
                              vbQuestion Or vbYesNo, "SAR Calculator")
                        If Response = vbYes Then
                            ' CopyFile without an overwrite flag throws if the target exists, so
                            ' any existing target is deleted first.
                            If File.Exists(SaveFileDialog1.FileName) Then
                                File.Delete(SaveFileDialog1.FileName)
                            End If
                            ' The copy holds the old file's content as saved, allocation included.
                            ' Current edits on the form are not written to it.
                            My.Computer.FileSystem.CopyFile(SavedFile, SaveFileDialog1.FileName)
                            SavedFile = SaveFileDialog1.FileName

                            Cursor = Cursors.WaitCursor
                            System.Threading.Thread.Sleep(1000)

                            'Gets the filename from the filepath name
                            Lend = Len(SavedFile)
                            For i = Lend To 1 Step -1
                                ' SavedFile now equals the dialog path, so both give the same
                                ' name.
                                If Mid(SaveFileDialog1.FileName, i, 1) = "\" Then
                                    FileName = Mid(SavedFile, i + 1, Lend - i)
                                    Exit For
                                End If
                            Next i
                            Lend = Len(FileName)
                            MyTitle = Mid(FileName, 1, Lend - 4)

                            BoolDirty = False
                            Me.Text = MyTitle
                            mnuAllocate.Enabled = True
                            mnuSaveAs.Enabled = True
                            Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If

                End If
                ' Reached in wizard mode, when there is no allocation, or when the user declines
                ' the copy. The new file carries no allocation data.
                Cursor = Cursors.WaitCursor
                System.Threading.Thread.Sleep(1000)

                'Gets the filename from the filepath name
                Lend = Len(SaveFileDialog1.FileName)
                For i = Lend To 1 Step -1
                    If Mid(SaveFileDialog1.FileName, i, 1) = "\" Then
                        FileName = Mid(SaveFileDialog1.FileName, i + 1, Lend - i)
                        Exit For
                    End If
                Next i
                Lend = Len(FileName)
                MyTitle = Mid(FileName, 1, Lend - 4)

                'Start of new file (without allocation data)
                MyFileW = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog1.FileName, False)

                ' From here on, Save_Trackline rewrites this path instead of asking for a name.
                SavedFile = SaveFileDialog1.FileName

                MyFileW.WriteLine(CoordType)                          'write 'trackline'
                MyFileW.WriteLine(cmbTL_Style.SelectedIndex)          'write style
                MyFileW.WriteLine(NoOfLegs)                           'write no of legs
                MyFileW.WriteLine(TrkSpace)                           'write trackline spacing
                MyFileW.WriteLine(cmbTLTurn.SelectedIndex)            'write turn direction
                'How many of the entries have both values filled in:
                For i = 0 To gridTrkLine.RowCount - 1
                    If gridTrkLine.Rows(i).Cells(1).Value > "" And gridTrkLine.Rows(i).Cells(2).Value > "" Then
                        TLcount += 1
                    End If
                Next
                MyFileW.WriteLine(TLcount)                            'Write no of pairs
                For i = 0 To gridTrkLine.RowCount - 1
                    If gridTrkLine.Rows(i).Cells(1).Value > "" And gridTrkLine.Rows(i).Cells(2).Value > "" Then
                        MyFileW.WriteLine(gridTrkLine.Rows(i).Cells(1).Value)   'write Olat values
                        MyFileW.WriteLine(gridTrkLine.Rows(i).Cells(2).Value)   'write Olong values
                    End If
                Next

                MyFileW.Close()

                BoolDirty = False
                Me.Text = MyTitle
                mnuAllocate.Enabled = True
                mnuSaveAs.Enabled = True
                Cursor = Cursors.Default
            End If

        Catch ex As Exception
            ' Any failure in the dialog, the read or the write ends here with only this message.
            ' The title and the dirty flag stay as they were.
            MsgBox("A problem occurred saving the file", MsgBoxStyle.Critical, "SAR Calculator")
        End Try


    End Sub
End Class
