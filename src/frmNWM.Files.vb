Partial Public Class frmNWM
    Inherits System.Windows.Forms.Form

    ' PrtDoc_PrintPage's page counter and the page's base index, kept between PrintPage calls.
    Dim q, s As Integer

    'Reset the form for a new oceanic drift plan: the coastal reset, then the oceanic settings
    Public Sub NewDriftPlan()
        ' NewDriftCotPlan runs first so the oceanic settings below replace what the coastal reset
        ' set. CalcType 1 then selects the oceanic branches when saving, mapping and exporting
        ' PDFs.
        NewDriftCotPlan()
        CalcType = 1
        mnuWind.Enabled = True
        cmbSF.Enabled = True
        txtFEx.Enabled = True
        txtFEy.Enabled = True
        lblSF.ForeColor = Color.Black
        lblFEx.ForeColor = Color.Black
        lblFEy.ForeColor = Color.Black
        lblFE.ForeColor = Color.Black
        lblDriftPlanType.Text = "OCEANIC DRIFT PLOT"
        chkWC.Visible = True
        tabDrift.TabPages(0).Text = "Oceanic Drift"
    End Sub

    ''' <summary>
    ''' Opens the time calculator with the same TopMost state as this form, and fills it from the
    ''' last known position's date-time group when one has been typed.
    ''' </summary>
    Public Sub TDcalc()
        Dim MyDate As Date
        If Me.TopMost Then
            frmTimeCalculator.TopMost = True
            frmTimeCalculator.mnuTopMost.Checked = True
        End If
        frmTimeCalculator.Show()
        Try
            ' The > "" test passes for any non-empty text. If the text cannot be converted to a
            ' Date, the assignment throws and the empty Catch leaves the calculator's own values
            ' in place.
            If txtLKPDTG.Text > "" Then
                MyDate = txtLKPDTG.Text
                frmTimeCalculator.DT1.Value = MyDate
                ' Hour and minute are padded to two digits to match the combo items, so 7:05
                ' selects "07" and "05".
                frmTimeCalculator.cmbHr.SelectedItem = Format(MyDate.Hour, "00")
                frmTimeCalculator.cmbMin.SelectedItem = Format(MyDate.Minute, "00")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' First-Last Light at the drifted datum when processed (the route's midpoint for a route not yet
    ''' processed), else at the typed position.
    ''' </summary>
    Public Sub DLCalc()
        Dim MyPos As String = ""
        If Me.TopMost Then
            frmDaylight.TopMost = True
            frmDaylight.mnuTopMost.Checked = True
        End If
        frmDaylight.Show()
        ' A processed datum takes precedence. A route is used only when both of its first two
        ' latitudes are filled.
        If Processed = True And lblDatum.Text > "" Then
            MyPos = lblDatum.Text
        ElseIf DRteLats(1) > "" And DRteLats(2) > "" Then
            ' Latitudes are read with 8 digits and longitudes with 9, which are the two layouts
            ' RteRad accepts.
            MyPos = MidPt(RteRad(DRteLats(1), 8), RteRad(DRteLats(2), 8), RteRad(DrteLons(1), 9), RteRad(DrteLons(2), 9))
        End If
        If MyPos > "" Then
            ' The same fixed layout as MidPt: 1-8 latitude, 9 hemisphere, 12-20 longitude, 21 meridian.
            frmDaylight.txtLat.Text = Mid(MyPos, 1, 8)
            frmDaylight.txtLong.Text = Mid(MyPos, 12, 9)
            frmDaylight.cmbLat.Text = Mid(MyPos, 9, 1)
            frmDaylight.cmbLong.Text = Mid(MyPos, 21, 1)
        Else
            ' As a fallback, the typed position and hemisphere selections are copied as they
            ' stand.
            frmDaylight.txtLat.Text = txtLat.Text
            frmDaylight.txtLong.Text = txtLong.Text
            frmDaylight.cmbLat.SelectedItem = cmbLat.SelectedItem
            frmDaylight.cmbLong.SelectedItem = cmbLong.SelectedItem
        End If
        ' Calculate runs only after every field is filled, so the result uses the chosen position.
        frmDaylight.Calculate()
    End Sub

    ' A route position "DD MM.MMH" (8 digits) or "DDD MM.MMH" (9) in signed radians.
    Private Function RteRad(ByVal Pos As String, ByVal Digits As Integer) As Double
        ' Digits picks both the converter and where the hemisphere letter sits. For "12 30.00S"
        ' with 8, the first 8 characters are converted and the S at character 9 negates the value
        ' before it is converted to radians.
        Dim Deg As Double = If(Digits = 8, ConvLatDegDec(Mid(Pos, 1, 8)), ConvLonDegDec(Mid(Pos, 1, 9)))
        If Mid(Pos, Digits + 1, 1) = "S" Or Mid(Pos, Digits + 1, 1) = "W" Then Deg = -Deg
        Return DegToRad(Deg)
    End Function

    Private Sub frmNWM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FileName = ""
        MyTitle = ""
        ' The DTG masks follow the culture (this also sets SARC_DTG and TTstring).
        FormatLKP(txtLKPDTG, ToolTip1)
        FormatLKP(txtStartSearch, ToolTip1)
        FormatLKP(txtEndSearch, ToolTip1)
        FormatLKP(txtDTG, ToolTip1)
        dtTarget.Value = Today
        dtStart.Value = Today
        dtEnd.Value = Today
        ' Hemi and Merid are used as list indexes, so they must fall within the combo items.
        cmbLat.SelectedIndex = Hemi
        cmbLong.SelectedIndex = Merid
        cmbSF.SelectedIndex = 0
        ' Output and save menus stay off until a plan is processed. btnBack_Click turns them back
        ' on once Processed is set.
        mnuTxtPlot.Enabled = False
        mnuPDFPlot.Enabled = False
        mnuPrint.Enabled = False
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        mnuSARCMap.Enabled = False
        mnuCoords.Enabled = False
        ' The back button is hidden because there is no earlier view to return to at startup.
        btnBack.Visible = False
        grpNew.Visible = True
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' CheckSave runs before anything is disabled, so an unsaved plan can still be saved.
        CheckSave()
        mnuTxtPlot.Enabled = False
        mnuPDFPlot.Enabled = False
        mnuSave.Enabled = False
        mnuSaveAs.Enabled = False
        ' New is disabled while grpNew is showing. btnBack_Click restores it along with the other
        ' menus.
        mnuNew.Enabled = False
        mnuPrint.Enabled = False
        mnuSARCMap.Enabled = False
        mnuCoords.Enabled = False
        If frmWizard.Visible Then frmWizard.Dispose()
        btnBack.Visible = True
        grpNew.Visible = True
    End Sub

    ''' <summary>Asks to save an unsaved plan; the flag is cleared whichever button is pressed.</summary>
    Public Sub CheckSave()
        ' The flag is also cleared when Save exits early on an unprocessed plan, so that plan is
        ' never offered again.
        If BoolDirty Then
            If MsgBox("Do you want to save the Drift Plan?", vbQuestion Or vbYesNo, "SAR Calculator") = vbYes Then Save()
            BoolDirty = False
        End If
    End Sub

    Public Sub Save()
        ' Unprocessed plans are never written. With no remembered path, the call passes to
        ' SaveNew's dialog.
        If Processed = False Then Exit Sub
        If SavedFile = "" Then
            SaveNew()
        Else
            SaveFile3a(SavedFile)
            ' Restoring the plain title removes the " *" mark, which turns the process button
            ' black.
            Me.Text = MyTitle
            BoolDirty = False
        End If
    End Sub

    Public Sub SaveNew()
        If Processed = False Then Exit Sub
        SaveFileDialog1.Filter = "SAR Calculator files (*.sca)|*.sca"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True
        ' The default name is built only when none is remembered. For example, CalcType 2 with
        ' PlotType 2 gives "Coastal Route Plot.sca".
        If FileName = "" Then FileName = If(CalcType = 1, "Oceanic", "Coastal") & If(PlotType = 1, " Datum Plot.sca", " Route Plot.sca")
        SaveFileDialog1.FileName = FileName
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SaveFile3a(SaveFileDialog1.FileName)
            SavedFile = SaveFileDialog1.FileName
            ' The title drops the last four characters, so "Coastal Route Plot.sca" becomes
            ' "Coastal Route Plot". Cancelling the dialog leaves the path, title and dirty flag
            ' unchanged.
            FileName = IO.Path.GetFileName(SavedFile.Replace("\", "/"))
            MyTitle = Mid(FileName, 1, Len(FileName) - 4)
            Me.Text = MyTitle
            mnuSaveAs.Enabled = True
            BoolDirty = False
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Save()
    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        SaveNew()
    End Sub

    ''' <summary>Opens a plan and processes it again.</summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ' The current plan is offered for saving before it is replaced.
        CheckSave()
        OpenFileDialog1.Filter = "Compatible files (*.sca)|*.sca"
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' OpenFile3a loads the plan and GetProcessProcedure recalculates it. A failure in
                ' either goes to the Catch, which forgets the path so the next Save asks for one.
                OpenFile3a(OpenFileDialog1.FileName)
                btnProcess.Enabled = True
                grpNew.Visible = False
                ' Only route plans switch on the route controls. Datum plans leave them as they
                ' were.
                If PlotType = 2 Then
                    lblDriftType.Text = "Drifted Route"
                    btnRoute.ForeColor = Color.Red
                    lblDre.Enabled = True
                    numDre.Enabled = True
                End If
                GetProcessProcedure()
                ' SafeFileName has no folder part, and the same four-character strip as SaveNew
                ' gives the title.
                FileName = OpenFileDialog1.SafeFileName
                MyTitle = Mid(FileName, 1, Len(FileName) - 4)
                Me.Text = MyTitle
                SavedFile = OpenFileDialog1.FileName
                mnuSaveAs.Enabled = True
                ' The flag is cleared last, after processing, so the opened plan counts as
                ' unchanged.
                BoolDirty = False
            Catch ex As Exception
                MsgBox("There was a problem opening the file", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "SAR Calculator")
                FileName = ""
                SavedFile = ""
                mnuSaveAs.Enabled = False
            End Try
        End If
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ' Close raises FormClosing, which handles the save prompt.
        Close()
    End Sub

    Private Sub frmNWM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While the wizard is active, closing skips the save prompt.
        If WizardActive = False Then CheckSave()
    End Sub
End Class
