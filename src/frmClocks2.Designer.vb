<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClocks2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClocks2))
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
        Me.grpNSW = New System.Windows.Forms.GroupBox()
        Me.lblNSW = New System.Windows.Forms.Label()
        Me.grpTAS = New System.Windows.Forms.GroupBox()
        Me.lblTAS = New System.Windows.Forms.Label()
        Me.grpVIC = New System.Windows.Forms.GroupBox()
        Me.lblVIC = New System.Windows.Forms.Label()
        Me.grpACT = New System.Windows.Forms.GroupBox()
        Me.lblACT = New System.Windows.Forms.Label()
        Me.pictRegion = New System.Windows.Forms.PictureBox()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.btnHorizontal = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtTime = New System.Windows.Forms.MaskedTextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpUTC.SuspendLayout()
        Me.grpWA.SuspendLayout()
        Me.grpNT.SuspendLayout()
        Me.grpSA.SuspendLayout()
        Me.grpQLD.SuspendLayout()
        Me.grpNSW.SuspendLayout()
        Me.grpTAS.SuspendLayout()
        Me.grpVIC.SuspendLayout()
        Me.grpACT.SuspendLayout()
        CType(Me.pictRegion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpUTC
        '
        Me.grpUTC.Controls.Add(Me.lblUTC)
        Me.grpUTC.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUTC.ForeColor = System.Drawing.Color.White
        Me.grpUTC.Location = New System.Drawing.Point(5, 7)
        Me.grpUTC.Margin = New System.Windows.Forms.Padding(2)
        Me.grpUTC.Name = "grpUTC"
        Me.grpUTC.Padding = New System.Windows.Forms.Padding(2)
        Me.grpUTC.Size = New System.Drawing.Size(62, 32)
        Me.grpUTC.TabIndex = 1
        Me.grpUTC.TabStop = False
        Me.grpUTC.Tag = ""
        Me.grpUTC.Text = "UTC"
        '
        'lblUTC
        '
        Me.lblUTC.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUTC.ForeColor = System.Drawing.Color.Yellow
        Me.lblUTC.Location = New System.Drawing.Point(4, 16)
        Me.lblUTC.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUTC.Name = "lblUTC"
        Me.lblUTC.Size = New System.Drawing.Size(50, 12)
        Me.lblUTC.TabIndex = 0
        Me.lblUTC.Text = "00:00"
        Me.lblUTC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpWA
        '
        Me.grpWA.Controls.Add(Me.lblWA)
        Me.grpWA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpWA.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpWA.ForeColor = System.Drawing.Color.White
        Me.grpWA.Location = New System.Drawing.Point(5, 47)
        Me.grpWA.Margin = New System.Windows.Forms.Padding(2)
        Me.grpWA.Name = "grpWA"
        Me.grpWA.Padding = New System.Windows.Forms.Padding(2)
        Me.grpWA.Size = New System.Drawing.Size(62, 32)
        Me.grpWA.TabIndex = 2
        Me.grpWA.TabStop = False
        Me.grpWA.Text = "W.A"
        '
        'lblWA
        '
        Me.lblWA.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWA.ForeColor = System.Drawing.Color.Lime
        Me.lblWA.Location = New System.Drawing.Point(2, 16)
        Me.lblWA.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblWA.Name = "lblWA"
        Me.lblWA.Size = New System.Drawing.Size(55, 12)
        Me.lblWA.TabIndex = 1
        Me.lblWA.Text = "00:00"
        Me.lblWA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpNT
        '
        Me.grpNT.Controls.Add(Me.lblNT)
        Me.grpNT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpNT.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNT.ForeColor = System.Drawing.Color.White
        Me.grpNT.Location = New System.Drawing.Point(5, 88)
        Me.grpNT.Margin = New System.Windows.Forms.Padding(2)
        Me.grpNT.Name = "grpNT"
        Me.grpNT.Padding = New System.Windows.Forms.Padding(2)
        Me.grpNT.Size = New System.Drawing.Size(62, 32)
        Me.grpNT.TabIndex = 3
        Me.grpNT.TabStop = False
        Me.grpNT.Text = "N.T"
        '
        'lblNT
        '
        Me.lblNT.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNT.ForeColor = System.Drawing.Color.Lime
        Me.lblNT.Location = New System.Drawing.Point(2, 16)
        Me.lblNT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNT.Name = "lblNT"
        Me.lblNT.Size = New System.Drawing.Size(55, 12)
        Me.lblNT.TabIndex = 2
        Me.lblNT.Text = "00:00"
        Me.lblNT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpSA
        '
        Me.grpSA.Controls.Add(Me.lblSA)
        Me.grpSA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpSA.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSA.ForeColor = System.Drawing.Color.White
        Me.grpSA.Location = New System.Drawing.Point(5, 129)
        Me.grpSA.Margin = New System.Windows.Forms.Padding(2)
        Me.grpSA.Name = "grpSA"
        Me.grpSA.Padding = New System.Windows.Forms.Padding(2)
        Me.grpSA.Size = New System.Drawing.Size(62, 32)
        Me.grpSA.TabIndex = 4
        Me.grpSA.TabStop = False
        Me.grpSA.Text = "S.A"
        '
        'lblSA
        '
        Me.lblSA.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSA.ForeColor = System.Drawing.Color.Lime
        Me.lblSA.Location = New System.Drawing.Point(2, 16)
        Me.lblSA.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSA.Name = "lblSA"
        Me.lblSA.Size = New System.Drawing.Size(55, 12)
        Me.lblSA.TabIndex = 3
        Me.lblSA.Text = "00:00"
        Me.lblSA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpQLD
        '
        Me.grpQLD.Controls.Add(Me.lblQLD)
        Me.grpQLD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpQLD.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpQLD.ForeColor = System.Drawing.Color.White
        Me.grpQLD.Location = New System.Drawing.Point(5, 169)
        Me.grpQLD.Margin = New System.Windows.Forms.Padding(2)
        Me.grpQLD.Name = "grpQLD"
        Me.grpQLD.Padding = New System.Windows.Forms.Padding(2)
        Me.grpQLD.Size = New System.Drawing.Size(62, 32)
        Me.grpQLD.TabIndex = 5
        Me.grpQLD.TabStop = False
        Me.grpQLD.Text = "QLD"
        '
        'lblQLD
        '
        Me.lblQLD.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQLD.ForeColor = System.Drawing.Color.Lime
        Me.lblQLD.Location = New System.Drawing.Point(2, 16)
        Me.lblQLD.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblQLD.Name = "lblQLD"
        Me.lblQLD.Size = New System.Drawing.Size(55, 12)
        Me.lblQLD.TabIndex = 9
        Me.lblQLD.Text = "00:00"
        Me.lblQLD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpNSW
        '
        Me.grpNSW.Controls.Add(Me.lblNSW)
        Me.grpNSW.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpNSW.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNSW.ForeColor = System.Drawing.Color.White
        Me.grpNSW.Location = New System.Drawing.Point(5, 210)
        Me.grpNSW.Margin = New System.Windows.Forms.Padding(2)
        Me.grpNSW.Name = "grpNSW"
        Me.grpNSW.Padding = New System.Windows.Forms.Padding(2)
        Me.grpNSW.Size = New System.Drawing.Size(62, 32)
        Me.grpNSW.TabIndex = 6
        Me.grpNSW.TabStop = False
        Me.grpNSW.Text = "NSW"
        '
        'lblNSW
        '
        Me.lblNSW.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSW.ForeColor = System.Drawing.Color.Lime
        Me.lblNSW.Location = New System.Drawing.Point(2, 16)
        Me.lblNSW.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNSW.Name = "lblNSW"
        Me.lblNSW.Size = New System.Drawing.Size(55, 12)
        Me.lblNSW.TabIndex = 9
        Me.lblNSW.Text = "00:00"
        Me.lblNSW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpTAS
        '
        Me.grpTAS.Controls.Add(Me.lblTAS)
        Me.grpTAS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpTAS.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTAS.ForeColor = System.Drawing.Color.White
        Me.grpTAS.Location = New System.Drawing.Point(5, 332)
        Me.grpTAS.Margin = New System.Windows.Forms.Padding(2)
        Me.grpTAS.Name = "grpTAS"
        Me.grpTAS.Padding = New System.Windows.Forms.Padding(2)
        Me.grpTAS.Size = New System.Drawing.Size(62, 32)
        Me.grpTAS.TabIndex = 11
        Me.grpTAS.TabStop = False
        Me.grpTAS.Text = "TAS"
        '
        'lblTAS
        '
        Me.lblTAS.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAS.ForeColor = System.Drawing.Color.Lime
        Me.lblTAS.Location = New System.Drawing.Point(2, 16)
        Me.lblTAS.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTAS.Name = "lblTAS"
        Me.lblTAS.Size = New System.Drawing.Size(55, 12)
        Me.lblTAS.TabIndex = 9
        Me.lblTAS.Text = "00:00"
        Me.lblTAS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpVIC
        '
        Me.grpVIC.Controls.Add(Me.lblVIC)
        Me.grpVIC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpVIC.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpVIC.ForeColor = System.Drawing.Color.White
        Me.grpVIC.Location = New System.Drawing.Point(5, 291)
        Me.grpVIC.Margin = New System.Windows.Forms.Padding(2)
        Me.grpVIC.Name = "grpVIC"
        Me.grpVIC.Padding = New System.Windows.Forms.Padding(2)
        Me.grpVIC.Size = New System.Drawing.Size(62, 32)
        Me.grpVIC.TabIndex = 10
        Me.grpVIC.TabStop = False
        Me.grpVIC.Text = "VIC"
        '
        'lblVIC
        '
        Me.lblVIC.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVIC.ForeColor = System.Drawing.Color.Lime
        Me.lblVIC.Location = New System.Drawing.Point(2, 16)
        Me.lblVIC.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblVIC.Name = "lblVIC"
        Me.lblVIC.Size = New System.Drawing.Size(55, 12)
        Me.lblVIC.TabIndex = 9
        Me.lblVIC.Text = "00:00"
        Me.lblVIC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpACT
        '
        Me.grpACT.Controls.Add(Me.lblACT)
        Me.grpACT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grpACT.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpACT.ForeColor = System.Drawing.Color.White
        Me.grpACT.Location = New System.Drawing.Point(5, 251)
        Me.grpACT.Margin = New System.Windows.Forms.Padding(2)
        Me.grpACT.Name = "grpACT"
        Me.grpACT.Padding = New System.Windows.Forms.Padding(2)
        Me.grpACT.Size = New System.Drawing.Size(62, 32)
        Me.grpACT.TabIndex = 9
        Me.grpACT.TabStop = False
        Me.grpACT.Text = "ACT"
        '
        'lblACT
        '
        Me.lblACT.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblACT.ForeColor = System.Drawing.Color.Lime
        Me.lblACT.Location = New System.Drawing.Point(2, 16)
        Me.lblACT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblACT.Name = "lblACT"
        Me.lblACT.Size = New System.Drawing.Size(55, 12)
        Me.lblACT.TabIndex = 9
        Me.lblACT.Text = "00:00"
        Me.lblACT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pictRegion
        '
        Me.pictRegion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictRegion.Image = CType(resources.GetObject("pictRegion.Image"), System.Drawing.Image)
        Me.pictRegion.Location = New System.Drawing.Point(45, 371)
        Me.pictRegion.Margin = New System.Windows.Forms.Padding(2)
        Me.pictRegion.Name = "pictRegion"
        Me.pictRegion.Size = New System.Drawing.Size(15, 16)
        Me.pictRegion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictRegion.TabIndex = 33
        Me.pictRegion.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pictRegion, "Clock Region")
        '
        'lbl12
        '
        Me.lbl12.AutoSize = True
        Me.lbl12.BackColor = System.Drawing.Color.Green
        Me.lbl12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl12.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl12.ForeColor = System.Drawing.Color.White
        Me.lbl12.Location = New System.Drawing.Point(12, 374)
        Me.lbl12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(15, 12)
        Me.lbl12.TabIndex = 32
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
        Me.lbl24.Location = New System.Drawing.Point(12, 387)
        Me.lbl24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(15, 12)
        Me.lbl24.TabIndex = 31
        Me.lbl24.Text = "24"
        Me.ToolTip1.SetToolTip(Me.lbl24, "24Hr Clock Format")
        '
        'btnHorizontal
        '
        Me.btnHorizontal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnHorizontal.Location = New System.Drawing.Point(42, 391)
        Me.btnHorizontal.Margin = New System.Windows.Forms.Padding(2)
        Me.btnHorizontal.Name = "btnHorizontal"
        Me.btnHorizontal.Size = New System.Drawing.Size(22, 10)
        Me.btnHorizontal.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.btnHorizontal, "Horizontal Layout")
        Me.btnHorizontal.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        '
        'txtTime
        '
        Me.txtTime.BackColor = System.Drawing.Color.Black
        Me.txtTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTime.ForeColor = System.Drawing.Color.White
        Me.txtTime.Location = New System.Drawing.Point(3, -2)
        Me.txtTime.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTime.Mask = "00:00"
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(56, 13)
        Me.txtTime.TabIndex = 35
        Me.txtTime.Text = "0000"
        Me.txtTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTime, "Compare a Specific Time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Enter to Accept" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press Esc to Exit")
        Me.txtTime.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.ContextMenu.Name = "ContextMenu"
        Me.ContextMenu.Size = New System.Drawing.Size(153, 48)
        '
        'mnuTopMost
        '
        Me.mnuTopMost.Checked = True
        Me.mnuTopMost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Size = New System.Drawing.Size(152, 22)
        Me.mnuTopMost.Text = "Always on Top"
        '
        'frmClocks2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(71, 406)
        Me.ContextMenuStrip = Me.ContextMenu
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.btnHorizontal)
        Me.Controls.Add(Me.pictRegion)
        Me.Controls.Add(Me.lbl12)
        Me.Controls.Add(Me.lbl24)
        Me.Controls.Add(Me.grpTAS)
        Me.Controls.Add(Me.grpVIC)
        Me.Controls.Add(Me.grpACT)
        Me.Controls.Add(Me.grpNSW)
        Me.Controls.Add(Me.grpQLD)
        Me.Controls.Add(Me.grpSA)
        Me.Controls.Add(Me.grpNT)
        Me.Controls.Add(Me.grpWA)
        Me.Controls.Add(Me.grpUTC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmClocks2"
        Me.TopMost = True
        Me.grpUTC.ResumeLayout(False)
        Me.grpWA.ResumeLayout(False)
        Me.grpNT.ResumeLayout(False)
        Me.grpSA.ResumeLayout(False)
        Me.grpQLD.ResumeLayout(False)
        Me.grpNSW.ResumeLayout(False)
        Me.grpTAS.ResumeLayout(False)
        Me.grpVIC.ResumeLayout(False)
        Me.grpACT.ResumeLayout(False)
        CType(Me.pictRegion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpUTC As System.Windows.Forms.GroupBox
    Friend WithEvents lblUTC As System.Windows.Forms.Label
    Friend WithEvents grpWA As System.Windows.Forms.GroupBox
    Friend WithEvents lblWA As System.Windows.Forms.Label
    Friend WithEvents grpNT As System.Windows.Forms.GroupBox
    Friend WithEvents lblNT As System.Windows.Forms.Label
    Friend WithEvents grpSA As System.Windows.Forms.GroupBox
    Friend WithEvents lblSA As System.Windows.Forms.Label
    Friend WithEvents grpQLD As System.Windows.Forms.GroupBox
    Friend WithEvents lblQLD As System.Windows.Forms.Label
    Friend WithEvents grpNSW As System.Windows.Forms.GroupBox
    Friend WithEvents lblNSW As System.Windows.Forms.Label
    Friend WithEvents grpTAS As System.Windows.Forms.GroupBox
    Friend WithEvents lblTAS As System.Windows.Forms.Label
    Friend WithEvents grpVIC As System.Windows.Forms.GroupBox
    Friend WithEvents lblVIC As System.Windows.Forms.Label
    Friend WithEvents grpACT As System.Windows.Forms.GroupBox
    Friend WithEvents lblACT As System.Windows.Forms.Label
    Friend WithEvents pictRegion As System.Windows.Forms.PictureBox
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lbl24 As System.Windows.Forms.Label
    Friend WithEvents btnHorizontal As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
End Class
