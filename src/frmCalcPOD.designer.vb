<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalcPOD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalcPOD))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCF = New System.Windows.Forms.Label()
        Me.lblAdd = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnResetM = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCFa = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPOD = New System.Windows.Forms.Label()
        Me.lblSearches = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnCalcM = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSrch = New System.Windows.Forms.TextBox()
        Me.txtCF = New System.Windows.Forms.TextBox()
        Me.lblPODm = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCF
        '
        Me.lblCF.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblCF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCF.Location = New System.Drawing.Point(162, 13)
        Me.lblCF.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCF.Name = "lblCF"
        Me.lblCF.Size = New System.Drawing.Size(39, 15)
        Me.lblCF.TabIndex = 6
        Me.lblCF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCF, "Double Click to Add")
        '
        'lblAdd
        '
        Me.lblAdd.AutoSize = True
        Me.lblAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd.ForeColor = System.Drawing.Color.Navy
        Me.lblAdd.Location = New System.Drawing.Point(209, 15)
        Me.lblAdd.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAdd.Name = "lblAdd"
        Me.lblAdd.Size = New System.Drawing.Size(14, 13)
        Me.lblAdd.TabIndex = 1
        Me.lblAdd.Text = "+"
        Me.ToolTip1.SetToolTip(Me.lblAdd, "Add Another Value")
        '
        'btnReset
        '
        Me.btnReset.Image = CType(resources.GetObject("btnReset.Image"), System.Drawing.Image)
        Me.btnReset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReset.Location = New System.Drawing.Point(8, 158)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(2)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(77, 23)
        Me.btnReset.TabIndex = 2
        Me.btnReset.Text = "   New"
        Me.ToolTip1.SetToolTip(Me.btnReset, "Clear")
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnResetM
        '
        Me.btnResetM.Image = CType(resources.GetObject("btnResetM.Image"), System.Drawing.Image)
        Me.btnResetM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnResetM.Location = New System.Drawing.Point(8, 159)
        Me.btnResetM.Margin = New System.Windows.Forms.Padding(2)
        Me.btnResetM.Name = "btnResetM"
        Me.btnResetM.Size = New System.Drawing.Size(77, 23)
        Me.btnResetM.TabIndex = 6
        Me.btnResetM.Text = "   New"
        Me.ToolTip1.SetToolTip(Me.btnResetM, "Clear")
        Me.btnResetM.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(9, 10)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(248, 211)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnCalc)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.btnReset)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(240, 185)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Auto"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Image = CType(resources.GetObject("btnCalc.Image"), System.Drawing.Image)
        Me.btnCalc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalc.Location = New System.Drawing.Point(157, 158)
        Me.btnCalc.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(77, 23)
        Me.btnCalc.TabIndex = 1
        Me.btnCalc.Text = "Calculate"
        Me.btnCalc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblCFa)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblCF)
        Me.GroupBox1.Controls.Add(Me.lblPOD)
        Me.GroupBox1.Controls.Add(Me.lblSearches)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblAdd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 14)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(226, 141)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'lblCFa
        '
        Me.lblCFa.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblCFa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCFa.ForeColor = System.Drawing.Color.Navy
        Me.lblCFa.Location = New System.Drawing.Point(162, 72)
        Me.lblCFa.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCFa.Name = "lblCFa"
        Me.lblCFa.Size = New System.Drawing.Size(39, 15)
        Me.lblCFa.TabIndex = 8
        Me.lblCFa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(4, 72)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Average CF:"
        '
        'lblPOD
        '
        Me.lblPOD.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblPOD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPOD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPOD.Location = New System.Drawing.Point(162, 99)
        Me.lblPOD.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPOD.Name = "lblPOD"
        Me.lblPOD.Size = New System.Drawing.Size(39, 15)
        Me.lblPOD.TabIndex = 5
        Me.lblPOD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSearches
        '
        Me.lblSearches.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblSearches.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSearches.Location = New System.Drawing.Point(162, 42)
        Me.lblSearches.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSearches.Name = "lblSearches"
        Me.lblSearches.Size = New System.Drawing.Size(39, 15)
        Me.lblSearches.TabIndex = 4
        Me.lblSearches.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 44)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "No of Searches:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(4, 99)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Cumulative POD:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Coverage Factor Aggregate:"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnCalcM)
        Me.TabPage1.Controls.Add(Me.btnResetM)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(240, 185)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Manual"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnCalcM
        '
        Me.btnCalcM.Image = CType(resources.GetObject("btnCalcM.Image"), System.Drawing.Image)
        Me.btnCalcM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalcM.Location = New System.Drawing.Point(157, 158)
        Me.btnCalcM.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCalcM.Name = "btnCalcM"
        Me.btnCalcM.Size = New System.Drawing.Size(77, 23)
        Me.btnCalcM.TabIndex = 5
        Me.btnCalcM.Text = "Calculate"
        Me.btnCalcM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCalcM.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSrch)
        Me.GroupBox2.Controls.Add(Me.txtCF)
        Me.GroupBox2.Controls.Add(Me.lblPODm)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 14)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(226, 141)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'txtSrch
        '
        Me.txtSrch.Location = New System.Drawing.Point(171, 58)
        Me.txtSrch.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSrch.MaxLength = 3
        Me.txtSrch.Name = "txtSrch"
        Me.txtSrch.Size = New System.Drawing.Size(38, 20)
        Me.txtSrch.TabIndex = 4
        Me.txtSrch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCF
        '
        Me.txtCF.Location = New System.Drawing.Point(171, 18)
        Me.txtCF.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCF.MaxLength = 3
        Me.txtCF.Name = "txtCF"
        Me.txtCF.Size = New System.Drawing.Size(38, 20)
        Me.txtCF.TabIndex = 3
        Me.txtCF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPODm
        '
        Me.lblPODm.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblPODm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPODm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPODm.Location = New System.Drawing.Point(170, 105)
        Me.lblPODm.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPODm.Name = "lblPODm"
        Me.lblPODm.Size = New System.Drawing.Size(39, 15)
        Me.lblPODm.TabIndex = 5
        Me.lblPODm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 62)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(135, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Enter Number of Searches:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(4, 105)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Cumulative POD:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 22)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(160, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Enter Average Coverage Factor:"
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
        'frmCalcPOD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(262, 228)
        Me.ContextMenuStrip = Me.ContextMenu
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalcPOD"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cumulative POD Calculator"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCF As System.Windows.Forms.Label
    Friend WithEvents lblPOD As System.Windows.Forms.Label
    Friend WithEvents lblSearches As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAdd As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCFa As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSrch As System.Windows.Forms.TextBox
    Friend WithEvents txtCF As System.Windows.Forms.TextBox
    Friend WithEvents lblPODm As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents btnCalcM As System.Windows.Forms.Button
    Friend WithEvents btnResetM As System.Windows.Forms.Button
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
End Class
