Partial Class frmSrchRad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrtDoc = New System.Drawing.Printing.PrintDocument()
        Me.PrtPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.SolutionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchAreaPlotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTextFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.SendToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCoords = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSARC_Map = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMaps = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTimeCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLightCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabSR = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLat = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLat = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLong = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLong = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLKPDTG = New System.Windows.Forms.MaskedTextBox()
        Me.dtLKP = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDTG = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtFEx = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtFEy = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbSF = New System.Windows.Forms.ComboBox()
        Me.btnRte = New System.Windows.Forms.Button()
        Me.lblDre = New System.Windows.Forms.Label()
        Me.numDre = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblResult1 = New System.Windows.Forms.Label()
        Me.lblRad = New System.Windows.Forms.Label()
        Me.lblResult2 = New System.Windows.Forms.Label()
        Me.lblArea = New System.Windows.Forms.Label()
        Me.lblResult3 = New System.Windows.Forms.Label()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.grpBuffer = New System.Windows.Forms.GroupBox()
        Me.gridRteBuffer = New System.Windows.Forms.DataGridView()
        Me.ColumnWPT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnLAT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnLON = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtBuffer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBuffBefore = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtBuffAfter = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtLKPDTG2 = New System.Windows.Forms.MaskedTextBox()
        Me.dtLKP2 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblBuff1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblBuff2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblBuff3 = New System.Windows.Forms.Label()
        Me.grpNew = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnCircle = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnBuffer = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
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
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Text = "Open..."
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Text = "Save"
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Text = "Save As..."
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Text = "Close"
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.ToolStripSeparator2, Me.OpenToolStripMenuItem, Me.mnuSave, Me.mnuSaveAs, Me.ToolStripSeparator3, Me.mnuClose})
        Me.SolutionsToolStripMenuItem.Name = "SolutionsToolStripMenuItem"
        Me.SolutionsToolStripMenuItem.Text = "&Solutions"
        Me.SearchAreaPlotToolStripMenuItem.Name = "SearchAreaPlotToolStripMenuItem"
        Me.SearchAreaPlotToolStripMenuItem.Text = "Search Area Plot"
        Me.mnuPDF.Name = "mnuPDF"
        Me.mnuPDF.Text = "PDF Plot"
        Me.mnuPDF.Enabled = False
        Me.mnuTextFile.Name = "mnuTextFile"
        Me.mnuTextFile.Text = "Text File"
        Me.mnuTextFile.Enabled = False
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Text = "Print Preview"
        Me.mnuPrint.Enabled = False
        Me.SearchAreaPlotToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPDF, Me.ToolStripSeparator11, Me.mnuTextFile, Me.ToolStripSeparator12, Me.mnuPrint})
        Me.SendToToolStripMenuItem.Name = "SendToToolStripMenuItem"
        Me.SendToToolStripMenuItem.Text = "Send To"
        Me.mnuCoords.Name = "mnuCoords"
        Me.mnuCoords.Text = "Coords"
        Me.mnuCoords.Enabled = False
        Me.mnuSARC_Map.Name = "mnuSARC_Map"
        Me.mnuSARC_Map.Text = "SARC_Map"
        Me.mnuSARC_Map.Enabled = False
        Me.SendToToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCoords, Me.ToolStripSeparator4, Me.mnuSARC_Map})
        Me.mnuMaps.Name = "mnuMaps"
        Me.mnuMaps.Text = "Google Maps"
        Me.mnuMaps.Enabled = False
        Me.mnuWizard.Name = "mnuWizard"
        Me.mnuWizard.Text = "Solution Wizard"
        Me.SolutionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchAreaPlotToolStripMenuItem, Me.ToolStripSeparator13, Me.SendToToolStripMenuItem, Me.ToolStripSeparator14, Me.mnuMaps, Me.ToolStripSeparator1, Me.mnuWizard})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "&Tools"
        Me.mnuTimeCalc.Name = "mnuTimeCalc"
        Me.mnuTimeCalc.Text = "Time Calculator"
        Me.mnuLightCalc.Name = "mnuLightCalc"
        Me.mnuLightCalc.Text = "First-Last Light"
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTimeCalc, Me.ToolStripSeparator9, Me.mnuLightCalc, Me.ToolStripSeparator7})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SolutionsToolStripMenuItem, Me.mnuTools})
        Me.ContextMenu.Name = "ContextMenu"
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Text = "Always on Top"
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.tabSR.Name = "tabSR"
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Search Datum Plot"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Datum"
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Latitude:"
        Me.Label8.AutoSize = True
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Mask = "## ##.##"
        Me.txtLat.Size = New System.Drawing.Size(70, 20)
        Me.cmbLat.Name = "cmbLat"
        Me.cmbLat.Items.AddRange(New Object() {"S", "N"})
        Me.cmbLat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLat.Size = New System.Drawing.Size(55, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Longitude:"
        Me.Label2.AutoSize = True
        Me.txtLong.Name = "txtLong"
        Me.txtLong.Mask = "### ##.##"
        Me.txtLong.Size = New System.Drawing.Size(70, 20)
        Me.cmbLong.Name = "cmbLong"
        Me.cmbLong.Items.AddRange(New Object() {"E", "W"})
        Me.cmbLong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLong.Size = New System.Drawing.Size(55, 21)
        Me.Label8.Location = New System.Drawing.Point(8, 24)
        Me.txtLat.Location = New System.Drawing.Point(85, 20)
        Me.cmbLat.Location = New System.Drawing.Point(161, 20)
        Me.Label2.Location = New System.Drawing.Point(222, 24)
        Me.txtLong.Location = New System.Drawing.Point(307, 20)
        Me.cmbLong.Location = New System.Drawing.Point(383, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "LKP DTG:"
        Me.Label9.AutoSize = True
        Me.txtLKPDTG.Name = "txtLKPDTG"
        Me.txtLKPDTG.Size = New System.Drawing.Size(110, 20)
        Me.dtLKP.Name = "dtLKP"
        Me.dtLKP.Size = New System.Drawing.Size(20, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "DTG:"
        Me.Label4.AutoSize = True
        Me.txtDTG.Name = "txtDTG"
        Me.txtDTG.Size = New System.Drawing.Size(50, 20)
        Me.Label9.Location = New System.Drawing.Point(8, 50)
        Me.txtLKPDTG.Location = New System.Drawing.Point(78, 47)
        Me.dtLKP.Location = New System.Drawing.Point(194, 47)
        Me.Label4.Location = New System.Drawing.Point(220, 50)
        Me.txtDTG.Location = New System.Drawing.Point(260, 47)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Fix Error X:"
        Me.Label21.AutoSize = True
        Me.txtFEx.Name = "txtFEx"
        Me.txtFEx.Size = New System.Drawing.Size(45, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Fix Error Y:"
        Me.Label11.AutoSize = True
        Me.txtFEy.Name = "txtFEy"
        Me.txtFEy.Size = New System.Drawing.Size(45, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Safety Factor:"
        Me.Label15.AutoSize = True
        Me.cmbSF.Name = "cmbSF"
        Me.cmbSF.Items.AddRange(New Object() {"1.1", "1.6", "2.0", "2.3", "2.5"})
        Me.cmbSF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSF.SelectedIndex = 0
        Me.cmbSF.Size = New System.Drawing.Size(55, 21)
        Me.Label21.Location = New System.Drawing.Point(8, 77)
        Me.txtFEx.Location = New System.Drawing.Point(108, 73)
        Me.Label11.Location = New System.Drawing.Point(159, 77)
        Me.txtFEy.Location = New System.Drawing.Point(259, 73)
        Me.Label15.Location = New System.Drawing.Point(310, 77)
        Me.cmbSF.Location = New System.Drawing.Point(425, 73)
        Me.btnRte.Name = "btnRte"
        Me.btnRte.Text = "Route..."
        Me.btnRte.Size = New System.Drawing.Size(90, 25)
        Me.lblDre.Name = "lblDre"
        Me.lblDre.Text = "Route Error %:"
        Me.lblDre.Visible = False
        Me.lblDre.AutoSize = True
        Me.numDre.Name = "numDre"
        Me.numDre.Visible = False
        Me.numDre.Value = 10
        Me.numDre.Size = New System.Drawing.Size(55, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "%"
        Me.Label5.AutoSize = True
        Me.btnRte.Location = New System.Drawing.Point(8, 100)
        Me.lblDre.Location = New System.Drawing.Point(104, 106)
        Me.numDre.Location = New System.Drawing.Point(219, 100)
        Me.Label5.Location = New System.Drawing.Point(280, 106)
        Me.GroupBox1.Size = New System.Drawing.Size(488, 135)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Results"
        Me.lblResult1.Name = "lblResult1"
        Me.lblResult1.Text = "Search Area Radius:"
        Me.lblResult1.AutoSize = True
        Me.lblRad.Name = "lblRad"
        Me.lblRad.Text = ""
        Me.lblRad.Size = New System.Drawing.Size(200, 13)
        Me.lblResult1.Location = New System.Drawing.Point(8, 20)
        Me.lblRad.Location = New System.Drawing.Point(160, 20)
        Me.lblResult2.Name = "lblResult2"
        Me.lblResult2.Text = "Search Area SQNM:"
        Me.lblResult2.AutoSize = True
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Text = ""
        Me.lblArea.Size = New System.Drawing.Size(200, 13)
        Me.lblResult2.Location = New System.Drawing.Point(8, 39)
        Me.lblArea.Location = New System.Drawing.Point(145, 39)
        Me.lblResult3.Name = "lblResult3"
        Me.lblResult3.Text = "Search Area Datum:"
        Me.lblResult3.AutoSize = True
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.Text = ""
        Me.lblDatum.Size = New System.Drawing.Size(200, 13)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Text = "Text File..."
        Me.btnExport.Size = New System.Drawing.Size(90, 25)
        Me.lblResult3.Location = New System.Drawing.Point(8, 64)
        Me.lblDatum.Location = New System.Drawing.Point(153, 64)
        Me.btnExport.Location = New System.Drawing.Point(359, 58)
        Me.GroupBox2.Size = New System.Drawing.Size(457, 93)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 147)
        Me.grpBuffer.Name = "grpBuffer"
        Me.grpBuffer.Text = "Route Buffer"
        Me.grpBuffer.Visible = False
        Me.gridRteBuffer.Name = "gridRteBuffer"
        Me.gridRteBuffer.AllowUserToAddRows = False
        Me.gridRteBuffer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridRteBuffer.RowHeadersVisible = False
        Me.ColumnWPT.HeaderText = "WPT"
        Me.ColumnWPT.Name = "ColumnWPT"
        Me.ColumnWPT.ReadOnly = True
        Me.ColumnLAT.HeaderText = "Latitude"
        Me.ColumnLAT.Name = "ColumnLAT"
        Me.ColumnLON.HeaderText = "Longitude"
        Me.ColumnLON.Name = "ColumnLON"
        Me.gridRteBuffer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnWPT, Me.ColumnLAT, Me.ColumnLON})
        Me.gridRteBuffer.Size = New System.Drawing.Size(330, 80)
        Me.gridRteBuffer.Location = New System.Drawing.Point(8, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Buffer (nm):"
        Me.Label17.AutoSize = True
        Me.txtBuffer.Name = "txtBuffer"
        Me.txtBuffer.Size = New System.Drawing.Size(40, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Before:"
        Me.Label1.AutoSize = True
        Me.txtBuffBefore.Name = "txtBuffBefore"
        Me.txtBuffBefore.Size = New System.Drawing.Size(40, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "After:"
        Me.Label12.AutoSize = True
        Me.txtBuffAfter.Name = "txtBuffAfter"
        Me.txtBuffAfter.Size = New System.Drawing.Size(40, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "nm"
        Me.Label13.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 109)
        Me.txtBuffer.Location = New System.Drawing.Point(108, 106)
        Me.Label1.Location = New System.Drawing.Point(154, 109)
        Me.txtBuffBefore.Location = New System.Drawing.Point(216, 106)
        Me.Label12.Location = New System.Drawing.Point(262, 109)
        Me.txtBuffAfter.Location = New System.Drawing.Point(317, 106)
        Me.Label13.Location = New System.Drawing.Point(363, 109)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "DTG:"
        Me.Label22.AutoSize = True
        Me.txtLKPDTG2.Name = "txtLKPDTG2"
        Me.txtLKPDTG2.Size = New System.Drawing.Size(110, 20)
        Me.dtLKP2.Name = "dtLKP2"
        Me.dtLKP2.Size = New System.Drawing.Size(20, 20)
        Me.Label22.Location = New System.Drawing.Point(8, 135)
        Me.txtLKPDTG2.Location = New System.Drawing.Point(48, 132)
        Me.dtLKP2.Location = New System.Drawing.Point(164, 132)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Results"
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Dimensions:"
        Me.Label7.AutoSize = True
        Me.lblBuff1.Name = "lblBuff1"
        Me.lblBuff1.Text = ""
        Me.lblBuff1.Size = New System.Drawing.Size(200, 13)
        Me.Label7.Location = New System.Drawing.Point(8, 20)
        Me.lblBuff1.Location = New System.Drawing.Point(100, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "SQNM:"
        Me.Label10.AutoSize = True
        Me.lblBuff2.Name = "lblBuff2"
        Me.lblBuff2.Text = ""
        Me.lblBuff2.Size = New System.Drawing.Size(200, 13)
        Me.Label10.Location = New System.Drawing.Point(8, 39)
        Me.lblBuff2.Location = New System.Drawing.Point(55, 39)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Centre:"
        Me.Label14.AutoSize = True
        Me.lblBuff3.Name = "lblBuff3"
        Me.lblBuff3.Text = ""
        Me.lblBuff3.Size = New System.Drawing.Size(200, 13)
        Me.Label14.Location = New System.Drawing.Point(8, 58)
        Me.lblBuff3.Location = New System.Drawing.Point(70, 58)
        Me.GroupBox3.Size = New System.Drawing.Size(308, 81)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 158)
        Me.grpBuffer.Size = New System.Drawing.Size(390, 249)
        Me.grpBuffer.Location = New System.Drawing.Point(4, 4)
        Me.grpNew.Name = "grpNew"
        Me.grpNew.Text = "New Plot"
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Choose the kind of plot:"
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 20)
        Me.btnCircle.Name = "btnCircle"
        Me.btnCircle.Text = "Datum Plot"
        Me.btnCircle.Size = New System.Drawing.Size(120, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "fix errors around a datum"
        Me.Label19.AutoSize = True
        Me.btnCircle.Location = New System.Drawing.Point(8, 39)
        Me.Label19.Location = New System.Drawing.Point(134, 45)
        Me.btnBuffer.Name = "btnBuffer"
        Me.btnBuffer.Text = "Route Buffer"
        Me.btnBuffer.Size = New System.Drawing.Size(120, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "a buffer along a route"
        Me.Label20.AutoSize = True
        Me.btnBuffer.Location = New System.Drawing.Point(8, 70)
        Me.Label20.Location = New System.Drawing.Point(134, 76)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Text = "Back"
        Me.btnBack.Visible = False
        Me.btnBack.Size = New System.Drawing.Size(90, 25)
        Me.btnBack.Location = New System.Drawing.Point(8, 101)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = ""
        Me.Label16.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.Label6.Text = ""
        Me.Label6.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.Label3.Text = ""
        Me.Label3.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 132)
        Me.Label6.Location = New System.Drawing.Point(26, 132)
        Me.Label3.Location = New System.Drawing.Point(44, 132)
        Me.grpNew.Size = New System.Drawing.Size(333, 155)
        Me.grpNew.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(504, 257)
        Me.tabSR.Size = New System.Drawing.Size(514, 285)
        Me.tabSR.Location = New System.Drawing.Point(8, 32)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Text = "Process"
        Me.btnProcess.Size = New System.Drawing.Size(90, 25)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Text = "Clear"
        Me.btnClear.Size = New System.Drawing.Size(90, 25)
        Me.btnWizard.Name = "btnWizard"
        Me.btnWizard.Text = "Wizard"
        Me.btnWizard.Visible = False
        Me.btnWizard.Size = New System.Drawing.Size(90, 25)
        Me.btnProcess.Location = New System.Drawing.Point(8, 323)
        Me.btnClear.Location = New System.Drawing.Point(104, 323)
        Me.btnWizard.Location = New System.Drawing.Point(200, 323)
        Me.PrtPreview.Document = Me.PrtDoc
        Me.TabPage1.Controls.Add(Me.grpBuffer)
        Me.TabPage1.Controls.Add(Me.grpNew)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtLat)
        Me.GroupBox1.Controls.Add(Me.cmbLat)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtLong)
        Me.GroupBox1.Controls.Add(Me.cmbLong)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtLKPDTG)
        Me.GroupBox1.Controls.Add(Me.dtLKP)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDTG)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtFEx)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtFEy)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cmbSF)
        Me.GroupBox1.Controls.Add(Me.btnRte)
        Me.GroupBox1.Controls.Add(Me.lblDre)
        Me.GroupBox1.Controls.Add(Me.numDre)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.lblResult1)
        Me.GroupBox2.Controls.Add(Me.lblRad)
        Me.GroupBox2.Controls.Add(Me.lblResult2)
        Me.GroupBox2.Controls.Add(Me.lblArea)
        Me.GroupBox2.Controls.Add(Me.lblResult3)
        Me.GroupBox2.Controls.Add(Me.lblDatum)
        Me.GroupBox2.Controls.Add(Me.btnExport)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.grpBuffer.Controls.Add(Me.gridRteBuffer)
        Me.grpBuffer.Controls.Add(Me.Label17)
        Me.grpBuffer.Controls.Add(Me.txtBuffer)
        Me.grpBuffer.Controls.Add(Me.Label1)
        Me.grpBuffer.Controls.Add(Me.txtBuffBefore)
        Me.grpBuffer.Controls.Add(Me.Label12)
        Me.grpBuffer.Controls.Add(Me.txtBuffAfter)
        Me.grpBuffer.Controls.Add(Me.Label13)
        Me.grpBuffer.Controls.Add(Me.Label22)
        Me.grpBuffer.Controls.Add(Me.txtLKPDTG2)
        Me.grpBuffer.Controls.Add(Me.dtLKP2)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.lblBuff1)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.lblBuff2)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.lblBuff3)
        Me.grpBuffer.Controls.Add(Me.GroupBox3)
        Me.grpNew.Controls.Add(Me.Label18)
        Me.grpNew.Controls.Add(Me.btnCircle)
        Me.grpNew.Controls.Add(Me.Label19)
        Me.grpNew.Controls.Add(Me.btnBuffer)
        Me.grpNew.Controls.Add(Me.Label20)
        Me.grpNew.Controls.Add(Me.btnBack)
        Me.grpNew.Controls.Add(Me.Label16)
        Me.grpNew.Controls.Add(Me.Label6)
        Me.grpNew.Controls.Add(Me.Label3)
        Me.tabSR.Controls.Add(Me.TabPage1)
        Me.Controls.Add(Me.tabSR)
        Me.Controls.Add(Me.btnProcess)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnWizard)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.ContextMenuStrip = Me.ContextMenu
        '
        'frmSrchRad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 362)
        Me.Name = "frmSrchRad"
        Me.Text = "Land Plot"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
