' A topmost form shows one column of UTC times next to eight columns of other time zones. Gridset
' fills gridTimes with 48 half-hour rows starting at today's UTC midnight, using the column set
' chosen by ClockRegion. Load stores the designed height in FrmH. PictureBox1_Click later uses
' FrmH to shrink the form back after switching between states tracked by the ListActive and
' SunActive flags. Those switches are wrapped in StopFlicker calls: the window is locked first and
' unlocked after the resize.
Partial Public Class frmClocks
    Inherits System.Windows.Forms.Form

    Private d As Integer

    ''' <summary>
    ''' With ScreenRedraw False, window a stops drawing. With True, 0 is passed, which releases the
    ''' lock so the window repaints. Calls must come in pairs around a batch of changes, as in
    ''' PictureBox1_Click; a lock never released leaves the window unpainted.
    ''' </summary>
    Public Sub StopFlicker(ByVal a As Long, Optional ByVal ScreenRedraw As Boolean = False)

        Dim bTrue As Boolean = True

        ' LockWindowUpdate is user32's; where it is missing the window is simply not locked.
        Try
            Select Case ScreenRedraw
                Case False
                    Call LockWindowUpdate(a)
                ' bTrue is simply True, so this branch is the unlock call.
                Case bTrue
                    Call LockWindowUpdate(0)
            End Select
        Catch ex As EntryPointNotFoundException
        Catch ex As DllNotFoundException
        End Try

    End Sub

    Private Sub frmClocks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        ' Each double-click moves the form down 5 pixels from where Load placed it at Top 0.
        Me.Top = Me.Top + 5
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Zone Clocks - " & Format(Date.Now, "dd/MM/yyyy")

        ' FrmH records the designed height so PictureBox1_Click can return to it after the form
        ' has been stretched to 565.
        FrmH = Me.Height
        Me.Top = 0
        SetShortDate()
        SetLabels()

        ' ClockFormat 1 marks the 12-hour label as selected; any other value selects 24-hour.
        If ClockFormat = 1 Then
            lbl12.BackColor = Color.Green
            lbl24.BackColor = Color.DimGray
        Else
            lbl24.BackColor = Color.Green
            lbl12.BackColor = Color.DimGray
        End If

        ToolTip2.SetToolTip(lblUTC, "Double-Click to Compare")
        ' Keeps the clocks above other windows for as long as the form is open.
        Me.TopMost = True

    End Sub

    Public Sub Gridset()

        Dim start As Date = Format("00:00")
        Dim utc As Double
        Dim clock24 As Boolean
        Dim c0 As Integer
        Dim c1 As Integer
        Dim c2 As Integer
        Dim c3 As Integer
        Dim c4 As Integer
        Dim c5 As Integer


        ' start is today's midnight in UTC. Each loop pass adds 30 minutes, so the 48 rows run
        ' from 0000 to 2330.
        start = Date.UtcNow.Date

        ' Rows are added only when the grid starts empty. Later calls overwrite the same 48 rows
        ' in place, so those rows must already exist then.
        If gridTimes.RowCount = 0 Then clock24 = True
        ' utc is 60 minutes when the local machine is in daylight saving right now, else 0. It is
        ' added only to the second TimeOffset argument for the zones that observe daylight saving.
        If TimeZoneInfo.Local.IsDaylightSavingTime(Now) = True Then utc = 60 Else utc = 0

        With gridTimes

            ' ClockRegion picks one of six column sets, 0 to 5. Any other value leaves the grid as
            ' it was and adds no rows.
            Select Case ClockRegion

                Case Is = 0

                    For c0 = 1 To 48

                        If clock24 = True Then gridTimes.Rows.Add(1)

                        ' Column 0 is always the UTC time for the row; every other column is
                        ' derived from the same start.
                        .Rows(c0 - 1).Cells(0).Value = Format(start, "HHmm")
                        ' The TimeOffset result is negated and added in minutes. A result of -480
                        ' gives start plus 480, so the 0000 row shows 0800.
                        .Rows(c0 - 1).Cells(1).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("W. Australia Standard Time", 480) * -1, start), "HHmm")
                        .Rows(c0 - 1).Cells(2).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("AUS Central Standard Time", 570) * -1, start), "HHmm")
                        .Rows(c0 - 1).Cells(3).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("Cen. Australia Standard Time", 570 + utc) * -1, start), "HHmm")
                        .Rows(c0 - 1).Cells(4).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("E. Australia Standard Time", 600) * -1, start), "HHmm")
                        .Rows(c0 - 1).Cells(5).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("AUS Eastern Standard Time", 600 + utc) * -1, start), "HHmm")
                        .Rows(c0 - 1).Cells(6).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("AUS Eastern Standard Time", 600 + utc) * -1, start), "HHmm")
                        .Rows(c0 - 1).Cells(7).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("AUS Eastern Standard Time", 600 + utc) * -1, start), "HHmm")
                        .Rows(c0 - 1).Cells(8).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("Tasmania Standard Time", 600 + utc) * -1, start), "HHmm")
                        ' Advancing start must stay the last step in the loop, so all nine cells
                        ' of a row share one base time.
                        start = DateAdd(DateInterval.Minute, 30, start)

                    Next
                Case Is = 1

                    For c1 = 1 To 48

                        If clock24 = True Then gridTimes.Rows.Add(1)

                        .Rows(c1 - 1).Cells(0).Value = Format(start, "HHmm")
                        ' A fixed offset ignores daylight saving: 390 minutes turns 0000 into 0630
                        ' all year.
                        .Rows(c1 - 1).Cells(1).Value = Format(DateAdd(DateInterval.Minute, 390, start), "HHmm")
                        .Rows(c1 - 1).Cells(2).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("SE Asia Standard Time", 420) * -1, start), "HHmm")
                        .Rows(c1 - 1).Cells(3).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("W. Australia Standard Time", 480) * -1, start), "HHmm")
                        .Rows(c1 - 1).Cells(4).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("AUS Central Standard Time", 570) * -1, start), "HHmm")
                        .Rows(c1 - 1).Cells(5).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("E. Australia Standard Time", 600) * -1, start), "HHmm")
                        .Rows(c1 - 1).Cells(6).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("Central Pacific Standard Time", 660) * -1, start), "HHmm")
                        .Rows(c1 - 1).Cells(7).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("Central Pacific Standard Time", 660) * -1, start), "HHmm")
                        .Rows(c1 - 1).Cells(8).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("New Zealand Standard Time", 720 + utc) * -1, start), "HHmm")
                        start = DateAdd(DateInterval.Minute, 30, start)


                    Next
                Case Is = 2

                    For c2 = 1 To 48
                        If clock24 = True Then gridTimes.Rows.Add(1)
                        .Rows(c2 - 1).Cells(0).Value = Format(start, "HHmm")
                        .Rows(c2 - 1).Cells(1).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("Mauritius Standard Time", 240) * -1, start), "HHmm")
                        .Rows(c2 - 1).Cells(2).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("Sri Lanka Standard Time", 330) * -1, start), "HHmm")
                        .Rows(c2 - 1).Cells(3).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("SE Asia Standard Time", 420) * -1, start), "HHmm")
                        ' Fixed offsets such as 540 sit beside TimeOffset columns and never change
                        ' with the machine's daylight-saving state.
                        .Rows(c2 - 1).Cells(4).Value = Format(DateAdd(DateInterval.Minute, 540, start), "HHmm")
                        .Rows(c2 - 1).Cells(5).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("West Pacific Standard Time", 600) * -1, start), "HHmm")
                        .Rows(c2 - 1).Cells(6).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("AUS Eastern Standard Time", 600 + utc) * -1, start), "HHmm")
                        .Rows(c2 - 1).Cells(7).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("Central Pacific Standard Time", 660) * -1, start), "HHmm")
                        .Rows(c2 - 1).Cells(8).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("New Zealand Standard Time", 720 + utc) * -1, start), "HHmm")
                        start = DateAdd(DateInterval.Minute, 30, start)

                    Next

                Case Is = 3

                    For c3 = 1 To 48
                        If clock24 = True Then gridTimes.Rows.Add(1)
                        .Rows(c3 - 1).Cells(0).Value = Format(start, "HHmm")
                        .Rows(c3 - 1).Cells(1).Value = Format(DateAdd(DateInterval.Minute, 540, start), "HHmm")
                        .Rows(c3 - 1).Cells(2).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("West Pacific Standard Time", 600) * -1, start), "HHmm")
                        .Rows(c3 - 1).Cells(3).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("Central Pacific Standard Time", 660) * -1, start), "HHmm")
                        .Rows(c3 - 1).Cells(4).Value = Format(DateAdd(DateInterval.Minute, 660, start), "HHmm")
                        .Rows(c3 - 1).Cells(5).Value = Format(DateAdd(DateInterval.Minute, 720, start), "HHmm")
                        ' Columns 5 to 7 hold the same value: 720 minutes turns 0000 into 1200.
                        .Rows(c3 - 1).Cells(6).Value = Format(DateAdd(DateInterval.Minute, 720, start), "HHmm")
                        .Rows(c3 - 1).Cells(7).Value = Format(DateAdd(DateInterval.Minute, 720, start), "HHmm")
                        .Rows(c3 - 1).Cells(8).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("Fiji Standard Time", 720) * -1, start), "HHmm")
                        start = DateAdd(DateInterval.Minute, 30, start)
                    Next

                Case Is = 4

                    For c4 = 1 To 48
                        If clock24 = True Then gridTimes.Rows.Add(1)
                        .Rows(c4 - 1).Cells(0).Value = Format(start, "HHmm")
                        .Rows(c4 - 1).Cells(1).Value = Format(DateAdd(DateInterval.Minute, 720, start), "HHmm")
                        .Rows(c4 - 1).Cells(2).Value = Format(DateAdd(DateInterval.Minute, 720, start), "HHmm")
                        .Rows(c4 - 1).Cells(3).Value = Format(DateAdd(DateInterval.Minute, TimeOffset("Tonga Standard Time", 780) * -1, start), "HHmm")
                        .Rows(c4 - 1).Cells(4).Value = Format(DateAdd(DateInterval.Minute, 780, start), "HHmm")
                        .Rows(c4 - 1).Cells(5).Value = Format(DateAdd(DateInterval.Minute, 780, start), "HHmm")
                        ' Negative offsets wrap back across midnight: 0000 minus 660 minutes is
                        ' 1300 on the previous day. Only HHmm is shown, so the date change is not
                        ' visible.
                        .Rows(c4 - 1).Cells(6).Value = Format(DateAdd(DateInterval.Minute, -660, start), "HHmm")
                        .Rows(c4 - 1).Cells(7).Value = Format(DateAdd(DateInterval.Minute, -600, start), "HHmm")
                        .Rows(c4 - 1).Cells(8).Value = Format(DateAdd(DateInterval.Minute, -600, start), "HHmm")
                        start = DateAdd(DateInterval.Minute, 30, start)
                    Next

                Case Is = 5

                    For c5 = 1 To 48
                        If clock24 = True Then gridTimes.Rows.Add(1)
                        .Rows(c5 - 1).Cells(0).Value = Format(start, "HHmm")
                        ' This set uses fixed offsets only, so the utc adjustment has no effect on
                        ' it.
                        .Rows(c5 - 1).Cells(1).Value = Format(DateAdd(DateInterval.Minute, 120, start), "HHmm")
                        .Rows(c5 - 1).Cells(2).Value = Format(DateAdd(DateInterval.Minute, 180, start), "HHmm")
                        .Rows(c5 - 1).Cells(3).Value = Format(DateAdd(DateInterval.Minute, 240, start), "HHmm")
                        .Rows(c5 - 1).Cells(4).Value = Format(DateAdd(DateInterval.Minute, 240, start), "HHmm")
                        .Rows(c5 - 1).Cells(5).Value = Format(DateAdd(DateInterval.Minute, 300, start), "HHmm")
                        .Rows(c5 - 1).Cells(6).Value = Format(DateAdd(DateInterval.Minute, 330, start), "HHmm")
                        .Rows(c5 - 1).Cells(7).Value = Format(DateAdd(DateInterval.Minute, 330, start), "HHmm")
                        .Rows(c5 - 1).Cells(8).Value = Format(DateAdd(DateInterval.Minute, 420, start), "HHmm")
                        start = DateAdd(DateInterval.Minute, 30, start)
                    Next

            End Select

        End With

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' Me.Handle is converted to Long to match the StopFlicker parameter.
        Dim _Lhandle As Long = Me.Handle

        ' The window is locked before any visibility or height change, and each branch below
        ' unlocks it with StopFlicker True.
        Call StopFlicker(_Lhandle, False)

        ' From list mode, the form returns to the FrmH height and list mode ends.
        If ListActive Then
            grpLight.Visible = False
            Timer2.Enabled = False
            Me.Height = FrmH
            ListActive = False
            Call StopFlicker(_Lhandle, True)

        ElseIf SunActive Then
            grpLight.Visible = False
            Timer2.Enabled = False
            Me.Height = 565
            SunActive = False
            ListActive = True
            Call StopFlicker(_Lhandle, True)

        Else
            ' This branch is only reached when ListActive is already False, so the test always
            ' passes.
            If ListActive = False Then
                grpLight.Visible = False
                Me.Height = 565
                ListActive = True
            End If
            Call StopFlicker(_Lhandle, True)

        End If

    End Sub

End Class
