<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFuel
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
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpResource = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCallsign = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbClass = New System.Windows.Forms.ComboBox()
        Me.chkReserves = New System.Windows.Forms.CheckBox()
        Me.grpFuel = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEndurance = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTransitOut = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTransitBack = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtReserves = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAllowances = New System.Windows.Forms.TextBox()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblASH = New System.Windows.Forms.Label()
        Me.grpDTS = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDist = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSpeed = New System.Windows.Forms.TextBox()
        Me.btnDTS = New System.Windows.Forms.Button()
        Me.btnDTSClear = New System.Windows.Forms.Button()
        Me.grpArea = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSearchSpeed = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTrkSpace = New System.Windows.Forms.TextBox()
        Me.btnArea = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblArea = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        Me.ContextMenu.Name = "ContextMenu"
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Text = "Always on Top"
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.grpResource.Name = "grpResource"
        Me.grpResource.Text = "Resource"
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Callsign:"
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.txtCallsign.Name = "txtCallsign"
        Me.txtCallsign.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.txtCallsign.Location = New System.Drawing.Point(164, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Aircraft Class:"
        Me.Label2.Size = New System.Drawing.Size(150, 13)
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Items.AddRange(New Object() {"Piston aeroplane", "Turbine aeroplane", "Helicopter"})
        Me.cmbClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClass.Size = New System.Drawing.Size(150, 21)
        Me.Label2.Location = New System.Drawing.Point(8, 50)
        Me.cmbClass.Location = New System.Drawing.Point(164, 46)
        Me.chkReserves.Name = "chkReserves"
        Me.chkReserves.Text = "Apply the standard fuel reserves"
        Me.chkReserves.AutoSize = True
        Me.chkReserves.Location = New System.Drawing.Point(8, 73)
        Me.grpResource.Size = New System.Drawing.Size(322, 100)
        Me.grpResource.Location = New System.Drawing.Point(8, 6)
        Me.grpFuel.Name = "grpFuel"
        Me.grpFuel.Text = "Actual Search Hours"
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Total Endurance (hrs):"
        Me.Label3.Size = New System.Drawing.Size(150, 13)
        Me.txtEndurance.Name = "txtEndurance"
        Me.txtEndurance.Size = New System.Drawing.Size(60, 20)
        Me.Label3.Location = New System.Drawing.Point(8, 23)
        Me.txtEndurance.Location = New System.Drawing.Point(164, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Transit Out (hrs):"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.txtTransitOut.Name = "txtTransitOut"
        Me.txtTransitOut.Size = New System.Drawing.Size(60, 20)
        Me.Label4.Location = New System.Drawing.Point(8, 49)
        Me.txtTransitOut.Location = New System.Drawing.Point(164, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Transit Back (hrs):"
        Me.Label5.Size = New System.Drawing.Size(150, 13)
        Me.txtTransitBack.Name = "txtTransitBack"
        Me.txtTransitBack.Size = New System.Drawing.Size(60, 20)
        Me.Label5.Location = New System.Drawing.Point(8, 75)
        Me.txtTransitBack.Location = New System.Drawing.Point(164, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Fuel Reserves (hrs):"
        Me.Label6.Size = New System.Drawing.Size(150, 13)
        Me.txtReserves.Name = "txtReserves"
        Me.txtReserves.Size = New System.Drawing.Size(60, 20)
        Me.Label6.Location = New System.Drawing.Point(8, 101)
        Me.txtReserves.Location = New System.Drawing.Point(164, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Operational Allowances (hrs):"
        Me.Label7.Size = New System.Drawing.Size(150, 13)
        Me.txtAllowances.Name = "txtAllowances"
        Me.txtAllowances.Size = New System.Drawing.Size(60, 20)
        Me.Label7.Location = New System.Drawing.Point(8, 127)
        Me.txtAllowances.Location = New System.Drawing.Point(164, 124)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Text = "Calculate"
        Me.btnCalc.Size = New System.Drawing.Size(90, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "ASH:"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.lblASH.Name = "lblASH"
        Me.lblASH.Text = ""
        Me.lblASH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblASH.Size = New System.Drawing.Size(80, 18)
        Me.btnCalc.Location = New System.Drawing.Point(8, 150)
        Me.Label8.Location = New System.Drawing.Point(104, 156)
        Me.lblASH.Location = New System.Drawing.Point(150, 153)
        Me.grpFuel.Size = New System.Drawing.Size(238, 185)
        Me.grpFuel.Location = New System.Drawing.Point(8, 112)
        Me.grpDTS.Name = "grpDTS"
        Me.grpDTS.Text = "Distance - Time - Speed (any two)"
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Distance (nm):"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.txtDist.Name = "txtDist"
        Me.txtDist.Size = New System.Drawing.Size(50, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Time (hrs):"
        Me.Label10.Size = New System.Drawing.Size(70, 13)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(50, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Speed (kts):"
        Me.Label11.Size = New System.Drawing.Size(75, 13)
        Me.txtSpeed.Name = "txtSpeed"
        Me.txtSpeed.Size = New System.Drawing.Size(50, 20)
        Me.Label9.Location = New System.Drawing.Point(8, 23)
        Me.txtDist.Location = New System.Drawing.Point(104, 20)
        Me.Label10.Location = New System.Drawing.Point(160, 23)
        Me.txtTime.Location = New System.Drawing.Point(236, 20)
        Me.Label11.Location = New System.Drawing.Point(292, 23)
        Me.txtSpeed.Location = New System.Drawing.Point(373, 20)
        Me.btnDTS.Name = "btnDTS"
        Me.btnDTS.Text = "Calculate"
        Me.btnDTS.Size = New System.Drawing.Size(90, 25)
        Me.btnDTSClear.Name = "btnDTSClear"
        Me.btnDTSClear.Text = "Clear"
        Me.btnDTSClear.Size = New System.Drawing.Size(90, 25)
        Me.btnDTS.Location = New System.Drawing.Point(8, 46)
        Me.btnDTSClear.Location = New System.Drawing.Point(104, 46)
        Me.grpDTS.Size = New System.Drawing.Size(431, 81)
        Me.grpDTS.Location = New System.Drawing.Point(8, 303)
        Me.grpArea.Name = "grpArea"
        Me.grpArea.Text = "Area Allocation"
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Search Speed (kts):"
        Me.Label12.Size = New System.Drawing.Size(150, 13)
        Me.txtSearchSpeed.Name = "txtSearchSpeed"
        Me.txtSearchSpeed.Size = New System.Drawing.Size(60, 20)
        Me.Label12.Location = New System.Drawing.Point(8, 23)
        Me.txtSearchSpeed.Location = New System.Drawing.Point(164, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Track Spacing (nm):"
        Me.Label13.Size = New System.Drawing.Size(150, 13)
        Me.txtTrkSpace.Name = "txtTrkSpace"
        Me.txtTrkSpace.Size = New System.Drawing.Size(60, 20)
        Me.Label13.Location = New System.Drawing.Point(8, 49)
        Me.txtTrkSpace.Location = New System.Drawing.Point(164, 46)
        Me.btnArea.Name = "btnArea"
        Me.btnArea.Text = "Calculate"
        Me.btnArea.Size = New System.Drawing.Size(90, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Area (sqnm):"
        Me.Label14.Size = New System.Drawing.Size(80, 13)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Text = ""
        Me.lblArea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblArea.Size = New System.Drawing.Size(100, 18)
        Me.btnArea.Location = New System.Drawing.Point(8, 72)
        Me.Label14.Location = New System.Drawing.Point(104, 78)
        Me.lblArea.Location = New System.Drawing.Point(190, 75)
        Me.grpArea.Size = New System.Drawing.Size(298, 107)
        Me.grpArea.Location = New System.Drawing.Point(8, 390)
        Me.grpResource.Controls.Add(Me.Label1)
        Me.grpResource.Controls.Add(Me.txtCallsign)
        Me.grpResource.Controls.Add(Me.Label2)
        Me.grpResource.Controls.Add(Me.cmbClass)
        Me.grpResource.Controls.Add(Me.chkReserves)
        Me.Controls.Add(Me.grpResource)
        Me.grpFuel.Controls.Add(Me.Label3)
        Me.grpFuel.Controls.Add(Me.txtEndurance)
        Me.grpFuel.Controls.Add(Me.Label4)
        Me.grpFuel.Controls.Add(Me.txtTransitOut)
        Me.grpFuel.Controls.Add(Me.Label5)
        Me.grpFuel.Controls.Add(Me.txtTransitBack)
        Me.grpFuel.Controls.Add(Me.Label6)
        Me.grpFuel.Controls.Add(Me.txtReserves)
        Me.grpFuel.Controls.Add(Me.Label7)
        Me.grpFuel.Controls.Add(Me.txtAllowances)
        Me.grpFuel.Controls.Add(Me.btnCalc)
        Me.grpFuel.Controls.Add(Me.Label8)
        Me.grpFuel.Controls.Add(Me.lblASH)
        Me.Controls.Add(Me.grpFuel)
        Me.grpDTS.Controls.Add(Me.Label9)
        Me.grpDTS.Controls.Add(Me.txtDist)
        Me.grpDTS.Controls.Add(Me.Label10)
        Me.grpDTS.Controls.Add(Me.txtTime)
        Me.grpDTS.Controls.Add(Me.Label11)
        Me.grpDTS.Controls.Add(Me.txtSpeed)
        Me.grpDTS.Controls.Add(Me.btnDTS)
        Me.grpDTS.Controls.Add(Me.btnDTSClear)
        Me.Controls.Add(Me.grpDTS)
        Me.grpArea.Controls.Add(Me.Label12)
        Me.grpArea.Controls.Add(Me.txtSearchSpeed)
        Me.grpArea.Controls.Add(Me.Label13)
        Me.grpArea.Controls.Add(Me.txtTrkSpace)
        Me.grpArea.Controls.Add(Me.btnArea)
        Me.grpArea.Controls.Add(Me.Label14)
        Me.grpArea.Controls.Add(Me.lblArea)
        Me.Controls.Add(Me.grpArea)
        Me.ContextMenuStrip = Me.ContextMenu
        '
        'frmFuel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 511)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmFuel"
        Me.Text = "Fuel Calculator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpResource As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCallsign As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbClass As System.Windows.Forms.ComboBox
    Friend WithEvents chkReserves As System.Windows.Forms.CheckBox
    Friend WithEvents grpFuel As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEndurance As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTransitOut As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTransitBack As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtReserves As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAllowances As System.Windows.Forms.TextBox
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblASH As System.Windows.Forms.Label
    Friend WithEvents grpDTS As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDist As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSpeed As System.Windows.Forms.TextBox
    Friend WithEvents btnDTS As System.Windows.Forms.Button
    Friend WithEvents btnDTSClear As System.Windows.Forms.Button
    Friend WithEvents grpArea As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSearchSpeed As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTrkSpace As System.Windows.Forms.TextBox
    Friend WithEvents btnArea As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblArea As System.Windows.Forms.Label
End Class
