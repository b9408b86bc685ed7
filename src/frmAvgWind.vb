''' <summary>
''' Averages several wind observations as vectors; for TheSource 1 the mean direction and speed go to
''' frmNWM's txtBrg and txtKts.
''' </summary>
Public Class frmAvgWind
    ''' <summary>Set by the caller before showing the form; reset to 0 on closing.</summary>
    Public TheSource As Integer
    ''' <summary>
    ''' Filled by Average and read by btnOK_Click; they hold meaningful values only after Average
    ''' returns True.
    ''' </summary>
    Private MeanDir, MeanKts As Double

    Private Sub frmAvgWind_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        TheSource = 0
    End Sub

    Private Function Average() As Boolean
        Dim N As Integer, SumX, SumY As Double
        For Each Row As DataGridViewRow In gridWind.Rows
            ' Rows missing a numeric bearing or speed are skipped rather than rejected.
            If Not Row.IsNewRow AndAlso IsNumeric(Row.Cells(1).Value) AndAlso IsNumeric(Row.Cells(2).Value) Then
                ' Each observation becomes a vector: speed times sine of bearing is the east part,
                ' speed times cosine the north part.
                SumX += Val(Row.Cells(2).Value) * Math.Sin(DegToRad(Val(Row.Cells(1).Value)))
                SumY += Val(Row.Cells(2).Value) * Math.Cos(DegToRad(Val(Row.Cells(1).Value)))
                N += 1
            End If
        Next
        If N = 0 Then
            MsgBox("Please check that all fields have a value.", vbExclamation, "Average Wind")
            Return False
        End If
        ' Opposing winds cancel: 090 at 10 kts and 270 at 10 kts sum to zero, giving 0.0 kts.
        MeanKts = Math.Sqrt(SumX ^ 2 + SumY ^ 2) / N
        ' Atan2 returns -180 to 180 degrees; adding 360 then Mod 360 maps -90 to 270.
        MeanDir = (RadToDeg(Math.Atan2(SumX, SumY)) + 360) Mod 360
        lblMean.Text = Format(Math.Round(MeanDir), "000") & "T  " & Format(MeanKts, "0.0") & " kts"
        Return True
    End Function

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Average()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' When no row was usable, the form stays open and frmNWM is left unchanged.
        If Not Average() Then Exit Sub
        If TheSource = 1 Then
            frmNWM.txtBrg.Text = Format(Math.Round(MeanDir), "000")
            frmNWM.txtKts.Text = Format(Math.Round(MeanKts))
        End If
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub
End Class
