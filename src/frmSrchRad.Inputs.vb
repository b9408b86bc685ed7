' Handles input and saving for the search-radius form. TextChanged handlers blank any field whose
' text is not numeric. gridBufferMask replaces the route buffer grid's latitude and longitude
' columns with masked-edit columns. The save paths write the calculation only after Processed is
' set, and fall back to SaveNew when no SavedFile path exists. CheckSave and Save share the
' BoolDirty flag, and closing the form clears entries 0 to 3 of the shared route arrays.
Option Explicit On

Partial Public Class frmSrchRad
    Inherits System.Windows.Forms.Form

    Public Sub CheckSave()
        'Asks to save if current grid has not been saved

        Dim Result, result2 As Integer


        If BoolDirty Then
            Result = MsgBox("Do you want to save the Search Area calculation?", vbQuestion Or vbYesNo, "SAR Calculator")
            result2 = Result

            ' MsgBox returns 6 for Yes; BoolDirty is cleared below on either answer, so declining
            ' also drops the unsaved state.
            If result2 = 6 Then
                Call Save()
            End If
            BoolDirty = False
        End If

    End Sub
    Sub gridBufferMask()
        'converts lat/long columns to masked edit

        Dim iRemove As Integer
        Dim col1 As DataGridViewMaskedEditColumn
        Dim col2 As DataGridViewMaskedEditColumn

        'For lat column
        iRemove = Me.gridRteBuffer.Columns.IndexOf(Me.gridRteBuffer.Columns("ColumnLAT"))
        ' Removing and then inserting at the same index keeps the new column in the old column's
        ' position.
        Me.gridRteBuffer.Columns.RemoveAt(iRemove)
        col1 = New DataGridViewMaskedEditColumn()
        ' The mask takes two digits, a space, two digits, a point, two digits and a required
        ' letter; the longitude mask takes three leading digits.
        col1.Mask = "## ##.##L"
        col1.ValidatingType = GetType(String)
        col1.Name = "LATITUDE"
        col1.Width = gridRteBuffer.Width * 0.415
        col1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.gridRteBuffer.Columns.Insert(iRemove, col1)
        Me.gridRteBuffer.Columns(iRemove).Width = gridRteBuffer.Width * 0.415

        'For lon column
        iRemove = Me.gridRteBuffer.Columns.IndexOf(Me.gridRteBuffer.Columns("ColumnLON"))
        Me.gridRteBuffer.Columns.RemoveAt(iRemove)
        col2 = New DataGridViewMaskedEditColumn()
        col2.Mask = "### ##.##L"
        col2.ValidatingType = GetType(String)
        col2.Name = "LONGITUDE"
        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.gridRteBuffer.Columns.Insert(iRemove, col2)
        Me.gridRteBuffer.Columns(iRemove).Width = gridRteBuffer.Width * 0.415

        ' Column 0 takes whatever width is left, less 3. For a 400-wide grid, columns 1 and 2 get
        ' 166 each and column 0 gets 400 - 332 - 3 = 65.
        Me.gridRteBuffer.Columns(0).Width = Me.gridRteBuffer.Width - (Me.gridRteBuffer.Columns(1).Width + Me.gridRteBuffer.Columns(2).Width) - 3

    End Sub
    Private Sub txtDTG_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDTG.TextChanged
        If Not IsNumeric(txtDTG.Text) Then txtDTG.Text = ""
    End Sub
    Private Sub txtFEx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFEx.TextChanged
        ' After processing, any edit refreshes the title through SetTitle.
        If Processed Then Call SetTitle()
        ' A lone "." is kept so a decimal can be typed starting with the point; any other
        ' non-numeric text blanks the box.
        If IsNumeric(txtFEx.Text) Then
        ElseIf txtFEx.Text = "." Then
        Else : txtFEx.Text = ""
        End If

    End Sub
    Private Sub txtFEy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFEy.TextChanged
        If Processed Then Call SetTitle()
        If IsNumeric(txtFEy.Text) Then
        ElseIf txtFEy.Text = "." Then
        Else : txtFEy.Text = ""
        End If

    End Sub
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub
    Private Sub frmSrchRad_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Firstload is cleared on every activation, so it stays true only until the form is first
        ' shown.
        Firstload = False
    End Sub
    Private Sub frmSrchRad_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Resets the coordinates
        Dim R As Integer

        For R = 0 To 3
            TrkNm(R) = 0
            RteLats(R) = ""
            RteLons(R) = ""
            RteWpt(R) = ""
            RteBrg(R) = ""
        Next R

    End Sub
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' Any non-empty path saves in place; otherwise the user is asked for a new file.
        If SavedFile > "" Then
            Call Save()
        Else : SaveNew()
        End If

    End Sub
    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        Call SaveNew()
    End Sub
    Public Sub Save()
        'saves file

        Dim X, Y As Integer

        If Not Processed Then Exit Sub

        ' Without a path, saving goes through SaveNew instead.
        If SavedFile = "" Then SaveNew() : Exit Sub
        Me.Cursor = Cursors.WaitCursor

        Threading.Thread.Sleep(1000)

        ' Plot type 3 is written by SaveFile6 and retitles the form; every other type uses
        ' SaveFile4 and leaves the title as it is.
        If PlotType = 3 Then

            Call SaveFile6(SavedFile)

            X = Len(SavedFile)
            ' The loop scans backwards for the last backslash. For "C:\a\b.sar" (X = 10, backslash
            ' at Y = 5), FileName becomes "b.sar".
            For Y = X To 1 Step -1
                If Mid(SavedFile, Y, 1) = "\" Then
                    FileName = Mid(SavedFile, Y + 1, X - Y)
                    Exit For
                End If
            Next Y

            X = Len(FileName)
            ' This drops the last four characters, so "b.sar" becomes "b".
            MyTitle = Mid(FileName, 1, X - 4)
            Me.Text = MyTitle
            BoolDirty = False
        Else

            Call SaveFile4(SavedFile)

            X = Len(SavedFile)
            For Y = X To 1 Step -1
                If Mid(SavedFile, Y, 1) = "\" Then
                    FileName = Mid(SavedFile, Y + 1, X - Y)
                    Exit For
                End If
            Next Y
            BoolDirty = False
        End If

        Me.Cursor = Cursors.Default

    End Sub
End Class
