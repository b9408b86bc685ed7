''' <summary>
''' Keeps four clock and coordinate choices, which are combo box indexes, in a four-line text file
''' under MyPath\Documentation and feeds them into the shared values ClockRegion, ClockFormat, Hemi
''' and Merid. Load fills the combos from the file or defaults them to the first item. Save writes
''' the indexes, and OpenFile and ApplySaved read them back in the same line order. Closing always
''' sets the live values, either from the combos or from the file.
''' </summary>
Public Class frmPref

    Private Sub frmPref_FormClosing(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim Path As String = MyPath & "\Documentation\Preferences"

        ' With no saved file, the current combo choices become the live values directly, even if
        ' they were never saved.
        If System.IO.File.Exists(Path) = False Then

            ClockRegion = cmbClockRegion.SelectedIndex
            ClockFormat = cmbClock.SelectedIndex
            Hemi = cmbLat.SelectedIndex
            Merid = cmbLong.SelectedIndex

            Exit Sub
        End If

        ' With a saved file, live values come from it, so closing through Button1 discards combo
        ' changes, while Save then close applies exactly what was just written.
        ApplySaved()
        Exit Sub


    End Sub

    ''' <summary>
    ''' The saved preferences into the live values; the program's start applies them the same way.
    ''' </summary>
    Public Shared Sub ApplySaved()
        Dim SR As System.IO.StreamReader
        SR = My.Computer.FileSystem.OpenTextFileReader(MyPath & "\Documentation\Preferences")
        ClockRegion = SR.ReadLine

        ClockFormat = SR.ReadLine

        Hemi = SR.ReadLine

        Merid = SR.ReadLine

        SR.Close()
    End Sub

    Private Sub frmPref_Load(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Me.Load

        If System.IO.File.Exists(MyPath & "\Documentation\Preferences") = True Then
            OpenFile()
        Else

            ' Makes sure the folder exists before Save writes the file into it.
            If Not System.IO.Directory.Exists(MyPath & "\Documentation") Then

                System.IO.Directory.CreateDirectory(MyPath & "\Documentation")
            End If

            cmbClockRegion.SelectedIndex = 0
            cmbClock.SelectedIndex = 0
            cmbLat.SelectedIndex = 0
            cmbLong.SelectedIndex = 0

        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Button2.Click

        Save()
        Me.Close()
    End Sub

    Sub Save()

        Dim path As String = MyPath & "\Documentation\Preferences"
        Dim SW As System.IO.StreamWriter
        ' False overwrites the file, and the line order here must match OpenFile and ApplySaved.
        SW = My.Computer.FileSystem.OpenTextFileWriter(path, False)

        SW.WriteLine(cmbClockRegion.SelectedIndex)

        SW.WriteLine(cmbClock.SelectedIndex)

        SW.WriteLine(cmbLat.SelectedIndex)

        SW.WriteLine(cmbLong.SelectedIndex)

        SW.Close()
    End Sub

    Sub OpenFile()

        Dim path As String = MyPath & "\Documentation\Preferences"

        Dim SR As System.IO.StreamReader
        SR = My.Computer.FileSystem.OpenTextFileReader(path)
        ' Each line holds an index as text and is converted implicitly to the number SelectedIndex
        ' needs.
        cmbClockRegion.SelectedIndex = SR.ReadLine()

        cmbClock.SelectedIndex = SR.ReadLine()

        cmbLat.SelectedIndex = SR.ReadLine()

        cmbLong.SelectedIndex = SR.ReadLine()

        SR.Close()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens modally, so this form waits until frmLinks closes.
        frmLinks.ShowDialog()

    End Sub
End Class
