''' <summary>Each test starts as the program does: the main menu open and nothing else.</summary>
Public MustInherit Class ProgramTest
    Protected Sub New()
        UI.Fresh()
    End Sub
End Class
