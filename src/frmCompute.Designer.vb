Partial Class frmCompute
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompute))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnCalcUnit = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblAnswer2 = New System.Windows.Forms.Label()
        Me.lblCoord = New System.Windows.Forms.Label()
        Me.txtCoord2 = New System.Windows.Forms.MaskedTextBox()
        Me.txtCoord = New System.Windows.Forms.MaskedTextBox()
        Me.lblAnswer = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.cmbConvT = New System.Windows.Forms.ComboBox()
        Me.cmbConvF = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbFactor = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnCalcArea = New System.Windows.Forms.Button()
        Me.btnClearArea = New System.Windows.Forms.Button()
        Me.grpArea = New System.Windows.Forms.GroupBox()
        Me.txtSide3 = New System.Windows.Forms.TextBox()
        Me.lblSide3 = New System.Windows.Forms.Label()
        Me.txtSide2 = New System.Windows.Forms.TextBox()
        Me.lblSide2 = New System.Windows.Forms.Label()
        Me.lblArea = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtSide1 = New System.Windows.Forms.TextBox()
        Me.lblSide1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmbShape = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.btnCLear = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblETI = New System.Windows.Forms.Label()
        Me.lblGS = New System.Windows.Forms.Label()
        Me.lblHdg = New System.Windows.Forms.Label()
        Me.lblHWC = New System.Windows.Forms.Label()
        Me.lblDrift = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtDist = New System.Windows.Forms.TextBox()
        Me.txtTAS = New System.Windows.Forms.TextBox()
        Me.txtTrack = New System.Windows.Forms.TextBox()
        Me.txtWS = New System.Windows.Forms.TextBox()
        Me.txtWD = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btnCalcAlt = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnTOD = New System.Windows.Forms.Button()
        Me.btnPH = New System.Windows.Forms.Button()
        Me.grpTOD = New System.Windows.Forms.GroupBox()
        Me.cmbTOD = New System.Windows.Forms.ComboBox()
        Me.lblFPM = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblDEG = New System.Windows.Forms.Label()
        Me.lblTOD2 = New System.Windows.Forms.Label()
        Me.lblProfile = New System.Windows.Forms.Label()
        Me.txtTOD4 = New System.Windows.Forms.TextBox()
        Me.lblTODnm = New System.Windows.Forms.Label()
        Me.lblTOD = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblTODP = New System.Windows.Forms.Label()
        Me.txtTOD3 = New System.Windows.Forms.TextBox()
        Me.txtTOD2 = New System.Windows.Forms.TextBox()
        Me.txtTOD1 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.grpPH = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblDH = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtOAT = New System.Windows.Forms.TextBox()
        Me.lblPH = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtAlt = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtQNH = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btnCalcVHF = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblLOSRange = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtLOS2 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblVHF1 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtLOS1 = New System.Windows.Forms.TextBox()
        Me.lblVHFArea = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtHR1 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.btnCalcATVS = New System.Windows.Forms.Button()
        Me.btnClearATVS = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.grpCreep = New System.Windows.Forms.GroupBox()
        Me.txtCreepL = New System.Windows.Forms.TextBox()
        Me.txtCreepS = New System.Windows.Forms.TextBox()
        Me.txtCreepV = New System.Windows.Forms.TextBox()
        Me.lblCreep = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.btnCreep = New System.Windows.Forms.Button()
        Me.grpEffHrs = New System.Windows.Forms.GroupBox()
        Me.txtEffEqiv = New System.Windows.Forms.TextBox()
        Me.txtEffHr = New System.Windows.Forms.TextBox()
        Me.txtEffV = New System.Windows.Forms.TextBox()
        Me.lblEffSrchHrs = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.btnEffHrs = New System.Windows.Forms.Button()
        Me.grpATVS = New System.Windows.Forms.GroupBox()
        Me.lblS = New System.Windows.Forms.Label()
        Me.lblT = New System.Windows.Forms.Label()
        Me.txtT = New System.Windows.Forms.TextBox()
        Me.lblV = New System.Windows.Forms.Label()
        Me.lblA = New System.Windows.Forms.Label()
        Me.txtS = New System.Windows.Forms.TextBox()
        Me.txtV = New System.Windows.Forms.TextBox()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cmbATVS = New System.Windows.Forms.ComboBox()
        Me.btnATVS = New System.Windows.Forms.Button()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.btnCalcMisc = New System.Windows.Forms.Button()
        Me.btnClrMisc = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.grpHzn = New System.Windows.Forms.GroupBox()
        Me.lblHznKm = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtHzn = New System.Windows.Forms.TextBox()
        Me.lblHznNm = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.btnCCL = New System.Windows.Forms.Button()
        Me.btnTurn = New System.Windows.Forms.Button()
        Me.grpCCL = New System.Windows.Forms.GroupBox()
        Me.txtCCLS = New System.Windows.Forms.TextBox()
        Me.txtCCLleg = New System.Windows.Forms.TextBox()
        Me.txtCCLspeed = New System.Windows.Forms.TextBox()
        Me.lblCCLans = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.grpTurn = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblTurnRate = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblTurnRad = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtTurnTAS = New System.Windows.Forms.TextBox()
        Me.txtAOB = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.btnHorizon = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpArea.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grpTOD.SuspendLayout()
        Me.grpPH.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.grpCreep.SuspendLayout()
        Me.grpEffHrs.SuspendLayout()
        Me.grpATVS.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.grpHzn.SuspendLayout()
        Me.grpCCL.SuspendLayout()
        Me.grpTurn.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(9, 10)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(435, 262)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnCalcUnit)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(427, 236)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Unit Converter"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnCalcUnit
        '
        Me.btnCalcUnit.Location = New System.Drawing.Point(347, 209)
        Me.btnCalcUnit.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalcUnit.Name = "btnCalcUnit"
        Me.btnCalcUnit.Size = New System.Drawing.Size(63, 24)
        Me.btnCalcUnit.TabIndex = 10
        Me.btnCalcUnit.Text = "Calculate"
        Me.btnCalcUnit.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(280, 209)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(63, 24)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Clear"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblAnswer2)
        Me.GroupBox3.Controls.Add(Me.lblCoord)
        Me.GroupBox3.Controls.Add(Me.txtCoord2)
        Me.GroupBox3.Controls.Add(Me.txtCoord)
        Me.GroupBox3.Controls.Add(Me.lblAnswer)
        Me.GroupBox3.Controls.Add(Me.txtQty)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.lblQty)
        Me.GroupBox3.Controls.Add(Me.cmbConvT)
        Me.GroupBox3.Controls.Add(Me.cmbConvF)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.cmbFactor)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(393, 187)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'lblAnswer2
        '
        Me.lblAnswer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAnswer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnswer2.ForeColor = System.Drawing.Color.Navy
        Me.lblAnswer2.Location = New System.Drawing.Point(260, 158)
        Me.lblAnswer2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAnswer2.Name = "lblAnswer2"
        Me.lblAnswer2.Size = New System.Drawing.Size(75, 18)
        Me.lblAnswer2.TabIndex = 12
        Me.lblAnswer2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAnswer2.Visible = False
        '
        'lblCoord
        '
        Me.lblCoord.AutoSize = True
        Me.lblCoord.Location = New System.Drawing.Point(56, 162)
        Me.lblCoord.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCoord.Name = "lblCoord"
        Me.lblCoord.Size = New System.Drawing.Size(57, 13)
        Me.lblCoord.TabIndex = 11
        Me.lblCoord.Text = "Longitude:"
        Me.lblCoord.Visible = False
        '
        'txtCoord2
        '
        Me.txtCoord2.Enabled = False
        Me.txtCoord2.Location = New System.Drawing.Point(113, 158)
        Me.txtCoord2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCoord2.Mask = "000 00 00"
        Me.txtCoord2.Name = "txtCoord2"
        Me.txtCoord2.Size = New System.Drawing.Size(76, 20)
        Me.txtCoord2.TabIndex = 10
        Me.txtCoord2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoord2.Visible = False
        '
        'txtCoord
        '
        Me.txtCoord.Enabled = False
        Me.txtCoord.Location = New System.Drawing.Point(113, 140)
        Me.txtCoord.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCoord.Mask = "00 00 00"
        Me.txtCoord.Name = "txtCoord"
        Me.txtCoord.Size = New System.Drawing.Size(76, 20)
        Me.txtCoord.TabIndex = 9
        Me.txtCoord.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoord.Visible = False
        '
        'lblAnswer
        '
        Me.lblAnswer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnswer.ForeColor = System.Drawing.Color.Navy
        Me.lblAnswer.Location = New System.Drawing.Point(260, 138)
        Me.lblAnswer.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAnswer.Name = "lblAnswer"
        Me.lblAnswer.Size = New System.Drawing.Size(75, 18)
        Me.lblAnswer.TabIndex = 8
        Me.lblAnswer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(113, 139)
        Me.txtQty.Margin = New System.Windows.Forms.Padding(2)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(76, 20)
        Me.txtQty.TabIndex = 1
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(212, 142)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Answer:"
        '
        'lblQty
        '
        Me.lblQty.AutoSize = True
        Me.lblQty.Location = New System.Drawing.Point(56, 141)
        Me.lblQty.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(49, 13)
        Me.lblQty.TabIndex = 6
        Me.lblQty.Text = "Quantity:"
        '
        'cmbConvT
        '
        Me.cmbConvT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConvT.FormattingEnabled = True
        Me.cmbConvT.Location = New System.Drawing.Point(244, 83)
        Me.cmbConvT.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbConvT.Name = "cmbConvT"
        Me.cmbConvT.Size = New System.Drawing.Size(92, 21)
        Me.cmbConvT.TabIndex = 5
        '
        'cmbConvF
        '
        Me.cmbConvF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConvF.FormattingEnabled = True
        Me.cmbConvF.Location = New System.Drawing.Point(113, 83)
        Me.cmbConvF.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbConvF.Name = "cmbConvF"
        Me.cmbConvF.Size = New System.Drawing.Size(92, 21)
        Me.cmbConvF.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(218, 86)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "To:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(76, 89)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "From:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(38, 33)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Select Factor:"
        '
        'cmbFactor
        '
        Me.cmbFactor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFactor.FormattingEnabled = True
        Me.cmbFactor.Items.AddRange(New Object() {"Area (sq)", "Coordinates", "Distance / Speed", "Measurements", "Temperature", "Volume", "Weight"})
        Me.cmbFactor.Location = New System.Drawing.Point(113, 28)
        Me.cmbFactor.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbFactor.Name = "cmbFactor"
        Me.cmbFactor.Size = New System.Drawing.Size(223, 21)
        Me.cmbFactor.Sorted = True
        Me.cmbFactor.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnCalcArea)
        Me.TabPage3.Controls.Add(Me.btnClearArea)
        Me.TabPage3.Controls.Add(Me.grpArea)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage3.Size = New System.Drawing.Size(427, 236)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Area SQNM"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnCalcArea
        '
        Me.btnCalcArea.Location = New System.Drawing.Point(344, 209)
        Me.btnCalcArea.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalcArea.Name = "btnCalcArea"
        Me.btnCalcArea.Size = New System.Drawing.Size(63, 24)
        Me.btnCalcArea.TabIndex = 12
        Me.btnCalcArea.Text = "Calculate"
        Me.btnCalcArea.UseVisualStyleBackColor = True
        '
        'btnClearArea
        '
        Me.btnClearArea.Location = New System.Drawing.Point(277, 209)
        Me.btnClearArea.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearArea.Name = "btnClearArea"
        Me.btnClearArea.Size = New System.Drawing.Size(63, 24)
        Me.btnClearArea.TabIndex = 11
        Me.btnClearArea.Text = "Clear"
        Me.btnClearArea.UseVisualStyleBackColor = True
        '
        'grpArea
        '
        Me.grpArea.Controls.Add(Me.txtSide3)
        Me.grpArea.Controls.Add(Me.lblSide3)
        Me.grpArea.Controls.Add(Me.txtSide2)
        Me.grpArea.Controls.Add(Me.lblSide2)
        Me.grpArea.Controls.Add(Me.lblArea)
        Me.grpArea.Controls.Add(Me.Label22)
        Me.grpArea.Controls.Add(Me.txtSide1)
        Me.grpArea.Controls.Add(Me.lblSide1)
        Me.grpArea.Controls.Add(Me.PictureBox1)
        Me.grpArea.Controls.Add(Me.cmbShape)
        Me.grpArea.Controls.Add(Me.Label23)
        Me.grpArea.Location = New System.Drawing.Point(13, 16)
        Me.grpArea.Margin = New System.Windows.Forms.Padding(2)
        Me.grpArea.Name = "grpArea"
        Me.grpArea.Padding = New System.Windows.Forms.Padding(2)
        Me.grpArea.Size = New System.Drawing.Size(394, 187)
        Me.grpArea.TabIndex = 3
        Me.grpArea.TabStop = False
        '
        'txtSide3
        '
        Me.txtSide3.Location = New System.Drawing.Point(316, 93)
        Me.txtSide3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSide3.Name = "txtSide3"
        Me.txtSide3.Size = New System.Drawing.Size(56, 20)
        Me.txtSide3.TabIndex = 11
        Me.txtSide3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSide3.Visible = False
        '
        'lblSide3
        '
        Me.lblSide3.AutoSize = True
        Me.lblSide3.Location = New System.Drawing.Point(239, 98)
        Me.lblSide3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSide3.Name = "lblSide3"
        Me.lblSide3.Size = New System.Drawing.Size(66, 13)
        Me.lblSide3.TabIndex = 10
        Me.lblSide3.Text = "Radius (nm):"
        Me.lblSide3.Visible = False
        '
        'txtSide2
        '
        Me.txtSide2.Location = New System.Drawing.Point(316, 60)
        Me.txtSide2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSide2.Name = "txtSide2"
        Me.txtSide2.Size = New System.Drawing.Size(56, 20)
        Me.txtSide2.TabIndex = 9
        Me.txtSide2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSide2.Visible = False
        '
        'lblSide2
        '
        Me.lblSide2.AutoSize = True
        Me.lblSide2.Location = New System.Drawing.Point(239, 64)
        Me.lblSide2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSide2.Name = "lblSide2"
        Me.lblSide2.Size = New System.Drawing.Size(66, 13)
        Me.lblSide2.TabIndex = 8
        Me.lblSide2.Text = "Radius (nm):"
        Me.lblSide2.Visible = False
        '
        'lblArea
        '
        Me.lblArea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArea.ForeColor = System.Drawing.Color.Navy
        Me.lblArea.Location = New System.Drawing.Point(309, 157)
        Me.lblArea.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(60, 20)
        Me.lblArea.TabIndex = 7
        Me.lblArea.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(239, 164)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 13)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "Area (sqnm):"
        '
        'txtSide1
        '
        Me.txtSide1.Location = New System.Drawing.Point(316, 28)
        Me.txtSide1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSide1.Name = "txtSide1"
        Me.txtSide1.Size = New System.Drawing.Size(56, 20)
        Me.txtSide1.TabIndex = 5
        Me.txtSide1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSide1.Visible = False
        '
        'lblSide1
        '
        Me.lblSide1.AutoSize = True
        Me.lblSide1.Location = New System.Drawing.Point(239, 30)
        Me.lblSide1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSide1.Name = "lblSide1"
        Me.lblSide1.Size = New System.Drawing.Size(66, 13)
        Me.lblSide1.TabIndex = 4
        Me.lblSide1.Text = "Radius (nm):"
        Me.lblSide1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(14, 61)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(210, 114)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'cmbShape
        '
        Me.cmbShape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShape.FormattingEnabled = True
        Me.cmbShape.Items.AddRange(New Object() {"Circle", "Rectangle", "Square", "Trapezoid", "Triangle"})
        Me.cmbShape.Location = New System.Drawing.Point(86, 24)
        Me.cmbShape.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbShape.Name = "cmbShape"
        Me.cmbShape.Size = New System.Drawing.Size(106, 21)
        Me.cmbShape.Sorted = True
        Me.cmbShape.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(11, 30)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(74, 13)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Select Shape:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnCalc)
        Me.TabPage2.Controls.Add(Me.btnCLear)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(427, 236)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Wind Vector"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(344, 209)
        Me.btnCalc.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(63, 24)
        Me.btnCalc.TabIndex = 8
        Me.btnCalc.Text = "Calculate"
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'btnCLear
        '
        Me.btnCLear.Location = New System.Drawing.Point(277, 209)
        Me.btnCLear.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCLear.Name = "btnCLear"
        Me.btnCLear.Size = New System.Drawing.Size(63, 24)
        Me.btnCLear.TabIndex = 7
        Me.btnCLear.Text = "Clear"
        Me.btnCLear.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblETI)
        Me.GroupBox2.Controls.Add(Me.lblGS)
        Me.GroupBox2.Controls.Add(Me.lblHdg)
        Me.GroupBox2.Controls.Add(Me.lblHWC)
        Me.GroupBox2.Controls.Add(Me.lblDrift)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Green
        Me.GroupBox2.Location = New System.Drawing.Point(212, 13)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(195, 191)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Results"
        '
        'lblETI
        '
        Me.lblETI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblETI.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblETI.ForeColor = System.Drawing.Color.Navy
        Me.lblETI.Location = New System.Drawing.Point(134, 154)
        Me.lblETI.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblETI.Name = "lblETI"
        Me.lblETI.Size = New System.Drawing.Size(46, 18)
        Me.lblETI.TabIndex = 9
        Me.lblETI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGS
        '
        Me.lblGS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGS.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGS.ForeColor = System.Drawing.Color.Navy
        Me.lblGS.Location = New System.Drawing.Point(134, 124)
        Me.lblGS.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGS.Name = "lblGS"
        Me.lblGS.Size = New System.Drawing.Size(46, 18)
        Me.lblGS.TabIndex = 8
        Me.lblGS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHdg
        '
        Me.lblHdg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHdg.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHdg.ForeColor = System.Drawing.Color.Navy
        Me.lblHdg.Location = New System.Drawing.Point(134, 93)
        Me.lblHdg.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHdg.Name = "lblHdg"
        Me.lblHdg.Size = New System.Drawing.Size(46, 18)
        Me.lblHdg.TabIndex = 7
        Me.lblHdg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHWC
        '
        Me.lblHWC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHWC.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHWC.ForeColor = System.Drawing.Color.Navy
        Me.lblHWC.Location = New System.Drawing.Point(134, 62)
        Me.lblHWC.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHWC.Name = "lblHWC"
        Me.lblHWC.Size = New System.Drawing.Size(46, 18)
        Me.lblHWC.TabIndex = 6
        Me.lblHWC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDrift
        '
        Me.lblDrift.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDrift.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrift.ForeColor = System.Drawing.Color.Navy
        Me.lblDrift.Location = New System.Drawing.Point(134, 31)
        Me.lblDrift.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDrift.Name = "lblDrift"
        Me.lblDrift.Size = New System.Drawing.Size(46, 18)
        Me.lblDrift.TabIndex = 5
        Me.lblDrift.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(10, 34)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Drift (Deg L/R):"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(10, 158)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "ETI (mins):"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(10, 65)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Head/Tail Wind (-/+ kts)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(10, 127)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Groundspeed (knots):"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(10, 96)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Heading (true):"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDist)
        Me.GroupBox1.Controls.Add(Me.txtTAS)
        Me.GroupBox1.Controls.Add(Me.txtTrack)
        Me.GroupBox1.Controls.Add(Me.txtWS)
        Me.GroupBox1.Controls.Add(Me.txtWD)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(195, 191)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Required Data"
        '
        'txtDist
        '
        Me.txtDist.Location = New System.Drawing.Point(134, 154)
        Me.txtDist.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDist.MaxLength = 7
        Me.txtDist.Name = "txtDist"
        Me.txtDist.Size = New System.Drawing.Size(47, 20)
        Me.txtDist.TabIndex = 9
        Me.txtDist.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTAS
        '
        Me.txtTAS.Location = New System.Drawing.Point(134, 124)
        Me.txtTAS.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTAS.MaxLength = 5
        Me.txtTAS.Name = "txtTAS"
        Me.txtTAS.Size = New System.Drawing.Size(47, 20)
        Me.txtTAS.TabIndex = 8
        Me.txtTAS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTrack
        '
        Me.txtTrack.Location = New System.Drawing.Point(134, 93)
        Me.txtTrack.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTrack.MaxLength = 3
        Me.txtTrack.Name = "txtTrack"
        Me.txtTrack.Size = New System.Drawing.Size(47, 20)
        Me.txtTrack.TabIndex = 7
        Me.txtTrack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWS
        '
        Me.txtWS.Location = New System.Drawing.Point(134, 62)
        Me.txtWS.Margin = New System.Windows.Forms.Padding(2)
        Me.txtWS.MaxLength = 5
        Me.txtWS.Name = "txtWS"
        Me.txtWS.Size = New System.Drawing.Size(47, 20)
        Me.txtWS.TabIndex = 6
        Me.txtWS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWD
        '
        Me.txtWD.Location = New System.Drawing.Point(134, 31)
        Me.txtWD.Margin = New System.Windows.Forms.Padding(2)
        Me.txtWD.MaxLength = 3
        Me.txtWD.Name = "txtWD"
        Me.txtWD.Size = New System.Drawing.Size(47, 20)
        Me.txtWD.TabIndex = 5
        Me.txtWD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(10, 34)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Wind Direction (true):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(10, 158)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Distance (nm):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(10, 65)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Wind Speed (knots):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(10, 127)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "TAS (knots):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(10, 96)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Track (true):"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnCalcAlt)
        Me.TabPage4.Controls.Add(Me.Button3)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage4.Size = New System.Drawing.Size(427, 236)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Altimetry"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btnCalcAlt
        '
        Me.btnCalcAlt.Location = New System.Drawing.Point(344, 209)
        Me.btnCalcAlt.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalcAlt.Name = "btnCalcAlt"
        Me.btnCalcAlt.Size = New System.Drawing.Size(63, 24)
        Me.btnCalcAlt.TabIndex = 12
        Me.btnCalcAlt.Text = "Calculate"
        Me.btnCalcAlt.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(277, 209)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(63, 24)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Clear"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnTOD)
        Me.GroupBox4.Controls.Add(Me.btnPH)
        Me.GroupBox4.Controls.Add(Me.grpTOD)
        Me.GroupBox4.Controls.Add(Me.grpPH)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 15)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Size = New System.Drawing.Size(394, 188)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'btnTOD
        '
        Me.btnTOD.Location = New System.Drawing.Point(38, 77)
        Me.btnTOD.Margin = New System.Windows.Forms.Padding(2)
        Me.btnTOD.Name = "btnTOD"
        Me.btnTOD.Size = New System.Drawing.Size(92, 41)
        Me.btnTOD.TabIndex = 13
        Me.btnTOD.Text = "Descent Point / Profile"
        Me.btnTOD.UseVisualStyleBackColor = True
        '
        'btnPH
        '
        Me.btnPH.Location = New System.Drawing.Point(38, 24)
        Me.btnPH.Margin = New System.Windows.Forms.Padding(2)
        Me.btnPH.Name = "btnPH"
        Me.btnPH.Size = New System.Drawing.Size(92, 41)
        Me.btnPH.TabIndex = 12
        Me.btnPH.Text = "Pressure / Density Height"
        Me.btnPH.UseVisualStyleBackColor = True
        '
        'grpTOD
        '
        Me.grpTOD.Controls.Add(Me.cmbTOD)
        Me.grpTOD.Controls.Add(Me.lblFPM)
        Me.grpTOD.Controls.Add(Me.Label34)
        Me.grpTOD.Controls.Add(Me.Label33)
        Me.grpTOD.Controls.Add(Me.Label31)
        Me.grpTOD.Controls.Add(Me.lblDEG)
        Me.grpTOD.Controls.Add(Me.lblTOD2)
        Me.grpTOD.Controls.Add(Me.lblProfile)
        Me.grpTOD.Controls.Add(Me.txtTOD4)
        Me.grpTOD.Controls.Add(Me.lblTODnm)
        Me.grpTOD.Controls.Add(Me.lblTOD)
        Me.grpTOD.Controls.Add(Me.Label27)
        Me.grpTOD.Controls.Add(Me.lblTODP)
        Me.grpTOD.Controls.Add(Me.txtTOD3)
        Me.grpTOD.Controls.Add(Me.txtTOD2)
        Me.grpTOD.Controls.Add(Me.txtTOD1)
        Me.grpTOD.Controls.Add(Me.Label26)
        Me.grpTOD.Controls.Add(Me.Label24)
        Me.grpTOD.Controls.Add(Me.Label14)
        Me.grpTOD.ForeColor = System.Drawing.Color.Navy
        Me.grpTOD.Location = New System.Drawing.Point(172, 4)
        Me.grpTOD.Margin = New System.Windows.Forms.Padding(2)
        Me.grpTOD.Name = "grpTOD"
        Me.grpTOD.Padding = New System.Windows.Forms.Padding(2)
        Me.grpTOD.Size = New System.Drawing.Size(197, 179)
        Me.grpTOD.TabIndex = 11
        Me.grpTOD.TabStop = False
        Me.grpTOD.Visible = False
        '
        'cmbTOD
        '
        Me.cmbTOD.FormattingEnabled = True
        Me.cmbTOD.Items.AddRange(New Object() {"Rate of Descent:", "Descent Profile:", "Descent Point:"})
        Me.cmbTOD.Location = New System.Drawing.Point(10, 98)
        Me.cmbTOD.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbTOD.Name = "cmbTOD"
        Me.cmbTOD.Size = New System.Drawing.Size(104, 21)
        Me.cmbTOD.TabIndex = 24
        Me.cmbTOD.Text = "Rate of Descent:"
        '
        'lblFPM
        '
        Me.lblFPM.AutoSize = True
        Me.lblFPM.Cursor = System.Windows.Forms.Cursors.Help
        Me.lblFPM.ForeColor = System.Drawing.Color.Black
        Me.lblFPM.Location = New System.Drawing.Point(171, 102)
        Me.lblFPM.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFPM.Name = "lblFPM"
        Me.lblFPM.Size = New System.Drawing.Size(24, 13)
        Me.lblFPM.TabIndex = 23
        Me.lblFPM.Text = "fpm"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(170, 75)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(21, 13)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "kts"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(172, 47)
        Me.Label33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(13, 13)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "ft"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(172, 20)
        Me.Label31.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(13, 13)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "ft"
        '
        'lblDEG
        '
        Me.lblDEG.AutoSize = True
        Me.lblDEG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDEG.Location = New System.Drawing.Point(171, 158)
        Me.lblDEG.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDEG.Name = "lblDEG"
        Me.lblDEG.Size = New System.Drawing.Size(25, 13)
        Me.lblDEG.TabIndex = 19
        Me.lblDEG.Text = "deg"
        '
        'lblTOD2
        '
        Me.lblTOD2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTOD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOD2.ForeColor = System.Drawing.Color.Navy
        Me.lblTOD2.Location = New System.Drawing.Point(131, 156)
        Me.lblTOD2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTOD2.Name = "lblTOD2"
        Me.lblTOD2.Size = New System.Drawing.Size(35, 16)
        Me.lblTOD2.TabIndex = 18
        Me.lblTOD2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProfile
        '
        Me.lblProfile.AutoSize = True
        Me.lblProfile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblProfile.Location = New System.Drawing.Point(9, 158)
        Me.lblProfile.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblProfile.Name = "lblProfile"
        Me.lblProfile.Size = New System.Drawing.Size(82, 13)
        Me.lblProfile.TabIndex = 17
        Me.lblProfile.Text = "Descent Profile:"
        '
        'txtTOD4
        '
        Me.txtTOD4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTOD4.ForeColor = System.Drawing.Color.Black
        Me.txtTOD4.Location = New System.Drawing.Point(119, 98)
        Me.txtTOD4.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTOD4.Name = "txtTOD4"
        Me.txtTOD4.Size = New System.Drawing.Size(50, 20)
        Me.txtTOD4.TabIndex = 16
        Me.txtTOD4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTODnm
        '
        Me.lblTODnm.AutoSize = True
        Me.lblTODnm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTODnm.Location = New System.Drawing.Point(170, 134)
        Me.lblTODnm.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTODnm.Name = "lblTODnm"
        Me.lblTODnm.Size = New System.Drawing.Size(21, 13)
        Me.lblTODnm.TabIndex = 15
        Me.lblTODnm.Text = "nm"
        '
        'lblTOD
        '
        Me.lblTOD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTOD.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOD.ForeColor = System.Drawing.Color.Navy
        Me.lblTOD.Location = New System.Drawing.Point(131, 132)
        Me.lblTOD.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTOD.Name = "lblTOD"
        Me.lblTOD.Size = New System.Drawing.Size(35, 16)
        Me.lblTOD.TabIndex = 11
        Me.lblTOD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.Location = New System.Drawing.Point(19, 127)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(150, 1)
        Me.Label27.TabIndex = 14
        '
        'lblTODP
        '
        Me.lblTODP.AutoSize = True
        Me.lblTODP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTODP.Location = New System.Drawing.Point(8, 134)
        Me.lblTODP.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTODP.Name = "lblTODP"
        Me.lblTODP.Size = New System.Drawing.Size(111, 13)
        Me.lblTODP.TabIndex = 10
        Me.lblTODP.Text = "Top of Descent Point:"
        '
        'txtTOD3
        '
        Me.txtTOD3.ForeColor = System.Drawing.Color.Black
        Me.txtTOD3.Location = New System.Drawing.Point(119, 71)
        Me.txtTOD3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTOD3.Name = "txtTOD3"
        Me.txtTOD3.Size = New System.Drawing.Size(50, 20)
        Me.txtTOD3.TabIndex = 12
        Me.txtTOD3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTOD2
        '
        Me.txtTOD2.ForeColor = System.Drawing.Color.Black
        Me.txtTOD2.Location = New System.Drawing.Point(119, 43)
        Me.txtTOD2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTOD2.Name = "txtTOD2"
        Me.txtTOD2.Size = New System.Drawing.Size(50, 20)
        Me.txtTOD2.TabIndex = 11
        Me.txtTOD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTOD1
        '
        Me.txtTOD1.ForeColor = System.Drawing.Color.Black
        Me.txtTOD1.Location = New System.Drawing.Point(119, 15)
        Me.txtTOD1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTOD1.Name = "txtTOD1"
        Me.txtTOD1.Size = New System.Drawing.Size(50, 20)
        Me.txtTOD1.TabIndex = 10
        Me.txtTOD1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(8, 75)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(106, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "TAS / Groundspeed:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(8, 47)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(88, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Descent Altitude:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(8, 20)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Cruise Altitude:"
        '
        'grpPH
        '
        Me.grpPH.Controls.Add(Me.Label16)
        Me.grpPH.Controls.Add(Me.lblDH)
        Me.grpPH.Controls.Add(Me.Label17)
        Me.grpPH.Controls.Add(Me.txtOAT)
        Me.grpPH.Controls.Add(Me.lblPH)
        Me.grpPH.Controls.Add(Me.Label19)
        Me.grpPH.Controls.Add(Me.Label18)
        Me.grpPH.Controls.Add(Me.txtAlt)
        Me.grpPH.Controls.Add(Me.Label21)
        Me.grpPH.Controls.Add(Me.Label20)
        Me.grpPH.Controls.Add(Me.txtQNH)
        Me.grpPH.ForeColor = System.Drawing.Color.Navy
        Me.grpPH.Location = New System.Drawing.Point(172, 4)
        Me.grpPH.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPH.Name = "grpPH"
        Me.grpPH.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPH.Size = New System.Drawing.Size(195, 179)
        Me.grpPH.TabIndex = 10
        Me.grpPH.TabStop = False
        Me.grpPH.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(4, 48)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(115, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Elevation / Altitude (ft):"
        '
        'lblDH
        '
        Me.lblDH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDH.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDH.ForeColor = System.Drawing.Color.Navy
        Me.lblDH.Location = New System.Drawing.Point(125, 146)
        Me.lblDH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDH.Name = "lblDH"
        Me.lblDH.Size = New System.Drawing.Size(48, 16)
        Me.lblDH.TabIndex = 9
        Me.lblDH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(4, 20)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "QNH (hPa):"
        '
        'txtOAT
        '
        Me.txtOAT.ForeColor = System.Drawing.Color.Black
        Me.txtOAT.Location = New System.Drawing.Point(125, 76)
        Me.txtOAT.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOAT.Name = "txtOAT"
        Me.txtOAT.Size = New System.Drawing.Size(50, 20)
        Me.txtOAT.TabIndex = 4
        Me.txtOAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPH
        '
        Me.lblPH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPH.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPH.ForeColor = System.Drawing.Color.Navy
        Me.lblPH.Location = New System.Drawing.Point(126, 120)
        Me.lblPH.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPH.Name = "lblPH"
        Me.lblPH.Size = New System.Drawing.Size(48, 16)
        Me.lblPH.TabIndex = 8
        Me.lblPH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(4, 124)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(85, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Pressure Height:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(4, 80)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(107, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Outside Air Temp (C):"
        '
        'txtAlt
        '
        Me.txtAlt.ForeColor = System.Drawing.Color.Black
        Me.txtAlt.Location = New System.Drawing.Point(125, 46)
        Me.txtAlt.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAlt.Name = "txtAlt"
        Me.txtAlt.Size = New System.Drawing.Size(50, 20)
        Me.txtAlt.TabIndex = 3
        Me.txtAlt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Location = New System.Drawing.Point(5, 108)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(172, 1)
        Me.Label21.TabIndex = 7
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(4, 150)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(79, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Density Height:"
        '
        'txtQNH
        '
        Me.txtQNH.ForeColor = System.Drawing.Color.Black
        Me.txtQNH.Location = New System.Drawing.Point(125, 15)
        Me.txtQNH.Margin = New System.Windows.Forms.Padding(2)
        Me.txtQNH.Name = "txtQNH"
        Me.txtQNH.Size = New System.Drawing.Size(50, 20)
        Me.txtQNH.TabIndex = 2
        Me.txtQNH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btnCalcVHF)
        Me.TabPage5.Controls.Add(Me.Button4)
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage5.Size = New System.Drawing.Size(427, 236)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "VHF Radius"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btnCalcVHF
        '
        Me.btnCalcVHF.Location = New System.Drawing.Point(344, 209)
        Me.btnCalcVHF.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalcVHF.Name = "btnCalcVHF"
        Me.btnCalcVHF.Size = New System.Drawing.Size(63, 24)
        Me.btnCalcVHF.TabIndex = 8
        Me.btnCalcVHF.Text = "Calculate"
        Me.btnCalcVHF.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(277, 209)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(63, 24)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Clear"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblLOSRange)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.txtLOS2)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.lblVHF1)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.txtLOS1)
        Me.GroupBox5.Controls.Add(Me.lblVHFArea)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.txtHR1)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Location = New System.Drawing.Point(13, 16)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Size = New System.Drawing.Size(394, 187)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'lblLOSRange
        '
        Me.lblLOSRange.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLOSRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLOSRange.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLOSRange.Location = New System.Drawing.Point(307, 150)
        Me.lblLOSRange.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLOSRange.Name = "lblLOSRange"
        Me.lblLOSRange.Size = New System.Drawing.Size(53, 20)
        Me.lblLOSRange.TabIndex = 22
        Me.lblLOSRange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(218, 157)
        Me.Label38.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(89, 13)
        Me.Label38.TabIndex = 21
        Me.Label38.Text = "LOS Range (nm):"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(9, 157)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(144, 13)
        Me.Label37.TabIndex = 20
        Me.Label37.Text = "Station 2 Antenna Height (ft):"
        '
        'txtLOS2
        '
        Me.txtLOS2.Location = New System.Drawing.Point(156, 154)
        Me.txtLOS2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLOS2.Name = "txtLOS2"
        Me.txtLOS2.Size = New System.Drawing.Size(43, 20)
        Me.txtLOS2.TabIndex = 7
        Me.txtLOS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Navy
        Me.Label36.Location = New System.Drawing.Point(9, 104)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(242, 13)
        Me.Label36.TabIndex = 18
        Me.Label36.Text = "Line of Sight Range Between Two Radio Stations"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Navy
        Me.Label35.Location = New System.Drawing.Point(9, 15)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(79, 13)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "Hearing Report"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(9, 132)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(144, 13)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "Station 1 Antenna Height (ft):"
        '
        'lblVHF1
        '
        Me.lblVHF1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVHF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVHF1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVHF1.Location = New System.Drawing.Point(307, 35)
        Me.lblVHF1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblVHF1.Name = "lblVHF1"
        Me.lblVHF1.Size = New System.Drawing.Size(53, 20)
        Me.lblVHF1.TabIndex = 14
        Me.lblVHF1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(208, 41)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(101, 13)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Range Radius (nm):"
        '
        'txtLOS1
        '
        Me.txtLOS1.Location = New System.Drawing.Point(156, 129)
        Me.txtLOS1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLOS1.Name = "txtLOS1"
        Me.txtLOS1.Size = New System.Drawing.Size(43, 20)
        Me.txtLOS1.TabIndex = 6
        Me.txtLOS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblVHFArea
        '
        Me.lblVHFArea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVHFArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVHFArea.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVHFArea.Location = New System.Drawing.Point(307, 65)
        Me.lblVHFArea.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblVHFArea.Name = "lblVHFArea"
        Me.lblVHFArea.Size = New System.Drawing.Size(53, 20)
        Me.lblVHFArea.TabIndex = 7
        Me.lblVHFArea.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(239, 72)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(66, 13)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Area (sqnm):"
        '
        'txtHR1
        '
        Me.txtHR1.Location = New System.Drawing.Point(152, 38)
        Me.txtHR1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHR1.Name = "txtHR1"
        Me.txtHR1.Size = New System.Drawing.Size(43, 20)
        Me.txtHR1.TabIndex = 5
        Me.txtHR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(9, 41)
        Me.Label32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(131, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Reporting Unit Altitude (ft):"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.btnCalcATVS)
        Me.TabPage6.Controls.Add(Me.btnClearATVS)
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage6.Size = New System.Drawing.Size(427, 236)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "ATVS"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'btnCalcATVS
        '
        Me.btnCalcATVS.Enabled = False
        Me.btnCalcATVS.Location = New System.Drawing.Point(344, 207)
        Me.btnCalcATVS.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalcATVS.Name = "btnCalcATVS"
        Me.btnCalcATVS.Size = New System.Drawing.Size(63, 24)
        Me.btnCalcATVS.TabIndex = 14
        Me.btnCalcATVS.Text = "Calculate"
        Me.btnCalcATVS.UseVisualStyleBackColor = True
        '
        'btnClearATVS
        '
        Me.btnClearATVS.Location = New System.Drawing.Point(277, 207)
        Me.btnClearATVS.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearATVS.Name = "btnClearATVS"
        Me.btnClearATVS.Size = New System.Drawing.Size(63, 24)
        Me.btnClearATVS.TabIndex = 13
        Me.btnClearATVS.Text = "Clear"
        Me.btnClearATVS.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.grpCreep)
        Me.GroupBox6.Controls.Add(Me.btnCreep)
        Me.GroupBox6.Controls.Add(Me.grpEffHrs)
        Me.GroupBox6.Controls.Add(Me.btnEffHrs)
        Me.GroupBox6.Controls.Add(Me.grpATVS)
        Me.GroupBox6.Controls.Add(Me.btnATVS)
        Me.GroupBox6.Location = New System.Drawing.Point(13, 15)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox6.Size = New System.Drawing.Size(394, 187)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        '
        'grpCreep
        '
        Me.grpCreep.Controls.Add(Me.txtCreepL)
        Me.grpCreep.Controls.Add(Me.txtCreepS)
        Me.grpCreep.Controls.Add(Me.txtCreepV)
        Me.grpCreep.Controls.Add(Me.lblCreep)
        Me.grpCreep.Controls.Add(Me.Label62)
        Me.grpCreep.Controls.Add(Me.Label65)
        Me.grpCreep.Controls.Add(Me.Label66)
        Me.grpCreep.Controls.Add(Me.Label67)
        Me.grpCreep.Controls.Add(Me.Label68)
        Me.grpCreep.ForeColor = System.Drawing.Color.Navy
        Me.grpCreep.Location = New System.Drawing.Point(172, 7)
        Me.grpCreep.Margin = New System.Windows.Forms.Padding(2)
        Me.grpCreep.Name = "grpCreep"
        Me.grpCreep.Padding = New System.Windows.Forms.Padding(2)
        Me.grpCreep.Size = New System.Drawing.Size(195, 174)
        Me.grpCreep.TabIndex = 36
        Me.grpCreep.TabStop = False
        Me.grpCreep.Visible = False
        '
        'txtCreepL
        '
        Me.txtCreepL.Location = New System.Drawing.Point(151, 53)
        Me.txtCreepL.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCreepL.Name = "txtCreepL"
        Me.txtCreepL.Size = New System.Drawing.Size(38, 20)
        Me.txtCreepL.TabIndex = 20
        Me.txtCreepL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCreepS
        '
        Me.txtCreepS.Location = New System.Drawing.Point(151, 84)
        Me.txtCreepS.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCreepS.Name = "txtCreepS"
        Me.txtCreepS.Size = New System.Drawing.Size(38, 20)
        Me.txtCreepS.TabIndex = 21
        Me.txtCreepS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCreepV
        '
        Me.txtCreepV.Location = New System.Drawing.Point(151, 20)
        Me.txtCreepV.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCreepV.Name = "txtCreepV"
        Me.txtCreepV.Size = New System.Drawing.Size(38, 20)
        Me.txtCreepV.TabIndex = 19
        Me.txtCreepV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCreep
        '
        Me.lblCreep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCreep.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreep.ForeColor = System.Drawing.Color.Navy
        Me.lblCreep.Location = New System.Drawing.Point(151, 138)
        Me.lblCreep.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCreep.Name = "lblCreep"
        Me.lblCreep.Size = New System.Drawing.Size(37, 16)
        Me.lblCreep.TabIndex = 17
        Me.lblCreep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(9, 140)
        Me.Label62.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(113, 13)
        Me.Label62.TabIndex = 16
        Me.Label62.Text = "Rate of Creep (nm/hr):"
        '
        'Label65
        '
        Me.Label65.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label65.Location = New System.Drawing.Point(22, 120)
        Me.Label65.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(150, 1)
        Me.Label65.TabIndex = 15
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(9, 88)
        Me.Label66.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(103, 13)
        Me.Label66.TabIndex = 2
        Me.Label66.Text = "Track Spacing (nm):"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.Black
        Me.Label67.Location = New System.Drawing.Point(9, 55)
        Me.Label67.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(124, 13)
        Me.Label67.TabIndex = 1
        Me.Label67.Text = "Length Search Leg (nm):"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.ForeColor = System.Drawing.Color.Black
        Me.Label68.Location = New System.Drawing.Point(9, 21)
        Me.Label68.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(113, 13)
        Me.Label68.TabIndex = 0
        Me.Label68.Text = "Search Speed (knots):"
        '
        'btnCreep
        '
        Me.btnCreep.Location = New System.Drawing.Point(38, 128)
        Me.btnCreep.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCreep.Name = "btnCreep"
        Me.btnCreep.Size = New System.Drawing.Size(92, 41)
        Me.btnCreep.TabIndex = 35
        Me.btnCreep.Text = "Rate of Creep"
        Me.btnCreep.UseVisualStyleBackColor = True
        '
        'grpEffHrs
        '
        Me.grpEffHrs.Controls.Add(Me.txtEffEqiv)
        Me.grpEffHrs.Controls.Add(Me.txtEffHr)
        Me.grpEffHrs.Controls.Add(Me.txtEffV)
        Me.grpEffHrs.Controls.Add(Me.lblEffSrchHrs)
        Me.grpEffHrs.Controls.Add(Me.Label55)
        Me.grpEffHrs.Controls.Add(Me.Label56)
        Me.grpEffHrs.Controls.Add(Me.Label57)
        Me.grpEffHrs.Controls.Add(Me.Label58)
        Me.grpEffHrs.Controls.Add(Me.Label59)
        Me.grpEffHrs.ForeColor = System.Drawing.Color.Navy
        Me.grpEffHrs.Location = New System.Drawing.Point(172, 4)
        Me.grpEffHrs.Margin = New System.Windows.Forms.Padding(2)
        Me.grpEffHrs.Name = "grpEffHrs"
        Me.grpEffHrs.Padding = New System.Windows.Forms.Padding(2)
        Me.grpEffHrs.Size = New System.Drawing.Size(195, 175)
        Me.grpEffHrs.TabIndex = 34
        Me.grpEffHrs.TabStop = False
        Me.grpEffHrs.Visible = False
        '
        'txtEffEqiv
        '
        Me.txtEffEqiv.Location = New System.Drawing.Point(151, 84)
        Me.txtEffEqiv.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEffEqiv.Name = "txtEffEqiv"
        Me.txtEffEqiv.Size = New System.Drawing.Size(38, 20)
        Me.txtEffEqiv.TabIndex = 21
        Me.txtEffEqiv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEffHr
        '
        Me.txtEffHr.Location = New System.Drawing.Point(151, 53)
        Me.txtEffHr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEffHr.Name = "txtEffHr"
        Me.txtEffHr.Size = New System.Drawing.Size(38, 20)
        Me.txtEffHr.TabIndex = 20
        Me.txtEffHr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEffV
        '
        Me.txtEffV.Location = New System.Drawing.Point(151, 20)
        Me.txtEffV.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEffV.Name = "txtEffV"
        Me.txtEffV.Size = New System.Drawing.Size(38, 20)
        Me.txtEffV.TabIndex = 19
        Me.txtEffV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEffSrchHrs
        '
        Me.lblEffSrchHrs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEffSrchHrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEffSrchHrs.ForeColor = System.Drawing.Color.Navy
        Me.lblEffSrchHrs.Location = New System.Drawing.Point(151, 138)
        Me.lblEffSrchHrs.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblEffSrchHrs.Name = "lblEffSrchHrs"
        Me.lblEffSrchHrs.Size = New System.Drawing.Size(37, 16)
        Me.lblEffSrchHrs.TabIndex = 17
        Me.lblEffSrchHrs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(9, 140)
        Me.Label55.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(120, 13)
        Me.Label55.TabIndex = 16
        Me.Label55.Text = "Effective Search Hours:"
        '
        'Label56
        '
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label56.Location = New System.Drawing.Point(22, 120)
        Me.Label56.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(150, 1)
        Me.Label56.TabIndex = 15
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(9, 88)
        Me.Label57.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(131, 13)
        Me.Label57.TabIndex = 2
        Me.Label57.Text = "Search Speed Equivalent:"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(9, 55)
        Me.Label58.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(121, 13)
        Me.Label58.TabIndex = 1
        Me.Label58.Text = "Search Hours Available:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(9, 21)
        Me.Label59.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(134, 13)
        Me.Label59.TabIndex = 0
        Me.Label59.Text = "Actual Search Speed (kts):"
        '
        'btnEffHrs
        '
        Me.btnEffHrs.Location = New System.Drawing.Point(38, 77)
        Me.btnEffHrs.Margin = New System.Windows.Forms.Padding(2)
        Me.btnEffHrs.Name = "btnEffHrs"
        Me.btnEffHrs.Size = New System.Drawing.Size(92, 41)
        Me.btnEffHrs.TabIndex = 29
        Me.btnEffHrs.Text = "Effective " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Search Hours"
        Me.btnEffHrs.UseVisualStyleBackColor = True
        '
        'grpATVS
        '
        Me.grpATVS.Controls.Add(Me.lblS)
        Me.grpATVS.Controls.Add(Me.lblT)
        Me.grpATVS.Controls.Add(Me.txtT)
        Me.grpATVS.Controls.Add(Me.lblV)
        Me.grpATVS.Controls.Add(Me.lblA)
        Me.grpATVS.Controls.Add(Me.txtS)
        Me.grpATVS.Controls.Add(Me.txtV)
        Me.grpATVS.Controls.Add(Me.txtA)
        Me.grpATVS.Controls.Add(Me.Label28)
        Me.grpATVS.Controls.Add(Me.Label39)
        Me.grpATVS.Controls.Add(Me.Label40)
        Me.grpATVS.Controls.Add(Me.Label41)
        Me.grpATVS.Controls.Add(Me.cmbATVS)
        Me.grpATVS.ForeColor = System.Drawing.Color.Navy
        Me.grpATVS.Location = New System.Drawing.Point(172, 4)
        Me.grpATVS.Margin = New System.Windows.Forms.Padding(2)
        Me.grpATVS.Name = "grpATVS"
        Me.grpATVS.Padding = New System.Windows.Forms.Padding(2)
        Me.grpATVS.Size = New System.Drawing.Size(195, 179)
        Me.grpATVS.TabIndex = 26
        Me.grpATVS.TabStop = False
        Me.grpATVS.Visible = False
        '
        'lblS
        '
        Me.lblS.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblS.Location = New System.Drawing.Point(110, 147)
        Me.lblS.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblS.Name = "lblS"
        Me.lblS.Size = New System.Drawing.Size(56, 18)
        Me.lblS.TabIndex = 20
        Me.lblS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblS.Visible = False
        '
        'lblT
        '
        Me.lblT.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT.Location = New System.Drawing.Point(110, 84)
        Me.lblT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblT.Name = "lblT"
        Me.lblT.Size = New System.Drawing.Size(56, 18)
        Me.lblT.TabIndex = 18
        Me.lblT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblT.Visible = False
        '
        'txtT
        '
        Me.txtT.BackColor = System.Drawing.SystemColors.Window
        Me.txtT.Enabled = False
        Me.txtT.Location = New System.Drawing.Point(110, 84)
        Me.txtT.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT.Name = "txtT"
        Me.txtT.Size = New System.Drawing.Size(57, 20)
        Me.txtT.TabIndex = 22
        Me.txtT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblV
        '
        Me.lblV.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblV.Location = New System.Drawing.Point(110, 116)
        Me.lblV.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblV.Name = "lblV"
        Me.lblV.Size = New System.Drawing.Size(56, 18)
        Me.lblV.TabIndex = 19
        Me.lblV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblV.Visible = False
        '
        'lblA
        '
        Me.lblA.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA.Location = New System.Drawing.Point(110, 52)
        Me.lblA.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(56, 18)
        Me.lblA.TabIndex = 17
        Me.lblA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblA.Visible = False
        '
        'txtS
        '
        Me.txtS.BackColor = System.Drawing.SystemColors.Window
        Me.txtS.Enabled = False
        Me.txtS.Location = New System.Drawing.Point(110, 147)
        Me.txtS.Margin = New System.Windows.Forms.Padding(2)
        Me.txtS.Name = "txtS"
        Me.txtS.Size = New System.Drawing.Size(57, 20)
        Me.txtS.TabIndex = 24
        Me.txtS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtV
        '
        Me.txtV.BackColor = System.Drawing.SystemColors.Window
        Me.txtV.Enabled = False
        Me.txtV.Location = New System.Drawing.Point(110, 116)
        Me.txtV.Margin = New System.Windows.Forms.Padding(2)
        Me.txtV.Name = "txtV"
        Me.txtV.Size = New System.Drawing.Size(57, 20)
        Me.txtV.TabIndex = 23
        Me.txtV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtA
        '
        Me.txtA.BackColor = System.Drawing.SystemColors.Window
        Me.txtA.Enabled = False
        Me.txtA.Location = New System.Drawing.Point(110, 52)
        Me.txtA.Margin = New System.Windows.Forms.Padding(2)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(57, 20)
        Me.txtA.TabIndex = 21
        Me.txtA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(30, 147)
        Me.Label28.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(75, 19)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "Spacing (nm):"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(30, 115)
        Me.Label39.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(75, 19)
        Me.Label39.TabIndex = 15
        Me.Label39.Text = "Velocity (kts):"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(30, 84)
        Me.Label40.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(75, 19)
        Me.Label40.TabIndex = 14
        Me.Label40.Text = "Time (hrs):"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(30, 52)
        Me.Label41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(75, 19)
        Me.Label41.TabIndex = 12
        Me.Label41.Text = "Area (sqnm):"
        '
        'cmbATVS
        '
        Me.cmbATVS.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbATVS.FormattingEnabled = True
        Me.cmbATVS.Items.AddRange(New Object() {"Search Area Coverage", "Search Time Required", "Search Speed Required", "Track Spacing Required"})
        Me.cmbATVS.Location = New System.Drawing.Point(32, 13)
        Me.cmbATVS.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbATVS.Name = "cmbATVS"
        Me.cmbATVS.Size = New System.Drawing.Size(134, 21)
        Me.cmbATVS.TabIndex = 13
        Me.cmbATVS.Text = "Select Calculation Type"
        '
        'btnATVS
        '
        Me.btnATVS.Location = New System.Drawing.Point(38, 24)
        Me.btnATVS.Margin = New System.Windows.Forms.Padding(2)
        Me.btnATVS.Name = "btnATVS"
        Me.btnATVS.Size = New System.Drawing.Size(92, 41)
        Me.btnATVS.TabIndex = 0
        Me.btnATVS.Text = "ATVS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Basic)"
        Me.btnATVS.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.btnCalcMisc)
        Me.TabPage7.Controls.Add(Me.btnClrMisc)
        Me.TabPage7.Controls.Add(Me.GroupBox7)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage7.Size = New System.Drawing.Size(427, 236)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Misc"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'btnCalcMisc
        '
        Me.btnCalcMisc.Location = New System.Drawing.Point(344, 207)
        Me.btnCalcMisc.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalcMisc.Name = "btnCalcMisc"
        Me.btnCalcMisc.Size = New System.Drawing.Size(63, 24)
        Me.btnCalcMisc.TabIndex = 16
        Me.btnCalcMisc.Text = "Calculate"
        Me.btnCalcMisc.UseVisualStyleBackColor = True
        '
        'btnClrMisc
        '
        Me.btnClrMisc.Location = New System.Drawing.Point(277, 207)
        Me.btnClrMisc.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClrMisc.Name = "btnClrMisc"
        Me.btnClrMisc.Size = New System.Drawing.Size(63, 24)
        Me.btnClrMisc.TabIndex = 15
        Me.btnClrMisc.Text = "Clear"
        Me.btnClrMisc.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.grpHzn)
        Me.GroupBox7.Controls.Add(Me.btnCCL)
        Me.GroupBox7.Controls.Add(Me.btnTurn)
        Me.GroupBox7.Controls.Add(Me.grpCCL)
        Me.GroupBox7.Controls.Add(Me.grpTurn)
        Me.GroupBox7.Controls.Add(Me.btnHorizon)
        Me.GroupBox7.Location = New System.Drawing.Point(13, 15)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox7.Size = New System.Drawing.Size(394, 187)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        '
        'grpHzn
        '
        Me.grpHzn.Controls.Add(Me.lblHznKm)
        Me.grpHzn.Controls.Add(Me.Label63)
        Me.grpHzn.Controls.Add(Me.txtHzn)
        Me.grpHzn.Controls.Add(Me.lblHznNm)
        Me.grpHzn.Controls.Add(Me.Label60)
        Me.grpHzn.Controls.Add(Me.Label61)
        Me.grpHzn.Controls.Add(Me.Label64)
        Me.grpHzn.ForeColor = System.Drawing.Color.Navy
        Me.grpHzn.Location = New System.Drawing.Point(172, 4)
        Me.grpHzn.Margin = New System.Windows.Forms.Padding(2)
        Me.grpHzn.Name = "grpHzn"
        Me.grpHzn.Padding = New System.Windows.Forms.Padding(2)
        Me.grpHzn.Size = New System.Drawing.Size(195, 179)
        Me.grpHzn.TabIndex = 34
        Me.grpHzn.TabStop = False
        Me.grpHzn.Visible = False
        '
        'lblHznKm
        '
        Me.lblHznKm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHznKm.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHznKm.ForeColor = System.Drawing.Color.Navy
        Me.lblHznKm.Location = New System.Drawing.Point(151, 141)
        Me.lblHznKm.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHznKm.Name = "lblHznKm"
        Me.lblHznKm.Size = New System.Drawing.Size(37, 16)
        Me.lblHznKm.TabIndex = 22
        Me.lblHznKm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(9, 142)
        Me.Label63.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(126, 13)
        Me.Label63.TabIndex = 21
        Me.Label63.Text = "Distance to Horizon (km):"
        '
        'txtHzn
        '
        Me.txtHzn.Location = New System.Drawing.Point(151, 40)
        Me.txtHzn.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHzn.Name = "txtHzn"
        Me.txtHzn.Size = New System.Drawing.Size(38, 20)
        Me.txtHzn.TabIndex = 20
        Me.txtHzn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHznNm
        '
        Me.lblHznNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHznNm.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHznNm.ForeColor = System.Drawing.Color.Navy
        Me.lblHznNm.Location = New System.Drawing.Point(151, 108)
        Me.lblHznNm.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHznNm.Name = "lblHznNm"
        Me.lblHznNm.Size = New System.Drawing.Size(37, 16)
        Me.lblHznNm.TabIndex = 17
        Me.lblHznNm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(9, 110)
        Me.Label60.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(126, 13)
        Me.Label60.TabIndex = 16
        Me.Label60.Text = "Distance to Horizon (nm):"
        '
        'Label61
        '
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label61.Location = New System.Drawing.Point(22, 88)
        Me.Label61.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(150, 1)
        Me.Label61.TabIndex = 15
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Location = New System.Drawing.Point(9, 44)
        Me.Label64.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(130, 13)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "Altitude of Observer (feet):"
        '
        'btnCCL
        '
        Me.btnCCL.Location = New System.Drawing.Point(38, 73)
        Me.btnCCL.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCCL.Name = "btnCCL"
        Me.btnCCL.Size = New System.Drawing.Size(92, 41)
        Me.btnCCL.TabIndex = 33
        Me.btnCCL.Text = "Coordinated Creeping Line"
        Me.btnCCL.UseVisualStyleBackColor = True
        '
        'btnTurn
        '
        Me.btnTurn.Location = New System.Drawing.Point(38, 21)
        Me.btnTurn.Margin = New System.Windows.Forms.Padding(2)
        Me.btnTurn.Name = "btnTurn"
        Me.btnTurn.Size = New System.Drawing.Size(92, 41)
        Me.btnTurn.TabIndex = 32
        Me.btnTurn.Text = "Rate / Radius of Turn"
        Me.btnTurn.UseVisualStyleBackColor = True
        '
        'grpCCL
        '
        Me.grpCCL.Controls.Add(Me.txtCCLS)
        Me.grpCCL.Controls.Add(Me.txtCCLleg)
        Me.grpCCL.Controls.Add(Me.txtCCLspeed)
        Me.grpCCL.Controls.Add(Me.lblCCLans)
        Me.grpCCL.Controls.Add(Me.Label53)
        Me.grpCCL.Controls.Add(Me.Label52)
        Me.grpCCL.Controls.Add(Me.Label51)
        Me.grpCCL.Controls.Add(Me.Label46)
        Me.grpCCL.Controls.Add(Me.Label43)
        Me.grpCCL.ForeColor = System.Drawing.Color.Navy
        Me.grpCCL.Location = New System.Drawing.Point(172, 4)
        Me.grpCCL.Margin = New System.Windows.Forms.Padding(2)
        Me.grpCCL.Name = "grpCCL"
        Me.grpCCL.Padding = New System.Windows.Forms.Padding(2)
        Me.grpCCL.Size = New System.Drawing.Size(195, 179)
        Me.grpCCL.TabIndex = 31
        Me.grpCCL.TabStop = False
        Me.grpCCL.Visible = False
        '
        'txtCCLS
        '
        Me.txtCCLS.Location = New System.Drawing.Point(151, 84)
        Me.txtCCLS.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCCLS.Name = "txtCCLS"
        Me.txtCCLS.Size = New System.Drawing.Size(38, 20)
        Me.txtCCLS.TabIndex = 21
        Me.txtCCLS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCCLleg
        '
        Me.txtCCLleg.Location = New System.Drawing.Point(151, 53)
        Me.txtCCLleg.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCCLleg.Name = "txtCCLleg"
        Me.txtCCLleg.Size = New System.Drawing.Size(38, 20)
        Me.txtCCLleg.TabIndex = 20
        Me.txtCCLleg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCCLspeed
        '
        Me.txtCCLspeed.Location = New System.Drawing.Point(151, 20)
        Me.txtCCLspeed.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCCLspeed.Name = "txtCCLspeed"
        Me.txtCCLspeed.Size = New System.Drawing.Size(38, 20)
        Me.txtCCLspeed.TabIndex = 19
        Me.txtCCLspeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCCLans
        '
        Me.lblCCLans.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCCLans.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCLans.ForeColor = System.Drawing.Color.Navy
        Me.lblCCLans.Location = New System.Drawing.Point(151, 138)
        Me.lblCCLans.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCCLans.Name = "lblCCLans"
        Me.lblCCLans.Size = New System.Drawing.Size(37, 16)
        Me.lblCCLans.TabIndex = 17
        Me.lblCCLans.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(9, 140)
        Me.Label53.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(134, 13)
        Me.Label53.TabIndex = 16
        Me.Label53.Text = "Required Ship Speed (kts):"
        '
        'Label52
        '
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label52.Location = New System.Drawing.Point(22, 120)
        Me.Label52.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(150, 1)
        Me.Label52.TabIndex = 15
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(9, 88)
        Me.Label51.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(103, 13)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "Track Spacing (nm):"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(9, 55)
        Me.Label46.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(124, 13)
        Me.Label46.TabIndex = 1
        Me.Label46.Text = "Length Search Leg (nm):"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(9, 21)
        Me.Label43.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(137, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Aircraft Search Speed (kts):"
        '
        'grpTurn
        '
        Me.grpTurn.Controls.Add(Me.Label42)
        Me.grpTurn.Controls.Add(Me.lblTurnRate)
        Me.grpTurn.Controls.Add(Me.Label44)
        Me.grpTurn.Controls.Add(Me.Label45)
        Me.grpTurn.Controls.Add(Me.lblTurnRad)
        Me.grpTurn.Controls.Add(Me.Label47)
        Me.grpTurn.Controls.Add(Me.Label48)
        Me.grpTurn.Controls.Add(Me.txtTurnTAS)
        Me.grpTurn.Controls.Add(Me.txtAOB)
        Me.grpTurn.Controls.Add(Me.Label49)
        Me.grpTurn.Controls.Add(Me.Label50)
        Me.grpTurn.ForeColor = System.Drawing.Color.Navy
        Me.grpTurn.Location = New System.Drawing.Point(172, 4)
        Me.grpTurn.Margin = New System.Windows.Forms.Padding(2)
        Me.grpTurn.Name = "grpTurn"
        Me.grpTurn.Padding = New System.Windows.Forms.Padding(2)
        Me.grpTurn.Size = New System.Drawing.Size(195, 179)
        Me.grpTurn.TabIndex = 30
        Me.grpTurn.TabStop = False
        Me.grpTurn.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(151, 153)
        Me.Label42.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(47, 13)
        Me.Label42.TabIndex = 19
        Me.Label42.Text = "deg/sec"
        '
        'lblTurnRate
        '
        Me.lblTurnRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTurnRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnRate.ForeColor = System.Drawing.Color.Navy
        Me.lblTurnRate.Location = New System.Drawing.Point(117, 151)
        Me.lblTurnRate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTurnRate.Name = "lblTurnRate"
        Me.lblTurnRate.Size = New System.Drawing.Size(32, 16)
        Me.lblTurnRate.TabIndex = 18
        Me.lblTurnRate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(9, 153)
        Me.Label44.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(70, 13)
        Me.Label44.TabIndex = 17
        Me.Label44.Text = "Rate of Turn:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(152, 123)
        Me.Label45.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(21, 13)
        Me.Label45.TabIndex = 15
        Me.Label45.Text = "nm"
        '
        'lblTurnRad
        '
        Me.lblTurnRad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTurnRad.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnRad.ForeColor = System.Drawing.Color.Navy
        Me.lblTurnRad.Location = New System.Drawing.Point(117, 121)
        Me.lblTurnRad.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTurnRad.Name = "lblTurnRad"
        Me.lblTurnRad.Size = New System.Drawing.Size(32, 16)
        Me.lblTurnRad.TabIndex = 11
        Me.lblTurnRad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label47.Location = New System.Drawing.Point(19, 101)
        Me.Label47.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(150, 1)
        Me.Label47.TabIndex = 14
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label48.Location = New System.Drawing.Point(8, 123)
        Me.Label48.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(80, 13)
        Me.Label48.TabIndex = 10
        Me.Label48.Text = "Radius of Turn:"
        '
        'txtTurnTAS
        '
        Me.txtTurnTAS.ForeColor = System.Drawing.Color.Black
        Me.txtTurnTAS.Location = New System.Drawing.Point(116, 54)
        Me.txtTurnTAS.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTurnTAS.Name = "txtTurnTAS"
        Me.txtTurnTAS.Size = New System.Drawing.Size(54, 20)
        Me.txtTurnTAS.TabIndex = 12
        Me.txtTurnTAS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAOB
        '
        Me.txtAOB.ForeColor = System.Drawing.Color.Black
        Me.txtAOB.Location = New System.Drawing.Point(116, 23)
        Me.txtAOB.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAOB.Name = "txtAOB"
        Me.txtAOB.Size = New System.Drawing.Size(54, 20)
        Me.txtAOB.TabIndex = 11
        Me.txtAOB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(8, 58)
        Me.Label49.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(76, 13)
        Me.Label49.TabIndex = 1
        Me.Label49.Text = "Speed (knots):"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(8, 27)
        Me.Label50.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(104, 13)
        Me.Label50.TabIndex = 1
        Me.Label50.Text = "Angle of Bank (deg):"
        '
        'btnHorizon
        '
        Me.btnHorizon.Location = New System.Drawing.Point(38, 125)
        Me.btnHorizon.Margin = New System.Windows.Forms.Padding(2)
        Me.btnHorizon.Name = "btnHorizon"
        Me.btnHorizon.Size = New System.Drawing.Size(92, 41)
        Me.btnHorizon.TabIndex = 29
        Me.btnHorizon.Text = "Distance to Horizon"
        Me.btnHorizon.UseVisualStyleBackColor = True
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
        'frmCompute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 277)
        Me.ContextMenuStrip = Me.ContextMenu
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmCompute"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SAR Computations"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.grpArea.ResumeLayout(False)
        Me.grpArea.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.grpTOD.ResumeLayout(False)
        Me.grpTOD.PerformLayout()
        Me.grpPH.ResumeLayout(False)
        Me.grpPH.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.grpCreep.ResumeLayout(False)
        Me.grpCreep.PerformLayout()
        Me.grpEffHrs.ResumeLayout(False)
        Me.grpEffHrs.PerformLayout()
        Me.grpATVS.ResumeLayout(False)
        Me.grpATVS.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.grpHzn.ResumeLayout(False)
        Me.grpHzn.PerformLayout()
        Me.grpCCL.ResumeLayout(False)
        Me.grpCCL.PerformLayout()
        Me.grpTurn.ResumeLayout(False)
        Me.grpTurn.PerformLayout()
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
