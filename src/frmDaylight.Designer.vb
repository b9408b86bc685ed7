<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDaylight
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLat = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLat = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLong = New System.Windows.Forms.MaskedTextBox()
        Me.cmbLong = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DT1 = New System.Windows.Forms.DateTimePicker()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.grpLight = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFirstLight = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblFirstSearch = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLastSearch = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblLastLight = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblRemaining = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        Me.ContextMenu.Name = "ContextMenu"
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Text = "Always on Top"
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Latitude:"
        Me.Label1.AutoSize = True
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Mask = "## ##.##"
        Me.txtLat.Size = New System.Drawing.Size(70, 20)
        Me.cmbLat.Name = "cmbLat"
        Me.cmbLat.Items.AddRange(New Object() {"S", "N"})
        Me.cmbLat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLat.Size = New System.Drawing.Size(55, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Longitude:"
        Me.Label2.AutoSize = True
        Me.txtLong.Name = "txtLong"
        Me.txtLong.Mask = "### ##.##"
        Me.txtLong.Size = New System.Drawing.Size(70, 20)
        Me.cmbLong.Name = "cmbLong"
        Me.cmbLong.Items.AddRange(New Object() {"E", "W"})
        Me.cmbLong.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLong.Size = New System.Drawing.Size(55, 21)
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.txtLat.Location = New System.Drawing.Point(85, 6)
        Me.cmbLat.Location = New System.Drawing.Point(161, 6)
        Me.Label2.Location = New System.Drawing.Point(222, 10)
        Me.txtLong.Location = New System.Drawing.Point(307, 6)
        Me.cmbLong.Location = New System.Drawing.Point(383, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Date:"
        Me.Label3.AutoSize = True
        Me.DT1.Name = "DT1"
        Me.DT1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DT1.Size = New System.Drawing.Size(110, 20)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Text = "Calculate"
        Me.btnCalc.Size = New System.Drawing.Size(90, 25)
        Me.Label3.Location = New System.Drawing.Point(8, 39)
        Me.DT1.Location = New System.Drawing.Point(55, 33)
        Me.btnCalc.Location = New System.Drawing.Point(171, 33)
        Me.grpLight.Name = "grpLight"
        Me.grpLight.Text = "Times (UTC)"
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "First Light:"
        Me.Label4.Size = New System.Drawing.Size(120, 13)
        Me.lblFirstLight.Name = "lblFirstLight"
        Me.lblFirstLight.Text = ""
        Me.lblFirstLight.Size = New System.Drawing.Size(130, 13)
        Me.Label4.Location = New System.Drawing.Point(8, 20)
        Me.lblFirstLight.Location = New System.Drawing.Point(134, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "First Search Light:"
        Me.Label5.Size = New System.Drawing.Size(120, 13)
        Me.lblFirstSearch.Name = "lblFirstSearch"
        Me.lblFirstSearch.Text = ""
        Me.lblFirstSearch.Size = New System.Drawing.Size(130, 13)
        Me.Label5.Location = New System.Drawing.Point(8, 39)
        Me.lblFirstSearch.Location = New System.Drawing.Point(134, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Last Search Light:"
        Me.Label6.Size = New System.Drawing.Size(120, 13)
        Me.lblLastSearch.Name = "lblLastSearch"
        Me.lblLastSearch.Text = ""
        Me.lblLastSearch.Size = New System.Drawing.Size(130, 13)
        Me.Label6.Location = New System.Drawing.Point(8, 58)
        Me.lblLastSearch.Location = New System.Drawing.Point(134, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Last Light:"
        Me.Label7.Size = New System.Drawing.Size(120, 13)
        Me.lblLastLight.Name = "lblLastLight"
        Me.lblLastLight.Text = ""
        Me.lblLastLight.Size = New System.Drawing.Size(130, 13)
        Me.Label7.Location = New System.Drawing.Point(8, 77)
        Me.lblLastLight.Location = New System.Drawing.Point(134, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Search Light Left:"
        Me.Label8.Size = New System.Drawing.Size(120, 13)
        Me.lblRemaining.Name = "lblRemaining"
        Me.lblRemaining.Text = ""
        Me.lblRemaining.Size = New System.Drawing.Size(130, 13)
        Me.Label8.Location = New System.Drawing.Point(8, 96)
        Me.lblRemaining.Location = New System.Drawing.Point(134, 96)
        Me.grpLight.Size = New System.Drawing.Size(272, 119)
        Me.grpLight.Location = New System.Drawing.Point(8, 64)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLat)
        Me.Controls.Add(Me.cmbLat)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLong)
        Me.Controls.Add(Me.cmbLong)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DT1)
        Me.Controls.Add(Me.btnCalc)
        Me.grpLight.Controls.Add(Me.Label4)
        Me.grpLight.Controls.Add(Me.lblFirstLight)
        Me.grpLight.Controls.Add(Me.Label5)
        Me.grpLight.Controls.Add(Me.lblFirstSearch)
        Me.grpLight.Controls.Add(Me.Label6)
        Me.grpLight.Controls.Add(Me.lblLastSearch)
        Me.grpLight.Controls.Add(Me.Label7)
        Me.grpLight.Controls.Add(Me.lblLastLight)
        Me.grpLight.Controls.Add(Me.Label8)
        Me.grpLight.Controls.Add(Me.lblRemaining)
        Me.Controls.Add(Me.grpLight)
        Me.ContextMenuStrip = Me.ContextMenu
        '
        'frmDaylight
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 197)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmDaylight"
        Me.Text = "First-Last Light"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLat As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbLat As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLong As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbLong As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DT1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents grpLight As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblFirstLight As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblFirstSearch As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblLastSearch As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblLastLight As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblRemaining As System.Windows.Forms.Label
End Class
