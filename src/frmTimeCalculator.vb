''' <summary>
''' Computes the span between a From and a To date-time, entered through date pickers and
''' hour/minute combo boxes, and shows it either broken into years, months, weeks, days, hours and
''' minutes or as a total in one unit. The calculate button, the unit radio buttons and the unit
''' checkbox all go through Calculate. Calculate parses both times, rolls an earlier To time onto
''' the next day and hands off to GetResults for the text. GetResults also stores the total span in
''' hours in DriftHrs, which the copy button writes into frmNWM.txtHrs unless TheSource is 2.
''' Processed and a trailing asterisk on the title together flag inputs edited since the last
''' result.
''' </summary>
Public Class frmTimeCalculator
    Dim FirstTime As Date
    Dim LastTime As Date
    ''' <summary>
    ''' Total span in hours rounded to two decimals, set by GetResults; 90 minutes gives 1.5.
    ''' </summary>
    Private DriftHrs As Single
    ''' <summary>
    ''' True once a calculation has succeeded. The input-change handlers add the stale marker only
    ''' while it is set, and Clear resets it.
    ''' </summary>
    Private Processed As Boolean
    ''' <summary>
    ''' Set by the opening code. A value of 2 enables copying and makes the copy button close
    ''' without writing back; any other value writes DriftHrs to frmNWM. Reset to 0 on closing.
    ''' </summary>
    Public TheSource As Integer

    Private Sub frmTimeCalculator_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Reset so a later showing of this form takes the write-back path unless the caller sets
        ' it again.
        TheSource = 0
    End Sub

    Private Sub frmTimeCalculator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        GroupBox1.BackColor = Color.Transparent
        Processed = False
        Dim X As Integer
        Dim Y As Integer
        ' Fills both hour combos with 00 to 23 and both minute combos with 00 to 59, zero-padded
        ' to match the text the Now buttons write.
        For X = 0 To 23
            cmbHr.Items.Add(Format(X, "00"))
            cmbHr2.Items.Add(Format(X, "00"))
        Next
        For Y = 0 To 59
            cmbMin.Items.Add(Format(Y, "00"))
            cmbMin2.Items.Add(Format(Y, "00"))
        Next
        Try
        Catch ex As Exception

        End Try
    End Sub
    Sub Calculate()
        ' Any failure jumps to L0, including an hour of 25 that CDate rejects or an exception
        ' raised inside GetResults.
        On Error GoTo L0
        ' Blank combo text goes through Val as 0, so an empty hour and minute means midnight of
        ' the picked date.
        Me.FirstTime = CDate(Me.DT1.Value.Date & " " & Format(Val(Me.cmbHr.Text), "00") & ":" & Format(Val(Me.cmbMin.Text), "00"))
        Me.LastTime = CDate(Me.DT2.Value.Date & " " & Format(Val(Me.cmbHr2.Text), "00") & ":" & Format(Val(Me.cmbMin2.Text), "00"))
        ' Set only after both times parse, so the " *" changed marker appears only once a result
        ' exists.
        ' A "To" time earlier than "From" is taken as the next day's.
        If LastTime < FirstTime Then TimeCheck()
        Processed = True
        ' Dropping the asterisk here turns the Calculate button back to black through the
        ' TextChanged handler.
        Me.Text = "Time Difference Calculator"
        lblAnswer.Text = GetResults(FirstTime, LastTime)
        Exit Sub
L0:
        ' The title is left as it was, so a stale marker stays visible.
        lblAnswer.Text = "No Result"
        btnCopy.Enabled = False
        Exit Sub
    End Sub
    Sub TimeCheck()
        ' Only time of day is compared. For 22:00 to 06:00 on the same date, the To time becomes
        ' 06:00 the next day, an 8 hour span. If the To date is earlier but its time of day is
        ' later, nothing is added and the span stays negative.
        If TimeValue(FirstTime) > TimeValue(LastTime) Then
            'We need to add a day on the last wdate
            LastTime = DateAdd(DateInterval.Day, 1, LastTime)
        End If
    End Sub

    Private Sub frmTimeCalculator_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        'Paint background gradiant
        Dim rect As New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        ' A 45 degree SteelBlue to LightSteelBlue gradient covers the whole form, and Using
        ' disposes the brush after each paint.
        Using gradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(rect, System.Drawing.Color.SteelBlue, System.Drawing.Color.LightSteelBlue, 45)
            e.Graphics.FillRectangle(gradientBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub btnNowTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNowTo.Click
        ' The UTC choice picks the clock. The picker gets only the date, and the hour and minute
        ' go to the combos as two-digit text.
        If cmbUTC.SelectedItem = "UTC" Then
            DT2.Value = DateTime.UtcNow.Date
            cmbHr2.Text = Format(DateTime.UtcNow.Hour, "00")
            cmbMin2.Text = Format(DateTime.UtcNow.Minute, "00")
        Else
            DT2.Value = DateTime.Now.Date
            cmbHr2.Text = Format(DateTime.Now.Hour, "00")
            cmbMin2.Text = Format(DateTime.Now.Minute, "00")
        End If

    End Sub

    Private Sub btnNowFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNowFrom.Click
        ' Same as btnNowTo_Click but fills the From controls.
        If cmbUTC.SelectedItem = "UTC" Then
            DT1.Value = DateTime.UtcNow.Date
            cmbHr.Text = Format(DateTime.UtcNow.Hour, "00")
            cmbMin.Text = Format(DateTime.UtcNow.Minute, "00")
        Else
            DT1.Value = DateTime.Now.Date
            cmbHr.Text = Format(DateTime.Now.Hour, "00")
            cmbMin.Text = Format(DateTime.Now.Minute, "00")
        End If
    End Sub

    ''' <summary>
    ''' Builds the result text from FirstTime and LastTime according to the unit radio buttons and
    ''' chkUnit. It also sets DriftHrs, enables or disables btnCopy, and returns No Results when
    ''' nothing positive is shown.
    ''' </summary>
    Function GetResults(ByVal Time1, ByVal Time2) As String
        Dim SimpleChkBox As Boolean = True
        ' Slots 1 to 6 hold the year, month, week, day, hour and minute parts; slot 0 is never
        ' filled.
        Dim ResultString() As String = {"", "", "", "", "", "", ""}
        Dim Y As Integer = 0
        Dim M As Integer = 0
        Dim D As Integer = 0
        Dim W As Integer = 0
        Dim H As Integer = 0
        Dim R As Integer = 0
        Dim X As Integer
        Dim TempDate As Date
        Dim Temp As String = ""
        Dim Temp1 As String = ""
        Dim IsNumMaybe As Boolean = False


        'Get Year annd Month
        R = DateDiff(DateInterval.Year, Me.FirstTime, Me.LastTime)
        ' DateDiff by Year counts calendar year boundaries, so November to the next February
        ' counts 1. Adding that back overshoots the end, so R drops to 0 whole years; months are
        ' corrected the same way.
        If DateAdd(DateInterval.Year, R, Me.FirstTime) > Me.LastTime Then R = R - 1
        M = DateDiff(DateInterval.Month, Me.FirstTime, Me.LastTime)
        If DateAdd(DateInterval.Month, M, Me.FirstTime) > Me.LastTime Then M = M - 1
        ' Weeks, days, hours and minutes here are totals over the whole span, used by the
        ' single-unit display.
        W = DateDiff(DateInterval.Weekday, Me.FirstTime, Me.LastTime)
        D = DateDiff(DateInterval.Day, Me.FirstTime, Me.LastTime)
        H = DateDiff(DateInterval.Hour, Me.FirstTime, Me.LastTime)
        Y = DateDiff(DateInterval.Minute, Me.FirstTime, Me.LastTime)
        DriftHrs = 0
        ' Total minutes over 60 is formatted to at most two decimals and converted back, so 20
        ' minutes gives .33 and then 0.33.
        DriftHrs = Format(Y / 60, "##.##")
        ' Each unit is counted from the remainder left by the larger ones, stepping TempDate
        ' forward and backing off one step if it passed LastTime. For example, 08:00 to 10:30 the
        ' next day gives 0 years, 0 months, 0 weeks, 1 day, 2 hours and 30 minutes.
        If chkUnit.Checked = False Then 'Display all
            R = DateDiff(DateInterval.Year, Me.FirstTime, Me.LastTime)
            TempDate = DateAdd(DateInterval.Year, R, Me.FirstTime)
            If TempDate > Me.LastTime Then
                TempDate = DateAdd(DateInterval.Year, -1, TempDate)
                R = R - 1
            End If
            M = DateDiff(DateInterval.Month, TempDate, Me.LastTime)
            TempDate = DateAdd(DateInterval.Month, M, TempDate)
            If TempDate > Me.LastTime Then
                TempDate = DateAdd(DateInterval.Month, -1, TempDate)
                M = M - 1
            End If
            ' Weekday here gives whole weeks (days divided by 7).
            W = DateDiff(DateInterval.Weekday, TempDate, Me.LastTime)
            TempDate = DateAdd(DateInterval.WeekOfYear, W, TempDate)
            If TempDate > Me.LastTime Then
                TempDate = DateAdd(DateInterval.WeekOfYear, -1, TempDate)
                W = W - 1
            End If
            D = DateDiff(DateInterval.Day, TempDate, Me.LastTime)
            TempDate = DateAdd(DateInterval.Day, D, TempDate)
            If TempDate > Me.LastTime Then
                TempDate = DateAdd(DateInterval.Day, -1, TempDate)
                D = D - 1
            End If
            ' Hour and minute differences truncate elapsed time, so they need no overshoot check.
            H = DateDiff(DateInterval.Hour, TempDate, Me.LastTime)
            TempDate = DateAdd(DateInterval.Hour, H, TempDate)
            Y = DateDiff(DateInterval.Minute, TempDate, Me.LastTime)


            ' A part is set only when positive, singular for 1, with a trailing space so the parts
            ' join directly.
            If Y > 0 Then
                If Y > 1 Then
                    ResultString(6) = Y & " minutes"
                Else
                    ResultString(6) = Y & " minute"
                End If
            End If
            If H > 0 Then
                If H > 1 Then
                    ResultString(5) = H & " hours "
                Else
                    ResultString(5) = H & " hour "
                End If
            End If
            If D > 0 Then
                If D > 1 Then
                    ResultString(4) = D & " days "
                Else
                    ResultString(4) = D & " day "
                End If
            End If
            If W > 0 Then
                If W > 1 Then
                    ResultString(3) = W & " weeks "
                Else
                    ResultString(3) = W & " week "
                End If
            End If
            If M > 0 Then
                If M > 1 Then
                    ResultString(2) = M & " months "
                Else
                    ResultString(2) = M & " month "
                End If
            End If
            If R > 0 Then
                If R > 1 Then
                    ResultString(1) = R & " years "
                Else
                    ResultString(1) = R & " year "
                End If
            End If
            ' The chosen radio button sets the smallest unit included. rbHour joins slots 1 to 5,
            ' so the example above reads 1 day 2 hours.
            If rbMinute.Checked = True Then
                For X = 1 To 6
                    Temp = Temp & ResultString(X)
                Next
            End If
            If rbHour.Checked = True Then
                For X = 1 To 5
                    Temp = Temp & ResultString(X)
                Next
            End If
            If rbDay.Checked = True Then
                For X = 1 To 4
                    Temp = Temp & ResultString(X)
                Next
            End If
            If rbWeek.Checked = True Then
                For X = 1 To 3
                    Temp = Temp & ResultString(X)
                Next
            End If
            If rbMonth.Checked = True Then
                For X = 1 To 2
                    Temp = Temp & ResultString(X)
                Next
            End If
            If rbYear.Checked = True Then
                Temp = Temp & ResultString(1)
            End If
        Else
            ' Shows the total in the chosen unit with thousands separators, so 1500 minutes reads
            ' 1,500 minutes. A zero total formats to an empty number.
            If chkUnit.Checked = SimpleChkBox Then
                If rbYear.Checked = True Then
                    Temp = Format(R, "#,###,###") & " years"
                End If
                If rbMonth.Checked = True Then
                    Temp = Format(M, "#,###,###") & " months"
                End If
                If rbWeek.Checked = True Then
                    Temp = Format(W, "#,###,###") & " weeks"
                End If
                If rbDay.Checked = True Then
                    Temp = Format(D, "#,###,###") & " days"
                End If
                If rbHour.Checked = True Then
                    Temp = Format(H, "#,###,###") & " hours"
                End If
                If rbMinute.Checked = True Then
                    Temp = Format(Y, "#,###,###") & " minutes"
                End If

            End If
        End If
        ' Copying is offered only when frmNWM is visible or TheSource is 2; a No Results outcome
        ' below disables it again.
        If frmNWM.Visible = True Or TheSource = 2 Then
            btnCopy.Enabled = True
        End If
        ' Scans up to the first space. When nothing precedes it, as in the " years" left by a zero
        ' total, the text is cleared and becomes No Results.
        For X = 1 To Len(Temp)
            If Mid(Temp, X, 1) = " " Then
                'Is this a number maybe?
                IsNumMaybe = IsNumeric(Val(Temp1))
                If IsNumMaybe = True Then
                    If Temp1 = "" Then Temp = ""
                    Exit For
                Else
                    Temp = ""
                    Exit For
                End If
            End If
            Temp1 = Temp1 & Mid$(Temp, X, 1)
        Next
        If Temp = "" Then
            Temp = "No Results"
            btnCopy.Enabled = False
        End If
        Return Temp
    End Function
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Blank combos parse as 00 on the next calculation.
        cmbHr.Text = ""
        cmbHr2.Text = ""
        cmbMin.Text = ""
        cmbMin2.Text = ""
        DT1.Value = Today
        DT2.Value = Today
        lblAnswer.Text = "Result"
        Me.Text = "Time Difference Calculator"
        ' With Processed cleared, input edits no longer add the stale marker until the next
        ' successful calculation.
        Processed = False
    End Sub
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' TheSource 2 only closes; any other value first writes DriftHrs into frmNWM.txtHrs.
        If TheSource = 2 Then
            Me.Close()
        Else
            frmNWM.txtHrs.Text = DriftHrs
            Me.Close()
        End If
    End Sub
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Calculate()
    End Sub

    Private Sub chkUnit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnit.CheckedChanged
        Calculate()
    End Sub

    ''' <summary>
    ''' Every unit change recalculates at once. Switching radio buttons raises CheckedChanged on
    ''' both the old and the new button, so Calculate runs twice.
    ''' </summary>
    Private Sub rbMinute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMinute.CheckedChanged
        Calculate()
    End Sub

    Private Sub rbHour_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHour.CheckedChanged
        Calculate()
    End Sub

    Private Sub rbDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDay.CheckedChanged
        Calculate()
    End Sub

    Private Sub rbWeek_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWeek.CheckedChanged
        Calculate()
    End Sub

    Private Sub rbMonth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMonth.CheckedChanged
        Calculate()
    End Sub
    Private Sub rbYear_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbYear.CheckedChanged
        Calculate()
    End Sub

    Private Sub DT1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DT1.ValueChanged
        ' Once a result exists, changing an input appends the asterisk, which turns btnCalc red
        ' until the next calculation.
        If Processed = True Then
            Me.Text = "Time Difference Calculator *"
        End If
    End Sub

    Private Sub cmbHr_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbHr.KeyUp
        ' Text that is not numeric as a whole is cleared entirely, so typing 1a empties the box.
        If IsNumeric(sender.Text) = False Then
            sender.Text = ""
        Else
        End If
    End Sub

    Private Sub cmbHr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHr.SelectedIndexChanged
        If Processed = True Then
            Me.Text = "Time Difference Calculator *"
        End If
    End Sub

    Private Sub cmbMin_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbMin.KeyUp
        If IsNumeric(sender.Text) = False Then
            sender.Text = ""
        Else
        End If
    End Sub

    Private Sub cmbMin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMin.SelectedIndexChanged
        If Processed = True Then
            Me.Text = "Time Difference Calculator *"
        End If
    End Sub

    Private Sub cmbHr2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbHr2.KeyUp
        If IsNumeric(sender.Text) = False Then
            sender.Text = ""
        Else
        End If
    End Sub

    Private Sub cmbHr2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHr2.SelectedIndexChanged
        If Processed = True Then
            Me.Text = "Time Difference Calculator *"
        End If
    End Sub

    Private Sub cmbMin2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbMin2.KeyUp
        If IsNumeric(sender.Text) = False Then
            sender.Text = ""
        Else
        End If
    End Sub

    Private Sub cmbMin2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMin2.SelectedIndexChanged
        If Processed = True Then
            Me.Text = "Time Difference Calculator *"
        End If
    End Sub

    Private Sub frmTimeCalculator_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' This exact title string is the stale marker, set by the change handlers and cleared by
        ' Calculate and Clear.
        If Me.Text = "Time Difference Calculator *" Then
            btnCalc.ForeColor = Color.Red
        Else
            btnCalc.ForeColor = Color.Black
        End If
    End Sub

    Private Sub mnuTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTopMost.Click
        ' Toggles always-on-top and keeps the menu check in step with it.
        If Me.TopMost = True Then
            Me.TopMost = False
            mnuTopMost.Checked = False
        Else
            Me.TopMost = True
            mnuTopMost.Checked = True
        End If
    End Sub

End Class
