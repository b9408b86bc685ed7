Partial Class frmAllocation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAllocation))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsReload = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsAircraft = New System.Windows.Forms.ToolStripButton()
        Me.tsVessel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsTaskEditor = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnuClearLegs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSystemAllocate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsStartTime = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsLight = New System.Windows.Forms.ToolStripButton()
        Me.tsSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsFuel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsMap = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSummary = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBrief = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsGPX = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsRemove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.tsNotes = New System.Windows.Forms.ToolStripButton()
        Me.tsNoNotes = New System.Windows.Forms.ToolStripButton()
        Me.gridAcftAlloc = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblNMReqd = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblNMAvail = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSectors = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTotLegs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblUnallocated = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblUnallocLegs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblAssets = New System.Windows.Forms.ToolStripStatusLabel()
        Me.grpLegs = New System.Windows.Forms.GroupBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstLegRange = New System.Windows.Forms.ListBox()
        Me.txtEnd = New System.Windows.Forms.TextBox()
        Me.txtStart = New System.Windows.Forms.TextBox()
        Me.lblFinish = New System.Windows.Forms.Label()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.pnlSummary = New System.Windows.Forms.Panel()
        Me.btnCxSummary = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFreq = New System.Windows.Forms.TextBox()
        Me.txtComms = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSummary = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSummary = New System.Windows.Forms.TextBox()
        Me.grpTaskNotes = New System.Windows.Forms.GroupBox()
        Me.btnTaskNotes = New System.Windows.Forms.Button()
        Me.txtTaskNotes = New System.Windows.Forms.TextBox()
        Me.grpBA_Split = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbBA = New System.Windows.Forms.ComboBox()
        Me.btnCancelBA = New System.Windows.Forms.Button()
        Me.btnBA_Apply = New System.Windows.Forms.Button()
        Me.lblBA_SQNM = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grpAllocTime = New System.Windows.Forms.GroupBox()
        Me.dtStart = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnTimeApply = New System.Windows.Forms.Button()
        Me.txtStartTime = New System.Windows.Forms.MaskedTextBox()
        Me.grpAllocBA = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbAllocBA = New System.Windows.Forms.ComboBox()
        Me.btnCancelAllocBA = New System.Windows.Forms.Button()
        Me.btnApplyAllocBA = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.gridAcftAlloc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.grpLegs.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        Me.pnlSummary.SuspendLayout()
        Me.grpTaskNotes.SuspendLayout()
        Me.grpBA_Split.SuspendLayout()
        Me.grpAllocTime.SuspendLayout()
        Me.grpAllocBA.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSave, Me.ToolStripSeparator11, Me.tsReload, Me.ToolStripSeparator2, Me.tsAircraft, Me.tsVessel, Me.ToolStripSeparator8, Me.tsTaskEditor, Me.ToolStripSeparator1, Me.tsStartTime, Me.ToolStripSeparator12, Me.tsLight, Me.tsSeparator, Me.tsFuel, Me.ToolStripSeparator3, Me.tsMap, Me.ToolStripSeparator4, Me.tsSummary, Me.ToolStripSeparator10, Me.tsBrief, Me.ToolStripSeparator9, Me.tsGPX, Me.ToolStripSeparator6, Me.tsRemove, Me.ToolStripSeparator14, Me.TSDelete, Me.ToolStripSeparator5, Me.tsExit, Me.tsNotes, Me.tsNoNotes})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1059, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsSave
        '
        Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSave.Image = CType(resources.GetObject("tsSave.Image"), System.Drawing.Image)
        Me.tsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Size = New System.Drawing.Size(23, 22)
        Me.tsSave.Text = "Save"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'tsReload
        '
        Me.tsReload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsReload.Image = CType(resources.GetObject("tsReload.Image"), System.Drawing.Image)
        Me.tsReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsReload.Name = "tsReload"
        Me.tsReload.Size = New System.Drawing.Size(23, 22)
        Me.tsReload.Text = "Reload"
        Me.tsReload.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        Me.tsReload.ToolTipText = "Reload Last Saved Version"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsAircraft
        '
        Me.tsAircraft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAircraft.Image = CType(resources.GetObject("tsAircraft.Image"), System.Drawing.Image)
        Me.tsAircraft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAircraft.Name = "tsAircraft"
        Me.tsAircraft.Size = New System.Drawing.Size(23, 22)
        Me.tsAircraft.Text = "Add Aircraft"
        '
        'tsVessel
        '
        Me.tsVessel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsVessel.Image = CType(resources.GetObject("tsVessel.Image"), System.Drawing.Image)
        Me.tsVessel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsVessel.Name = "tsVessel"
        Me.tsVessel.Size = New System.Drawing.Size(23, 22)
        Me.tsVessel.Text = "Add Vessel"
        Me.tsVessel.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'tsTaskEditor
        '
        Me.tsTaskEditor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTaskEditor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClearLegs, Me.ToolStripSeparator7, Me.mnuSystemAllocate})
        Me.tsTaskEditor.Image = CType(resources.GetObject("tsTaskEditor.Image"), System.Drawing.Image)
        Me.tsTaskEditor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTaskEditor.Name = "tsTaskEditor"
        Me.tsTaskEditor.Size = New System.Drawing.Size(32, 22)
        Me.tsTaskEditor.Text = "Search Legs"
        Me.tsTaskEditor.ToolTipText = "Task Editor"
        '
        'mnuClearLegs
        '
        Me.mnuClearLegs.Name = "mnuClearLegs"
        Me.mnuClearLegs.Size = New System.Drawing.Size(158, 22)
        Me.mnuClearLegs.Text = "Clear Legs"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(155, 6)
        '
        'mnuSystemAllocate
        '
        Me.mnuSystemAllocate.Name = "mnuSystemAllocate"
        Me.mnuSystemAllocate.Size = New System.Drawing.Size(158, 22)
        Me.mnuSystemAllocate.Text = "System Allocate"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsStartTime
        '
        Me.tsStartTime.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsStartTime.Image = CType(resources.GetObject("tsStartTime.Image"), System.Drawing.Image)
        Me.tsStartTime.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsStartTime.Name = "tsStartTime"
        Me.tsStartTime.Size = New System.Drawing.Size(23, 22)
        Me.tsStartTime.Text = "Allocation Start Time"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'tsLight
        '
        Me.tsLight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsLight.Image = CType(resources.GetObject("tsLight.Image"), System.Drawing.Image)
        Me.tsLight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsLight.Name = "tsLight"
        Me.tsLight.Size = New System.Drawing.Size(23, 22)
        Me.tsLight.Text = "SAR Light"
        Me.tsLight.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'tsSeparator
        '
        Me.tsSeparator.Name = "tsSeparator"
        Me.tsSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'tsFuel
        '
        Me.tsFuel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFuel.Image = CType(resources.GetObject("tsFuel.Image"), System.Drawing.Image)
        Me.tsFuel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFuel.Name = "tsFuel"
        Me.tsFuel.Size = New System.Drawing.Size(23, 22)
        Me.tsFuel.Text = "Fuel Calculator"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsMap
        '
        Me.tsMap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMap.Image = CType(resources.GetObject("tsMap.Image"), System.Drawing.Image)
        Me.tsMap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMap.Name = "tsMap"
        Me.tsMap.Size = New System.Drawing.Size(23, 22)
        Me.tsMap.Text = "SARC_Map File"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsSummary
        '
        Me.tsSummary.BackColor = System.Drawing.SystemColors.Control
        Me.tsSummary.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSummary.Image = CType(resources.GetObject("tsSummary.Image"), System.Drawing.Image)
        Me.tsSummary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSummary.Name = "tsSummary"
        Me.tsSummary.Size = New System.Drawing.Size(23, 22)
        Me.tsSummary.Text = "Search Summary"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'tsBrief
        '
        Me.tsBrief.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBrief.Image = CType(resources.GetObject("tsBrief.Image"), System.Drawing.Image)
        Me.tsBrief.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBrief.Name = "tsBrief"
        Me.tsBrief.Size = New System.Drawing.Size(23, 22)
        Me.tsBrief.Text = "Create Briefing"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'tsGPX
        '
        Me.tsGPX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsGPX.Image = CType(resources.GetObject("tsGPX.Image"), System.Drawing.Image)
        Me.tsGPX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsGPX.Name = "tsGPX"
        Me.tsGPX.Size = New System.Drawing.Size(23, 22)
        Me.tsGPX.Text = "GPX File"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tsRemove
        '
        Me.tsRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRemove.Image = CType(resources.GetObject("tsRemove.Image"), System.Drawing.Image)
        Me.tsRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRemove.Name = "tsRemove"
        Me.tsRemove.Size = New System.Drawing.Size(23, 22)
        Me.tsRemove.Text = "Clear Allocation"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'TSDelete
        '
        Me.TSDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSDelete.Image = CType(resources.GetObject("TSDelete.Image"), System.Drawing.Image)
        Me.TSDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDelete.Name = "TSDelete"
        Me.TSDelete.Size = New System.Drawing.Size(23, 22)
        Me.TSDelete.Text = "Remove Asset"
        Me.TSDelete.ToolTipText = "Remove Asset"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tsExit
        '
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 22)
        Me.tsExit.Text = "Exit"
        '
        'tsNotes
        '
        Me.tsNotes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNotes.Image = CType(resources.GetObject("tsNotes.Image"), System.Drawing.Image)
        Me.tsNotes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNotes.Name = "tsNotes"
        Me.tsNotes.Size = New System.Drawing.Size(23, 22)
        Me.tsNotes.Text = "ToolStripButton1"
        Me.tsNotes.Visible = False
        '
        'tsNoNotes
        '
        Me.tsNoNotes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNoNotes.Image = CType(resources.GetObject("tsNoNotes.Image"), System.Drawing.Image)
        Me.tsNoNotes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNoNotes.Name = "tsNoNotes"
        Me.tsNoNotes.Size = New System.Drawing.Size(23, 22)
        Me.tsNoNotes.Text = "ToolStripButton1"
        Me.tsNoNotes.Visible = False
        '
        'gridAcftAlloc
        '
        Me.gridAcftAlloc.AllowUserToAddRows = False
        Me.gridAcftAlloc.AllowUserToDeleteRows = False
        Me.gridAcftAlloc.AllowUserToResizeColumns = False
        Me.gridAcftAlloc.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.gridAcftAlloc.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridAcftAlloc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridAcftAlloc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridAcftAlloc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column8, Me.Column3, Me.Column4, Me.Column5, Me.Column9, Me.Column6, Me.Column11, Me.Column10, Me.Column7, Me.Column13, Me.Column12, Me.Column14})
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridAcftAlloc.DefaultCellStyle = DataGridViewCellStyle26
        Me.gridAcftAlloc.Location = New System.Drawing.Point(7, 28)
        Me.gridAcftAlloc.MultiSelect = False
        Me.gridAcftAlloc.Name = "gridAcftAlloc"
        Me.gridAcftAlloc.RowHeadersVisible = False
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.White
        Me.gridAcftAlloc.RowsDefaultCellStyle = DataGridViewCellStyle27
        Me.gridAcftAlloc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.gridAcftAlloc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridAcftAlloc.Size = New System.Drawing.Size(1045, 257)
        Me.gridAcftAlloc.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = "Callsign"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.HeaderText = "Type"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 70
        '
        'Column8
        '
        Me.Column8.HeaderText = "Search Speed"
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 70
        '
        'Column3
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column3.HeaderText = "On Search Endurance"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.ToolTipText = "minutes"
        Me.Column3.Width = 70
        '
        'Column4
        '
        Me.Column4.HeaderText = "Search Height"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 70
        '
        'Column5
        '
        Me.Column5.HeaderText = "Area Designator"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 70
        '
        'Column9
        '
        Me.Column9.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Column9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Column9.HeaderText = "Task"
        Me.Column9.Name = "Column9"
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column6
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column6.HeaderText = "Search Legs / Datum"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 125
        '
        'Column11
        '
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column11.HeaderText = "ETA"
        Me.Column11.Name = "Column11"
        '
        'Column10
        '
        Me.Column10.HeaderText = "Time on Task"
        Me.Column10.Name = "Column10"
        Me.Column10.ToolTipText = "minutes"
        Me.Column10.Width = 70
        '
        'Column7
        '
        Me.Column7.HeaderText = "Flip Entry Point"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 68
        '
        'Column13
        '
        Me.Column13.HeaderText = "Notes"
        Me.Column13.Name = "Column13"
        Me.Column13.Visible = False
        '
        'Column12
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column12.FillWeight = 35.0!
        Me.Column12.HeaderText = "Task Notes"
        Me.Column12.Image = CType(resources.GetObject("Column12.Image"), System.Drawing.Image)
        Me.Column12.Name = "Column12"
        Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column12.Width = 67
        '
        'Column14
        '
        Me.Column14.HeaderText = "Published"
        Me.Column14.Name = "Column14"
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column14.Width = 70
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel1, Me.lblNMReqd, Me.ToolStripStatusLabel5, Me.lblNMAvail, Me.lblSectors, Me.lblTotLegs, Me.lblUnallocated, Me.lblUnallocLegs, Me.ToolStripStatusLabel7, Me.lblAssets})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 289)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1059, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(83, 17)
        Me.ToolStripStatusLabel3.Spring = True
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(126, 17)
        Me.ToolStripStatusLabel1.Text = "Search Miles Required:"
        '
        'lblNMReqd
        '
        Me.lblNMReqd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNMReqd.Name = "lblNMReqd"
        Me.lblNMReqd.Size = New System.Drawing.Size(83, 17)
        Me.lblNMReqd.Spring = True
        Me.lblNMReqd.Text = "-"
        Me.lblNMReqd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(127, 17)
        Me.ToolStripStatusLabel5.Text = "Search Miles Available:"
        '
        'lblNMAvail
        '
        Me.lblNMAvail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNMAvail.Name = "lblNMAvail"
        Me.lblNMAvail.Size = New System.Drawing.Size(83, 17)
        Me.lblNMAvail.Spring = True
        Me.lblNMAvail.Text = "-"
        Me.lblNMAvail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSectors
        '
        Me.lblSectors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSectors.Name = "lblSectors"
        Me.lblSectors.Size = New System.Drawing.Size(101, 17)
        Me.lblSectors.Text = "Total Search Legs:"
        '
        'lblTotLegs
        '
        Me.lblTotLegs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTotLegs.Name = "lblTotLegs"
        Me.lblTotLegs.Size = New System.Drawing.Size(83, 17)
        Me.lblTotLegs.Spring = True
        Me.lblTotLegs.Text = "0"
        Me.lblTotLegs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUnallocated
        '
        Me.lblUnallocated.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblUnallocated.Name = "lblUnallocated"
        Me.lblUnallocated.Size = New System.Drawing.Size(100, 17)
        Me.lblUnallocated.Text = "Unallocated Legs:"
        '
        'lblUnallocLegs
        '
        Me.lblUnallocLegs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblUnallocLegs.Name = "lblUnallocLegs"
        Me.lblUnallocLegs.Size = New System.Drawing.Size(83, 17)
        Me.lblUnallocLegs.Spring = True
        Me.lblUnallocLegs.Text = "0"
        Me.lblUnallocLegs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(92, 17)
        Me.ToolStripStatusLabel7.Text = "Total Resources:"
        '
        'lblAssets
        '
        Me.lblAssets.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblAssets.Name = "lblAssets"
        Me.lblAssets.Size = New System.Drawing.Size(83, 17)
        Me.lblAssets.Spring = True
        Me.lblAssets.Text = "0"
        Me.lblAssets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpLegs
        '
        Me.grpLegs.BackColor = System.Drawing.Color.LightSteelBlue
        Me.grpLegs.Controls.Add(Me.btnCancel)
        Me.grpLegs.Controls.Add(Me.btnApply)
        Me.grpLegs.Controls.Add(Me.Label1)
        Me.grpLegs.Controls.Add(Me.lstLegRange)
        Me.grpLegs.Controls.Add(Me.txtEnd)
        Me.grpLegs.Controls.Add(Me.txtStart)
        Me.grpLegs.Controls.Add(Me.lblFinish)
        Me.grpLegs.Controls.Add(Me.lblStart)
        Me.grpLegs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLegs.Location = New System.Drawing.Point(350, 62)
        Me.grpLegs.Name = "grpLegs"
        Me.grpLegs.Size = New System.Drawing.Size(209, 220)
        Me.grpLegs.TabIndex = 3
        Me.grpLegs.TabStop = False
        Me.grpLegs.Text = "Leg Allocation"
        Me.grpLegs.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(10, 188)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(52, 24)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(154, 188)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(49, 24)
        Me.btnApply.TabIndex = 6
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Enter Search Leg Range;"
        '
        'lstLegRange
        '
        Me.lstLegRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLegRange.FormattingEnabled = True
        Me.lstLegRange.Location = New System.Drawing.Point(10, 84)
        Me.lstLegRange.Name = "lstLegRange"
        Me.lstLegRange.Size = New System.Drawing.Size(193, 95)
        Me.lstLegRange.TabIndex = 4
        '
        'txtEnd
        '
        Me.txtEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEnd.Location = New System.Drawing.Point(162, 45)
        Me.txtEnd.Name = "txtEnd"
        Me.txtEnd.Size = New System.Drawing.Size(41, 20)
        Me.txtEnd.TabIndex = 3
        Me.txtEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStart
        '
        Me.txtStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStart.Location = New System.Drawing.Point(63, 45)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.Size = New System.Drawing.Size(41, 20)
        Me.txtStart.TabIndex = 2
        Me.txtStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFinish
        '
        Me.lblFinish.AutoSize = True
        Me.lblFinish.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinish.Location = New System.Drawing.Point(111, 52)
        Me.lblFinish.Name = "lblFinish"
        Me.lblFinish.Size = New System.Drawing.Size(50, 13)
        Me.lblFinish.TabIndex = 1
        Me.lblFinish.Text = "End Leg:"
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStart.Location = New System.Drawing.Point(9, 52)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(53, 13)
        Me.lblStart.TabIndex = 0
        Me.lblStart.Text = "Start Leg:"
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.ContextMenu.Name = "ContextMenu"
        Me.ContextMenu.Size = New System.Drawing.Size(152, 26)
        '
        'mnuTopMost
        '
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Size = New System.Drawing.Size(151, 22)
        Me.mnuTopMost.Text = "Always on Top"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'pnlSummary
        '
        Me.pnlSummary.Controls.Add(Me.btnCxSummary)
        Me.pnlSummary.Controls.Add(Me.Label5)
        Me.pnlSummary.Controls.Add(Me.txtFreq)
        Me.pnlSummary.Controls.Add(Me.txtComms)
        Me.pnlSummary.Controls.Add(Me.Label4)
        Me.pnlSummary.Controls.Add(Me.CheckBox17)
        Me.pnlSummary.Controls.Add(Me.CheckBox16)
        Me.pnlSummary.Controls.Add(Me.CheckBox15)
        Me.pnlSummary.Controls.Add(Me.CheckBox14)
        Me.pnlSummary.Controls.Add(Me.CheckBox13)
        Me.pnlSummary.Controls.Add(Me.CheckBox12)
        Me.pnlSummary.Controls.Add(Me.CheckBox11)
        Me.pnlSummary.Controls.Add(Me.CheckBox10)
        Me.pnlSummary.Controls.Add(Me.CheckBox9)
        Me.pnlSummary.Controls.Add(Me.CheckBox8)
        Me.pnlSummary.Controls.Add(Me.CheckBox7)
        Me.pnlSummary.Controls.Add(Me.CheckBox6)
        Me.pnlSummary.Controls.Add(Me.CheckBox5)
        Me.pnlSummary.Controls.Add(Me.CheckBox4)
        Me.pnlSummary.Controls.Add(Me.CheckBox3)
        Me.pnlSummary.Controls.Add(Me.CheckBox2)
        Me.pnlSummary.Controls.Add(Me.CheckBox1)
        Me.pnlSummary.Controls.Add(Me.Label3)
        Me.pnlSummary.Controls.Add(Me.btnSummary)
        Me.pnlSummary.Controls.Add(Me.Label2)
        Me.pnlSummary.Controls.Add(Me.txtSummary)
        Me.pnlSummary.Location = New System.Drawing.Point(7, 28)
        Me.pnlSummary.Name = "pnlSummary"
        Me.pnlSummary.Size = New System.Drawing.Size(1045, 258)
        Me.pnlSummary.TabIndex = 4
        Me.pnlSummary.Visible = False
        '
        'btnCxSummary
        '
        Me.btnCxSummary.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCxSummary.Location = New System.Drawing.Point(864, 227)
        Me.btnCxSummary.Name = "btnCxSummary"
        Me.btnCxSummary.Size = New System.Drawing.Size(83, 27)
        Me.btnCxSummary.TabIndex = 25
        Me.btnCxSummary.Text = "Close"
        Me.btnCxSummary.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(98, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Frequency:"
        '
        'txtFreq
        '
        Me.txtFreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFreq.ForeColor = System.Drawing.Color.Black
        Me.txtFreq.Location = New System.Drawing.Point(163, 114)
        Me.txtFreq.Name = "txtFreq"
        Me.txtFreq.Size = New System.Drawing.Size(68, 20)
        Me.txtFreq.TabIndex = 23
        Me.txtFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtComms
        '
        Me.txtComms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComms.Location = New System.Drawing.Point(9, 136)
        Me.txtComms.Multiline = True
        Me.txtComms.Name = "txtComms"
        Me.txtComms.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComms.Size = New System.Drawing.Size(1027, 44)
        Me.txtComms.TabIndex = 22
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 15)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Comms Plan"
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(915, 205)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(76, 17)
        Me.CheckBox17.TabIndex = 20
        Me.CheckBox17.Text = "Wreckage"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(785, 232)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(59, 17)
        Me.CheckBox16.TabIndex = 19
        Me.CheckBox16.Text = "Smoke"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(785, 205)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(102, 17)
        Me.CheckBox15.TabIndex = 18
        Me.CheckBox15.Text = "Person in Water"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(672, 232)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox14.TabIndex = 17
        Me.CheckBox14.Text = "Oil Slick"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(673, 205)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox13.TabIndex = 16
        Me.CheckBox13.Text = "Movements"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(559, 232)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(89, 17)
        Me.CheckBox12.TabIndex = 15
        Me.CheckBox12.Text = "Mirror Signals"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(559, 205)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox11.TabIndex = 14
        Me.CheckBox11.Text = "Marker Dye"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(444, 232)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox10.TabIndex = 13
        Me.CheckBox10.Text = "Liferaft/Dinghy"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(444, 205)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox9.TabIndex = 12
        Me.CheckBox9.Text = "Life Jackets"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(320, 232)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox8.TabIndex = 11
        Me.CheckBox8.Text = "Ground Signs"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(321, 205)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox7.TabIndex = 10
        Me.CheckBox7.Text = "Ground Scars"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(246, 232)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(54, 17)
        Me.CheckBox6.TabIndex = 9
        Me.CheckBox6.Text = "Flares"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(246, 205)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(43, 17)
        Me.CheckBox5.TabIndex = 8
        Me.CheckBox5.Text = "Fire"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(128, 232)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox4.TabIndex = 7
        Me.CheckBox4.Text = "Distress Beacon"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(128, 205)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox3.TabIndex = 6
        Me.CheckBox3.Text = "Debris"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(8, 232)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "Burnt Vegetation"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(8, 205)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(114, 17)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Broken Vegetation"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 183)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Search Objects"
        '
        'btnSummary
        '
        Me.btnSummary.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSummary.Location = New System.Drawing.Point(953, 227)
        Me.btnSummary.Name = "btnSummary"
        Me.btnSummary.Size = New System.Drawing.Size(83, 27)
        Me.btnSummary.TabIndex = 2
        Me.btnSummary.Text = "Save && Close"
        Me.btnSummary.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Search Summary"
        '
        'txtSummary
        '
        Me.txtSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSummary.Location = New System.Drawing.Point(5, 22)
        Me.txtSummary.Multiline = True
        Me.txtSummary.Name = "txtSummary"
        Me.txtSummary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSummary.Size = New System.Drawing.Size(1031, 87)
        Me.txtSummary.TabIndex = 0
        '
        'grpTaskNotes
        '
        Me.grpTaskNotes.BackColor = System.Drawing.Color.LightSteelBlue
        Me.grpTaskNotes.Controls.Add(Me.btnTaskNotes)
        Me.grpTaskNotes.Controls.Add(Me.txtTaskNotes)
        Me.grpTaskNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTaskNotes.Location = New System.Drawing.Point(679, 62)
        Me.grpTaskNotes.Name = "grpTaskNotes"
        Me.grpTaskNotes.Size = New System.Drawing.Size(372, 220)
        Me.grpTaskNotes.TabIndex = 5
        Me.grpTaskNotes.TabStop = False
        Me.grpTaskNotes.Text = "Task Notes"
        Me.grpTaskNotes.Visible = False
        '
        'btnTaskNotes
        '
        Me.btnTaskNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTaskNotes.Location = New System.Drawing.Point(283, 199)
        Me.btnTaskNotes.Name = "btnTaskNotes"
        Me.btnTaskNotes.Size = New System.Drawing.Size(83, 21)
        Me.btnTaskNotes.TabIndex = 1
        Me.btnTaskNotes.Text = "Close"
        Me.btnTaskNotes.UseVisualStyleBackColor = True
        '
        'txtTaskNotes
        '
        Me.txtTaskNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaskNotes.Location = New System.Drawing.Point(6, 23)
        Me.txtTaskNotes.Multiline = True
        Me.txtTaskNotes.Name = "txtTaskNotes"
        Me.txtTaskNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTaskNotes.Size = New System.Drawing.Size(360, 173)
        Me.txtTaskNotes.TabIndex = 0
        '
        'grpBA_Split
        '
        Me.grpBA_Split.BackColor = System.Drawing.Color.LightSteelBlue
        Me.grpBA_Split.Controls.Add(Me.Label9)
        Me.grpBA_Split.Controls.Add(Me.cmbBA)
        Me.grpBA_Split.Controls.Add(Me.btnCancelBA)
        Me.grpBA_Split.Controls.Add(Me.btnBA_Apply)
        Me.grpBA_Split.Controls.Add(Me.lblBA_SQNM)
        Me.grpBA_Split.Controls.Add(Me.Label8)
        Me.grpBA_Split.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBA_Split.Location = New System.Drawing.Point(8, 62)
        Me.grpBA_Split.Name = "grpBA_Split"
        Me.grpBA_Split.Size = New System.Drawing.Size(170, 116)
        Me.grpBA_Split.TabIndex = 8
        Me.grpBA_Split.TabStop = False
        Me.grpBA_Split.Text = "Bounded Sub-Areas"
        Me.grpBA_Split.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(2, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Number Sub-Areas:"
        '
        'cmbBA
        '
        Me.cmbBA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBA.ForeColor = System.Drawing.Color.Navy
        Me.cmbBA.FormattingEnabled = True
        Me.cmbBA.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbBA.Location = New System.Drawing.Point(102, 24)
        Me.cmbBA.Name = "cmbBA"
        Me.cmbBA.Size = New System.Drawing.Size(58, 21)
        Me.cmbBA.TabIndex = 8
        '
        'btnCancelBA
        '
        Me.btnCancelBA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelBA.Location = New System.Drawing.Point(5, 84)
        Me.btnCancelBA.Name = "btnCancelBA"
        Me.btnCancelBA.Size = New System.Drawing.Size(62, 24)
        Me.btnCancelBA.TabIndex = 7
        Me.btnCancelBA.Text = "Cancel"
        Me.btnCancelBA.UseVisualStyleBackColor = True
        '
        'btnBA_Apply
        '
        Me.btnBA_Apply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBA_Apply.Location = New System.Drawing.Point(102, 84)
        Me.btnBA_Apply.Name = "btnBA_Apply"
        Me.btnBA_Apply.Size = New System.Drawing.Size(58, 24)
        Me.btnBA_Apply.TabIndex = 6
        Me.btnBA_Apply.Text = "Apply"
        Me.btnBA_Apply.UseVisualStyleBackColor = True
        '
        'lblBA_SQNM
        '
        Me.lblBA_SQNM.AutoSize = True
        Me.lblBA_SQNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBA_SQNM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBA_SQNM.ForeColor = System.Drawing.Color.Maroon
        Me.lblBA_SQNM.Location = New System.Drawing.Point(89, 55)
        Me.lblBA_SQNM.Name = "lblBA_SQNM"
        Me.lblBA_SQNM.Size = New System.Drawing.Size(71, 15)
        Me.lblBA_SQNM.TabIndex = 1
        Me.lblBA_SQNM.Text = "1,000 SQNM"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Sub Area size:"
        '
        'grpAllocTime
        '
        Me.grpAllocTime.BackColor = System.Drawing.Color.LightSteelBlue
        Me.grpAllocTime.Controls.Add(Me.dtStart)
        Me.grpAllocTime.Controls.Add(Me.Button1)
        Me.grpAllocTime.Controls.Add(Me.Label11)
        Me.grpAllocTime.Controls.Add(Me.btnTimeApply)
        Me.grpAllocTime.Controls.Add(Me.txtStartTime)
        Me.grpAllocTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAllocTime.Location = New System.Drawing.Point(8, 62)
        Me.grpAllocTime.Name = "grpAllocTime"
        Me.grpAllocTime.Size = New System.Drawing.Size(170, 91)
        Me.grpAllocTime.TabIndex = 53
        Me.grpAllocTime.TabStop = False
        Me.grpAllocTime.Text = "Set Search Start Time"
        Me.grpAllocTime.Visible = False
        '
        'dtStart
        '
        Me.dtStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtStart.Location = New System.Drawing.Point(144, 23)
        Me.dtStart.Margin = New System.Windows.Forms.Padding(2)
        Me.dtStart.Name = "dtStart"
        Me.dtStart.Size = New System.Drawing.Size(12, 20)
        Me.dtStart.TabIndex = 52
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(5, 57)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 24)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(11, 28)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "DTG"
        '
        'btnTimeApply
        '
        Me.btnTimeApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimeApply.Location = New System.Drawing.Point(102, 57)
        Me.btnTimeApply.Name = "btnTimeApply"
        Me.btnTimeApply.Size = New System.Drawing.Size(58, 24)
        Me.btnTimeApply.TabIndex = 6
        Me.btnTimeApply.Text = "Apply"
        Me.btnTimeApply.UseVisualStyleBackColor = True
        '
        'txtStartTime
        '
        Me.txtStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTime.Location = New System.Drawing.Point(42, 23)
        Me.txtStartTime.Margin = New System.Windows.Forms.Padding(2)
        Me.txtStartTime.Mask = "00/00/0000 90:00"
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(102, 20)
        Me.txtStartTime.TabIndex = 50
        Me.txtStartTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtStartTime.ValidatingType = GetType(Date)
        '
        'grpAllocBA
        '
        Me.grpAllocBA.BackColor = System.Drawing.Color.LightSteelBlue
        Me.grpAllocBA.Controls.Add(Me.Label6)
        Me.grpAllocBA.Controls.Add(Me.cmbAllocBA)
        Me.grpAllocBA.Controls.Add(Me.btnCancelAllocBA)
        Me.grpAllocBA.Controls.Add(Me.btnApplyAllocBA)
        Me.grpAllocBA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAllocBA.Location = New System.Drawing.Point(389, 62)
        Me.grpAllocBA.Name = "grpAllocBA"
        Me.grpAllocBA.Size = New System.Drawing.Size(170, 91)
        Me.grpAllocBA.TabIndex = 10
        Me.grpAllocBA.TabStop = False
        Me.grpAllocBA.Text = "Bounded Area Allocation"
        Me.grpAllocBA.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Select Area:"
        '
        'cmbAllocBA
        '
        Me.cmbAllocBA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAllocBA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAllocBA.ForeColor = System.Drawing.Color.Navy
        Me.cmbAllocBA.FormattingEnabled = True
        Me.cmbAllocBA.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbAllocBA.Location = New System.Drawing.Point(102, 27)
        Me.cmbAllocBA.Name = "cmbAllocBA"
        Me.cmbAllocBA.Size = New System.Drawing.Size(58, 21)
        Me.cmbAllocBA.TabIndex = 8
        '
        'btnCancelAllocBA
        '
        Me.btnCancelAllocBA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelAllocBA.Location = New System.Drawing.Point(5, 57)
        Me.btnCancelAllocBA.Name = "btnCancelAllocBA"
        Me.btnCancelAllocBA.Size = New System.Drawing.Size(62, 24)
        Me.btnCancelAllocBA.TabIndex = 7
        Me.btnCancelAllocBA.Text = "Cancel"
        Me.btnCancelAllocBA.UseVisualStyleBackColor = True
        '
        'btnApplyAllocBA
        '
        Me.btnApplyAllocBA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyAllocBA.Location = New System.Drawing.Point(102, 57)
        Me.btnApplyAllocBA.Name = "btnApplyAllocBA"
        Me.btnApplyAllocBA.Size = New System.Drawing.Size(58, 24)
        Me.btnApplyAllocBA.TabIndex = 6
        Me.btnApplyAllocBA.Text = "Apply"
        Me.btnApplyAllocBA.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Callsign"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Type"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn3.HeaderText = "Search Endurance"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn4.HeaderText = "Search Height"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.ToolTipText = "minutes"
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Area Designator"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 80
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Search Legs"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn7.HeaderText = "Search Legs"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.ToolTipText = "Double Click to Edit"
        Me.DataGridViewTextBoxColumn7.Width = 200
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle5.NullValue = Nothing
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn8.HeaderText = " Allocated   Search Legs"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.ToolTipText = "Double Click to Edit"
        Me.DataGridViewTextBoxColumn8.Width = 80
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Time on Task"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ToolTipText = "minutes"
        Me.DataGridViewTextBoxColumn9.Width = 70
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Notes"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        Me.DataGridViewTextBoxColumn10.Width = 95
        '
        'frmAllocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1059, 311)
        Me.ContextMenuStrip = Me.ContextMenu
        Me.Controls.Add(Me.pnlSummary)
        Me.Controls.Add(Me.grpAllocBA)
        Me.Controls.Add(Me.grpTaskNotes)
        Me.Controls.Add(Me.grpLegs)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grpAllocTime)
        Me.Controls.Add(Me.grpBA_Split)
        Me.Controls.Add(Me.gridAcftAlloc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmAllocation"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.gridAcftAlloc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpLegs.ResumeLayout(False)
        Me.grpLegs.PerformLayout()
        Me.ContextMenu.ResumeLayout(False)
        Me.pnlSummary.ResumeLayout(False)
        Me.pnlSummary.PerformLayout()
        Me.grpTaskNotes.ResumeLayout(False)
        Me.grpTaskNotes.PerformLayout()
        Me.grpBA_Split.ResumeLayout(False)
        Me.grpBA_Split.PerformLayout()
        Me.grpAllocTime.ResumeLayout(False)
        Me.grpAllocTime.PerformLayout()
        Me.grpAllocBA.ResumeLayout(False)
        Me.grpAllocBA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
