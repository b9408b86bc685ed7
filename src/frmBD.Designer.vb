<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBD))
        Me.cmbLong = New System.Windows.Forms.ComboBox()
        Me.cmbLat = New System.Windows.Forms.ComboBox()
        Me.txtLong = New System.Windows.Forms.MaskedTextBox()
        Me.txtLat = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbDist = New System.Windows.Forms.ComboBox()
        Me.cmbBrg = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbLong2 = New System.Windows.Forms.ComboBox()
        Me.txtLat2 = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLat2 = New System.Windows.Forms.ComboBox()
        Me.txtLong2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDist = New System.Windows.Forms.TextBox()
        Me.txtBrg = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbLong
        '
        Me.cmbLong.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLong.FormattingEnabled = True
        Me.cmbLong.Items.AddRange(New Object() {"E", "W"})
        Me.cmbLong.Location = New System.Drawing.Point(188, 17)
        Me.cmbLong.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbLong.Name = "cmbLong"
        Me.cmbLong.Size = New System.Drawing.Size(32, 20)
        Me.cmbLong.TabIndex = 21
        Me.cmbLong.TabStop = False
        Me.cmbLong.Text = "E"
        '
        'cmbLat
        '
        Me.cmbLat.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLat.FormattingEnabled = True
        Me.cmbLat.Items.AddRange(New Object() {"S", "N"})
        Me.cmbLat.Location = New System.Drawing.Point(92, 17)
        Me.cmbLat.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbLat.Name = "cmbLat"
        Me.cmbLat.Size = New System.Drawing.Size(32, 20)
        Me.cmbLat.TabIndex = 20
        Me.cmbLat.TabStop = False
        Me.cmbLat.Text = "S"
        '
        'txtLong
        '
        Me.txtLong.Location = New System.Drawing.Point(130, 17)
        Me.txtLong.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLong.Mask = "### ##.##"
        Me.txtLong.Name = "txtLong"
        Me.txtLong.Size = New System.Drawing.Size(60, 20)
        Me.txtLong.TabIndex = 19
        '
        'txtLat
        '
        Me.txtLat.Location = New System.Drawing.Point(39, 17)
        Me.txtLat.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLat.Mask = "## ##.##"
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Size = New System.Drawing.Size(55, 20)
        Me.txtLat.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbDist)
        Me.GroupBox1.Controls.Add(Me.cmbBrg)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbLong2)
        Me.GroupBox1.Controls.Add(Me.txtLat2)
        Me.GroupBox1.Controls.Add(Me.cmbLat2)
        Me.GroupBox1.Controls.Add(Me.txtLong2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtDist)
        Me.GroupBox1.Controls.Add(Me.txtBrg)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbLong)
        Me.GroupBox1.Controls.Add(Me.txtLat)
        Me.GroupBox1.Controls.Add(Me.cmbLat)
        Me.GroupBox1.Controls.Add(Me.txtLong)
        Me.GroupBox1.Location = New System.Drawing.Point(2, -2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(720, 46)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        '
        'cmbDist
        '
        Me.cmbDist.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDist.FormattingEnabled = True
        Me.cmbDist.Items.AddRange(New Object() {"NM", "KM"})
        Me.cmbDist.Location = New System.Drawing.Point(425, 16)
        Me.cmbDist.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbDist.Name = "cmbDist"
        Me.cmbDist.Size = New System.Drawing.Size(38, 20)
        Me.cmbDist.TabIndex = 37
        Me.cmbDist.TabStop = False
        Me.cmbDist.Text = "NM"
        '
        'cmbBrg
        '
        Me.cmbBrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBrg.FormattingEnabled = True
        Me.cmbBrg.Items.AddRange(New Object() {"T", "M"})
        Me.cmbBrg.Location = New System.Drawing.Point(305, 17)
        Me.cmbBrg.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbBrg.Name = "cmbBrg"
        Me.cmbBrg.Size = New System.Drawing.Size(32, 20)
        Me.cmbBrg.TabIndex = 36
        Me.cmbBrg.TabStop = False
        Me.cmbBrg.Text = "T"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(237, 19)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "BRG"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(474, 15)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(2, 22)
        Me.Label6.TabIndex = 34
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(230, 16)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(2, 22)
        Me.Label5.TabIndex = 33
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(483, 19)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "WPT 2"
        '
        'cmbLong2
        '
        Me.cmbLong2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLong2.FormattingEnabled = True
        Me.cmbLong2.Items.AddRange(New Object() {"E", "W"})
        Me.cmbLong2.Location = New System.Drawing.Point(678, 17)
        Me.cmbLong2.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbLong2.Name = "cmbLong2"
        Me.cmbLong2.Size = New System.Drawing.Size(32, 20)
        Me.cmbLong2.TabIndex = 31
        Me.cmbLong2.TabStop = False
        Me.cmbLong2.Text = "E"
        '
        'txtLat2
        '
        Me.txtLat2.Location = New System.Drawing.Point(524, 17)
        Me.txtLat2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLat2.Mask = "## ##.##"
        Me.txtLat2.Name = "txtLat2"
        Me.txtLat2.Size = New System.Drawing.Size(55, 20)
        Me.txtLat2.TabIndex = 28
        '
        'cmbLat2
        '
        Me.cmbLat2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLat2.FormattingEnabled = True
        Me.cmbLat2.Items.AddRange(New Object() {"S", "N"})
        Me.cmbLat2.Location = New System.Drawing.Point(578, 17)
        Me.cmbLat2.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbLat2.Name = "cmbLat2"
        Me.cmbLat2.Size = New System.Drawing.Size(32, 20)
        Me.cmbLat2.TabIndex = 30
        Me.cmbLat2.TabStop = False
        Me.cmbLat2.Text = "S"
        '
        'txtLong2
        '
        Me.txtLong2.Location = New System.Drawing.Point(619, 17)
        Me.txtLong2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLong2.Mask = "### ##.##"
        Me.txtLong2.Name = "txtLong2"
        Me.txtLong2.Size = New System.Drawing.Size(60, 20)
        Me.txtLong2.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(345, 18)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "DIST"
        '
        'txtDist
        '
        Me.txtDist.Location = New System.Drawing.Point(377, 16)
        Me.txtDist.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDist.MaxLength = 7
        Me.txtDist.Name = "txtDist"
        Me.txtDist.Size = New System.Drawing.Size(50, 20)
        Me.txtDist.TabIndex = 25
        Me.txtDist.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBrg
        '
        Me.txtBrg.Location = New System.Drawing.Point(268, 17)
        Me.txtBrg.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBrg.Name = "txtBrg"
        Me.txtBrg.Size = New System.Drawing.Size(38, 20)
        Me.txtBrg.TabIndex = 24
        Me.txtBrg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "WPT 1"
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.Location = New System.Drawing.Point(755, 11)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(28, 25)
        Me.btnClear.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.btnClear, "Clear")
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Image = CType(resources.GetObject("btnCalc.Image"), System.Drawing.Image)
        Me.btnCalc.Location = New System.Drawing.Point(726, 11)
        Me.btnCalc.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(25, 25)
        Me.btnCalc.TabIndex = 25
        Me.btnCalc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCalc.UseVisualStyleBackColor = True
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
        'frmBD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(788, 48)
        Me.ContextMenuStrip = Me.ContextMenu
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmBD"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bearing & Distance (Point to Point) Calculator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbLong As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLat As System.Windows.Forms.ComboBox
    Friend WithEvents txtLong As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtLat As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbLong2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtLat2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbLat2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtLong2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDist As System.Windows.Forms.TextBox
    Friend WithEvents txtBrg As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbDist As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBrg As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
End Class
