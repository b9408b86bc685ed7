<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridConverter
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGridConverter))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbLong = New System.Windows.Forms.ComboBox()
        Me.txtLat = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLat = New System.Windows.Forms.ComboBox()
        Me.txtLong = New System.Windows.Forms.MaskedTextBox()
        Me.lblGrid = New System.Windows.Forms.Label()
        Me.grpLL = New System.Windows.Forms.GroupBox()
        Me.grpUTM = New System.Windows.Forms.GroupBox()
        Me.txtNorthings = New System.Windows.Forms.TextBox()
        Me.txtEastings = New System.Windows.Forms.TextBox()
        Me.cmbHemi = New System.Windows.Forms.ComboBox()
        Me.cmbZone = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.btnFocus = New System.Windows.Forms.Button()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpLL.SuspendLayout
        Me.grpUTM.SuspendLayout
        Me.ContextMenu.SuspendLayout
        Me.SuspendLayout
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Lat/Long"
        '
        'cmbLong
        '
        Me.cmbLong.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLong.ForeColor = System.Drawing.Color.Black
        Me.cmbLong.FormattingEnabled = true
        Me.cmbLong.Items.AddRange(New Object() {"E", "W"})
        Me.cmbLong.Location = New System.Drawing.Point(202, 20)
        Me.cmbLong.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbLong.Name = "cmbLong"
        Me.cmbLong.Size = New System.Drawing.Size(32, 20)
        Me.cmbLong.TabIndex = 27
        Me.cmbLong.TabStop = false
        Me.cmbLong.Text = "E"
        '
        'txtLat
        '
        Me.txtLat.ForeColor = System.Drawing.Color.Black
        Me.txtLat.Location = New System.Drawing.Point(57, 20)
        Me.txtLat.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLat.Mask = "## ##.##"
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Size = New System.Drawing.Size(55, 20)
        Me.txtLat.TabIndex = 24
        '
        'cmbLat
        '
        Me.cmbLat.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLat.ForeColor = System.Drawing.Color.Black
        Me.cmbLat.FormattingEnabled = true
        Me.cmbLat.Items.AddRange(New Object() {"S", "N"})
        Me.cmbLat.Location = New System.Drawing.Point(110, 20)
        Me.cmbLat.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbLat.Name = "cmbLat"
        Me.cmbLat.Size = New System.Drawing.Size(32, 20)
        Me.cmbLat.TabIndex = 26
        Me.cmbLat.TabStop = false
        Me.cmbLat.Text = "S"
        '
        'txtLong
        '
        Me.txtLong.ForeColor = System.Drawing.Color.Black
        Me.txtLong.Location = New System.Drawing.Point(144, 20)
        Me.txtLong.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLong.Mask = "### ##.##"
        Me.txtLong.Name = "txtLong"
        Me.txtLong.Size = New System.Drawing.Size(60, 20)
        Me.txtLong.TabIndex = 25
        '
        'lblGrid
        '
        Me.lblGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGrid.ForeColor = System.Drawing.Color.Navy
        Me.lblGrid.Location = New System.Drawing.Point(10, 110)
        Me.lblGrid.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGrid.Name = "lblGrid"
        Me.lblGrid.Size = New System.Drawing.Size(244, 20)
        Me.lblGrid.TabIndex = 29
        Me.lblGrid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpLL
        '
        Me.grpLL.Controls.Add(Me.Label1)
        Me.grpLL.Controls.Add(Me.cmbLong)
        Me.grpLL.Controls.Add(Me.txtLat)
        Me.grpLL.Controls.Add(Me.cmbLat)
        Me.grpLL.Controls.Add(Me.txtLong)
        Me.grpLL.ForeColor = System.Drawing.Color.Navy
        Me.grpLL.Location = New System.Drawing.Point(9, 38)
        Me.grpLL.Margin = New System.Windows.Forms.Padding(2)
        Me.grpLL.Name = "grpLL"
        Me.grpLL.Padding = New System.Windows.Forms.Padding(2)
        Me.grpLL.Size = New System.Drawing.Size(245, 51)
        Me.grpLL.TabIndex = 31
        Me.grpLL.TabStop = false
        '
        'grpUTM
        '
        Me.grpUTM.Controls.Add(Me.txtNorthings)
        Me.grpUTM.Controls.Add(Me.txtEastings)
        Me.grpUTM.Controls.Add(Me.cmbHemi)
        Me.grpUTM.Controls.Add(Me.cmbZone)
        Me.grpUTM.Controls.Add(Me.Label2)
        Me.grpUTM.Controls.Add(Me.Label5)
        Me.grpUTM.Controls.Add(Me.Label4)
        Me.grpUTM.Controls.Add(Me.Label3)
        Me.grpUTM.ForeColor = System.Drawing.Color.Navy
        Me.grpUTM.Location = New System.Drawing.Point(291, 34)
        Me.grpUTM.Margin = New System.Windows.Forms.Padding(2)
        Me.grpUTM.Name = "grpUTM"
        Me.grpUTM.Padding = New System.Windows.Forms.Padding(2)
        Me.grpUTM.Size = New System.Drawing.Size(245, 71)
        Me.grpUTM.TabIndex = 32
        Me.grpUTM.TabStop = false
        Me.grpUTM.Visible = false
        '
        'txtNorthings
        '
        Me.txtNorthings.Location = New System.Drawing.Point(177, 41)
        Me.txtNorthings.Margin = New System.Windows.Forms.Padding(2)
        Me.txtNorthings.MaxLength = 7
        Me.txtNorthings.Name = "txtNorthings"
        Me.txtNorthings.Size = New System.Drawing.Size(61, 20)
        Me.txtNorthings.TabIndex = 37
        Me.txtNorthings.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEastings
        '
        Me.txtEastings.Location = New System.Drawing.Point(177, 16)
        Me.txtEastings.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEastings.MaxLength = 6
        Me.txtEastings.Name = "txtEastings"
        Me.txtEastings.Size = New System.Drawing.Size(61, 20)
        Me.txtEastings.TabIndex = 36
        Me.txtEastings.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbHemi
        '
        Me.cmbHemi.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbHemi.ForeColor = System.Drawing.Color.Black
        Me.cmbHemi.FormattingEnabled = true
        Me.cmbHemi.Items.AddRange(New Object() {"S", "N"})
        Me.cmbHemi.Location = New System.Drawing.Point(74, 41)
        Me.cmbHemi.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbHemi.Name = "cmbHemi"
        Me.cmbHemi.Size = New System.Drawing.Size(35, 21)
        Me.cmbHemi.TabIndex = 29
        Me.cmbHemi.TabStop = false
        Me.cmbHemi.Text = "S"
        '
        'cmbZone
        '
        Me.cmbZone.FormattingEnabled = true
        Me.cmbZone.Location = New System.Drawing.Point(74, 19)
        Me.cmbZone.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbZone.Name = "cmbZone"
        Me.cmbZone.Size = New System.Drawing.Size(35, 21)
        Me.cmbZone.TabIndex = 35
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 45)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Hemisphere"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(124, 45)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Northings"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(124, 21)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Eastings"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 21)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "UTM Zone"
        '
        'cmbType
        '
        Me.cmbType.FormattingEnabled = true
        Me.cmbType.Items.AddRange(New Object() {"Convert Lat/Long to Grid (UTM)", "Convert Grid (UTM) to Lat/Long"})
        Me.cmbType.Location = New System.Drawing.Point(9, 14)
        Me.cmbType.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(245, 21)
        Me.cmbType.TabIndex = 34
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"),System.Drawing.Image)
        Me.btnClear.Location = New System.Drawing.Point(258, 12)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(25, 25)
        Me.btnClear.TabIndex = 36
        Me.btnClear.UseVisualStyleBackColor = true
        '
        'btnCalc
        '
        Me.btnCalc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCalc.Image = CType(resources.GetObject("btnCalc.Image"),System.Drawing.Image)
        Me.btnCalc.Location = New System.Drawing.Point(258, 107)
        Me.btnCalc.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(25, 25)
        Me.btnCalc.TabIndex = 35
        Me.btnCalc.UseVisualStyleBackColor = true
        '
        'btnFocus
        '
        Me.btnFocus.Location = New System.Drawing.Point(349, 16)
        Me.btnFocus.Margin = New System.Windows.Forms.Padding(2)
        Me.btnFocus.Name = "btnFocus"
        Me.btnFocus.Size = New System.Drawing.Size(10, 16)
        Me.btnFocus.TabIndex = 37
        Me.btnFocus.UseVisualStyleBackColor = True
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
        Me.mnuTopMost.Size = New System.Drawing.Size(152, 22)
        Me.mnuTopMost.Text = "Always on Top"
        '
        'frmGridConverter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 137)
        Me.ContextMenuStrip = Me.ContextMenu
        Me.Controls.Add(Me.btnFocus)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.lblGrid)
        Me.Controls.Add(Me.grpLL)
        Me.Controls.Add(Me.grpUTM)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmGridConverter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Grid Converter"
        Me.grpLL.ResumeLayout(false)
        Me.grpLL.PerformLayout
        Me.grpUTM.ResumeLayout(false)
        Me.grpUTM.PerformLayout
        Me.ContextMenu.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbLong As System.Windows.Forms.ComboBox
    Friend WithEvents txtLat As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbLat As System.Windows.Forms.ComboBox
    Friend WithEvents txtLong As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblGrid As System.Windows.Forms.Label
    Friend WithEvents grpLL As System.Windows.Forms.GroupBox
    Friend WithEvents grpUTM As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNorthings As System.Windows.Forms.TextBox
    Friend WithEvents txtEastings As System.Windows.Forms.TextBox
    Friend WithEvents cmbHemi As System.Windows.Forms.ComboBox
    Friend WithEvents cmbZone As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents btnFocus As System.Windows.Forms.Button
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
End Class
