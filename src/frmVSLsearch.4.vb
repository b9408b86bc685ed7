Partial Public Class frmVSLsearch
    Inherits System.Windows.Forms.Form

    ' The worksheet's state, as frmAirSearch keeps it.
    Dim Processed As Boolean
    Public Increment As Single
    Dim SavedFile As String
    Dim ClrFrm As Boolean

    Sub Save()
        Dim ThisPos As Integer
        Dim i As Integer
        If Processed = False Then Exit Sub
        If SavedFile = "" Then
            SaveNew()
        Else
            SaveFile2(SavedFile)
            ThisPos = Len(SavedFile)
            ' Scans back to the last backslash to take the bare file name from the full path.
            For i = ThisPos To 1 Step -1

                If Mid(SavedFile, i, 1) = "\" Then
                    Filename = Mid(SavedFile, i + 1, ThisPos - i)
                    Exit For
                End If
            Next i

            ThisPos = Len(Filename)
            ' Drops the last four characters, the ".scd" extension, for the title. This needs a
            ' name of at least four characters.
            MyTitle = Mid(Filename, 1, ThisPos - 4)
            Text = "Maritime Search {" & MyTitle & "}"
            BoolDirty = False

        End If
    End Sub

    Sub SaveNew()
        Dim ThisPos As Integer
        Dim i As Integer
        If Processed = False Then Exit Sub
        If Filename = "" Then Filename = "Worksheet " & WS & ".scd"

        SaveFileDialog1.Filter = "Search Area Calculator files (*.scd)|*.scd"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.FileName = Filename
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SaveFile2(SaveFileDialog1.FileName)
            SavedFile = SaveFileDialog1.FileName
            ThisPos = Len(SaveFileDialog1.FileName)
            For i = ThisPos To 1 Step -1

                If Mid(SaveFileDialog1.FileName, i, 1) = "\" Then
                    Filename = Mid(SaveFileDialog1.FileName, i + 1, ThisPos - i)
                    Exit For
                End If
            Next i

            ThisPos = Len(Filename)
            MyTitle = Mid(Filename, 1, ThisPos - 4)
            Text = "Maritime Search {" & MyTitle & "}"
            mnuSaveAs.Enabled = True
            BoolDirty = False

        End If
    End Sub

    Sub SetIncMnu()
        'Set chx for previously selected increment
        mnuInc6.Checked = False
        mnuInc5.Checked = False
        mnuInc4.Checked = False
        mnuInc3.Checked = False
        mnuInc2.Checked = False
        mnuInc1.Checked = False
        mnuInc7.Checked = False
        mnuIncC.Checked = False
        lblIncrement.Text = "(Increment: " & Increment.ToString & "nm)"
        Select Case Increment
            ' The F suffix is required here: Increment is a Single, and against a Double literal
            ' 0.1 it would widen to 0.100000001… and never match. The other cases are exactly
            ' representable, and any other value falls through to the custom item.
            Case Is = 0.1F
                mnuInc1.Checked = True
            Case Is = 0.25
                mnuInc2.Checked = True
            Case Is = 0.5
                mnuInc3.Checked = True
            Case Is = 1
                mnuInc4.Checked = True
            Case Is = 1.5
                mnuInc5.Checked = True
            Case Is = 2
                mnuInc6.Checked = True
            Case Is = 5
                mnuInc7.Checked = True
            Case Else
                mnuIncC.Checked = True
        End Select
    End Sub
End Class
