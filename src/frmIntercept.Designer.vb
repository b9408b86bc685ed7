<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIntercept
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpTarget = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLat = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLat = New System.Windows.Forms.ComboBox()
        Me.txtLon = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLong = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTargDTG = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTarT = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTarV = New System.Windows.Forms.TextBox()
        Me.grpEscort = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLat2 = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLat2 = New System.Windows.Forms.ComboBox()
        Me.txtLon2 = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLong2 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEscDTG = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtEscV = New System.Windows.Forms.TextBox()
        Me.chkWind = New System.Windows.Forms.CheckBox()
        Me.txtEscW = New System.Windows.Forms.TextBox()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.grpResult = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblGPI = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblTOI = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblEscort = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Text = "Open..."
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Text = "Save..."
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Text = "Close"
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuSave, Me.ToolStripSeparator1, Me.mnuClose})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.ContextMenu.Name = "ContextMenu"
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Text = "Always on Top"
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.grpTarget.Name = "grpTarget"
        Me.grpTarget.Text = "Target"
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Position:"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Mask = "## ##.##"
        Me.txtLat.Size = New System.Drawing.Size(70, 20)
        Me.cmbLat.Name = "cmbLat"
        Me.cmbLat.Items.AddRange(New Object() {"S", "N"})
        Me.cmbLat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLat.Size = New System.Drawing.Size(45, 21)
        Me.txtLon.Name = "txtLon"
        Me.txtLon.Mask = "### ##.##"
        Me.txtLon.Size = New System.Drawing.Size(70, 20)
        Me.cmbLong.Name = "cmbLong"
        Me.cmbLong.Items.AddRange(New Object() {"E", "W"})
        Me.cmbLong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLong.Size = New System.Drawing.Size(45, 21)
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.txtLat.Location = New System.Drawing.Point(104, 20)
        Me.cmbLat.Location = New System.Drawing.Point(180, 20)
        Me.txtLon.Location = New System.Drawing.Point(231, 20)
        Me.cmbLong.Location = New System.Drawing.Point(307, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "DTG (UTC):"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.txtTargDTG.Name = "txtTargDTG"
        Me.txtTargDTG.Mask = "00/00/0000 90:00"
        Me.txtTargDTG.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Location = New System.Drawing.Point(8, 50)
        Me.txtTargDTG.Location = New System.Drawing.Point(104, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Track (T):"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.txtTarT.Name = "txtTarT"
        Me.txtTarT.Size = New System.Drawing.Size(50, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Speed (kts):"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.txtTarV.Name = "txtTarV"
        Me.txtTarV.Size = New System.Drawing.Size(50, 20)
        Me.Label3.Location = New System.Drawing.Point(8, 76)
        Me.txtTarT.Location = New System.Drawing.Point(104, 73)
        Me.Label4.Location = New System.Drawing.Point(160, 76)
        Me.txtTarV.Location = New System.Drawing.Point(246, 73)
        Me.grpTarget.Size = New System.Drawing.Size(360, 103)
        Me.grpTarget.Location = New System.Drawing.Point(8, 32)
        Me.grpEscort.Name = "grpEscort"
        Me.grpEscort.Text = "Escort"
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Position:"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.txtLat2.Name = "txtLat2"
        Me.txtLat2.Mask = "## ##.##"
        Me.txtLat2.Size = New System.Drawing.Size(70, 20)
        Me.cmbLat2.Name = "cmbLat2"
        Me.cmbLat2.Items.AddRange(New Object() {"S", "N"})
        Me.cmbLat2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLat2.Size = New System.Drawing.Size(45, 21)
        Me.txtLon2.Name = "txtLon2"
        Me.txtLon2.Mask = "### ##.##"
        Me.txtLon2.Size = New System.Drawing.Size(70, 20)
        Me.cmbLong2.Name = "cmbLong2"
        Me.cmbLong2.Items.AddRange(New Object() {"E", "W"})
        Me.cmbLong2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLong2.Size = New System.Drawing.Size(45, 21)
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.txtLat2.Location = New System.Drawing.Point(104, 20)
        Me.cmbLat2.Location = New System.Drawing.Point(180, 20)
        Me.txtLon2.Location = New System.Drawing.Point(231, 20)
        Me.cmbLong2.Location = New System.Drawing.Point(307, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "DTG (UTC):"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.txtEscDTG.Name = "txtEscDTG"
        Me.txtEscDTG.Mask = "00/00/0000 90:00"
        Me.txtEscDTG.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Location = New System.Drawing.Point(8, 50)
        Me.txtEscDTG.Location = New System.Drawing.Point(104, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Speed (kts):"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.txtEscV.Name = "txtEscV"
        Me.txtEscV.Size = New System.Drawing.Size(50, 20)
        Me.chkWind.Name = "chkWind"
        Me.chkWind.Text = "Wind (T/kts):"
        Me.chkWind.AutoSize = True
        Me.txtEscW.Name = "txtEscW"
        Me.txtEscW.Size = New System.Drawing.Size(60, 20)
        Me.Label7.Location = New System.Drawing.Point(8, 76)
        Me.txtEscV.Location = New System.Drawing.Point(104, 73)
        Me.chkWind.Location = New System.Drawing.Point(160, 74)
        Me.txtEscW.Location = New System.Drawing.Point(287, 73)
        Me.grpEscort.Size = New System.Drawing.Size(360, 103)
        Me.grpEscort.Location = New System.Drawing.Point(8, 141)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Text = "Calculate"
        Me.btnCalc.Size = New System.Drawing.Size(90, 25)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Text = "Clear"
        Me.btnClear.Size = New System.Drawing.Size(90, 25)
        Me.btnCalc.Location = New System.Drawing.Point(8, 250)
        Me.btnClear.Location = New System.Drawing.Point(104, 250)
        Me.grpResult.Name = "grpResult"
        Me.grpResult.Text = "Interception"
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Position (GPI):"
        Me.Label8.Size = New System.Drawing.Size(120, 13)
        Me.lblGPI.Name = "lblGPI"
        Me.lblGPI.Text = ""
        Me.lblGPI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGPI.Size = New System.Drawing.Size(220, 18)
        Me.Label8.Location = New System.Drawing.Point(8, 22)
        Me.lblGPI.Location = New System.Drawing.Point(134, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Time of Intercept:"
        Me.Label9.Size = New System.Drawing.Size(120, 13)
        Me.lblTOI.Name = "lblTOI"
        Me.lblTOI.Text = ""
        Me.lblTOI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTOI.Size = New System.Drawing.Size(220, 18)
        Me.Label9.Location = New System.Drawing.Point(8, 46)
        Me.lblTOI.Location = New System.Drawing.Point(134, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Escort to GPI:"
        Me.Label10.Size = New System.Drawing.Size(120, 13)
        Me.lblEscort.Name = "lblEscort"
        Me.lblEscort.Text = ""
        Me.lblEscort.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEscort.Size = New System.Drawing.Size(220, 18)
        Me.Label10.Location = New System.Drawing.Point(8, 70)
        Me.lblEscort.Location = New System.Drawing.Point(134, 68)
        Me.grpResult.Size = New System.Drawing.Size(362, 96)
        Me.grpResult.Location = New System.Drawing.Point(8, 281)
        Me.grpTarget.Controls.Add(Me.Label1)
        Me.grpTarget.Controls.Add(Me.txtLat)
        Me.grpTarget.Controls.Add(Me.cmbLat)
        Me.grpTarget.Controls.Add(Me.txtLon)
        Me.grpTarget.Controls.Add(Me.cmbLong)
        Me.grpTarget.Controls.Add(Me.Label2)
        Me.grpTarget.Controls.Add(Me.txtTargDTG)
        Me.grpTarget.Controls.Add(Me.Label3)
        Me.grpTarget.Controls.Add(Me.txtTarT)
        Me.grpTarget.Controls.Add(Me.Label4)
        Me.grpTarget.Controls.Add(Me.txtTarV)
        Me.Controls.Add(Me.grpTarget)
        Me.grpEscort.Controls.Add(Me.Label5)
        Me.grpEscort.Controls.Add(Me.txtLat2)
        Me.grpEscort.Controls.Add(Me.cmbLat2)
        Me.grpEscort.Controls.Add(Me.txtLon2)
        Me.grpEscort.Controls.Add(Me.cmbLong2)
        Me.grpEscort.Controls.Add(Me.Label6)
        Me.grpEscort.Controls.Add(Me.txtEscDTG)
        Me.grpEscort.Controls.Add(Me.Label7)
        Me.grpEscort.Controls.Add(Me.txtEscV)
        Me.grpEscort.Controls.Add(Me.chkWind)
        Me.grpEscort.Controls.Add(Me.txtEscW)
        Me.Controls.Add(Me.grpEscort)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.btnClear)
        Me.grpResult.Controls.Add(Me.Label8)
        Me.grpResult.Controls.Add(Me.lblGPI)
        Me.grpResult.Controls.Add(Me.Label9)
        Me.grpResult.Controls.Add(Me.lblTOI)
        Me.grpResult.Controls.Add(Me.Label10)
        Me.grpResult.Controls.Add(Me.lblEscort)
        Me.Controls.Add(Me.grpResult)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.ContextMenuStrip = Me.ContextMenu
        '
        'frmIntercept
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 391)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmIntercept"
        Me.Text = "Intercept & Escort"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpTarget As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLat As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbLat As System.Windows.Forms.ComboBox
    Friend WithEvents txtLon As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbLong As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTargDTG As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTarT As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTarV As System.Windows.Forms.TextBox
    Friend WithEvents grpEscort As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLat2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbLat2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtLon2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbLong2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEscDTG As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtEscV As System.Windows.Forms.TextBox
    Friend WithEvents chkWind As System.Windows.Forms.CheckBox
    Friend WithEvents txtEscW As System.Windows.Forms.TextBox
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents grpResult As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblGPI As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblTOI As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblEscort As System.Windows.Forms.Label
End Class
