<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmATVS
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmATVS))
        Me.grpATVS = New System.Windows.Forms.GroupBox
        Me.lblS = New System.Windows.Forms.Label
        Me.lblV = New System.Windows.Forms.Label
        Me.lblT = New System.Windows.Forms.Label
        Me.lblA = New System.Windows.Forms.Label
        Me.txtS = New System.Windows.Forms.TextBox
        Me.txtV = New System.Windows.Forms.TextBox
        Me.txtT = New System.Windows.Forms.TextBox
        Me.txtA = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbATVS = New System.Windows.Forms.ComboBox
        Me.grpAdvanced = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbAcft = New System.Windows.Forms.ComboBox
        Me.lblACFT = New System.Windows.Forms.Label
        Me.lblETI = New System.Windows.Forms.Label
        Me.lblLegs = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkBuffer = New System.Windows.Forms.CheckBox
        Me.chkReverse = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.txtWidth = New System.Windows.Forms.TextBox
        Me.lblLegDir = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnType = New System.Windows.Forms.Button
        Me.btnCalc = New System.Windows.Forms.Button
        Me.btnCompare = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pictCompare = New System.Windows.Forms.PictureBox
        Me.grpComp = New System.Windows.Forms.GroupBox
        Me.lstCompare = New System.Windows.Forms.ListView
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.pictPlus = New System.Windows.Forms.PictureBox
        Me.pictMinus = New System.Windows.Forms.PictureBox
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem
        Me.grpATVS.SuspendLayout()
        Me.grpAdvanced.SuspendLayout()
        CType(Me.pictCompare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpComp.SuspendLayout()
        CType(Me.pictPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpATVS
        '
        Me.grpATVS.Controls.Add(Me.lblS)
        Me.grpATVS.Controls.Add(Me.lblV)
        Me.grpATVS.Controls.Add(Me.lblT)
        Me.grpATVS.Controls.Add(Me.lblA)
        Me.grpATVS.Controls.Add(Me.txtS)
        Me.grpATVS.Controls.Add(Me.txtV)
        Me.grpATVS.Controls.Add(Me.txtT)
        Me.grpATVS.Controls.Add(Me.txtA)
        Me.grpATVS.Controls.Add(Me.Label4)
        Me.grpATVS.Controls.Add(Me.Label3)
        Me.grpATVS.Controls.Add(Me.Label2)
        Me.grpATVS.Controls.Add(Me.Label1)
        Me.grpATVS.Controls.Add(Me.cmbATVS)
        Me.grpATVS.Controls.Add(Me.grpAdvanced)
        Me.grpATVS.Location = New System.Drawing.Point(10, 1)
        Me.grpATVS.Margin = New System.Windows.Forms.Padding(2)
        Me.grpATVS.Name = "grpATVS"
        Me.grpATVS.Padding = New System.Windows.Forms.Padding(2)
        Me.grpATVS.Size = New System.Drawing.Size(415, 187)
        Me.grpATVS.TabIndex = 0
        Me.grpATVS.TabStop = False
        '
        'lblS
        '
        Me.lblS.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblS.Location = New System.Drawing.Point(89, 151)
        Me.lblS.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblS.Name = "lblS"
        Me.lblS.Size = New System.Drawing.Size(56, 18)
        Me.lblS.TabIndex = 11
        Me.lblS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblS.Visible = False
        '
        'lblV
        '
        Me.lblV.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblV.Location = New System.Drawing.Point(89, 120)
        Me.lblV.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblV.Name = "lblV"
        Me.lblV.Size = New System.Drawing.Size(56, 18)
        Me.lblV.TabIndex = 10
        Me.lblV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblV.Visible = False
        '
        'lblT
        '
        Me.lblT.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT.Location = New System.Drawing.Point(89, 89)
        Me.lblT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblT.Name = "lblT"
        Me.lblT.Size = New System.Drawing.Size(56, 18)
        Me.lblT.TabIndex = 9
        Me.lblT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblT.Visible = False
        '
        'lblA
        '
        Me.lblA.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA.Location = New System.Drawing.Point(89, 56)
        Me.lblA.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(56, 18)
        Me.lblA.TabIndex = 8
        Me.lblA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblA.Visible = False
        '
        'txtS
        '
        Me.txtS.Enabled = False
        Me.txtS.Location = New System.Drawing.Point(89, 151)
        Me.txtS.Margin = New System.Windows.Forms.Padding(2)
        Me.txtS.MaxLength = 5
        Me.txtS.Name = "txtS"
        Me.txtS.Size = New System.Drawing.Size(57, 20)
        Me.txtS.TabIndex = 5
        Me.txtS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtV
        '
        Me.txtV.Enabled = False
        Me.txtV.Location = New System.Drawing.Point(89, 119)
        Me.txtV.Margin = New System.Windows.Forms.Padding(2)
        Me.txtV.MaxLength = 5
        Me.txtV.Name = "txtV"
        Me.txtV.Size = New System.Drawing.Size(57, 20)
        Me.txtV.TabIndex = 4
        Me.txtV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtT
        '
        Me.txtT.Enabled = False
        Me.txtT.Location = New System.Drawing.Point(89, 88)
        Me.txtT.Margin = New System.Windows.Forms.Padding(2)
        Me.txtT.MaxLength = 5
        Me.txtT.Name = "txtT"
        Me.txtT.Size = New System.Drawing.Size(57, 20)
        Me.txtT.TabIndex = 3
        Me.txtT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtA
        '
        Me.txtA.BackColor = System.Drawing.SystemColors.Window
        Me.txtA.Enabled = False
        Me.txtA.Location = New System.Drawing.Point(89, 56)
        Me.txtA.Margin = New System.Windows.Forms.Padding(2)
        Me.txtA.MaxLength = 7
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(57, 20)
        Me.txtA.TabIndex = 2
        Me.txtA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 151)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 19)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Spacing (nm):"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 119)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 19)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Velocity (kts):"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 88)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Time (hrs):"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 56)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Area (sqnm):"
        '
        'cmbATVS
        '
        Me.cmbATVS.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbATVS.FormattingEnabled = True
        Me.cmbATVS.Items.AddRange(New Object() {"Search Area Coverage", "Search Time Required", "Search Speed Required", "Track Spacing Required"})
        Me.cmbATVS.Location = New System.Drawing.Point(12, 17)
        Me.cmbATVS.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbATVS.Name = "cmbATVS"
        Me.cmbATVS.Size = New System.Drawing.Size(134, 21)
        Me.cmbATVS.TabIndex = 1
        Me.cmbATVS.Text = "Select Calculation Type"
        '
        'grpAdvanced
        '
        Me.grpAdvanced.Controls.Add(Me.Label7)
        Me.grpAdvanced.Controls.Add(Me.cmbAcft)
        Me.grpAdvanced.Controls.Add(Me.lblACFT)
        Me.grpAdvanced.Controls.Add(Me.lblETI)
        Me.grpAdvanced.Controls.Add(Me.lblLegs)
        Me.grpAdvanced.Controls.Add(Me.Label9)
        Me.grpAdvanced.Controls.Add(Me.chkBuffer)
        Me.grpAdvanced.Controls.Add(Me.chkReverse)
        Me.grpAdvanced.Controls.Add(Me.Label8)
        Me.grpAdvanced.Controls.Add(Me.txtLength)
        Me.grpAdvanced.Controls.Add(Me.txtWidth)
        Me.grpAdvanced.Controls.Add(Me.lblLegDir)
        Me.grpAdvanced.Controls.Add(Me.Label6)
        Me.grpAdvanced.Controls.Add(Me.Label5)
        Me.grpAdvanced.Location = New System.Drawing.Point(165, 10)
        Me.grpAdvanced.Margin = New System.Windows.Forms.Padding(2)
        Me.grpAdvanced.Name = "grpAdvanced"
        Me.grpAdvanced.Padding = New System.Windows.Forms.Padding(2)
        Me.grpAdvanced.Size = New System.Drawing.Size(240, 167)
        Me.grpAdvanced.TabIndex = 0
        Me.grpAdvanced.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 142)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Task Hrs:"
        '
        'cmbAcft
        '
        Me.cmbAcft.FormattingEnabled = True
        Me.cmbAcft.Items.AddRange(New Object() {"1.0", "1.5", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0", "User"})
        Me.cmbAcft.Location = New System.Drawing.Point(68, 140)
        Me.cmbAcft.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbAcft.MaxLength = 4
        Me.cmbAcft.Name = "cmbAcft"
        Me.cmbAcft.Size = New System.Drawing.Size(44, 21)
        Me.cmbAcft.TabIndex = 16
        Me.cmbAcft.Text = "2.0"
        '
        'lblACFT
        '
        Me.lblACFT.BackColor = System.Drawing.Color.White
        Me.lblACFT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblACFT.ForeColor = System.Drawing.Color.Navy
        Me.lblACFT.Location = New System.Drawing.Point(192, 138)
        Me.lblACFT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblACFT.Name = "lblACFT"
        Me.lblACFT.Size = New System.Drawing.Size(31, 18)
        Me.lblACFT.TabIndex = 15
        Me.lblACFT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblETI
        '
        Me.lblETI.BackColor = System.Drawing.SystemColors.Control
        Me.lblETI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblETI.Location = New System.Drawing.Point(173, 75)
        Me.lblETI.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblETI.Name = "lblETI"
        Me.lblETI.Size = New System.Drawing.Size(50, 20)
        Me.lblETI.TabIndex = 14
        Me.lblETI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLegs
        '
        Me.lblLegs.BackColor = System.Drawing.SystemColors.Control
        Me.lblLegs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLegs.Location = New System.Drawing.Point(173, 47)
        Me.lblLegs.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLegs.Name = "lblLegs"
        Me.lblLegs.Size = New System.Drawing.Size(50, 20)
        Me.lblLegs.TabIndex = 13
        Me.lblLegs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(117, 142)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Aircraft Req'd:"
        '
        'chkBuffer
        '
        Me.chkBuffer.AutoSize = True
        Me.chkBuffer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBuffer.Location = New System.Drawing.Point(129, 109)
        Me.chkBuffer.Margin = New System.Windows.Forms.Padding(2)
        Me.chkBuffer.Name = "chkBuffer"
        Me.chkBuffer.Size = New System.Drawing.Size(84, 17)
        Me.chkBuffer.TabIndex = 9
        Me.chkBuffer.Text = "Buffer (15%)"
        Me.chkBuffer.UseVisualStyleBackColor = True
        '
        'chkReverse
        '
        Me.chkReverse.AutoSize = True
        Me.chkReverse.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReverse.Location = New System.Drawing.Point(15, 109)
        Me.chkReverse.Margin = New System.Windows.Forms.Padding(2)
        Me.chkReverse.Name = "chkReverse"
        Me.chkReverse.Size = New System.Drawing.Size(91, 17)
        Me.chkReverse.TabIndex = 8
        Me.chkReverse.Text = "Reverse Legs"
        Me.chkReverse.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 79)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(115, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Search Leg ETI (mins):"
        '
        'txtLength
        '
        Me.txtLength.Enabled = False
        Me.txtLength.Location = New System.Drawing.Point(173, 21)
        Me.txtLength.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLength.MaxLength = 7
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(50, 20)
        Me.txtLength.TabIndex = 8
        Me.txtLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWidth
        '
        Me.txtWidth.Enabled = False
        Me.txtWidth.Location = New System.Drawing.Point(53, 21)
        Me.txtWidth.Margin = New System.Windows.Forms.Padding(2)
        Me.txtWidth.MaxLength = 6
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(50, 20)
        Me.txtWidth.TabIndex = 7
        Me.txtWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLegDir
        '
        Me.lblLegDir.AutoSize = True
        Me.lblLegDir.Location = New System.Drawing.Point(13, 52)
        Me.lblLegDir.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLegDir.Name = "lblLegDir"
        Me.lblLegDir.Size = New System.Drawing.Size(122, 13)
        Me.lblLegDir.TabIndex = 5
        Me.lblLegDir.Text = "Number of Search Legs:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(126, 25)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Length:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 25)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Width:"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(435, 18)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(81, 24)
        Me.btnClear.TabIndex = 1
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnType
        '
        Me.btnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnType.Location = New System.Drawing.Point(435, 63)
        Me.btnType.Margin = New System.Windows.Forms.Padding(2)
        Me.btnType.Name = "btnType"
        Me.btnType.Size = New System.Drawing.Size(81, 24)
        Me.btnType.TabIndex = 2
        Me.btnType.Text = "<< Basic"
        Me.btnType.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Enabled = False
        Me.btnCalc.Location = New System.Drawing.Point(435, 107)
        Me.btnCalc.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(81, 24)
        Me.btnCalc.TabIndex = 6
        Me.btnCalc.Text = "Calculate"
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'btnCompare
        '
        Me.btnCompare.Enabled = False
        Me.btnCompare.Location = New System.Drawing.Point(435, 152)
        Me.btnCompare.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCompare.Name = "btnCompare"
        Me.btnCompare.Size = New System.Drawing.Size(81, 24)
        Me.btnCompare.TabIndex = 4
        Me.btnCompare.Text = "Compare"
        Me.btnCompare.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(411, 202)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton1.TabIndex = 5
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Focus"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'pictCompare
        '
        Me.pictCompare.Image = CType(resources.GetObject("pictCompare.Image"), System.Drawing.Image)
        Me.pictCompare.Location = New System.Drawing.Point(505, 177)
        Me.pictCompare.Margin = New System.Windows.Forms.Padding(2)
        Me.pictCompare.Name = "pictCompare"
        Me.pictCompare.Size = New System.Drawing.Size(10, 13)
        Me.pictCompare.TabIndex = 7
        Me.pictCompare.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pictCompare, "Show Comparisons")
        '
        'grpComp
        '
        Me.grpComp.Controls.Add(Me.lstCompare)
        Me.grpComp.Location = New System.Drawing.Point(9, 197)
        Me.grpComp.Margin = New System.Windows.Forms.Padding(2)
        Me.grpComp.Name = "grpComp"
        Me.grpComp.Padding = New System.Windows.Forms.Padding(2)
        Me.grpComp.Size = New System.Drawing.Size(506, 145)
        Me.grpComp.TabIndex = 6
        Me.grpComp.TabStop = False
        Me.grpComp.Text = "Comparisons"
        '
        'lstCompare
        '
        Me.lstCompare.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7})
        Me.lstCompare.ForeColor = System.Drawing.Color.Navy
        Me.lstCompare.FullRowSelect = True
        Me.lstCompare.GridLines = True
        Me.lstCompare.Location = New System.Drawing.Point(18, 20)
        Me.lstCompare.Margin = New System.Windows.Forms.Padding(2)
        Me.lstCompare.MultiSelect = False
        Me.lstCompare.Name = "lstCompare"
        Me.lstCompare.Size = New System.Drawing.Size(474, 114)
        Me.lstCompare.TabIndex = 0
        Me.lstCompare.UseCompatibleStateImageBehavior = False
        Me.lstCompare.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "#"
        Me.ColumnHeader6.Width = 20
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Area (sq nm)"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader1.Width = 75
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Time (Hrs)"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 75
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Velocity (Kts)"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 75
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Spacing (nm)"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 75
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Assets Req'd"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 75
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Task Hrs"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 75
        '
        'pictPlus
        '
        Me.pictPlus.Image = CType(resources.GetObject("pictPlus.Image"), System.Drawing.Image)
        Me.pictPlus.Location = New System.Drawing.Point(164, 223)
        Me.pictPlus.Margin = New System.Windows.Forms.Padding(2)
        Me.pictPlus.Name = "pictPlus"
        Me.pictPlus.Size = New System.Drawing.Size(17, 16)
        Me.pictPlus.TabIndex = 8
        Me.pictPlus.TabStop = False
        Me.pictPlus.Visible = False
        '
        'pictMinus
        '
        Me.pictMinus.Image = CType(resources.GetObject("pictMinus.Image"), System.Drawing.Image)
        Me.pictMinus.Location = New System.Drawing.Point(189, 223)
        Me.pictMinus.Margin = New System.Windows.Forms.Padding(2)
        Me.pictMinus.Name = "pictMinus"
        Me.pictMinus.Size = New System.Drawing.Size(17, 16)
        Me.pictMinus.TabIndex = 9
        Me.pictMinus.TabStop = False
        Me.pictMinus.Visible = False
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
        'frmATVS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 194)
        Me.ContextMenuStrip = Me.ContextMenu
        Me.Controls.Add(Me.pictCompare)
        Me.Controls.Add(Me.grpComp)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.btnCompare)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.btnType)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.grpATVS)
        Me.Controls.Add(Me.pictMinus)
        Me.Controls.Add(Me.pictPlus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmATVS"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ATVS Calculator"
        Me.grpATVS.ResumeLayout(False)
        Me.grpATVS.PerformLayout()
        Me.grpAdvanced.ResumeLayout(False)
        Me.grpAdvanced.PerformLayout()
        CType(Me.pictCompare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpComp.ResumeLayout(False)
        CType(Me.pictPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictMinus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpATVS As System.Windows.Forms.GroupBox
    Friend WithEvents cmbATVS As System.Windows.Forms.ComboBox
    Friend WithEvents grpAdvanced As System.Windows.Forms.GroupBox
    Friend WithEvents txtS As System.Windows.Forms.TextBox
    Friend WithEvents txtV As System.Windows.Forms.TextBox
    Friend WithEvents txtT As System.Windows.Forms.TextBox
    Friend WithEvents txtA As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkBuffer As System.Windows.Forms.CheckBox
    Friend WithEvents chkReverse As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents lblLegDir As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnType As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents btnCompare As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblETI As System.Windows.Forms.Label
    Friend WithEvents lblLegs As System.Windows.Forms.Label
    Friend WithEvents lblACFT As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbAcft As System.Windows.Forms.ComboBox
    Friend WithEvents lblS As System.Windows.Forms.Label
    Friend WithEvents lblV As System.Windows.Forms.Label
    Friend WithEvents lblT As System.Windows.Forms.Label
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents grpComp As System.Windows.Forms.GroupBox
    Friend WithEvents lstCompare As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pictCompare As System.Windows.Forms.PictureBox
    Friend WithEvents pictPlus As System.Windows.Forms.PictureBox
    Friend WithEvents pictMinus As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
End Class
