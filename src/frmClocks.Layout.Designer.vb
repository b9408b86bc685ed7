Partial Class frmClocks
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClocks))
        Me.grpUTC = New System.Windows.Forms.GroupBox()
        Me.lblUTC = New System.Windows.Forms.Label()
        Me.grpWA = New System.Windows.Forms.GroupBox()
        Me.lblWA = New System.Windows.Forms.Label()
        Me.grpNT = New System.Windows.Forms.GroupBox()
        Me.lblNT = New System.Windows.Forms.Label()
        Me.grpSA = New System.Windows.Forms.GroupBox()
        Me.lblSA = New System.Windows.Forms.Label()
        Me.grpQLD = New System.Windows.Forms.GroupBox()
        Me.lblQLD = New System.Windows.Forms.Label()
        Me.txtTime = New System.Windows.Forms.MaskedTextBox()
        Me.grpNSW = New System.Windows.Forms.GroupBox()
        Me.lblNSW = New System.Windows.Forms.Label()
        Me.grpACT = New System.Windows.Forms.GroupBox()
        Me.lblACT = New System.Windows.Forms.Label()
        Me.grpVIC = New System.Windows.Forms.GroupBox()
        Me.lblVIC = New System.Windows.Forms.Label()
        Me.grpTAS = New System.Windows.Forms.GroupBox()
        Me.lblTAS = New System.Windows.Forms.Label()
        Me.gridTimes = New System.Windows.Forms.DataGridView()
        Me.clmUTC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmWA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmSA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmQLD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmNSW = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmACT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmVIC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmTAS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.pictStopWatch = New System.Windows.Forms.PictureBox()
        Me.pictCompare = New System.Windows.Forms.PictureBox()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.pictMinus = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.btnAUS = New System.Windows.Forms.Button()
        Me.btnPacific = New System.Windows.Forms.Button()
        Me.btnSRR = New System.Windows.Forms.Button()
        Me.btnRegion = New System.Windows.Forms.Button()
        Me.btnPacific2 = New System.Windows.Forms.Button()
        Me.pictRegion = New System.Windows.Forms.PictureBox()
        Me.btnHorizontal = New System.Windows.Forms.Button()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.btnIndian = New System.Windows.Forms.Button()
        Me.grpLight = New System.Windows.Forms.GroupBox()
        Me.lstDaylight = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pictOnTop = New System.Windows.Forms.PictureBox()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpUTC.SuspendLayout()
        Me.grpWA.SuspendLayout()
        Me.grpNT.SuspendLayout()
        Me.grpSA.SuspendLayout()
        Me.grpQLD.SuspendLayout()
        Me.grpNSW.SuspendLayout()
        Me.grpACT.SuspendLayout()
        Me.grpVIC.SuspendLayout()
        Me.grpTAS.SuspendLayout()
        CType(Me.gridTimes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictStopWatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictCompare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictRegion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLight.SuspendLayout()
        CType(Me.pictOnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpUTC
        '
        Me.grpUTC.Controls.Add(Me.lblUTC)
        Me.grpUTC.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUTC.ForeColor = System.Drawing.Color.White
        Me.grpUTC.Location = New System.Drawing.Point(9, 6)
        Me.grpUTC.Name = "grpUTC"
        Me.grpUTC.Size = New System.Drawing.Size(74, 40)
        Me.grpUTC.TabIndex = 0
        Me.grpUTC.TabStop = False
        Me.grpUTC.Tag = ""
        Me.grpUTC.Text = "UTC"
        Me.ToolTip1.SetToolTip(Me.grpUTC, "Universal Time Coordinated")
        '
        'lblUTC
        '
        Me.lblUTC.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUTC.ForeColor = System.Drawing.Color.Yellow
        Me.lblUTC.Location = New System.Drawing.Point(5, 17)
        Me.lblUTC.Name = "lblUTC"
        Me.lblUTC.Size = New System.Drawing.Size(63, 15)
        Me.lblUTC.TabIndex = 0
        Me.lblUTC.Text = "00:00"
        Me.lblUTC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpWA
        '
        Me.grpWA.Controls.Add(Me.lblWA)
        Me.grpWA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpWA.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpWA.ForeColor = System.Drawing.Color.White
        Me.grpWA.Location = New System.Drawing.Point(96, 6)
        Me.grpWA.Name = "grpWA"
        Me.grpWA.Size = New System.Drawing.Size(74, 40)
        Me.grpWA.TabIndex = 1
        Me.grpWA.TabStop = False
        Me.grpWA.Text = "W.A"
        '
        'lblWA
        '
        Me.lblWA.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWA.ForeColor = System.Drawing.Color.Lime
        Me.lblWA.Location = New System.Drawing.Point(2, 17)
        Me.lblWA.Name = "lblWA"
        Me.lblWA.Size = New System.Drawing.Size(70, 15)
        Me.lblWA.TabIndex = 1
        Me.lblWA.Text = "00:00"
        Me.lblWA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblWA, "Click To Highlight")
        '
        'grpNT
        '
        Me.grpNT.Controls.Add(Me.lblNT)
        Me.grpNT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpNT.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNT.ForeColor = System.Drawing.Color.White
        Me.grpNT.Location = New System.Drawing.Point(186, 6)
        Me.grpNT.Name = "grpNT"
        Me.grpNT.Size = New System.Drawing.Size(74, 40)
        Me.grpNT.TabIndex = 2
        Me.grpNT.TabStop = False
        Me.grpNT.Text = "N.T"
        '
        'lblNT
        '
        Me.lblNT.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNT.ForeColor = System.Drawing.Color.Lime
        Me.lblNT.Location = New System.Drawing.Point(2, 17)
        Me.lblNT.Name = "lblNT"
        Me.lblNT.Size = New System.Drawing.Size(70, 15)
        Me.lblNT.TabIndex = 2
        Me.lblNT.Text = "00:00"
        Me.lblNT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblNT, "Click To Highlight")
        '
        'grpSA
        '
        Me.grpSA.Controls.Add(Me.lblSA)
        Me.grpSA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpSA.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSA.ForeColor = System.Drawing.Color.White
        Me.grpSA.Location = New System.Drawing.Point(276, 6)
        Me.grpSA.Name = "grpSA"
        Me.grpSA.Size = New System.Drawing.Size(74, 40)
        Me.grpSA.TabIndex = 3
        Me.grpSA.TabStop = False
        Me.grpSA.Text = "S.A"
        '
        'lblSA
        '
        Me.lblSA.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSA.ForeColor = System.Drawing.Color.Lime
        Me.lblSA.Location = New System.Drawing.Point(2, 17)
        Me.lblSA.Name = "lblSA"
        Me.lblSA.Size = New System.Drawing.Size(70, 15)
        Me.lblSA.TabIndex = 3
        Me.lblSA.Text = "00:00"
        Me.lblSA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSA, "Click To Highlight")
        '
        'grpQLD
        '
        Me.grpQLD.Controls.Add(Me.lblQLD)
        Me.grpQLD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpQLD.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpQLD.ForeColor = System.Drawing.Color.White
        Me.grpQLD.Location = New System.Drawing.Point(366, 6)
        Me.grpQLD.Name = "grpQLD"
        Me.grpQLD.Size = New System.Drawing.Size(74, 40)
        Me.grpQLD.TabIndex = 4
        Me.grpQLD.TabStop = False
        Me.grpQLD.Text = "QLD"
        '
        'lblQLD
        '
        Me.lblQLD.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQLD.ForeColor = System.Drawing.Color.Lime
        Me.lblQLD.Location = New System.Drawing.Point(2, 17)
        Me.lblQLD.Name = "lblQLD"
        Me.lblQLD.Size = New System.Drawing.Size(70, 15)
        Me.lblQLD.TabIndex = 9
        Me.lblQLD.Text = "00:00"
        Me.lblQLD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblQLD, "Click To Highlight")
        '
        'txtTime
        '
        Me.txtTime.BackColor = System.Drawing.Color.Black
        Me.txtTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTime.ForeColor = System.Drawing.Color.White
        Me.txtTime.Location = New System.Drawing.Point(9, 50)
        Me.txtTime.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTime.Mask = "00:00"
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(70, 12)
        Me.txtTime.TabIndex = 27
        Me.txtTime.Text = "0000"
        Me.txtTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTime, "Compare a Specific Time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Enter to Accept" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Esc to Exit")
        Me.txtTime.Visible = False
        '
        'grpNSW
        '
        Me.grpNSW.Controls.Add(Me.lblNSW)
        Me.grpNSW.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpNSW.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNSW.ForeColor = System.Drawing.Color.White
        Me.grpNSW.Location = New System.Drawing.Point(456, 6)
        Me.grpNSW.Name = "grpNSW"
        Me.grpNSW.Size = New System.Drawing.Size(74, 40)
        Me.grpNSW.TabIndex = 5
        Me.grpNSW.TabStop = False
        Me.grpNSW.Text = "NSW"
        '
        'lblNSW
        '
        Me.lblNSW.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSW.ForeColor = System.Drawing.Color.Lime
        Me.lblNSW.Location = New System.Drawing.Point(2, 17)
        Me.lblNSW.Name = "lblNSW"
        Me.lblNSW.Size = New System.Drawing.Size(70, 15)
        Me.lblNSW.TabIndex = 9
        Me.lblNSW.Text = "00:00"
        Me.lblNSW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblNSW, "Click To Highlight")
        '
        'grpACT
        '
        Me.grpACT.Controls.Add(Me.lblACT)
        Me.grpACT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpACT.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpACT.ForeColor = System.Drawing.Color.White
        Me.grpACT.Location = New System.Drawing.Point(546, 6)
        Me.grpACT.Name = "grpACT"
        Me.grpACT.Size = New System.Drawing.Size(74, 40)
        Me.grpACT.TabIndex = 6
        Me.grpACT.TabStop = False
        Me.grpACT.Text = "ACT"
        '
        'lblACT
        '
        Me.lblACT.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblACT.ForeColor = System.Drawing.Color.Lime
        Me.lblACT.Location = New System.Drawing.Point(2, 17)
        Me.lblACT.Name = "lblACT"
        Me.lblACT.Size = New System.Drawing.Size(70, 15)
        Me.lblACT.TabIndex = 9
        Me.lblACT.Text = "00:00"
        Me.lblACT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblACT, "Click To Highlight")
        '
        'grpVIC
        '
        Me.grpVIC.Controls.Add(Me.lblVIC)
        Me.grpVIC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpVIC.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpVIC.ForeColor = System.Drawing.Color.White
        Me.grpVIC.Location = New System.Drawing.Point(636, 6)
        Me.grpVIC.Name = "grpVIC"
        Me.grpVIC.Size = New System.Drawing.Size(74, 40)
        Me.grpVIC.TabIndex = 7
        Me.grpVIC.TabStop = False
        Me.grpVIC.Text = "VIC"
        '
        'lblVIC
        '
        Me.lblVIC.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVIC.ForeColor = System.Drawing.Color.Lime
        Me.lblVIC.Location = New System.Drawing.Point(2, 17)
        Me.lblVIC.Name = "lblVIC"
        Me.lblVIC.Size = New System.Drawing.Size(70, 15)
        Me.lblVIC.TabIndex = 9
        Me.lblVIC.Text = "00:00"
        Me.lblVIC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblVIC, "Click To Highlight")
        '
        'grpTAS
        '
        Me.grpTAS.Controls.Add(Me.lblTAS)
        Me.grpTAS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpTAS.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTAS.ForeColor = System.Drawing.Color.White
        Me.grpTAS.Location = New System.Drawing.Point(726, 6)
        Me.grpTAS.Name = "grpTAS"
        Me.grpTAS.Size = New System.Drawing.Size(74, 40)
        Me.grpTAS.TabIndex = 8
        Me.grpTAS.TabStop = False
        Me.grpTAS.Text = "TAS"
        '
        'lblTAS
        '
        Me.lblTAS.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAS.ForeColor = System.Drawing.Color.Lime
        Me.lblTAS.Location = New System.Drawing.Point(2, 17)
        Me.lblTAS.Name = "lblTAS"
        Me.lblTAS.Size = New System.Drawing.Size(70, 15)
        Me.lblTAS.TabIndex = 9
        Me.lblTAS.Text = "00:00"
        Me.lblTAS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblTAS, "Click To Highlight")
        '
        'gridTimes
        '
        Me.gridTimes.AllowUserToAddRows = False
        Me.gridTimes.AllowUserToDeleteRows = False
        Me.gridTimes.AllowUserToResizeColumns = False
        Me.gridTimes.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.gridTimes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridTimes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridTimes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridTimes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridTimes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmUTC, Me.clmWA, Me.clmNT, Me.clmSA, Me.clmQLD, Me.clmNSW, Me.clmACT, Me.clmVIC, Me.clmTAS})
        Me.gridTimes.Location = New System.Drawing.Point(-4, 60)
        Me.gridTimes.MultiSelect = False
        Me.gridTimes.Name = "gridTimes"
        Me.gridTimes.ReadOnly = True
        Me.gridTimes.RowHeadersVisible = False
        Me.gridTimes.RowTemplate.Height = 24
        Me.gridTimes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridTimes.Size = New System.Drawing.Size(825, 480)
        Me.gridTimes.TabIndex = 9
        '
        'clmUTC
        '
        Me.clmUTC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Navy
        Me.clmUTC.DefaultCellStyle = DataGridViewCellStyle3
        Me.clmUTC.HeaderText = "UTC"
        Me.clmUTC.Name = "clmUTC"
        Me.clmUTC.ReadOnly = True
        Me.clmUTC.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmUTC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmWA
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmWA.DefaultCellStyle = DataGridViewCellStyle4
        Me.clmWA.HeaderText = "W.A"
        Me.clmWA.Name = "clmWA"
        Me.clmWA.ReadOnly = True
        Me.clmWA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmWA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmNT
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmNT.DefaultCellStyle = DataGridViewCellStyle5
        Me.clmNT.HeaderText = "NT"
        Me.clmNT.Name = "clmNT"
        Me.clmNT.ReadOnly = True
        Me.clmNT.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmNT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmSA
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmSA.DefaultCellStyle = DataGridViewCellStyle6
        Me.clmSA.HeaderText = "S.A"
        Me.clmSA.Name = "clmSA"
        Me.clmSA.ReadOnly = True
        Me.clmSA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmSA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmQLD
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmQLD.DefaultCellStyle = DataGridViewCellStyle7
        Me.clmQLD.HeaderText = "QLD"
        Me.clmQLD.Name = "clmQLD"
        Me.clmQLD.ReadOnly = True
        Me.clmQLD.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmQLD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmNSW
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmNSW.DefaultCellStyle = DataGridViewCellStyle8
        Me.clmNSW.HeaderText = "NSW"
        Me.clmNSW.Name = "clmNSW"
        Me.clmNSW.ReadOnly = True
        Me.clmNSW.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmNSW.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmACT
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmACT.DefaultCellStyle = DataGridViewCellStyle10
        Me.clmACT.HeaderText = "ACT"
        Me.clmACT.Name = "clmACT"
        Me.clmACT.ReadOnly = True
        Me.clmACT.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmACT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmVIC
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmVIC.DefaultCellStyle = DataGridViewCellStyle9
        Me.clmVIC.HeaderText = "VIC"
        Me.clmVIC.Name = "clmVIC"
        Me.clmVIC.ReadOnly = True
        Me.clmVIC.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmVIC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmTAS
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.clmTAS.DefaultCellStyle = DataGridViewCellStyle11
        Me.clmTAS.HeaderText = "TAS"
        Me.clmTAS.Name = "clmTAS"
        Me.clmTAS.ReadOnly = True
        Me.clmTAS.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmTAS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(834, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Regional Time Zone")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(834, 6)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Sunrise/Sunset")
        '
        'pictStopWatch
        '
        Me.pictStopWatch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictStopWatch.Image = CType(resources.GetObject("pictStopWatch.Image"), System.Drawing.Image)
        Me.pictStopWatch.Location = New System.Drawing.Point(864, 6)
        Me.pictStopWatch.Name = "pictStopWatch"
        Me.pictStopWatch.Size = New System.Drawing.Size(24, 24)
        Me.pictStopWatch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictStopWatch.TabIndex = 13
        Me.pictStopWatch.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pictStopWatch, "Stop Watch")
        '
        'pictCompare
        '
        Me.pictCompare.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictCompare.Image = CType(resources.GetObject("pictCompare.Image"), System.Drawing.Image)
        Me.pictCompare.Location = New System.Drawing.Point(864, 26)
        Me.pictCompare.Name = "pictCompare"
        Me.pictCompare.Size = New System.Drawing.Size(24, 24)
        Me.pictCompare.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictCompare.TabIndex = 14
        Me.pictCompare.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pictCompare, "Compare Time")
        '
        'lbl12
        '
        Me.lbl12.AutoSize = True
        Me.lbl12.BackColor = System.Drawing.Color.Green
        Me.lbl12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl12.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl12.ForeColor = System.Drawing.Color.White
        Me.lbl12.Location = New System.Drawing.Point(807, 14)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(15, 12)
        Me.lbl12.TabIndex = 19
        Me.lbl12.Text = "12"
        Me.ToolTip1.SetToolTip(Me.lbl12, "12Hr Clock Format")
        '
        'lbl24
        '
        Me.lbl24.AutoSize = True
        Me.lbl24.BackColor = System.Drawing.Color.DimGray
        Me.lbl24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl24.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl24.ForeColor = System.Drawing.Color.White
        Me.lbl24.Location = New System.Drawing.Point(807, 30)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(15, 12)
        Me.lbl24.TabIndex = 18
        Me.lbl24.Text = "24"
        Me.ToolTip1.SetToolTip(Me.lbl24, "24Hr Clock Format")
        '
        'pictMinus
        '
        Me.pictMinus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.pictMinus.Image = CType(resources.GetObject("pictMinus.Image"), System.Drawing.Image)
        Me.pictMinus.Location = New System.Drawing.Point(874, 21)
        Me.pictMinus.Name = "pictMinus"
        Me.pictMinus.Size = New System.Drawing.Size(23, 20)
        Me.pictMinus.TabIndex = 22
        Me.pictMinus.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pictMinus, "Close")
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(797, 62)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(23, 20)
        Me.PictureBox3.TabIndex = 23
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "Close")
        '
        'btnAUS
        '
        Me.btnAUS.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAUS.Location = New System.Drawing.Point(821, 60)
        Me.btnAUS.Name = "btnAUS"
        Me.btnAUS.Size = New System.Drawing.Size(71, 21)
        Me.btnAUS.TabIndex = 20
        Me.btnAUS.Text = "AUS"
        Me.ToolTip1.SetToolTip(Me.btnAUS, "Australian Zone Clocks")
        Me.btnAUS.UseVisualStyleBackColor = True
        '
        'btnPacific
        '
        Me.btnPacific.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPacific.Location = New System.Drawing.Point(821, 141)
        Me.btnPacific.Name = "btnPacific"
        Me.btnPacific.Size = New System.Drawing.Size(71, 21)
        Me.btnPacific.TabIndex = 21
        Me.btnPacific.Text = "PACIFIC IS (1)"
        Me.ToolTip1.SetToolTip(Me.btnPacific, "Pacific Zone Clocks")
        Me.btnPacific.UseVisualStyleBackColor = True
        '
        'btnSRR
        '
        Me.btnSRR.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSRR.Location = New System.Drawing.Point(821, 87)
        Me.btnSRR.Name = "btnSRR"
        Me.btnSRR.Size = New System.Drawing.Size(71, 21)
        Me.btnSRR.TabIndex = 24
        Me.btnSRR.Text = "SRR"
        Me.ToolTip1.SetToolTip(Me.btnSRR, "Pacific Zone Clocks")
        Me.btnSRR.UseVisualStyleBackColor = True
        '
        'btnRegion
        '
        Me.btnRegion.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegion.Location = New System.Drawing.Point(821, 114)
        Me.btnRegion.Name = "btnRegion"
        Me.btnRegion.Size = New System.Drawing.Size(71, 21)
        Me.btnRegion.TabIndex = 25
        Me.btnRegion.Text = "REGIONAL"
        Me.ToolTip1.SetToolTip(Me.btnRegion, "Pacific Zone Clocks")
        Me.btnRegion.UseVisualStyleBackColor = True
        '
        'btnPacific2
        '
        Me.btnPacific2.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPacific2.Location = New System.Drawing.Point(821, 168)
        Me.btnPacific2.Name = "btnPacific2"
        Me.btnPacific2.Size = New System.Drawing.Size(71, 21)
        Me.btnPacific2.TabIndex = 26
        Me.btnPacific2.Text = "PACIFIC IS (2)"
        Me.ToolTip1.SetToolTip(Me.btnPacific2, "Pacific Zone Clocks")
        Me.btnPacific2.UseVisualStyleBackColor = True
        '
        'pictRegion
        '
        Me.pictRegion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictRegion.Image = CType(resources.GetObject("pictRegion.Image"), System.Drawing.Image)
        Me.pictRegion.Location = New System.Drawing.Point(866, 29)
        Me.pictRegion.Name = "pictRegion"
        Me.pictRegion.Size = New System.Drawing.Size(20, 20)
        Me.pictRegion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictRegion.TabIndex = 28
        Me.pictRegion.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pictRegion, "Clock Region")
        '
        'btnHorizontal
        '
        Me.btnHorizontal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnHorizontal.Location = New System.Drawing.Point(893, 22)
        Me.btnHorizontal.Margin = New System.Windows.Forms.Padding(2)
        Me.btnHorizontal.Name = "btnHorizontal"
        Me.btnHorizontal.Size = New System.Drawing.Size(10, 26)
        Me.btnHorizontal.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.btnHorizontal, "Vertical Layout")
        Me.btnHorizontal.UseVisualStyleBackColor = False
        '
        'lblMin
        '
        Me.lblMin.BackColor = System.Drawing.Color.Silver
        Me.lblMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMin.Location = New System.Drawing.Point(892, 6)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(12, 3)
        Me.lblMin.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.lblMin, "Minimise to Taskbar")
        Me.lblMin.Visible = False
        '
        'btnIndian
        '
        Me.btnIndian.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIndian.Location = New System.Drawing.Point(821, 195)
        Me.btnIndian.Name = "btnIndian"
        Me.btnIndian.Size = New System.Drawing.Size(71, 21)
        Me.btnIndian.TabIndex = 38
        Me.btnIndian.Text = "INDIAN OCEAN"
        Me.ToolTip1.SetToolTip(Me.btnIndian, "Indian Ocean Zone Clocks")
        Me.btnIndian.UseVisualStyleBackColor = True
        '
        'grpLight
        '
        Me.grpLight.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpLight.Controls.Add(Me.pictMinus)
        Me.grpLight.Controls.Add(Me.lstDaylight)
        Me.grpLight.ForeColor = System.Drawing.Color.White
        Me.grpLight.Location = New System.Drawing.Point(-2, 59)
        Me.grpLight.Name = "grpLight"
        Me.grpLight.Size = New System.Drawing.Size(911, 234)
        Me.grpLight.TabIndex = 12
        Me.grpLight.TabStop = False
        Me.grpLight.Text = "Civil Daylight"
        Me.grpLight.Visible = False
        '
        'lstDaylight
        '
        Me.lstDaylight.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lstDaylight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDaylight.FullRowSelect = True
        Me.lstDaylight.Location = New System.Drawing.Point(3, 15)
        Me.lstDaylight.MultiSelect = False
        Me.lstDaylight.Name = "lstDaylight"
        Me.lstDaylight.Size = New System.Drawing.Size(905, 216)
        Me.lstDaylight.TabIndex = 0
        Me.lstDaylight.UseCompatibleStateImageBehavior = False
        Me.lstDaylight.View = System.Windows.Forms.View.[Details]
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Location"
        Me.ColumnHeader1.Width = 186
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "First Light - UTC {Local}"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 170
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Last Light - UTC {Local}"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 170
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Remaining Light"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 170
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Time Zone"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 170
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'pictOnTop
        '
        Me.pictOnTop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictOnTop.Image = CType(resources.GetObject("pictOnTop.Image"), System.Drawing.Image)
        Me.pictOnTop.Location = New System.Drawing.Point(891, 2)
        Me.pictOnTop.Name = "pictOnTop"
        Me.pictOnTop.Size = New System.Drawing.Size(12, 12)
        Me.pictOnTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictOnTop.TabIndex = 37
        Me.pictOnTop.TabStop = False
        Me.ToolTip2.SetToolTip(Me.pictOnTop, "Always on Top")
        Me.pictOnTop.Visible = False
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.ContextMenu.Name = "ContextMenu"
        Me.ContextMenu.Size = New System.Drawing.Size(152, 26)
        '
        'mnuTopMost
        '
        Me.mnuTopMost.Checked = True
        Me.mnuTopMost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Size = New System.Drawing.Size(151, 22)
        Me.mnuTopMost.Text = "Always on Top"
        '
        'frmClocks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(907, 56)
        Me.ContextMenuStrip = Me.ContextMenu
        Me.Controls.Add(Me.pictOnTop)
        Me.Controls.Add(Me.lblMin)
        Me.Controls.Add(Me.btnHorizontal)
        Me.Controls.Add(Me.pictRegion)
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.grpLight)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.lbl12)
        Me.Controls.Add(Me.lbl24)
        Me.Controls.Add(Me.pictCompare)
        Me.Controls.Add(Me.pictStopWatch)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.gridTimes)
        Me.Controls.Add(Me.grpTAS)
        Me.Controls.Add(Me.grpVIC)
        Me.Controls.Add(Me.grpACT)
        Me.Controls.Add(Me.grpNSW)
        Me.Controls.Add(Me.grpQLD)
        Me.Controls.Add(Me.grpSA)
        Me.Controls.Add(Me.grpNT)
        Me.Controls.Add(Me.grpWA)
        Me.Controls.Add(Me.grpUTC)
        Me.Controls.Add(Me.btnPacific)
        Me.Controls.Add(Me.btnAUS)
        Me.Controls.Add(Me.btnSRR)
        Me.Controls.Add(Me.btnPacific2)
        Me.Controls.Add(Me.btnRegion)
        Me.Controls.Add(Me.btnIndian)
        Me.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmClocks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zone Clocks"
        Me.TopMost = True
        Me.grpUTC.ResumeLayout(False)
        Me.grpWA.ResumeLayout(False)
        Me.grpNT.ResumeLayout(False)
        Me.grpSA.ResumeLayout(False)
        Me.grpQLD.ResumeLayout(False)
        Me.grpNSW.ResumeLayout(False)
        Me.grpACT.ResumeLayout(False)
        Me.grpVIC.ResumeLayout(False)
        Me.grpTAS.ResumeLayout(False)
        CType(Me.gridTimes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictStopWatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictCompare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictMinus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictRegion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLight.ResumeLayout(False)
        CType(Me.pictOnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
