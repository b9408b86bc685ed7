' Holds the calculator's shared state and the steps that carry a Track Space worksheet's figures
' into frmCoords, plus the date-entry codes taken from the current culture. CheckWizard asks to
' close any open module forms. WizardNext then either jumps straight to Coords or turns the
' worksheet's four ListViews into tick lists. WizardRowChecked keeps one row ticked, and
' WizardCompromise copies that row into Solution_Three before WizardCoords opens frmCoords. Part
' and Lists find worksheet controls by name, so any worksheet passed in must carry lblW, ListView1
' to ListView4 and the other named controls. FormatLKP and SetShortDate sort the culture's short
' date pattern into the same codes: 1 for day first, 2 for month first, 3 for year first.
Imports System.Globalization

Module modGeneral
    ''' <summary>
    ''' Read by WizardRowChecked: the worksheet's btnWizard shows only while this is True.
    ''' </summary>
    Public WizardActive As Boolean
    Public Wizard(4) As Boolean
    Public WizardStage As Integer
    ''' <summary>
    ''' Holds 21 slots, 0 to 20. WizardNext reads slot 10 as the search type and copies slot 3 into
    ''' Solution_Three(1).
    ''' </summary>
    Public Solution_One(20) As String
    Public Solution_Two(4) As String
    ''' <summary>
    ''' Slots 1 to 5 carry the chosen search's figures to Coords in a fixed order: area, S, W, C,
    ''' POD. WizardNext and WizardCompromise both fill them in that order.
    ''' </summary>
    Public Solution_Three(7) As String
    Public SARC_Map_Path As String = String.Concat(Application.StartupPath, "\SARC_Map")
    ''' <summary>
    ''' Date order set by FormatLKP: 1 day first, 2 month first, 3 year first. It stays 0 until a
    ''' listed pattern is seen.
    ''' </summary>
    Public SARC_DTG As Integer
    Public MyPath As String = Application.StartupPath
    ''' <summary>
    ''' Uses the same 1/2/3 codes as SARC_DTG, but is set by SetShortDate.
    ''' </summary>
    Public ShortDateFormat As Integer
    ''' <summary>
    ''' Tooltip text last chosen by FormatLKP. It keeps its old value when the culture's pattern is
    ''' not listed.
    ''' </summary>
    Public TTstring As String
    Public Hemi, Merid As Integer

    ''' <summary>
    ''' Returns False only when the user declines the prompt. With no module open, or after a Yes
    ''' that closes them, it returns True. sender adds one extra form to the check: 1 adds
    ''' frmSrchRad, 2 adds frmNWM.
    ''' </summary>
    Public Function CheckWizard(ByVal sender As Integer) As Boolean
        Dim Msg As Integer
        Dim OpenModule As Boolean

        ' CheckWizard starts False, so these checks can only raise it to True.
        OpenModule = frmCoords.Visible Or frmTSC.Visible Or frmTSCM.Visible Or _
            frmAirSearch.Visible Or frmVSLsearch.Visible
        If OpenModule = True Then CheckWizard = True

        ' Parsed as OpenModule = (sender = 1 And frmSrchRad.Visible); only the first = assigns.
        OpenModule = sender = 1 And frmSrchRad.Visible
        If OpenModule = True Then CheckWizard = True

        If sender = 2 Then
            OpenModule = frmNWM.Visible
            If OpenModule = True Then CheckWizard = True
        End If

        ' Here True means some module is open and must be closed; it is not yet the result.
        If CheckWizard = True Then
            Msg = MsgBox("The Wizard will have to close any open Modules." & vbNewLine _
                   & "Confirm that you want to proceed?", vbQuestion + vbYesNo, "SAR Calculator")
            If Msg = vbYes Then

                If sender = 1 Then
                    frmSrchRad.Close()
                    frmSrchRad.Dispose()
                End If

                If sender = 2 Then
                    frmNWM.Close()
                    frmNWM.Dispose()
                End If

                ' The five common forms are closed whatever sender is, so an open worksheet goes
                ' under either caller. frmTSC and frmTSCM are only disposed.
                frmCoords.Close()
                frmCoords.Dispose()
                frmTSC.Dispose()
                frmTSCM.Dispose()
                frmAirSearch.Close()
                frmAirSearch.Dispose()
                frmVSLsearch.Close()
                frmVSLsearch.Dispose()
                CheckWizard = True
            Else
                CheckWizard = False
            End If
        Else
            ' Nothing is open, so no prompt is shown and the caller may go on.
            CheckWizard = True
        End If
        Return CheckWizard
    End Function

    ''' <summary>
    ''' Sets the LKP entry mask from the culture's short date pattern. Every listed pattern gets a
    ''' four-digit year, even two-digit ones. In the mask, 0 is a required digit and 9 an optional
    ''' one, so the hour takes one or two digits. Example: en-US uses M/d/yyyy, giving mask
    ''' 00/00/0000 90:00, tooltip MM/dd/yyyy hh:mm and SARC_DTG 2.
    ''' </summary>
    Public Sub FormatLKP(ByVal obj As MaskedTextBox, ByVal tt As ToolTip)
        Dim ThisCultureInfo As CultureInfo = CultureInfo.CurrentCulture
        Dim shortDatePattern As String
        shortDatePattern = ThisCultureInfo.DateTimeFormat.ShortDatePattern

        ' Day-first and month-first patterns share mask 00/00/0000 and differ only in tooltip and
        ' code. Separators or month names such as MMM do not change the mask.
        Select Case shortDatePattern
            Case "d/MM/yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d/MM/yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d/M/yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d/M/yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "dd/MM/yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "dd/MM/yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d MMM yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d.M.yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d-M-yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "d-MM-yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "dd-MMM-yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "dd-MM-yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "dd-MMMM-yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "dd/MM/yyyy hh:mm"
                SARC_DTG = 1

            Case "MM/dd/yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            Case "MM/dd/yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            Case "M/d/yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            Case "M/d/yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            Case "MMM-dd-yyyy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            Case "MMM-dd-yy"
                obj.Mask = "00/00/0000 90:00"
                TTstring = "MM/dd/yyyy hh:mm"
                SARC_DTG = 2

            ' Year-first patterns move the four year digits to the front of the mask.
            Case "yyyy-MMM-dd"
                obj.Mask = "0000/00/00 90:00"
                TTstring = "yyyy/MM/dd hh:mm"
                SARC_DTG = 3

            Case "yyyy-MM-dd"
                obj.Mask = "0000/00/00 90:00"
                TTstring = "yyyy/MM/dd hh:mm"
                SARC_DTG = 3

            Case "yy/MM/dd"
                obj.Mask = "0000/00/00 90:00"
                TTstring = "yyyy/MM/dd hh:mm"
                SARC_DTG = 3

            Case "yyyy/MM/dd"
                obj.Mask = "0000/00/00 90:00"
                TTstring = "yyyy/MM/dd hh:mm"
                SARC_DTG = 3

            Case "yyyy MMM d"
                obj.Mask = "0000/00/00 90:00"
                TTstring = "yyyy/MM/dd hh:mm"
                SARC_DTG = 3

        End Select
        ' Runs even when no case matched, so the tooltip shows whatever TTstring held before.
        tt.SetToolTip(obj, TTstring)

    End Sub

    ''' <summary>
    ''' Sorts the pattern into the same three groups as FormatLKP without touching any control, so
    ''' ShortDateFormat equals the SARC_DTG that FormatLKP sets. An unlisted pattern leaves
    ''' ShortDateFormat as it was, which is 0 at start.
    ''' </summary>
    Public Sub SetShortDate()
        Dim ThisCultureInfo As CultureInfo = CultureInfo.CurrentCulture
        Dim shortDatePattern As String
        shortDatePattern = ThisCultureInfo.DateTimeFormat.ShortDatePattern

        Select Case shortDatePattern
            Case "d/MM/yyyy", "d/MM/yy", "d/M/yy", "d/M/yyyy", "dd/MM/yy", _
                "dd/MM/yyyy", "d MMM yyyy", "d.M.yy", "dd-MMM-yy", "dd-MM-yyyy", "dd-MMMM-yyyy", _
                "d-M-yy", "d-MM-yy"
                ShortDateFormat = 1

            Case "MM/dd/yy", "MM/dd/yyyy", "M/d/yyyy", "M/d/yy", "MMM-dd-yyyy", "MMM-dd-yy"
                ShortDateFormat = 2

            Case "yyyy-MMM-dd", "yyyy-MM-dd", "yy/MM/dd", "yyyy/MM/dd", "yyyy MMM d"
                ShortDateFormat = 3

        End Select

    End Sub

    ''' <summary>
    ''' The wizard's step on from a track space calculator, with that step ticked done: a sector search (Solution_One(10) = 3) goes
    ''' straight to Coords with the worksheet's figures, any other to the worksheet's compromise lists.
    ''' </summary>
    Public Sub WizardNext(ByVal Sheet As Form)
        ' Green text, hand cursor and tick mark a finished stage; navy marks the stage now open.
        frmWizard.lblTrkSpace.ForeColor = Color.ForestGreen
        frmWizard.lblTrkSpace.Cursor = Cursors.Hand
        frmWizard.pictTick2.Visible = True
        If Solution_One(10) = 3 Then
            ' No compromise row is picked on this path, so the worksheet's own S, W, C and POD
            ' labels fill slots 2 to 5.
            Solution_Three(1) = Solution_One(3)
            Solution_Three(2) = Part(Sheet, "lblS").Text
            Solution_Three(3) = Part(Sheet, "lblW").Text
            Solution_Three(4) = Part(Sheet, "lblC").Text
            Solution_Three(5) = Part(Sheet, "lblPOD").Text
            WizardCoords()
            ' Leaves before the tick lists are set up, so the worksheet is not shown.
            Exit Sub
        End If
        ' Tick boxes let the user pick a compromise row; WizardRowChecked keeps the pick single.
        For Each List As ListView In Lists(Sheet)
            List.CheckBoxes = True
        Next
        ' The wizard markers appear and btnTSC is disabled before the sheet is shown.
        Part(Sheet, "pictWizardBall").Visible = True
        Part(Sheet, "pictWizRtn").Visible = True
        Part(Sheet, "btnTSC").Enabled = False
        frmWizard.lblCompromise.ForeColor = Color.Navy
        Sheet.Show()
    End Sub

    ''' <summary>
    ''' The wizard's step on from a worksheet: the ticked compromise row (area, track spacing, coverage,
    ''' POD) and the sweep width go to Solution_Three, then Coords opens on them.
    ''' </summary>
    Public Sub WizardCompromise(ByVal Sheet As Form)
        Dim Row As ListViewItem = Nothing
        ' Takes the first ticked row of each list, so if several lists had ticks the last list's
        ' row wins. WizardRowChecked keeps at most one row ticked.
        For Each List As ListView In Lists(Sheet)
            If List.CheckedItems.Count > 0 Then Row = List.CheckedItems(0)
        Next
        If Row Is Nothing Then
            MsgBox("Please select a Search Pattern Method before proceeding.", MsgBoxStyle.Information, "SAR Calculator")
            Exit Sub
        End If
        ' Thousands separators are stripped before Val, so a cell of 1,250 stores 1250. Val reads
        ' only leading digits and gives 0 for text that starts otherwise.
        Solution_Three(1) = Val(Row.Text.Replace(",", ""))
        Solution_Three(2) = Row.SubItems(1).Text
        Solution_Three(3) = Part(Sheet, "lblW").Text
        Solution_Three(4) = Row.SubItems(2).Text
        Solution_Three(5) = Row.SubItems(3).Text
        ' The sheet is hidden, not closed, so its controls and ticks are kept.
        Sheet.Hide()
        frmWizard.lblCompromise.ForeColor = Color.ForestGreen
        frmWizard.lblCompromise.Cursor = Cursors.Hand
        frmWizard.pictTick3.Visible = True
        WizardCoords()
    End Sub

    ''' <summary>
    ''' Marks the legs stage open, then calls LoadWizard before Show so frmCoords is prepared before
    ''' it appears.
    ''' </summary>
    Private Sub WizardCoords()
        frmWizard.lblLegs.ForeColor = Color.Navy
        frmCoords.LoadWizard()
        frmCoords.Show()
    End Sub

    ''' <summary>A worksheet's control by name (Air and Maritime Search name theirs alike).</summary>
    Private Function Part(ByVal Sheet As Form, ByVal Name As String) As Object
        Return Sheet.Controls.Find(Name, True)(0)
    End Function

    ''' <summary>
    ''' Fixed order ListView1 to ListView4. PrintWorksheet pairs index t with its caption by this
    ''' order. Each call runs four fresh searches.
    ''' </summary>
    Private Function Lists(ByVal Sheet As Form) As ListView()
        Return {Part(Sheet, "ListView1"), Part(Sheet, "ListView2"), Part(Sheet, "ListView3"), Part(Sheet, "ListView4")}
    End Function

    ''' <summary>Shows the wizard's help with one stage's panel.</summary>
    Public Sub ShowWizardHelp(ByVal Panel As Panel)
        ' Only the requested panel stays visible; a panel outside these three hides all of them.
        ' ShowDialog blocks until help is closed.
        For Each p As Panel In {frmWizardHelp.pnlTSC, frmWizardHelp.pnlSearch, frmWizardHelp.pnlCoords}
            p.Visible = p Is Panel
        Next
        frmWizardHelp.ShowDialog()
    End Sub

    ''' <summary>The Air or Maritime Search worksheet for the print preview: its criteria and its four tables.</summary>
    Public Sub PrintWorksheet(ByVal Sheet As Form, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal Title As String, ByVal HeightCaption As String, ByVal Target As String)
        ' Layout uses fixed offsets from the top-left margin: the title takes 35, each criterion
        ' 18, each table a 15 gap, 20 for the caption, 20 for the header and 17 per row.
        Dim FntTitle As New Font("Arial", 14, FontStyle.Bold), Fnt As New Font("Arial", 10), FntBold As New Font("Arial", 10, FontStyle.Bold)
        Dim X As Single = e.MarginBounds.Left, Y As Single = e.MarginBounds.Top
        e.Graphics.DrawString(Title, FntTitle, Brushes.Black, X, Y)
        Y += 35
        ' Nine label/value rows, with values drawn 160 units right of the labels.
        Dim Criteria(,) As String = {{"Target:", Target}, {HeightCaption & ":", Part(Sheet, "lblHeight").Text}, {"Sweep Width (W):", Part(Sheet, "lblW").Text}, {"Track Spacing (S):", Part(Sheet, "lblS").Text},
            {"Coverage (C):", Part(Sheet, "lblC").Text}, {"POD:", Part(Sheet, "lblPOD").Text}, {"Search Area (SQNM):", Part(Sheet, "txtArea").Text}, {"Available Hours:", Part(Sheet, "txtAvHrs").Text}, {"Required Hours:", Part(Sheet, "lblHrs").Text}}
        For i As Integer = 0 To Criteria.GetUpperBound(0)
            e.Graphics.DrawString(Criteria(i, 0), Fnt, Brushes.Black, X, Y)
            e.Graphics.DrawString(Criteria(i, 1), Fnt, Brushes.Black, X + 160, Y)
            Y += 18
        Next
        Dim Captions() As String = {Part(Sheet, "lblCompromise").Text, "Area Coverable with Available Hours", "Whole Area at Compromise Track Spacing", "Compromise Searches"}
                ' Five equal columns across the margin width; for example, a width of 650 gives
                ' 130 per column.
                Dim ColW As Single = e.MarginBounds.Width / 5
        For t As Integer = 0 To 3
            Y += 15
            e.Graphics.DrawString(Captions(t), FntBold, Brushes.Black, X, Y)
            Y += 20
            For c As Integer = 0 To 4
                ' Every table needs at least five columns, or Columns(c) throws.
                e.Graphics.DrawString(Lists(Sheet)(t).Columns(c).Text, FntBold, Brushes.Black, X + c * ColW, Y)
            Next
            ' Underlines the header 17 units below its top, across all five columns.
            e.Graphics.DrawLine(Pens.Black, X, Y + 17, X + 5 * ColW, Y + 17)
            Y += 20
            For Each Item As ListViewItem In Lists(Sheet)(t).Items
                ' Rows with fewer than five cells print what they have; cells past the fifth are
                ' not printed.
                For c As Integer = 0 To Math.Min(4, Item.SubItems.Count - 1)
                    e.Graphics.DrawString(Item.SubItems(c).Text, Fnt, Brushes.Black, X + c * ColW, Y)
                Next
                Y += 17
            Next
        Next
        ' The whole worksheet goes on this one page; nothing carries over to a second page.
        e.HasMorePages = False
        FntTitle.Dispose() : Fnt.Dispose() : FntBold.Dispose()
    End Sub

    ''' <summary>
    ''' In the wizard's compromise step one row is the choice: ticking it unticks the others, and the
    ''' way on (btnWizard) shows while a row is ticked.
    ''' </summary>
    Public Sub WizardRowChecked(ByVal Sheet As Form, ByVal Row As ListViewItem)
        Dim Ticked As Boolean = False
        For Each List As ListView In Lists(Sheet)
            For Each Item As ListViewItem In List.Items
                ' Other ticked rows are cleared only when Row has just been ticked; unticking Row
                ' leaves the rest alone.
                If Row.Checked And Item IsNot Row And Item.Checked Then Item.Checked = False
                ' Read after any clearing, so it tells whether a row is still ticked in any of the
                ' four lists.
                Ticked = Ticked Or Item.Checked
            Next
        Next
        ' With the wizard off, the button stays hidden even when a row is ticked.
        Part(Sheet, "btnWizard").Visible = WizardActive And Ticked
    End Sub

End Module
