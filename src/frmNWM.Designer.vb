<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNWM
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrtDoc = New System.Drawing.Printing.PrintDocument()
        Me.PrtPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.SolutionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPDFPlot = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTxtPlot = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSARCMap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCoords = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoogleMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWind = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTimeCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLightCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblDriftPlanType = New System.Windows.Forms.Label()
        Me.pictSolution = New System.Windows.Forms.PictureBox()
        Me.tabDrift = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTarget = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLat = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLat = New System.Windows.Forms.ComboBox()
        Me.txtLong = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLong = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLKPDTG = New System.Windows.Forms.MaskedTextBox()
        Me.dtTarget = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDTG = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtStartSearch = New System.Windows.Forms.MaskedTextBox()
        Me.dtStart = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtHrs = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtEndSearch = New System.Windows.Forms.MaskedTextBox()
        Me.dtEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBrg = New System.Windows.Forms.TextBox()
        Me.txtKts = New System.Windows.Forms.TextBox()
        Me.btnAvgWV = New System.Windows.Forms.Button()
        Me.chkWC = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBrg2 = New System.Windows.Forms.TextBox()
        Me.txtKts2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.numDe = New System.Windows.Forms.NumericUpDown()
        Me.lblDre = New System.Windows.Forms.Label()
        Me.numDre = New System.Windows.Forms.NumericUpDown()
        Me.lblSF = New System.Windows.Forms.Label()
        Me.cmbSF = New System.Windows.Forms.ComboBox()
        Me.lblFE = New System.Windows.Forms.Label()
        Me.lblFEx = New System.Windows.Forms.Label()
        Me.txtFEx = New System.Windows.Forms.TextBox()
        Me.lblFEy = New System.Windows.Forms.Label()
        Me.txtFEy = New System.Windows.Forms.TextBox()
        Me.btnRoute = New System.Windows.Forms.Button()
        Me.btnFocus = New System.Windows.Forms.Button()
        Me.lblDriftType = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblRad = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblArea = New System.Windows.Forms.Label()
        Me.btnDriftPlot = New System.Windows.Forms.Button()
        Me.btnCoords = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.grpNew = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnMaritime = New System.Windows.Forms.Button()
        Me.btnCoastal = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnWizard = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Text = "New"
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Text = "Open..."
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Text = "Save"
        Me.mnuSave.Enabled = False
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Text = "Save As..."
        Me.mnuSaveAs.Enabled = False
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Text = "Close"
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.ToolStripSeparator1, Me.mnuOpen, Me.mnuSave, Me.mnuSaveAs, Me.ToolStripSeparator2, Me.mnuClose})
        Me.SolutionsToolStripMenuItem.Name = "SolutionsToolStripMenuItem"
        Me.SolutionsToolStripMenuItem.Text = "&Solutions"
        Me.mnuPDFPlot.Name = "mnuPDFPlot"
        Me.mnuPDFPlot.Text = "PDF Drift Plot"
        Me.mnuPDFPlot.Enabled = False
        Me.mnuTxtPlot.Name = "mnuTxtPlot"
        Me.mnuTxtPlot.Text = "Text Plot"
        Me.mnuTxtPlot.Enabled = False
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Text = "Print Preview"
        Me.mnuPrint.Enabled = False
        Me.mnuSARCMap.Name = "mnuSARCMap"
        Me.mnuSARCMap.Text = "SARC_Map File"
        Me.mnuSARCMap.Enabled = False
        Me.mnuCoords.Name = "mnuCoords"
        Me.mnuCoords.Text = "Send to Coords"
        Me.mnuCoords.Enabled = False
        Me.GoogleMapsToolStripMenuItem.Name = "GoogleMapsToolStripMenuItem"
        Me.GoogleMapsToolStripMenuItem.Text = "Google Maps"
        Me.mnuWizard.Name = "mnuWizard"
        Me.mnuWizard.Text = "Solution Wizard"
        Me.SolutionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPDFPlot, Me.mnuTxtPlot, Me.mnuPrint, Me.ToolStripSeparator3, Me.mnuSARCMap, Me.mnuCoords, Me.GoogleMapsToolStripMenuItem, Me.ToolStripSeparator4, Me.mnuWizard})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        Me.mnuWind.Name = "mnuWind"
        Me.mnuWind.Text = "Average Wind..."
        Me.mnuTimeCalc.Name = "mnuTimeCalc"
        Me.mnuTimeCalc.Text = "Time Calculator"
        Me.mnuLightCalc.Name = "mnuLightCalc"
        Me.mnuLightCalc.Text = "First-Last Light"
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWind, Me.ToolStripSeparator5, Me.mnuTimeCalc, Me.mnuLightCalc})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SolutionsToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.ContextMenu.Name = "ContextMenu"
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Text = "Always on Top"
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.lblDriftPlanType.Name = "lblDriftPlanType"
        Me.lblDriftPlanType.Text = "OCEANIC DRIFT PLOT"
        Me.lblDriftPlanType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblDriftPlanType.AutoSize = True
        Me.pictSolution.Name = "pictSolution"
        Me.pictSolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictSolution.Size = New System.Drawing.Size(24, 24)
        Me.lblDriftPlanType.Location = New System.Drawing.Point(8, 37)
        Me.pictSolution.Location = New System.Drawing.Point(153, 32)
        Me.tabDrift.Name = "tabDrift"
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Oceanic Drift"
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Target:"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.lblTarget.Name = "lblTarget"
        Me.lblTarget.Text = ""
        Me.lblTarget.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTarget.Size = New System.Drawing.Size(250, 18)
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.lblTarget.Location = New System.Drawing.Point(104, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "LKP:"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Mask = "## ##.##"
        Me.txtLat.Size = New System.Drawing.Size(70, 20)
        Me.cmbLat.Name = "cmbLat"
        Me.cmbLat.Items.AddRange(New Object() {"S", "N"})
        Me.cmbLat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLat.Size = New System.Drawing.Size(55, 21)
        Me.txtLong.Name = "txtLong"
        Me.txtLong.Mask = "### ##.##"
        Me.txtLong.Size = New System.Drawing.Size(70, 20)
        Me.cmbLong.Name = "cmbLong"
        Me.cmbLong.Items.AddRange(New Object() {"E", "W"})
        Me.cmbLong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLong.Size = New System.Drawing.Size(55, 21)
        Me.Label2.Location = New System.Drawing.Point(8, 34)
        Me.txtLat.Location = New System.Drawing.Point(104, 30)
        Me.cmbLat.Location = New System.Drawing.Point(180, 30)
        Me.txtLong.Location = New System.Drawing.Point(241, 30)
        Me.cmbLong.Location = New System.Drawing.Point(317, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "LKP DTG:"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.txtLKPDTG.Name = "txtLKPDTG"
        Me.txtLKPDTG.Size = New System.Drawing.Size(110, 20)
        Me.dtTarget.Name = "dtTarget"
        Me.dtTarget.Size = New System.Drawing.Size(20, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "DTG:"
        Me.Label4.AutoSize = True
        Me.txtDTG.Name = "txtDTG"
        Me.txtDTG.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Location = New System.Drawing.Point(8, 60)
        Me.txtLKPDTG.Location = New System.Drawing.Point(104, 57)
        Me.dtTarget.Location = New System.Drawing.Point(220, 57)
        Me.Label4.Location = New System.Drawing.Point(246, 60)
        Me.txtDTG.Location = New System.Drawing.Point(286, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Search Start:"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.txtStartSearch.Name = "txtStartSearch"
        Me.txtStartSearch.Size = New System.Drawing.Size(110, 20)
        Me.dtStart.Name = "dtStart"
        Me.dtStart.Size = New System.Drawing.Size(20, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Drift Hours:"
        Me.Label6.AutoSize = True
        Me.txtHrs.Name = "txtHrs"
        Me.txtHrs.Size = New System.Drawing.Size(50, 20)
        Me.Label5.Location = New System.Drawing.Point(8, 86)
        Me.txtStartSearch.Location = New System.Drawing.Point(104, 83)
        Me.dtStart.Location = New System.Drawing.Point(220, 83)
        Me.Label6.Location = New System.Drawing.Point(246, 86)
        Me.txtHrs.Location = New System.Drawing.Point(346, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Search End:"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.txtEndSearch.Name = "txtEndSearch"
        Me.txtEndSearch.Size = New System.Drawing.Size(110, 20)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Size = New System.Drawing.Size(20, 20)
        Me.Label7.Location = New System.Drawing.Point(8, 112)
        Me.txtEndSearch.Location = New System.Drawing.Point(104, 109)
        Me.dtEnd.Location = New System.Drawing.Point(220, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Wind (T/kts):"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.txtBrg.Name = "txtBrg"
        Me.txtBrg.Size = New System.Drawing.Size(40, 20)
        Me.txtKts.Name = "txtKts"
        Me.txtKts.Size = New System.Drawing.Size(40, 20)
        Me.btnAvgWV.Name = "btnAvgWV"
        Me.btnAvgWV.Text = "Average..."
        Me.btnAvgWV.Size = New System.Drawing.Size(90, 25)
        Me.chkWC.Name = "chkWC"
        Me.chkWC.Text = "Wind Current"
        Me.chkWC.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 141)
        Me.txtBrg.Location = New System.Drawing.Point(104, 135)
        Me.txtKts.Location = New System.Drawing.Point(150, 135)
        Me.btnAvgWV.Location = New System.Drawing.Point(196, 135)
        Me.chkWC.Location = New System.Drawing.Point(292, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Current (T/kts):"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.txtBrg2.Name = "txtBrg2"
        Me.txtBrg2.Size = New System.Drawing.Size(40, 20)
        Me.txtKts2.Name = "txtKts2"
        Me.txtKts2.Size = New System.Drawing.Size(40, 20)
        Me.Label9.Location = New System.Drawing.Point(8, 169)
        Me.txtBrg2.Location = New System.Drawing.Point(104, 166)
        Me.txtKts2.Location = New System.Drawing.Point(150, 166)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Drift Error %:"
        Me.Label10.Size = New System.Drawing.Size(90, 13)
        Me.numDe.Name = "numDe"
        Me.numDe.DecimalPlaces = 1
        Me.numDe.Increment = 0.5D
        Me.numDe.Value = 12.5D
        Me.numDe.Size = New System.Drawing.Size(55, 20)
        Me.lblDre.Name = "lblDre"
        Me.lblDre.Text = "Route Error %:"
        Me.lblDre.AutoSize = True
        Me.numDre.Name = "numDre"
        Me.numDre.Value = 10
        Me.numDre.Size = New System.Drawing.Size(55, 20)
        Me.Label10.Location = New System.Drawing.Point(8, 195)
        Me.numDe.Location = New System.Drawing.Point(104, 192)
        Me.lblDre.Location = New System.Drawing.Point(165, 195)
        Me.numDre.Location = New System.Drawing.Point(280, 192)
        Me.lblSF.Name = "lblSF"
        Me.lblSF.Text = "Safety Factor:"
        Me.lblSF.Size = New System.Drawing.Size(90, 13)
        Me.cmbSF.Name = "cmbSF"
        Me.cmbSF.Items.AddRange(New Object() {"1.1", "1.6", "2.0", "2.3", "2.5"})
        Me.cmbSF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSF.SelectedIndex = 0
        Me.cmbSF.Size = New System.Drawing.Size(55, 21)
        Me.lblSF.Location = New System.Drawing.Point(8, 222)
        Me.cmbSF.Location = New System.Drawing.Point(104, 218)
        Me.lblFE.Name = "lblFE"
        Me.lblFE.Text = "Fix Errors (nm):"
        Me.lblFE.Size = New System.Drawing.Size(90, 13)
        Me.lblFEx.Name = "lblFEx"
        Me.lblFEx.Text = "X:"
        Me.lblFEx.AutoSize = True
        Me.txtFEx.Name = "txtFEx"
        Me.txtFEx.Text = "5"
        Me.txtFEx.Size = New System.Drawing.Size(40, 20)
        Me.lblFEy.Name = "lblFEy"
        Me.lblFEy.Text = "Y:"
        Me.lblFEy.AutoSize = True
        Me.txtFEy.Name = "txtFEy"
        Me.txtFEy.Text = "1"
        Me.txtFEy.Size = New System.Drawing.Size(40, 20)
        Me.lblFE.Location = New System.Drawing.Point(8, 248)
        Me.lblFEx.Location = New System.Drawing.Point(104, 248)
        Me.txtFEx.Location = New System.Drawing.Point(129, 245)
        Me.lblFEy.Location = New System.Drawing.Point(175, 248)
        Me.txtFEy.Location = New System.Drawing.Point(200, 245)
        Me.btnRoute.Name = "btnRoute"
        Me.btnRoute.Text = "Route..."
        Me.btnRoute.Size = New System.Drawing.Size(90, 25)
        Me.btnFocus.Name = "btnFocus"
        Me.btnFocus.Text = ""
        Me.btnFocus.Size = New System.Drawing.Size(1, 1)
        Me.btnRoute.Location = New System.Drawing.Point(8, 271)
        Me.btnFocus.Location = New System.Drawing.Point(104, 271)
        Me.lblDriftType.Name = "lblDriftType"
        Me.lblDriftType.Text = "Drifted Datum"
        Me.lblDriftType.AutoSize = True
        Me.lblDriftType.Location = New System.Drawing.Point(8, 302)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Datum:"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.Text = ""
        Me.lblDatum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDatum.Size = New System.Drawing.Size(260, 18)
        Me.Label11.Location = New System.Drawing.Point(8, 323)
        Me.lblDatum.Location = New System.Drawing.Point(104, 321)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Area Shape:"
        Me.Label12.Size = New System.Drawing.Size(90, 13)
        Me.lblRad.Name = "lblRad"
        Me.lblRad.Text = ""
        Me.lblRad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRad.Size = New System.Drawing.Size(260, 18)
        Me.Label12.Location = New System.Drawing.Point(8, 347)
        Me.lblRad.Location = New System.Drawing.Point(104, 345)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Area:"
        Me.Label13.Size = New System.Drawing.Size(90, 13)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Text = ""
        Me.lblArea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblArea.Size = New System.Drawing.Size(260, 18)
        Me.Label13.Location = New System.Drawing.Point(8, 371)
        Me.lblArea.Location = New System.Drawing.Point(104, 369)
        Me.btnDriftPlot.Name = "btnDriftPlot"
        Me.btnDriftPlot.Text = "Drift Plot"
        Me.btnDriftPlot.Visible = False
        Me.btnDriftPlot.Size = New System.Drawing.Size(90, 25)
        Me.btnCoords.Name = "btnCoords"
        Me.btnCoords.Text = "Coords"
        Me.btnCoords.Visible = False
        Me.btnCoords.Size = New System.Drawing.Size(90, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Bounded Box"
        Me.Button1.Size = New System.Drawing.Size(90, 25)
        Me.btnDriftPlot.Location = New System.Drawing.Point(8, 393)
        Me.btnCoords.Location = New System.Drawing.Point(104, 393)
        Me.Button1.Location = New System.Drawing.Point(200, 393)
        Me.grpNew.Name = "grpNew"
        Me.grpNew.Text = "New Drift Plan"
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Choose the kind of drift plan:"
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 20)
        Me.btnMaritime.Name = "btnMaritime"
        Me.btnMaritime.Text = "Oceanic"
        Me.btnMaritime.Size = New System.Drawing.Size(120, 25)
        Me.btnMaritime.Location = New System.Drawing.Point(8, 39)
        Me.btnCoastal.Name = "btnCoastal"
        Me.btnCoastal.Text = "Coastal"
        Me.btnCoastal.Size = New System.Drawing.Size(120, 25)
        Me.btnCoastal.Location = New System.Drawing.Point(8, 70)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Text = "Back"
        Me.btnBack.Visible = False
        Me.btnBack.Size = New System.Drawing.Size(120, 25)
        Me.btnBack.Location = New System.Drawing.Point(8, 101)
        Me.grpNew.Size = New System.Drawing.Size(245, 136)
        Me.grpNew.Location = New System.Drawing.Point(60, 40)
        Me.TabPage1.Size = New System.Drawing.Size(414, 428)
        Me.tabDrift.Size = New System.Drawing.Size(424, 456)
        Me.tabDrift.Location = New System.Drawing.Point(8, 62)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Text = "Process"
        Me.btnProcess.Enabled = False
        Me.btnProcess.Size = New System.Drawing.Size(90, 25)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Text = "Clear"
        Me.btnClear.Size = New System.Drawing.Size(90, 25)
        Me.btnWizard.Name = "btnWizard"
        Me.btnWizard.Text = "Wizard >>"
        Me.btnWizard.Visible = False
        Me.btnWizard.Size = New System.Drawing.Size(90, 25)
        Me.btnProcess.Location = New System.Drawing.Point(8, 524)
        Me.btnClear.Location = New System.Drawing.Point(104, 524)
        Me.btnWizard.Location = New System.Drawing.Point(200, 524)
        Me.PrtPreview.Document = Me.PrtDoc
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        Me.TabPage1.Controls.Add(Me.grpNew)
        Me.Controls.Add(Me.lblDriftPlanType)
        Me.Controls.Add(Me.pictSolution)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.lblTarget)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtLat)
        Me.TabPage1.Controls.Add(Me.cmbLat)
        Me.TabPage1.Controls.Add(Me.txtLong)
        Me.TabPage1.Controls.Add(Me.cmbLong)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtLKPDTG)
        Me.TabPage1.Controls.Add(Me.dtTarget)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtDTG)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtStartSearch)
        Me.TabPage1.Controls.Add(Me.dtStart)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtHrs)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtEndSearch)
        Me.TabPage1.Controls.Add(Me.dtEnd)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtBrg)
        Me.TabPage1.Controls.Add(Me.txtKts)
        Me.TabPage1.Controls.Add(Me.btnAvgWV)
        Me.TabPage1.Controls.Add(Me.chkWC)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtBrg2)
        Me.TabPage1.Controls.Add(Me.txtKts2)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.numDe)
        Me.TabPage1.Controls.Add(Me.lblDre)
        Me.TabPage1.Controls.Add(Me.numDre)
        Me.TabPage1.Controls.Add(Me.lblSF)
        Me.TabPage1.Controls.Add(Me.cmbSF)
        Me.TabPage1.Controls.Add(Me.lblFE)
        Me.TabPage1.Controls.Add(Me.lblFEx)
        Me.TabPage1.Controls.Add(Me.txtFEx)
        Me.TabPage1.Controls.Add(Me.lblFEy)
        Me.TabPage1.Controls.Add(Me.txtFEy)
        Me.TabPage1.Controls.Add(Me.btnRoute)
        Me.TabPage1.Controls.Add(Me.btnFocus)
        Me.TabPage1.Controls.Add(Me.lblDriftType)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.lblDatum)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.lblRad)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.lblArea)
        Me.TabPage1.Controls.Add(Me.btnDriftPlot)
        Me.TabPage1.Controls.Add(Me.btnCoords)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.grpNew.Controls.Add(Me.Label14)
        Me.grpNew.Controls.Add(Me.btnMaritime)
        Me.grpNew.Controls.Add(Me.btnCoastal)
        Me.grpNew.Controls.Add(Me.btnBack)
        Me.tabDrift.Controls.Add(Me.TabPage1)
        Me.Controls.Add(Me.tabDrift)
        Me.Controls.Add(Me.btnProcess)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnWizard)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.ContextMenuStrip = Me.ContextMenu
        '
        'frmNWM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 563)
        Me.Name = "frmNWM"
        Me.Text = "Drift Planning (WS 1}"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SolutionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GoogleMapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pictSolution As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnAvgWV As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnMaritime As System.Windows.Forms.Button
    Friend WithEvents btnCoastal As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
End Class
