<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAirSearch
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
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrtDoc = New System.Drawing.Printing.PrintDocument()
        Me.PrtPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SolutionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTSC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.SearchTASConvertorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.FuelAreaCalculatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncrementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInc1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInc2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInc3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInc4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInc5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInc6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInc7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIncC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAvHrs = New System.Windows.Forms.TextBox()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.btnTSC = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblW = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblC = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblS = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPOD = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblHrs = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.lblCompromise = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblIncrement = New System.Windows.Forms.Label()
        Me.ListView4 = New System.Windows.Forms.ListView()
        Me.btnWizard = New System.Windows.Forms.Button()
        Me.pictWizardBall = New System.Windows.Forms.PictureBox()
        Me.pictWizRtn = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statLBL = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblBuff = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsClock = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsUTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsLCL = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayout()
        '
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Text = "New"
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Text = "Open..."
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Text = "Save"
        Me.mnuSave.Enabled = False
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Text = "Save As..."
        Me.mnuSaveAs.Enabled = False
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.ToolStripSeparator10, Me.mnuOpen, Me.mnuSave, Me.mnuSaveAs, Me.ToolStripSeparator14, Me.ExitToolStripMenuItem})
        Me.SolutionsToolStripMenuItem.Name = "SolutionsToolStripMenuItem"
        Me.SolutionsToolStripMenuItem.Text = "&Solutions"
        Me.mnuPDF.Name = "mnuPDF"
        Me.mnuPDF.Text = "PDF Worksheet"
        Me.mnuPDF.Enabled = False
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Text = "Print Preview"
        Me.mnuPrint.Enabled = False
        Me.SolutionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPDF, Me.ToolStripSeparator13, Me.mnuPrint})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        Me.mnuTSC.Name = "mnuTSC"
        Me.mnuTSC.Text = "Track Space Calculator"
        Me.mnuTSC.Enabled = False
        Me.SearchTASConvertorToolStripMenuItem.Name = "SearchTASConvertorToolStripMenuItem"
        Me.SearchTASConvertorToolStripMenuItem.Text = "Search Hours Converter"
        Me.FuelAreaCalculatorToolStripMenuItem.Name = "FuelAreaCalculatorToolStripMenuItem"
        Me.FuelAreaCalculatorToolStripMenuItem.Text = "Fuel Calculator"
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTSC, Me.ToolStripSeparator12, Me.SearchTASConvertorToolStripMenuItem, Me.ToolStripSeparator16, Me.FuelAreaCalculatorToolStripMenuItem})
        Me.IncrementToolStripMenuItem.Name = "IncrementToolStripMenuItem"
        Me.IncrementToolStripMenuItem.Text = "&Increment"
        Me.mnuInc1.Name = "mnuInc1"
        Me.mnuInc1.Text = "0.1 nm"
        Me.mnuInc2.Name = "mnuInc2"
        Me.mnuInc2.Text = "0.25 nm"
        Me.mnuInc2.Checked = True
        Me.mnuInc3.Name = "mnuInc3"
        Me.mnuInc3.Text = "0.5 nm"
        Me.mnuInc4.Name = "mnuInc4"
        Me.mnuInc4.Text = "1 nm"
        Me.mnuInc5.Name = "mnuInc5"
        Me.mnuInc5.Text = "1.5 nm"
        Me.mnuInc6.Name = "mnuInc6"
        Me.mnuInc6.Text = "2 nm"
        Me.mnuInc7.Name = "mnuInc7"
        Me.mnuInc7.Text = "5 nm"
        Me.mnuIncC.Name = "mnuIncC"
        Me.mnuIncC.Text = "Custom..."
        Me.IncrementToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInc1, Me.ToolStripSeparator3, Me.mnuInc2, Me.ToolStripSeparator4, Me.mnuInc3, Me.ToolStripSeparator5, Me.mnuInc4, Me.ToolStripSeparator6, Me.mnuInc5, Me.ToolStripSeparator7, Me.mnuInc6, Me.ToolStripSeparator8, Me.mnuInc7, Me.ToolStripSeparator1, Me.mnuIncC})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SolutionsToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.IncrementToolStripMenuItem})
        Me.ContextMenu.Name = "ContextMenu"
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Text = "Always on Top"
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Area (SQNM):"
        Me.Label1.AutoSize = True
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(70, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Available Hours:"
        Me.Label2.AutoSize = True
        Me.txtAvHrs.Name = "txtAvHrs"
        Me.txtAvHrs.AllowDrop = True
        Me.txtAvHrs.Size = New System.Drawing.Size(50, 20)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Text = "Calculate"
        Me.btnCalc.Size = New System.Drawing.Size(90, 25)
        Me.btnTSC.Name = "btnTSC"
        Me.btnTSC.Text = "Track Space"
        Me.btnTSC.Enabled = False
        Me.btnTSC.Size = New System.Drawing.Size(90, 25)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Hours Converter"
        Me.Button2.Size = New System.Drawing.Size(110, 25)
        Me.Label1.Location = New System.Drawing.Point(8, 38)
        Me.txtArea.Location = New System.Drawing.Point(108, 32)
        Me.Label2.Location = New System.Drawing.Point(184, 38)
        Me.txtAvHrs.Location = New System.Drawing.Point(314, 32)
        Me.btnCalc.Location = New System.Drawing.Point(370, 32)
        Me.btnTSC.Location = New System.Drawing.Point(466, 32)
        Me.Button2.Location = New System.Drawing.Point(562, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "W:"
        Me.Label3.AutoSize = True
        Me.lblW.Name = "lblW"
        Me.lblW.Text = ""
        Me.lblW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblW.Size = New System.Drawing.Size(60, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "C:"
        Me.Label4.AutoSize = True
        Me.lblC.Name = "lblC"
        Me.lblC.Text = ""
        Me.lblC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblC.Size = New System.Drawing.Size(60, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "S:"
        Me.Label5.AutoSize = True
        Me.lblS.Name = "lblS"
        Me.lblS.Text = ""
        Me.lblS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblS.Size = New System.Drawing.Size(60, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "POD:"
        Me.Label6.AutoSize = True
        Me.lblPOD.Name = "lblPOD"
        Me.lblPOD.Text = ""
        Me.lblPOD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPOD.Size = New System.Drawing.Size(60, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Req. Hours:"
        Me.Label13.AutoSize = True
        Me.lblHrs.Name = "lblHrs"
        Me.lblHrs.Text = ""
        Me.lblHrs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHrs.Size = New System.Drawing.Size(60, 18)
        Me.Label3.Location = New System.Drawing.Point(8, 65)
        Me.lblW.Location = New System.Drawing.Point(33, 63)
        Me.Label4.Location = New System.Drawing.Point(99, 65)
        Me.lblC.Location = New System.Drawing.Point(124, 63)
        Me.Label5.Location = New System.Drawing.Point(190, 65)
        Me.lblS.Location = New System.Drawing.Point(215, 63)
        Me.Label6.Location = New System.Drawing.Point(281, 65)
        Me.lblPOD.Location = New System.Drawing.Point(321, 63)
        Me.Label13.Location = New System.Drawing.Point(387, 65)
        Me.lblHrs.Location = New System.Drawing.Point(479, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Search Height:"
        Me.Label8.AutoSize = True
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Text = ""
        Me.lblHeight.Size = New System.Drawing.Size(300, 13)
        Me.Label8.Location = New System.Drawing.Point(8, 87)
        Me.lblHeight.Location = New System.Drawing.Point(123, 87)
        Me.lblCompromise.Name = "lblCompromise"
        Me.lblCompromise.Text = "Whole Area at Practical Track Spacing"
        Me.lblCompromise.ForeColor = System.Drawing.Color.Navy
        Me.lblCompromise.AutoSize = True
        Me.lblCompromise.Location = New System.Drawing.Point(8, 106)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Columns.Add("Area (SQNM)", 85)
        Me.ListView1.Columns.Add("Track Space", 85)
        Me.ListView1.Columns.Add("Coverage Factor", 85)
        Me.ListView1.Columns.Add("POD", 85)
        Me.ListView1.Columns.Add("Area %", 85)
        Me.ListView1.Size = New System.Drawing.Size(440, 62)
        Me.ListView1.Location = New System.Drawing.Point(8, 125)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Area Coverable with Available Hours"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 193)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HideSelection = False
        Me.ListView2.Columns.Add("Area (SQNM)", 85)
        Me.ListView2.Columns.Add("Track Space", 85)
        Me.ListView2.Columns.Add("Coverage Factor", 85)
        Me.ListView2.Columns.Add("POD", 85)
        Me.ListView2.Columns.Add("Area %", 85)
        Me.ListView2.Size = New System.Drawing.Size(440, 62)
        Me.ListView2.Location = New System.Drawing.Point(8, 212)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Whole Area at Compromise Track Spacing"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 280)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.View = System.Windows.Forms.View.Details
        Me.ListView3.FullRowSelect = True
        Me.ListView3.HideSelection = False
        Me.ListView3.Columns.Add("Area (SQNM)", 85)
        Me.ListView3.Columns.Add("Track Space", 85)
        Me.ListView3.Columns.Add("Coverage Factor", 85)
        Me.ListView3.Columns.Add("POD", 85)
        Me.ListView3.Columns.Add("Area %", 85)
        Me.ListView3.Size = New System.Drawing.Size(440, 62)
        Me.ListView3.Location = New System.Drawing.Point(8, 299)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Compromise Searches"
        Me.Label11.AutoSize = True
        Me.lblIncrement.Name = "lblIncrement"
        Me.lblIncrement.Text = "(Increment: .25nm)"
        Me.lblIncrement.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 367)
        Me.lblIncrement.Location = New System.Drawing.Point(160, 367)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.View = System.Windows.Forms.View.Details
        Me.ListView4.FullRowSelect = True
        Me.ListView4.HideSelection = False
        Me.ListView4.Columns.Add("Area (SQNM)", 85)
        Me.ListView4.Columns.Add("Track Space", 85)
        Me.ListView4.Columns.Add("Coverage Factor", 85)
        Me.ListView4.Columns.Add("POD", 85)
        Me.ListView4.Columns.Add("Area %", 85)
        Me.ListView4.Size = New System.Drawing.Size(440, 150)
        Me.ListView4.Location = New System.Drawing.Point(8, 386)
        Me.btnWizard.Name = "btnWizard"
        Me.btnWizard.Text = "Wizard >>"
        Me.btnWizard.Visible = False
        Me.btnWizard.Size = New System.Drawing.Size(90, 25)
        Me.pictWizardBall.Name = "pictWizardBall"
        Me.pictWizardBall.Visible = False
        Me.pictWizardBall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictWizardBall.Size = New System.Drawing.Size(24, 24)
        Me.pictWizRtn.Name = "pictWizRtn"
        Me.pictWizRtn.Visible = False
        Me.pictWizRtn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictWizRtn.Size = New System.Drawing.Size(24, 24)
        Me.btnWizard.Location = New System.Drawing.Point(8, 542)
        Me.pictWizardBall.Location = New System.Drawing.Point(104, 542)
        Me.pictWizRtn.Location = New System.Drawing.Point(134, 542)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.statLBL.Name = "statLBL"
        Me.statLBL.Text = ""
        Me.lblBuff.Name = "lblBuff"
        Me.lblBuff.Text = ""
        Me.tsClock.Name = "tsClock"
        Me.tsClock.Text = ""
        Me.tsUTC.Name = "tsUTC"
        Me.tsUTC.Text = "UTC"
        Me.tsUTC.Checked = True
        Me.tsLCL.Name = "tsLCL"
        Me.tsLCL.Text = "Local"
        Me.tsClock.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsUTC, Me.tsLCL})
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statLBL, Me.lblBuff, Me.tsClock})
        Me.PrtPreview.Document = Me.PrtDoc
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtArea)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAvHrs)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.btnTSC)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblW)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblC)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblS)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblPOD)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblHrs)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblHeight)
        Me.Controls.Add(Me.lblCompromise)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ListView3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblIncrement)
        Me.Controls.Add(Me.ListView4)
        Me.Controls.Add(Me.btnWizard)
        Me.Controls.Add(Me.pictWizardBall)
        Me.Controls.Add(Me.pictWizRtn)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Controls.Add(Me.StatusStrip1)
        Me.ContextMenuStrip = Me.ContextMenu
        '
        'frmAirSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 605)
        Me.Name = "frmAirSearch"
        Me.Text = "Aviation Search  {WS 2/3}"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncrementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnTSC As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
