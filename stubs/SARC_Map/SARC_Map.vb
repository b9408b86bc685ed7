' Stand-in for SARC_Map, the external map program that the program starts from SARC_Map_Path (it
' can't be had here). It reads Temp/Wizard.scm, the search plan that the program writes, and leaves
' the snapshot Temp/Wizard.jpeg that the SAR Solution and the allocation brief put on a page: a
' blank landscape picture, with no map drawn on it.
Imports System.Drawing
Imports System.IO

Module SARC_Map
    Function Main() As Integer
        ' The program starts it by a path with backslashes, so its folder is taken from that path.
        Dim Home As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location.Replace("\"c, "/"c))
        Dim Temp As String = Path.Combine(Home, "Temp")
        Dim Plan As String = Path.Combine(Temp, "Wizard.scm")
        If Not File.Exists(Plan) Then Return 1
        File.ReadAllLines(Plan)
        Using Snapshot As New Bitmap(800, 600)
            Using g As Graphics = Graphics.FromImage(Snapshot)
                g.Clear(Color.White)
            End Using
            Using Jpeg As FileStream = File.Create(Path.Combine(Temp, "Wizard.jpeg"))
                Snapshot.Save(Jpeg, Imaging.ImageFormat.Jpeg)
            End Using
        End Using
        Return 0
    End Function
End Module
