Partial Class frmCoords
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.prtDoc = New System.Drawing.Printing.PrintDocument()
        Me.prtPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditDrift = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolutions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWPTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWptPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWptTxt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWptPrt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGPX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMapping = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGMaps = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAllocation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAllocate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblGPX_Header = New System.Windows.Forms.Label()
        Me.lblGPX_WPT = New System.Windows.Forms.Label()
        Me.pnlNew = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbNewSearch = New System.Windows.Forms.ComboBox()
        Me.pnlRadius = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRadLat = New System.Windows.Forms.MaskedTextBox()
        Me.cmbRadLat = New System.Windows.Forms.ComboBox()
        Me.txtRadLong = New System.Windows.Forms.MaskedTextBox()
        Me.cmbRadLong = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNewRadius = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rbRadPar = New System.Windows.Forms.RadioButton()
        Me.rbRadSec = New System.Windows.Forms.RadioButton()
        Me.rbRadBA = New System.Windows.Forms.RadioButton()
        Me.pnlManual = New System.Windows.Forms.Panel()
        Me.gridManual = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rbManPar = New System.Windows.Forms.RadioButton()
        Me.rbManBA = New System.Windows.Forms.RadioButton()
        Me.pnlRteBuffer = New System.Windows.Forms.Panel()
        Me.gridRteBuffer = New System.Windows.Forms.DataGridView()
        Me.ColumnWPT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnLAT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnLON = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtBuffer = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtBuffBefore = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtBuffAfter = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rbRtePar = New System.Windows.Forms.RadioButton()
        Me.rbRteBA = New System.Windows.Forms.RadioButton()
        Me.pnlTrack = New System.Windows.Forms.Panel()
        Me.gridTrkLine = New System.Windows.Forms.DataGridView()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnInsWPT = New System.Windows.Forms.Button()
        Me.btnDelRow = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTLLegs = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTLSpace = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbTLTurn = New System.Windows.Forms.ComboBox()
        Me.lblTL_Style = New System.Windows.Forms.Label()
        Me.cmbTL_Style = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblTLMiles = New System.Windows.Forms.Label()
        Me.lblBuilt = New System.Windows.Forms.Label()
        Me.btnBuild = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpCoord = New System.Windows.Forms.GroupBox()
        Me.lblTrkSpace = New System.Windows.Forms.Label()
        Me.txtTS = New System.Windows.Forms.TextBox()
        Me.lblTS = New System.Windows.Forms.Label()
        Me.lblOrientate = New System.Windows.Forms.Label()
        Me.txtOrientation = New System.Windows.Forms.TextBox()
        Me.lblOrientation = New System.Windows.Forms.Label()
        Me.lblDrift = New System.Windows.Forms.Label()
        Me.txtEstDrift = New System.Windows.Forms.TextBox()
        Me.chkDrift = New System.Windows.Forms.CheckBox()
        Me.lblDriftline = New System.Windows.Forms.Label()
        Me.lblLegAlign = New System.Windows.Forms.Label()
        Me.cmbLegs = New System.Windows.Forms.ComboBox()
        Me.chkLegs = New System.Windows.Forms.CheckBox()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.cmbSize = New System.Windows.Forms.ComboBox()
        Me.lblArea = New System.Windows.Forms.Label()
        Me.lblSQNM = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnWPT = New System.Windows.Forms.Button()
        Me.btnWizard = New System.Windows.Forms.Button()
        Me.pictWizardBall = New System.Windows.Forms.PictureBox()
        Me.pictWizRtn = New System.Windows.Forms.PictureBox()
        Me.cmbSectorTurn = New System.Windows.Forms.ComboBox()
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
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Text = "Save As..."
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Text = "Close"
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.ToolStripSeparator7, Me.mnuOpen, Me.mnuSave, Me.mnuSaveAs, Me.ToolStripSeparator2, Me.mnuClose})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Text = "&Edit"
        Me.mnuEditSearch.Name = "mnuEditSearch"
        Me.mnuEditSearch.Text = "Search Area..."
        Me.mnuEditTS.Name = "mnuEditTS"
        Me.mnuEditTS.Text = "Track Spacing..."
        Me.mnuEditDrift.Name = "mnuEditDrift"
        Me.mnuEditDrift.Text = "Drift Line..."
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditSearch, Me.ToolStripSeparator8, Me.mnuEditTS, Me.ToolStripSeparator11, Me.mnuEditDrift})
        Me.mnuSolutions.Name = "mnuSolutions"
        Me.mnuSolutions.Text = "&Solutions"
        Me.mnuWPTS.Name = "mnuWPTS"
        Me.mnuWPTS.Text = "Waypoints"
        Me.mnuWptPDF.Name = "mnuWptPDF"
        Me.mnuWptPDF.Text = "PDF"
        Me.mnuWptTxt.Name = "mnuWptTxt"
        Me.mnuWptTxt.Text = "Text File"
        Me.mnuWptPrt.Name = "mnuWptPrt"
        Me.mnuWptPrt.Text = "Print Preview"
        Me.mnuWPTS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWptPDF, Me.ToolStripSeparator15, Me.mnuWptTxt, Me.ToolStripSeparator16, Me.mnuWptPrt})
        Me.mnuGPX.Name = "mnuGPX"
        Me.mnuGPX.Text = "GPX Route"
        Me.mnuSolutions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWPTS, Me.ToolStripSeparator13, Me.mnuGPX})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        Me.mnuMapping.Name = "mnuMapping"
        Me.mnuMapping.Text = "Mapping"
        Me.mnuGMaps.Name = "mnuGMaps"
        Me.mnuGMaps.Text = "Google Maps"
        Me.mnuMapping.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGMaps})
        Me.mnuAllocation.Name = "mnuAllocation"
        Me.mnuAllocation.Text = "Allocation"
        Me.mnuAllocate.Name = "mnuAllocate"
        Me.mnuAllocate.Text = "Allocate..."
        Me.mnuAllocation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAllocate})
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMapping, Me.ToolStripSeparator14, Me.mnuAllocation, Me.ToolStripSeparator1, Me.ToolStripSeparator3, Me.ToolStripSeparator9, Me.ToolStripSeparator12})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.mnuSolutions, Me.ToolsToolStripMenuItem})
        Me.ContextMenu.Name = "ContextMenu"
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Text = "Always on Top"
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Visible = False
        Me.PictureBox1.Size = New System.Drawing.Size(640, 520)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 26)
        Me.lblGPX_Header.Name = "lblGPX_Header"
        Me.lblGPX_Header.Text = ""
        Me.lblGPX_Header.Visible = False
        Me.lblGPX_Header.Text = "<?xml version=""1.0"" encoding=""UTF-8""?>" & ControlChars.CrLf & "<gpx version=""1.1"" creator=""SAR Calculator"" xmlns=""http://www.topografix.com/GPX/1/1"">" & ControlChars.CrLf & "<metadata><desc>Created TimeGoesHere</desc></metadata>" & ControlChars.CrLf & "<rte>"
        Me.lblGPX_Header.AutoSize = True
        Me.lblGPX_Header.Location = New System.Drawing.Point(0, 0)
        Me.lblGPX_WPT.Name = "lblGPX_WPT"
        Me.lblGPX_WPT.Visible = False
        Me.lblGPX_WPT.Text = "<rtept lat=""GPX_Lat"" lon=""GPX_Lon""><name>Fix Leg_WPT_Count</name><desc>2d</desc></rtept>"
        Me.lblGPX_WPT.AutoSize = True
        Me.lblGPX_WPT.Location = New System.Drawing.Point(0, 0)
        Me.pnlNew.Name = "pnlNew"
        Me.pnlNew.Visible = False
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "New Search Area:"
        Me.Label2.AutoSize = True
        Me.cmbNewSearch.Name = "cmbNewSearch"
        Me.cmbNewSearch.Items.AddRange(New Object() {"Datum & Radius", "Manual Corners", "Route Buffer", "Track Line"})
        Me.cmbNewSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNewSearch.Size = New System.Drawing.Size(160, 21)
        Me.Label2.Location = New System.Drawing.Point(8, 10)
        Me.cmbNewSearch.Location = New System.Drawing.Point(138, 6)
        Me.pnlRadius.Name = "pnlRadius"
        Me.pnlRadius.Visible = False
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Datum:"
        Me.Label6.AutoSize = True
        Me.txtRadLat.Name = "txtRadLat"
        Me.txtRadLat.Mask = "## ##.##"
        Me.txtRadLat.Size = New System.Drawing.Size(70, 20)
        Me.cmbRadLat.Name = "cmbRadLat"
        Me.cmbRadLat.Items.AddRange(New Object() {"S", "N"})
        Me.cmbRadLat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRadLat.Size = New System.Drawing.Size(55, 21)
        Me.txtRadLong.Name = "txtRadLong"
        Me.txtRadLong.Mask = "### ##.##"
        Me.txtRadLong.Size = New System.Drawing.Size(70, 20)
        Me.cmbRadLong.Name = "cmbRadLong"
        Me.cmbRadLong.Items.AddRange(New Object() {"E", "W"})
        Me.cmbRadLong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRadLong.Size = New System.Drawing.Size(55, 21)
        Me.Label6.Location = New System.Drawing.Point(8, 10)
        Me.txtRadLat.Location = New System.Drawing.Point(63, 6)
        Me.cmbRadLat.Location = New System.Drawing.Point(139, 6)
        Me.txtRadLong.Location = New System.Drawing.Point(200, 6)
        Me.cmbRadLong.Location = New System.Drawing.Point(276, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Radius (nm):"
        Me.Label7.AutoSize = True
        Me.txtNewRadius.Name = "txtNewRadius"
        Me.txtNewRadius.Size = New System.Drawing.Size(60, 20)
        Me.Label7.Location = New System.Drawing.Point(8, 36)
        Me.txtNewRadius.Location = New System.Drawing.Point(108, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Search:"
        Me.Label9.AutoSize = True
        Me.rbRadPar.Name = "rbRadPar"
        Me.rbRadPar.Text = "Parallel Track"
        Me.rbRadPar.AutoSize = True
        Me.rbRadSec.Name = "rbRadSec"
        Me.rbRadSec.Text = "Sector"
        Me.rbRadSec.AutoSize = True
        Me.rbRadBA.Name = "rbRadBA"
        Me.rbRadBA.Text = "Bounded Area"
        Me.rbRadBA.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 61)
        Me.rbRadPar.Location = New System.Drawing.Point(70, 59)
        Me.rbRadSec.Location = New System.Drawing.Point(205, 59)
        Me.rbRadBA.Location = New System.Drawing.Point(360, 59)
        Me.pnlRadius.Size = New System.Drawing.Size(540, 330)
        Me.pnlRadius.Location = New System.Drawing.Point(8, 40)
        Me.pnlManual.Name = "pnlManual"
        Me.pnlManual.Visible = False
        Me.gridManual.Name = "gridManual"
        Me.gridManual.AllowUserToAddRows = False
        Me.gridManual.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Column1.HeaderText = "WPT"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column2.HeaderText = "Latitude"
        Me.Column2.Name = "Column2"
        Me.Column3.HeaderText = "Longitude"
        Me.Column3.Name = "Column3"
        Me.gridManual.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.gridManual.Size = New System.Drawing.Size(400, 140)
        Me.gridManual.Location = New System.Drawing.Point(8, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Search:"
        Me.Label8.AutoSize = True
        Me.rbManPar.Name = "rbManPar"
        Me.rbManPar.Text = "Parallel Track"
        Me.rbManPar.AutoSize = True
        Me.rbManBA.Name = "rbManBA"
        Me.rbManBA.Text = "Bounded Area"
        Me.rbManBA.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 154)
        Me.rbManPar.Location = New System.Drawing.Point(70, 152)
        Me.rbManBA.Location = New System.Drawing.Point(205, 152)
        Me.pnlManual.Size = New System.Drawing.Size(540, 330)
        Me.pnlManual.Location = New System.Drawing.Point(8, 40)
        Me.pnlRteBuffer.Name = "pnlRteBuffer"
        Me.pnlRteBuffer.Visible = False
        Me.gridRteBuffer.Name = "gridRteBuffer"
        Me.gridRteBuffer.AllowUserToAddRows = False
        Me.gridRteBuffer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ColumnWPT.HeaderText = "WPT"
        Me.ColumnWPT.Name = "ColumnWPT"
        Me.ColumnWPT.ReadOnly = True
        Me.ColumnLAT.HeaderText = "Latitude"
        Me.ColumnLAT.Name = "ColumnLAT"
        Me.ColumnLON.HeaderText = "Longitude"
        Me.ColumnLON.Name = "ColumnLON"
        Me.gridRteBuffer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnWPT, Me.ColumnLAT, Me.ColumnLON})
        Me.gridRteBuffer.Size = New System.Drawing.Size(400, 80)
        Me.gridRteBuffer.Location = New System.Drawing.Point(8, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Buffer (nm):"
        Me.Label11.AutoSize = True
        Me.txtBuffer.Name = "txtBuffer"
        Me.txtBuffer.Size = New System.Drawing.Size(45, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Before:"
        Me.Label12.AutoSize = True
        Me.txtBuffBefore.Name = "txtBuffBefore"
        Me.txtBuffBefore.Size = New System.Drawing.Size(45, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "After:"
        Me.Label13.AutoSize = True
        Me.txtBuffAfter.Name = "txtBuffAfter"
        Me.txtBuffAfter.Size = New System.Drawing.Size(45, 20)
        Me.Label11.Location = New System.Drawing.Point(8, 95)
        Me.txtBuffer.Location = New System.Drawing.Point(108, 92)
        Me.Label12.Location = New System.Drawing.Point(159, 95)
        Me.txtBuffBefore.Location = New System.Drawing.Point(221, 92)
        Me.Label13.Location = New System.Drawing.Point(272, 95)
        Me.txtBuffAfter.Location = New System.Drawing.Point(327, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Search:"
        Me.Label10.AutoSize = True
        Me.rbRtePar.Name = "rbRtePar"
        Me.rbRtePar.Text = "Parallel Track"
        Me.rbRtePar.AutoSize = True
        Me.rbRteBA.Name = "rbRteBA"
        Me.rbRteBA.Text = "Bounded Area"
        Me.rbRteBA.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 120)
        Me.rbRtePar.Location = New System.Drawing.Point(70, 118)
        Me.rbRteBA.Location = New System.Drawing.Point(205, 118)
        Me.pnlRteBuffer.Size = New System.Drawing.Size(540, 330)
        Me.pnlRteBuffer.Location = New System.Drawing.Point(8, 40)
        Me.pnlTrack.Name = "pnlTrack"
        Me.pnlTrack.Visible = False
        Me.gridTrkLine.Name = "gridTrkLine"
        Me.gridTrkLine.AllowUserToAddRows = False
        Me.gridTrkLine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Column7.HeaderText = "WPT"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column8.HeaderText = "Latitude"
        Me.Column8.Name = "Column8"
        Me.Column9.HeaderText = "Longitude"
        Me.Column9.Name = "Column9"
        Me.gridTrkLine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column8, Me.Column9})
        Me.gridTrkLine.Size = New System.Drawing.Size(400, 140)
        Me.gridTrkLine.Location = New System.Drawing.Point(8, 6)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Text = "Add WPT"
        Me.btnAdd.Size = New System.Drawing.Size(90, 25)
        Me.btnInsWPT.Name = "btnInsWPT"
        Me.btnInsWPT.Text = "Insert WPT"
        Me.btnInsWPT.Size = New System.Drawing.Size(90, 25)
        Me.btnDelRow.Name = "btnDelRow"
        Me.btnDelRow.Text = "Delete WPT"
        Me.btnDelRow.Size = New System.Drawing.Size(90, 25)
        Me.btnAdd.Location = New System.Drawing.Point(8, 152)
        Me.btnInsWPT.Location = New System.Drawing.Point(104, 152)
        Me.btnDelRow.Location = New System.Drawing.Point(200, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Legs:"
        Me.Label1.AutoSize = True
        Me.txtTLLegs.Name = "txtTLLegs"
        Me.txtTLLegs.Size = New System.Drawing.Size(40, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Track Spacing:"
        Me.Label3.AutoSize = True
        Me.txtTLSpace.Name = "txtTLSpace"
        Me.txtTLSpace.Size = New System.Drawing.Size(40, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "First Turn:"
        Me.Label4.AutoSize = True
        Me.cmbTLTurn.Name = "cmbTLTurn"
        Me.cmbTLTurn.Items.AddRange(New Object() {"Left", "Right"})
        Me.cmbTLTurn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTLTurn.Size = New System.Drawing.Size(60, 21)
        Me.Label1.Location = New System.Drawing.Point(8, 187)
        Me.txtTLLegs.Location = New System.Drawing.Point(55, 183)
        Me.Label3.Location = New System.Drawing.Point(101, 187)
        Me.txtTLSpace.Location = New System.Drawing.Point(216, 183)
        Me.Label4.Location = New System.Drawing.Point(262, 187)
        Me.cmbTLTurn.Location = New System.Drawing.Point(354, 183)
        Me.lblTL_Style.Name = "lblTL_Style"
        Me.lblTL_Style.Text = "Style:"
        Me.lblTL_Style.AutoSize = True
        Me.cmbTL_Style.Name = "cmbTL_Style"
        Me.cmbTL_Style.Items.AddRange(New Object() {"Standard", "Offset"})
        Me.cmbTL_Style.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTL_Style.Size = New System.Drawing.Size(90, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Track Miles:"
        Me.Label15.AutoSize = True
        Me.lblTLMiles.Name = "lblTLMiles"
        Me.lblTLMiles.Text = ""
        Me.lblTLMiles.Size = New System.Drawing.Size(80, 13)
        Me.lblBuilt.Name = "lblBuilt"
        Me.lblBuilt.Text = ""
        Me.lblBuilt.AutoSize = True
        Me.lblTL_Style.Location = New System.Drawing.Point(8, 214)
        Me.cmbTL_Style.Location = New System.Drawing.Point(63, 210)
        Me.Label15.Location = New System.Drawing.Point(159, 214)
        Me.lblTLMiles.Location = New System.Drawing.Point(259, 214)
        Me.lblBuilt.Location = New System.Drawing.Point(345, 214)
        Me.pnlTrack.Size = New System.Drawing.Size(540, 330)
        Me.pnlTrack.Location = New System.Drawing.Point(8, 40)
        Me.btnBuild.Name = "btnBuild"
        Me.btnBuild.Text = "Build"
        Me.btnBuild.Size = New System.Drawing.Size(90, 25)
        Me.btnBuild.Location = New System.Drawing.Point(360, 390)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 25)
        Me.btnCancel.Location = New System.Drawing.Point(456, 390)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = ""
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 395)
        Me.pnlNew.Size = New System.Drawing.Size(560, 430)
        Me.pnlNew.Location = New System.Drawing.Point(40, 50)
        Me.pnlNew.BackColor = System.Drawing.SystemColors.Control
        Me.pnlNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpCoord.Name = "grpCoord"
        Me.grpCoord.Text = ""
        Me.grpCoord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpCoord.BackColor = System.Drawing.SystemColors.Control
        Me.lblTrkSpace.Name = "lblTrkSpace"
        Me.lblTrkSpace.Text = "Track Spacing:"
        Me.lblTrkSpace.Size = New System.Drawing.Size(120, 13)
        Me.txtTS.Name = "txtTS"
        Me.txtTS.Size = New System.Drawing.Size(50, 20)
        Me.lblTS.Name = "lblTS"
        Me.lblTS.Text = ""
        Me.lblTS.Size = New System.Drawing.Size(40, 13)
        Me.lblOrientate.Name = "lblOrientate"
        Me.lblOrientate.Text = "Search Area Orientation:"
        Me.lblOrientate.Size = New System.Drawing.Size(150, 13)
        Me.txtOrientation.Name = "txtOrientation"
        Me.txtOrientation.Size = New System.Drawing.Size(45, 20)
        Me.lblOrientation.Name = "lblOrientation"
        Me.lblOrientation.Text = ""
        Me.lblOrientation.Size = New System.Drawing.Size(30, 13)
        Me.lblTrkSpace.Location = New System.Drawing.Point(8, 23)
        Me.txtTS.Location = New System.Drawing.Point(134, 20)
        Me.lblTS.Location = New System.Drawing.Point(190, 23)
        Me.lblOrientate.Location = New System.Drawing.Point(236, 23)
        Me.txtOrientation.Location = New System.Drawing.Point(392, 20)
        Me.lblOrientation.Location = New System.Drawing.Point(443, 23)
        Me.lblDrift.Name = "lblDrift"
        Me.lblDrift.Text = "Drift Line:"
        Me.lblDrift.Size = New System.Drawing.Size(120, 13)
        Me.txtEstDrift.Name = "txtEstDrift"
        Me.txtEstDrift.Size = New System.Drawing.Size(50, 20)
        Me.chkDrift.Name = "chkDrift"
        Me.chkDrift.Text = "Show"
        Me.chkDrift.AutoSize = True
        Me.lblDriftline.Name = "lblDriftline"
        Me.lblDriftline.Text = ""
        Me.lblDriftline.Size = New System.Drawing.Size(40, 13)
        Me.lblLegAlign.Name = "lblLegAlign"
        Me.lblLegAlign.Text = "Search Leg Alignment"
        Me.lblLegAlign.Size = New System.Drawing.Size(150, 13)
        Me.cmbLegs.Name = "cmbLegs"
        Me.cmbLegs.Items.AddRange(New Object() {"Start 1, creep to 2", "Start 2, creep to 3", "Start 3, creep to 4", "Start 4, creep to 1", "Start 1, creep to 4", "Start 2, creep to 1", "Start 3, creep to 2", "Start 4, creep to 3"})
        Me.cmbLegs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLegs.Size = New System.Drawing.Size(170, 21)
        Me.chkLegs.Name = "chkLegs"
        Me.chkLegs.Text = "Legs"
        Me.chkLegs.AutoSize = True
        Me.lblDrift.Location = New System.Drawing.Point(8, 50)
        Me.txtEstDrift.Location = New System.Drawing.Point(134, 46)
        Me.chkDrift.Location = New System.Drawing.Point(190, 48)
        Me.lblDriftline.Location = New System.Drawing.Point(250, 50)
        Me.lblLegAlign.Location = New System.Drawing.Point(296, 50)
        Me.cmbLegs.Location = New System.Drawing.Point(452, 46)
        Me.chkLegs.Location = New System.Drawing.Point(628, 48)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Text = "Size:"
        Me.lblSize.Size = New System.Drawing.Size(120, 13)
        Me.cmbSize.Name = "cmbSize"
        Me.cmbSize.Items.AddRange(New Object() {"Radius (nm)", "Area (sqnm)"})
        Me.cmbSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSize.Size = New System.Drawing.Size(110, 21)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Text = ""
        Me.lblArea.Size = New System.Drawing.Size(90, 13)
        Me.lblSQNM.Name = "lblSQNM"
        Me.lblSQNM.Text = "sqnm"
        Me.lblSQNM.AutoSize = True
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.Size = New System.Drawing.Size(90, 25)
        Me.btnWPT.Name = "btnWPT"
        Me.btnWPT.Text = "Waypoints"
        Me.btnWPT.Visible = False
        Me.btnWPT.Size = New System.Drawing.Size(90, 25)
        Me.btnWizard.Name = "btnWizard"
        Me.btnWizard.Text = "Wizard >>"
        Me.btnWizard.Visible = False
        Me.btnWizard.Size = New System.Drawing.Size(90, 25)
        Me.pictWizardBall.Name = "pictWizardBall"
        Me.pictWizardBall.Visible = False
        Me.pictWizardBall.Size = New System.Drawing.Size(24, 24)
        Me.pictWizRtn.Name = "pictWizRtn"
        Me.pictWizRtn.Visible = False
        Me.pictWizRtn.Size = New System.Drawing.Size(24, 24)
        Me.lblSize.Location = New System.Drawing.Point(8, 79)
        Me.cmbSize.Location = New System.Drawing.Point(134, 73)
        Me.lblArea.Location = New System.Drawing.Point(250, 79)
        Me.lblSQNM.Location = New System.Drawing.Point(346, 79)
        Me.btnRefresh.Location = New System.Drawing.Point(386, 73)
        Me.btnWPT.Location = New System.Drawing.Point(482, 73)
        Me.btnWizard.Location = New System.Drawing.Point(578, 73)
        Me.pictWizardBall.Location = New System.Drawing.Point(674, 73)
        Me.pictWizRtn.Location = New System.Drawing.Point(704, 73)
        Me.cmbSectorTurn.Name = "cmbSectorTurn"
        Me.cmbSectorTurn.Visible = False
        Me.cmbSectorTurn.Items.AddRange(New Object() {"Anticlockwise", "Clockwise"})
        Me.cmbSectorTurn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSectorTurn.Size = New System.Drawing.Size(170, 21)
        Me.cmbSectorTurn.Location = New System.Drawing.Point(400, 52)
        Me.grpCoord.Size = New System.Drawing.Size(640, 144)
        Me.grpCoord.Location = New System.Drawing.Point(0, 546)
        Me.prtPreview.Document = Me.prtDoc
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblGPX_Header)
        Me.Controls.Add(Me.lblGPX_WPT)
        Me.pnlNew.Controls.Add(Me.pnlRadius)
        Me.pnlNew.Controls.Add(Me.pnlManual)
        Me.pnlNew.Controls.Add(Me.pnlRteBuffer)
        Me.pnlNew.Controls.Add(Me.pnlTrack)
        Me.pnlNew.Controls.Add(Me.btnBuild)
        Me.pnlNew.Controls.Add(Me.btnCancel)
        Me.pnlNew.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pnlNew)
        Me.grpCoord.Controls.Add(Me.cmbSectorTurn)
        Me.Controls.Add(Me.grpCoord)
        Me.pnlNew.Controls.Add(Me.Label2)
        Me.pnlNew.Controls.Add(Me.cmbNewSearch)
        Me.pnlRadius.Controls.Add(Me.Label6)
        Me.pnlRadius.Controls.Add(Me.txtRadLat)
        Me.pnlRadius.Controls.Add(Me.cmbRadLat)
        Me.pnlRadius.Controls.Add(Me.txtRadLong)
        Me.pnlRadius.Controls.Add(Me.cmbRadLong)
        Me.pnlRadius.Controls.Add(Me.Label7)
        Me.pnlRadius.Controls.Add(Me.txtNewRadius)
        Me.pnlRadius.Controls.Add(Me.Label9)
        Me.pnlRadius.Controls.Add(Me.rbRadPar)
        Me.pnlRadius.Controls.Add(Me.rbRadSec)
        Me.pnlRadius.Controls.Add(Me.rbRadBA)
        Me.pnlManual.Controls.Add(Me.gridManual)
        Me.pnlManual.Controls.Add(Me.Label8)
        Me.pnlManual.Controls.Add(Me.rbManPar)
        Me.pnlManual.Controls.Add(Me.rbManBA)
        Me.pnlRteBuffer.Controls.Add(Me.gridRteBuffer)
        Me.pnlRteBuffer.Controls.Add(Me.Label11)
        Me.pnlRteBuffer.Controls.Add(Me.txtBuffer)
        Me.pnlRteBuffer.Controls.Add(Me.Label12)
        Me.pnlRteBuffer.Controls.Add(Me.txtBuffBefore)
        Me.pnlRteBuffer.Controls.Add(Me.Label13)
        Me.pnlRteBuffer.Controls.Add(Me.txtBuffAfter)
        Me.pnlRteBuffer.Controls.Add(Me.Label10)
        Me.pnlRteBuffer.Controls.Add(Me.rbRtePar)
        Me.pnlRteBuffer.Controls.Add(Me.rbRteBA)
        Me.pnlTrack.Controls.Add(Me.gridTrkLine)
        Me.pnlTrack.Controls.Add(Me.btnAdd)
        Me.pnlTrack.Controls.Add(Me.btnInsWPT)
        Me.pnlTrack.Controls.Add(Me.btnDelRow)
        Me.pnlTrack.Controls.Add(Me.Label1)
        Me.pnlTrack.Controls.Add(Me.txtTLLegs)
        Me.pnlTrack.Controls.Add(Me.Label3)
        Me.pnlTrack.Controls.Add(Me.txtTLSpace)
        Me.pnlTrack.Controls.Add(Me.Label4)
        Me.pnlTrack.Controls.Add(Me.cmbTLTurn)
        Me.pnlTrack.Controls.Add(Me.lblTL_Style)
        Me.pnlTrack.Controls.Add(Me.cmbTL_Style)
        Me.pnlTrack.Controls.Add(Me.Label15)
        Me.pnlTrack.Controls.Add(Me.lblTLMiles)
        Me.pnlTrack.Controls.Add(Me.lblBuilt)
        Me.grpCoord.Controls.Add(Me.lblTrkSpace)
        Me.grpCoord.Controls.Add(Me.txtTS)
        Me.grpCoord.Controls.Add(Me.lblTS)
        Me.grpCoord.Controls.Add(Me.lblOrientate)
        Me.grpCoord.Controls.Add(Me.txtOrientation)
        Me.grpCoord.Controls.Add(Me.lblOrientation)
        Me.grpCoord.Controls.Add(Me.lblDrift)
        Me.grpCoord.Controls.Add(Me.txtEstDrift)
        Me.grpCoord.Controls.Add(Me.chkDrift)
        Me.grpCoord.Controls.Add(Me.lblDriftline)
        Me.grpCoord.Controls.Add(Me.lblLegAlign)
        Me.grpCoord.Controls.Add(Me.cmbLegs)
        Me.grpCoord.Controls.Add(Me.chkLegs)
        Me.grpCoord.Controls.Add(Me.lblSize)
        Me.grpCoord.Controls.Add(Me.cmbSize)
        Me.grpCoord.Controls.Add(Me.lblArea)
        Me.grpCoord.Controls.Add(Me.lblSQNM)
        Me.grpCoord.Controls.Add(Me.btnRefresh)
        Me.grpCoord.Controls.Add(Me.btnWPT)
        Me.grpCoord.Controls.Add(Me.btnWizard)
        Me.grpCoord.Controls.Add(Me.pictWizardBall)
        Me.grpCoord.Controls.Add(Me.pictWizRtn)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.ContextMenuStrip = Me.ContextMenu
        '
        'frmCoords
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 690)
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "frmCoords"
        Me.Text = "Coords"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
