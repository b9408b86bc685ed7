Module modPOD
    Public AvailHrs As Single
    Public SelectedS As Integer
    Private ErrPOD As Double

    ''' <summary>
    ''' Returns a String such as "79%", not a number. Coverage 1 gives x = 0.886 and POD =
    ''' erf(0.886) = 0.79.
    ''' </summary>
    Public Function PODideal(ByVal Coverage As Double)

        Dim POD As Double
        Dim t As Double
        Dim x As Double

        'Error function approximation algorithm

        If Coverage <= 0 Then
            POD = 0
        ElseIf Coverage > 10 Then
            POD = 1
            ErrPOD = 0
        Else
            x = Math.Sqrt(Math.PI) / 2 * Coverage
            t = 1 / (1 + 0.5 * x)
            ' ErrPOD keeps the complementary error function of x for PODc to read. The branch
            ' for coverage of zero or less does not update it.
            ErrPOD = t * Math.Exp(-(x * x) - 1.26551223 + t * (1.00002368 + t * (0.37409196 + t * (0.09678418 + t * (-0.18628806 + t * (0.27886807 + t * (-1.13520398 + t * (1.48851587 + t * (-0.82215223 + t * 0.17087277)))))))))
            POD = 1 - ErrPOD
        End If

        Return Math.Round(POD * 100, 0) & "%"

    End Function

    Public Function PODpoor(ByVal Coverage As Double)

        Dim POD As Double

        If Coverage <= 0 Then
            POD = 0
        ElseIf Coverage > 10 Then
            POD = 1
        Else
            ' Coverage 1 gives 1 - e^-1 = 0.632, which is shown as "63%".
            POD = 1 - Math.Exp(-Coverage)
        End If

        Return Math.Round(POD * 100, 0) & "%"

    End Function

    ''' <summary>
    ''' PODideal runs first so that ErrPOD holds the miss chance for one search, and that chance is
    ''' then raised to the power NoOfAlloc. For example, CFc 2 over 2 searches gives 0.21^2 = 0.044,
    ''' so the result is 96.
    ''' </summary>
    Public Function PODc(ByVal CFc As Double, ByVal NoOfAlloc As Integer) As Integer

        'Calculation for the cumulative POD

        If PODideal(CFc / NoOfAlloc) = "0%" Then
            PODc = 0
        Else
            PODc = CInt(Math.Round(100 - (Math.Pow(ErrPOD, NoOfAlloc)) * 100, 0))
        End If

    End Function

End Module
