''' <summary>
''' Looks up multiplicative correction factors from small integer codes for vegetation, observer
''' state, weather and platform speed, most also keyed by a target code. Each function is an
''' independent table, and any combination not listed leaves the Single result at its default of 0.
''' </summary>
Module modCorrectionF

#Region "Correction Factors"
    ''' <summary>
    ''' Veg 1 covers only Targets 1 to 4, so Target 5 there returns 0; Veg 3 gives 0.1 for every
    ''' target.
    ''' </summary>
    Public Function VegCF(Target As Integer, Veg As Integer) As Single
        Select Case Veg
            Case 0 'Crop
                If Target = 1 Then VegCF = 0.8 Else VegCF = 1
            Case 1 'Agricultural
                If Target = 1 Then VegCF = 0.5
                If Target = 2 Then VegCF = 0.7
                If Target = 3 Then VegCF = 0.7
                If Target = 4 Then VegCF = 0.8
            Case 2 'Woods-Scrub
                If Target = 1 Then VegCF = 0.3 Else VegCF = 0.4
            Case 3 'Trees-Woods
                VegCF = 0.1
        End Select
    End Function

    ''' <summary>
    ''' Observer codes other than 0 and 1 return 0.
    ''' </summary>
    Public Function FatigueCF(Observer As Integer) As Single
        If Observer = 0 Then FatigueCF = 0.9
        If Observer = 1 Then FatigueCF = 1
    End Function

    ''' <summary>
    ''' Weather codes 1 and 2 cut Targets below 17 harder: Target 10 with WV 2 gives 0.25 against
    ''' 0.5 for Target 20.
    ''' </summary>
    Public Function WeatherCF(Target As Integer, WV As Integer) As Single
        Select Case WV
            Case 0
                WeatherCF = 1
            Case 1
                If Target < 17 Then WeatherCF = 0.5 Else WeatherCF = 0.8
            Case 2
                If Target < 17 Then WeatherCF = 0.25 Else WeatherCF = 0.5
        End Select
    End Function
    ''' <summary>
    ''' Only Platform 1 and 0 are handled; the Ifs in a branch run in order and a later match
    ''' overwrites an earlier one.
    ''' </summary>
    Public Function SpeedCF(Target As Integer, Platform As Integer, Speed As Integer) As Single

        Select Case Platform
            Case 1 'Vessel
                If Speed = 0 Then
                    ' Target 7 also meets the next test, so it ends at 1.1.
                    If Target <= 7 Then SpeedCF = 1.2
                    If Target > 6 And Target < 26 Then SpeedCF = 1.1
                    If Target > 25 Then SpeedCF = 1
                ElseIf Speed = 1 Then 'Slow Paddle
                    SpeedCF = 1
                ElseIf Speed = 2 Then 'Steady
                    If Target < 18 Then SpeedCF = 0.9
                    If Target > 17 And Target < 20 Then SpeedCF = 1
                    If Target = 20 Then SpeedCF = 0.9
                    If Target > 20 Then SpeedCF = 1
                End If
            Case 0 'Swimmer
                If Speed = 0 Then
                    If Target < 7 Then SpeedCF = 1.5
                    If Target > 6 And Target < 9 Then SpeedCF = 1.3
                    If Target > 8 And Target < 17 Then SpeedCF = 1.2
                    If Target > 16 And Target < 20 Then SpeedCF = 1.1
                    If Target = 20 Then SpeedCF = 1.2
                    If Target > 20 Then SpeedCF = 1.1
                ElseIf Speed = 1 Then 'Wave-Slow Swim
                    SpeedCF = 1
                ElseIf Speed = 2 Then
                    If Target < 7 Then SpeedCF = 0.8
                    If Target > 6 And Target < 19 Then SpeedCF = 0.9
                    If Target = 19 Then SpeedCF = 1
                    If Target > 19 And Target < 25 Then SpeedCF = 0.9
                    If Target > 24 Then SpeedCF = 1
                ElseIf Speed = 3 Then 'Very Strong
                    If Target < 7 Then SpeedCF = 0.7
                    If Target > 6 And Target < 17 Then SpeedCF = 0.8
                    If Target > 16 Then SpeedCF = 0.9
                End If
        End Select

    End Function

#End Region
End Module
