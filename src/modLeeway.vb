''' <summary>
''' Splits a comma-separated leeway record into LR and turns bearings into reciprocal directions,
''' with a 30-degree shift beyond 10 degrees latitude and a 0.036 speed factor.
''' </summary>
Module modLeeway
    Public LR(6) As String
    Public Target As String

    ''' <summary>
    ''' j = i + 2 skips the comma and the next character, and after the second comma the rest goes
    ''' to LR(2). Example: "A, B, C" gives A, B and C.
    ''' </summary>
    Public Sub LeewWay(ByVal ID As String)
        Dim j As Integer = 1
        Dim k As Integer = 0
        Dim i As Integer
        For i = 1 To Len(ID)
            If Mid$(ID, i, 1) = "," Then
                LR(k) = Mid(ID, j, i - j)
                j = i + 2
                k = k + 1
                If k = 2 Then GoTo 5
            End If
        Next i
5:
        LR(k) = Mid$(ID, j, (Len(ID) - i))
    End Sub

    Public Function WindCurrentDir(ByVal Brg As Integer, ByVal Lat As Single)
        Dim Ang As Integer

        If Val(Lat) < 0 Then
            If Val(Lat) < -10 Then Brg = Brg - 30
        Else
            If Val(Lat) > 10 Then Brg = Brg + 30
        End If
        ' Reverses the bearing: 200 at latitude 20 becomes 230, then 50.
        If Brg < 181 Then
            Ang = Brg + 180
        Else
            Ang = Brg - 180
        End If
        Return Ang

    End Function

    Public Function WindCurrentV(ByVal Speed As Integer) As Single

        WindCurrentV = Speed * 0.036

    End Function

    Public Function LeewayDir(ByVal Brg As Integer, ByVal Vector As Integer)
        Dim Ang As Integer

        Brg = Brg + Vector
        If Brg < 181 Then
            Ang = Brg + 180
        Else
            Ang = Brg - 180
        End If
        Return Ang

    End Function

End Module
