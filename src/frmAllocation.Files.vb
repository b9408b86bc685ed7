' Reads and rewrites the allocation part of the text file named by AllocFileName, and builds GPX
' output for the selected grid row. The file is line-based: header lines, an "Allocation" marker
' followed by resource type, search type, search time and legs/areas, a summary block from
' **StartSummary** to **EndSummary** (checkbox values, summary text, then a
' **CommsPlan**…**EndComms** block), a row count, each row's cells, notes closed by **EndNotes**,
' a last checkbox value, and a closing flag line. LoadAllocation and LoadSummary fill the grid and
' summary panel from this layout. Save and SaveSummary each rewrite the whole file, first copying
' from the current file the sections they do not rebuild from the form. ReverseGPX and ReverseWPTs
' build the reordered text that tsGPX_Click uses when a row's Cells(10) is not "False".
Partial Public Class frmAllocation
    Inherits System.Windows.Forms.Form

    Sub LoadAllocation()

        Dim Acft As Integer
        Dim reader As System.IO.StreamReader
        Dim input As String
        reader = My.Computer.FileSystem.OpenTextFileReader(AllocFileName)
        input = reader.ReadLine
        Loading = True
        gridAcftAlloc.RowCount = 0
        ' Skips lines until the summary ends. Only the "Allocation" block and the row data after
        ' **EndSummary** are taken from the file. The summary itself is read separately by
        ' LoadSummary.
        Do While reader.Peek > 0
            ' The line after the marker is the resource type. The next one, the search type, is
            ' read into input and dropped. A blank legs/areas line leaves Legs_Areas unchanged.
            If input = "Allocation" Then
                Alloc_Resource_Type = reader.ReadLine
                input = reader.ReadLine
                SearchTime = reader.ReadLine
                input = reader.ReadLine
                If Trim(input) > "" Then Legs_Areas = input
            End If

            If input = "**EndSummary**" Then
                Acft = reader.ReadLine
                ' The count line gives the number of rows to add at once. The guard skips Rows.Add
                ' when the count is zero, and the For loop below then runs no times.
                If Acft > 0 Then gridAcftAlloc.Rows.Add(Acft)
                Dim row As Double
                Dim col As Integer
                For row = 1 To Val(Acft)
                    ' Reads the grid's cells up to index ColumnCount-4, one line each. Save writes
                    ' one more cell (index ColumnCount-3) before **EndNotes**. That extra,
                    ' possibly multi-line, value is gathered by the notes loop below into
                    ' Cells(11).
                    For col = 1 To gridAcftAlloc.ColumnCount - 3
                        input = reader.ReadLine
                        ' Column 7 is Cells(6), the row's task type. It sets which cells the user
                        ' may edit. Cells(10) is editable for "Parallel Leg" and locked for
                        ' "Trackline". When the type equals the form's SrchType, Cells(7) is
                        ' locked, and so is Cells(9) unless the type is "Bounded Area".
                        If col = 7 Then
                            If input = "Parallel Leg" Then gridAcftAlloc.Rows(row - 1).Cells(10).ReadOnly = False
                            If input = "Trackline" Then gridAcftAlloc.Rows(row - 1).Cells(10).ReadOnly = True
                            If input = SrchType Then
                                gridAcftAlloc.Rows(row - 1).Cells(7).ReadOnly = True
                                If SrchType <> "Bounded Area" Then gridAcftAlloc.Rows(row - 1).Cells(9).ReadOnly = True
                            Else
                                gridAcftAlloc.Rows(row - 1).Cells(7).ReadOnly = False
                            End If
                        End If
                        ' Column 11 is Cells(10), a checkbox cell, so the text "True"/"False" is
                        ' stored as its value.
                        If col = 11 Then
                            DirectCast(gridAcftAlloc.Rows(row - 1).Cells(col - 1), DataGridViewCheckBoxCell).Value = CStr(input)
                        Else
                            gridAcftAlloc.Rows(row - 1).Cells(col - 1).Value = input
                        End If
                    Next
                    Dim Notes As String = ""
                    ' Notes run until the **EndNotes** marker. Blank lines are dropped and each
                    ' kept line gets a CRLF, so a row with no notes ends with an empty string.
                    Do While reader.Peek > 0
                        input = reader.ReadLine
                        If input = "**EndNotes**" Then Exit Do
                        If input > "" Then Notes = Notes & input & vbCrLf
                    Loop
                    gridAcftAlloc.Rows(row - 1).Cells(11).Value = Notes
                    ' Picks the toolbar image that shows whether the row has notes.
                    If gridAcftAlloc.Rows(row - 1).Cells(11).Value > "" Then
                        gridAcftAlloc.Rows(row - 1).Cells(12).Value = tsNotes.Image
                    Else
                        gridAcftAlloc.Rows(row - 1).Cells(12).Value = tsNoNotes.Image
                    End If
                    ' The line after **EndNotes** is the value of the Cells(13) checkbox.
                    DirectCast(gridAcftAlloc.Rows(row - 1).Cells(13), DataGridViewCheckBoxCell).Value = CStr(reader.ReadLine)
                Next row
                input = reader.ReadLine
                Exit Do
            End If

            input = reader.ReadLine
        Loop
        reader.Close()
        If input = "True" Then ChangedState = True
        SetLegStatus()
        reader.Close()
        ' The grid now matches the file, so the form starts clean.
        BoolDirty = False
        Me.Text = "Allocation Editor"
        Loading = False
    End Sub

    Private Sub tsSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSave.Click
        Save()
    End Sub
    Sub Save()
        Dim reader As System.IO.StreamReader
        Dim writer As System.IO.StreamWriter
        Dim row As Integer
        Dim col As Integer
        Dim line As Integer
        Dim input As String
        Dim Filename As String
        Dim RString As String
        Dim first As Boolean
        Dim second As Boolean
        Dim third As Boolean
        Dim Comm As Boolean
        reader = My.Computer.FileSystem.OpenTextFileReader(AllocFileName)
        Me.Cursor = Cursors.WaitCursor
        System.Threading.Thread.Sleep(1000)

        input = reader.ReadLine
        ' Copies the header lines (before "Allocation") into Filename and the summary lines
        ' (between the two summary markers) into RString. These are written back unchanged, while
        ' everything after **EndSummary** is rebuilt from the grid.
        Do While reader.Peek > 0
            line = line + 1
            If Not first And input = "Allocation" Then
                first = True
            ElseIf Not second And input = "**StartSummary**" Then
                second = True
                ' Reading past the marker here keeps **StartSummary** itself out of RString, since
                ' the marker is written again explicitly.
                input = reader.ReadLine
            ElseIf input = "**EndSummary**" Then
                Exit Do
            Else
                If Not first Then
                    If line = 1 Then
                        Filename = input
                    Else
                        Filename = Filename & vbCrLf & input
                    End If
                End If
                If second Then
                    If Not third Then
                        RString = RString & input
                        third = True
                    Else
                        RString = RString & vbCrLf & input
                    End If
                End If
                ' Notes whether the copied summary already has a comms block.
                If input = "**CommsPlan**" Then Comm = True
                input = reader.ReadLine
            End If
        Loop
        reader.Close()

        writer = My.Computer.FileSystem.OpenTextFileWriter(AllocFileName, False)
        writer.WriteLine(Filename)
        writer.WriteLine("Allocation")
        writer.WriteLine(Alloc_Resource_Type)
        writer.WriteLine(SrchType)
        writer.WriteLine(SearchTime)
        writer.WriteLine(Legs_Areas)
        writer.WriteLine("**StartSummary**")
        ' A file saved without a comms block gets an empty one, so LoadSummary finds the
        ' **CommsPlan** and **EndComms** markers later.
        If Not Comm Then RString = RString & "**CommsPlan**" & vbCrLf & "**EndComms**"
        writer.WriteLine(RString)
        writer.WriteLine("**EndSummary**")
        writer.WriteLine(gridAcftAlloc.RowCount)
        ' Commits any cell still being edited so its value is written.
        gridAcftAlloc.EndEdit()
        For row = 1 To gridAcftAlloc.RowCount
            ' Writes cells 0 through ColumnCount-3, one line each. The last of these is read back
            ' by LoadAllocation as notes, which is why **EndNotes** follows immediately.
            For col = 1 To gridAcftAlloc.ColumnCount - 2
                If col = 11 Then
                    input = CStr(DirectCast(gridAcftAlloc.Rows(row - 1).Cells(col - 1), DataGridViewCheckBoxCell).Value)
                    writer.WriteLine(input)
                Else
                    writer.WriteLine((gridAcftAlloc.Rows(row - 1).Cells(col - 1).Value))
                End If
            Next
            writer.WriteLine("**EndNotes**")
            input = CStr(DirectCast(gridAcftAlloc.Rows(row - 1).Cells(13), DataGridViewCheckBoxCell).Value)
            writer.WriteLine(input)
        Next
        ' The closing flag is always written as "False", so a file saved here loads with
        ' ChangedState left unchanged.
        writer.WriteLine("False")
        writer.Close()

        BoolDirty = False
        Me.Text = "Allocation Editor"
        Me.Cursor = Cursors.Default
    End Sub

    Sub Delete_Allocation()
        Dim reader As System.IO.StreamReader
        Dim writer As System.IO.StreamWriter
        Dim input As String
        Dim output As String

        reader = My.Computer.FileSystem.OpenTextFileReader(AllocFileName)
        Me.Cursor = Cursors.WaitCursor
        System.Threading.Thread.Sleep(1000)

        input = reader.ReadLine
        ' Keeps only the lines before the "Allocation" marker. The file is rewritten with just
        ' that header, which drops the allocation, summary and all rows.
        Do While reader.Peek > 0
            If input = "Allocation" Then Exit Do
            output = output & input & vbCrLf
            input = reader.ReadLine
        Loop
        reader.Close()

        writer = My.Computer.FileSystem.OpenTextFileWriter(AllocFileName, False)
        writer.WriteLine(output)
        writer.Close()

        BoolDirty = False
        Me.Text = "Allocation Editor"
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummary.Click
        ' Writes the panel's contents into the file before hiding the panel.
        SaveSummary()
        pnlSummary.Visible = False
    End Sub

    Private Sub tsSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSummary.Click
        ' The summary panel and the task notes group are not open together.
        If grpTaskNotes.Visible Then
            MsgBox("Close Task Notes before proceeding", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If
        Close_editors()
        ' Each time the panel opens, it is reloaded from the file, so edits saved by other
        ' routines show up.
        If pnlSummary.Visible = False Then
            LoadSummary()
            pnlSummary.Visible = True
        Else
            pnlSummary.Visible = False
        End If
    End Sub

    Sub LoadSummary()

        Dim cell As Integer
        Dim comm As Integer
        Dim second As Boolean
        Dim reader As System.IO.StreamReader
        Dim input As String
        reader = My.Computer.FileSystem.OpenTextFileReader(AllocFileName)
        input = reader.ReadLine
        txtSummary.Text = ""

        Do While reader.Peek > 0
            If input = "**StartSummary**" Then
                input = reader.ReadLine
                Do While input <> "**EndSummary**"
                    ' The cell counter spans both phases of the block. Values 1–17 go to the
                    ' panel's CheckBox controls, in the same Controls order that SaveSummary
                    ' writes them. When the counter reaches 18, the code jumps to NextSec and the
                    ' following lines become summary text.
                    If cell < 18 Then
                        For Each ctrl As Object In pnlSummary.Controls
                            If TypeOf ctrl Is CheckBox Then
                                cell = cell + 1
                                If cell = 18 Then GoTo NextSec
                                ' Finding **CommsPlan** while checkboxes are still being filled
                                ' means the file has fewer checkbox lines than the panel. Loading
                                ' stops there and the text boxes are left as they are.
                                If input = "**CommsPlan**" Then
                                    reader.Close()
                                    Exit Sub
                                End If
                                ' A late-bound assignment that turns the "True"/"False" line into
                                ' the checkbox state.
                                ctrl.checked = input
                                input = reader.ReadLine
                            End If
                        Next
                    Else
                        If Not second Then
                            ' At cell 18 this is the first text line, so no line break goes before
                            ' it.
                            If cell = 18 Then
                                txtSummary.Text = txtSummary.Text & input
                            Else
                                txtSummary.Text = txtSummary.Text & vbCrLf & input
                            End If
                        Else
                            If input = "**EndComms**" Then Exit Do
                            ' The first line after **CommsPlan** is the frequency. Every line
                            ' after that, up to **EndComms**, is joined into txtComms.
                            If comm = 0 Then
                                comm = comm + 1
                                txtFreq.Text = input
                            ElseIf comm = 1 Then
                                txtComms.Text = input
                                comm = comm + 1
                            Else
                                txtComms.Text = txtComms.Text & vbCrLf & input
                            End If
                        End If
                        cell = cell + 1
                        input = reader.ReadLine
                        ' Past the marker, the following lines are treated as comms entries rather
                        ' than summary text.
                        If Not second Then
                            If input = "**CommsPlan**" Then
                                second = True
                                input = reader.ReadLine
                            End If
                        End If
                    End If
NextSec:
                Loop
            End If
            If input = "**EndSummary**" Then
                reader.Close()
                Exit Sub
            End If
            input = reader.ReadLine
        Loop
        reader.Close()
    End Sub
    Sub SaveSummary()
        Dim reader As System.IO.StreamReader
        Dim writer As System.IO.StreamWriter
        Dim line As Integer
        Dim input As String
        Dim Filename As String
        Dim Commentary As String
        Dim second As Boolean
        Dim third As Boolean
        reader = My.Computer.FileSystem.OpenTextFileReader(AllocFileName)

        input = reader.ReadLine
        ' Keeps the header lines (before "Allocation") and everything after **EndSummary** (the
        ' row data). The allocation fields and summary are rebuilt from form state, so whatever
        ' the file holds between those points is not used.
        Do While reader.Peek > 0
            line = line + 1
            If Not second And input = "Allocation" Then
                second = True
                input = reader.ReadLine
            ElseIf Not third And input = "**EndSummary**" Then
                third = True
                input = reader.ReadLine
            Else
                If Not second Then
                    If line = 1 Then
                        Filename = input
                    Else
                        Filename = Filename & vbCrLf & input
                    End If
                End If
                If third Then
                    Commentary = Commentary & input & vbCrLf
                End If
                input = reader.ReadLine
            End If
        Loop

        ' The loop stops once Peek reports no more data. The last line has already been read into
        ' input but not yet added, so it is appended here.
        If third Then Commentary = Commentary & input

        reader.Close()

        writer = My.Computer.FileSystem.OpenTextFileWriter(AllocFileName, False)
        writer.WriteLine(Filename)
        writer.WriteLine("Allocation")
        writer.WriteLine(Alloc_Resource_Type)
        writer.WriteLine(SrchType)
        writer.WriteLine(SearchTime)
        writer.WriteLine(Legs_Areas)
        writer.WriteLine("**StartSummary**")
        ' Checkbox values are written in Controls order. LoadSummary reads them back in that same
        ' order.
        For Each ctrl As Object In pnlSummary.Controls
            If TypeOf ctrl Is CheckBox Then writer.WriteLine(ctrl.checked)
        Next
        writer.WriteLine(txtSummary.Text)
        writer.WriteLine("**CommsPlan**")
        writer.WriteLine(txtFreq.Text)
        writer.WriteLine(txtComms.Text)
        writer.WriteLine("**EndComms**")
        writer.WriteLine("**EndSummary**")
        ' Commentary already ends without an extra line break, so the row data goes back just as
        ' it was read.
        writer.WriteLine(Commentary)
        writer.Close()
    End Sub

    Private Sub gridAcftAlloc_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles gridAcftAlloc.DataError
        ' Handling DataError, even with an empty body, stops the DataGridView from showing its
        ' default error dialog when a cell value cannot be formatted or parsed.
        Try
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ReverseWPTs()
        Dim stringReader As New System.IO.StringReader(AllocWPTs)
        Dim word(2) As String
        R_AllocWPTs = ""
        ' Swaps each pair of lines. For example, A,B,C,D becomes B,A,D,C. Processing stops at the
        ' first empty line or at the end of the text.
        Do
            word(1) = stringReader.ReadLine
            If word(1) = "" Then Exit Sub
            word(2) = stringReader.ReadLine
            R_AllocWPTs = R_AllocWPTs & word(2) & vbCrLf & word(1) & vbCrLf
        Loop
    End Sub

    Sub ReverseGPX()
        Dim input As String
        Dim stringReader As New System.IO.StringReader(AllocGPX)
        Dim stringReader2 As New System.IO.StringReader(AllocGPX)
        Dim count As Integer
        Dim line As Integer
        Dim word(2) As String
        R_AllocGPX = ""
        ' For a trackline, the whole list is reversed and the four leading lines are left out. For
        ' other types, the four leading lines are skipped and each following pair is swapped, as
        ' in ReverseWPTs.
        If SrchType = "Trackline" Then
            input = stringReader2.ReadLine
            ' Counts the lines up to the first blank line or the end of the text. For seven lines
            ' L1..L7, count ends at 7.
            Do
                count = count + 1
                input = stringReader2.ReadLine
                If input = "" Then Exit Do
            Loop
            Dim total As Integer = count
            Dim lines(total) As String
            ' Fills the array backwards, so lines(1) holds the last line and lines(total) the
            ' first.
            Do
                input = stringReader.ReadLine
                lines(total - line) = input
                line = line + 1
                If total = line Then Exit Do
            Loop
            ' The first count-4 entries are the reversed lines without the original first four.
            ' For seven lines this outputs L7, L6, L5.
            For loop1 As Integer = 1 To count - 4
                R_AllocGPX = R_AllocGPX & lines(loop1) & vbCrLf
            Next
        Else
            Do
                count = count + 1
                word(1) = stringReader.ReadLine
                ' The first four lines are read and discarded before the pairs are swapped.
                If count < 5 Then Continue Do
                If word(1) = "" Then Exit Sub
                word(2) = stringReader.ReadLine
                R_AllocGPX = R_AllocGPX & word(2) & vbCrLf & word(1) & vbCrLf
            Loop
        End If
    End Sub

    Private Sub tsGPX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsGPX.Click
        If pnlSummary.Visible Then
            MsgBox("Please close the Search Summary editor before proceeding", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If
        gridAcftAlloc.EndEdit()
        ' A GPX file is built from saved data, so unsaved edits must be saved first. Answering No
        ' cancels the export.
        If BoolDirty Then
            Dim Reply As Integer
            Reply = MsgBox("Please save changes before generating the GPX file." & vbCrLf & "Do you want to save the changes now?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "SAR Calculator")
            If Reply = vbYes Then Save()
            If Reply = vbNo Then
                Exit Sub
            End If
        End If
        Dim StrInText, count, start, finish, pos As Integer
        Dim line As String
        ' OrElse makes sure CurrentRow is not Nothing before its cells are read. Only rows whose
        ' task type matches the form's SrchType can be exported.
        If gridAcftAlloc.CurrentRow Is Nothing OrElse gridAcftAlloc.CurrentRow.Cells(6).Value <> SrchType Then
            MsgBox("GPX File not available for this task", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If
        If gridAcftAlloc.CurrentRow.Cells(7).Value = "" Then
            If SrchType = "Bounded Area" Then
                MsgBox("No area has been assigned to this task.", MsgBoxStyle.Information, "SAR Calculator")
                Exit Sub
            Else
                MsgBox("No search legs have been assigned to this task.", MsgBoxStyle.Information, "SAR Calculator")
                Exit Sub
            End If
        ElseIf gridAcftAlloc.CurrentRow.Cells(7).Value > "" Then
            StrInText = Len(gridAcftAlloc.CurrentRow.Cells(7).Value)
            line = gridAcftAlloc.CurrentRow.Cells(7).Value
            ' Cells(7) holds a range such as "3:5". Each leg takes two lines, so start = 3*2-1 = 5
            ' and finish = 5*2 = 10.
            For pos = 1 To StrInText
                If Mid(line, pos, 1) = ":" Then
                    start = Val(Mid(line, 1, pos - 1) * 2) - 1
                    finish = (Val(Mid(line, pos + 1, StrInText - pos)) * 2)
                    Exit For
                End If
            Next
        End If
        Dim outputText As String
        If SrchType = "Bounded Area" Then
        Else
            If SrchType = "Parallel Leg" Then
                start = start + 4
                finish = finish + 4
            End If
            Dim stringreader As New System.IO.StringReader(AllocGPX)
            ' For trackline and sector searches the range is ignored. Every line from the fifth
            ' onward is exported, with finish set to the line count found by the loop below.
            If SrchType = "Trackline" Or SrchType = "Sector Search" Then
                line = stringreader.ReadLine
                finish = 0
                Do
                    finish = finish + 1
                    line = stringreader.ReadLine
                    If line = "" Then Exit Do
                Loop
                stringreader.Close()
                start = 5
                finish = finish
            End If
            Dim inputText As String
            ' When Cells(10) is anything other than "False", the reordered text is used. That text
            ' has no four leading lines, so the range moves back by four.
            If gridAcftAlloc.CurrentRow.Cells(10).Value = CStr(False) Then
                inputText = AllocGPX
            Else
                inputText = R_AllocGPX
                start = start - 4
                finish = finish - 4
            End If
            Dim stringreader2 As New System.IO.StringReader(inputText)
            ' Lines are counted from 1, and copying stops at the first blank line.
            Do
                count = count + 1
                line = stringreader2.ReadLine
                If line = "" Then Exit Do
                If count >= start And count <= finish Then outputText = outputText & line & vbCrLf
            Loop
        End If

        If SrchType = "Bounded Area" Then
            Assign_SubAreas()
            ' For a bounded area, only the number before the colon is used. It selects one
            ' sub-area, and four coordinate entries are output for it.
            line = gridAcftAlloc.CurrentRow.Cells(7).Value
            For pos = 1 To Len(line)
                If Mid(line, pos, 1) = ":" Then
                    start = Mid(line, 1, pos - 1)
                    Exit For
                End If
            Next
            For count = 1 To 4
                outputText = outputText & Sub_Area_Coords(start, count) & vbCrLf
            Next
        End If

        SaveFileDialog1.Filter = "SAR Calculator files (*.gpx)|*.gpx"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True
        ' The suggested file name joins Cells(0), a space and the task type.
        SaveFileDialog1.FileName = gridAcftAlloc.CurrentRow.Cells(0).Value & " " & gridAcftAlloc.CurrentRow.Cells(6).Value & ".gpx"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            GPX_File(SaveFileDialog1.FileName, outputText, gridAcftAlloc.CurrentRow.Cells(6).Value)
        End If
    End Sub
End Class
