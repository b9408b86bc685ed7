<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTSC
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTarget = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbVis = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbPlatform = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbSpeed = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbWeather = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbFatigue = New System.Windows.Forms.ComboBox()
        Me.lblVeg = New System.Windows.Forms.Label()
        Me.cmbVeg = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtS = New System.Windows.Forms.TextBox()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.lvSW = New System.Windows.Forms.ListView()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWizard = New System.Windows.Forms.Button()
        Me.pictWizardBall = New System.Windows.Forms.PictureBox()
        Me.pictWizRtn = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Target:"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.cmbTarget.Name = "cmbTarget"
        Me.cmbTarget.Items.AddRange(New Object() {"Bench Mark", "Survivor", "Liferaft", "Liferaft Occupied", "PIW", "PIW HF EPIRB (wide area)", "Raft (One Person) Unoccupied", "Raft (One Person) Occupied", "Boat less than 8m", "Boat 8m", "Boat 10m", "Boat 15m", "Boat 20m", "Boat 30m", "Sailboat less than 8m", "Sailboat 8m", "Sailboat 12m", "Sailboat 24m", "Sailboat 36m", "Ship 100m", "Ship 100m+", "Ship 150m+", "Ship 200m+", "Ship 300m+", "Ship 400m+", "Target 26", "Target 27", "Target 28"})
        Me.cmbTarget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTarget.Size = New System.Drawing.Size(300, 21)
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.cmbTarget.Location = New System.Drawing.Point(124, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Visibility:"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.cmbVis.Name = "cmbVis"
        Me.cmbVis.Items.AddRange(New Object() {"Very Poor", "Low Optimum", "Optimum", "High Optimum", "Good", "Excellent"})
        Me.cmbVis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVis.Size = New System.Drawing.Size(220, 21)
        Me.Label2.Location = New System.Drawing.Point(8, 37)
        Me.cmbVis.Location = New System.Drawing.Point(124, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Search Platform:"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.cmbPlatform.Name = "cmbPlatform"
        Me.cmbPlatform.Items.AddRange(New Object() {"Helicopter", "Fixed Wing"})
        Me.cmbPlatform.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlatform.Size = New System.Drawing.Size(220, 21)
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.cmbPlatform.Location = New System.Drawing.Point(124, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Search Speed:"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.cmbSpeed.Name = "cmbSpeed"
        Me.cmbSpeed.Items.AddRange(New Object() {})
        Me.cmbSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpeed.Size = New System.Drawing.Size(220, 21)
        Me.Label4.Location = New System.Drawing.Point(8, 91)
        Me.cmbSpeed.Location = New System.Drawing.Point(124, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Weather:"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.cmbWeather.Name = "cmbWeather"
        Me.cmbWeather.Items.AddRange(New Object() {"Winds 0-15 kts, seas 0-1 m", "Winds 15-25 kts, seas 1-1.5 m", "Winds over 25 kts, seas over 1.5 m"})
        Me.cmbWeather.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeather.Size = New System.Drawing.Size(220, 21)
        Me.Label5.Location = New System.Drawing.Point(8, 118)
        Me.cmbWeather.Location = New System.Drawing.Point(124, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Fatigue:"
        Me.Label6.Size = New System.Drawing.Size(110, 13)
        Me.cmbFatigue.Name = "cmbFatigue"
        Me.cmbFatigue.Items.AddRange(New Object() {"Crew fatigued", "Crew not fatigued"})
        Me.cmbFatigue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFatigue.Size = New System.Drawing.Size(220, 21)
        Me.Label6.Location = New System.Drawing.Point(8, 145)
        Me.cmbFatigue.Location = New System.Drawing.Point(124, 141)
        Me.lblVeg.Name = "lblVeg"
        Me.lblVeg.Text = "Vegetation:"
        Me.lblVeg.Size = New System.Drawing.Size(110, 13)
        Me.cmbVeg.Name = "cmbVeg"
        Me.cmbVeg.Items.AddRange(New Object() {"Crop", "Agricultural", "Woods-Scrub", "Trees-Woods"})
        Me.cmbVeg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVeg.Size = New System.Drawing.Size(220, 21)
        Me.lblVeg.Location = New System.Drawing.Point(8, 172)
        Me.cmbVeg.Location = New System.Drawing.Point(124, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Track Space (nm):"
        Me.Label7.Size = New System.Drawing.Size(110, 13)
        Me.txtS.Name = "txtS"
        Me.txtS.Size = New System.Drawing.Size(60, 20)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Text = "Calculate"
        Me.btnCalc.Size = New System.Drawing.Size(90, 25)
        Me.Label7.Location = New System.Drawing.Point(8, 201)
        Me.txtS.Location = New System.Drawing.Point(124, 195)
        Me.btnCalc.Location = New System.Drawing.Point(190, 195)
        Me.lvSW.Name = "lvSW"
        Me.lvSW.View = System.Windows.Forms.View.Details
        Me.lvSW.FullRowSelect = True
        Me.lvSW.HideSelection = False
        Me.lvSW.Columns.Add("Search Height", 85)
        Me.lvSW.Columns.Add("W (nm)", 85)
        Me.lvSW.Columns.Add("C", 85)
        Me.lvSW.Columns.Add("POD", 85)
        Me.lvSW.Size = New System.Drawing.Size(440, 110)
        Me.lvSW.Location = New System.Drawing.Point(8, 226)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Text = "Apply"
        Me.btnApply.Size = New System.Drawing.Size(90, 25)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Text = "Close"
        Me.btnClose.Size = New System.Drawing.Size(90, 25)
        Me.btnWizard.Name = "btnWizard"
        Me.btnWizard.Text = "Next >>"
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
        Me.btnApply.Location = New System.Drawing.Point(8, 342)
        Me.btnClose.Location = New System.Drawing.Point(104, 342)
        Me.btnWizard.Location = New System.Drawing.Point(200, 342)
        Me.pictWizardBall.Location = New System.Drawing.Point(296, 342)
        Me.pictWizRtn.Location = New System.Drawing.Point(326, 342)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbTarget)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbVis)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbPlatform)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbSpeed)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbWeather)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbFatigue)
        Me.Controls.Add(Me.lblVeg)
        Me.Controls.Add(Me.cmbVeg)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtS)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.lvSW)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWizard)
        Me.Controls.Add(Me.pictWizardBall)
        Me.Controls.Add(Me.pictWizRtn)
        '
        'frmTSC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 381)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTSC"
        Me.Text = "Track Space Calculator (A)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTarget As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbVis As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbPlatform As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbWeather As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbFatigue As System.Windows.Forms.ComboBox
    Friend WithEvents lblVeg As System.Windows.Forms.Label
    Friend WithEvents cmbVeg As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtS As System.Windows.Forms.TextBox
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents lvSW As System.Windows.Forms.ListView
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWizard As System.Windows.Forms.Button
    Friend WithEvents pictWizardBall As System.Windows.Forms.PictureBox
    Friend WithEvents pictWizRtn As System.Windows.Forms.PictureBox
End Class
