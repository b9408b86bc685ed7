<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAvgWind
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
        Me.gridWind = New System.Windows.Forms.DataGridView()
        Me.colNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMean = New System.Windows.Forms.Label()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.gridWind.Name = "gridWind"
        Me.gridWind.AllowUserToAddRows = True
        Me.gridWind.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.colNo.HeaderText = "No"
        Me.colNo.Name = "colNo"
        Me.colNo.ReadOnly = True
        Me.colDir.HeaderText = "Direction (T)"
        Me.colDir.Name = "colDir"
        Me.colKts.HeaderText = "Speed (kts)"
        Me.colKts.Name = "colKts"
        Me.gridWind.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNo, Me.colDir, Me.colKts})
        Me.gridWind.Size = New System.Drawing.Size(250, 150)
        Me.gridWind.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Mean:"
        Me.Label1.AutoSize = True
        Me.lblMean.Name = "lblMean"
        Me.lblMean.Text = ""
        Me.lblMean.Size = New System.Drawing.Size(120, 13)
        Me.Label1.Location = New System.Drawing.Point(8, 162)
        Me.lblMean.Location = New System.Drawing.Point(55, 162)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Text = "Calculate"
        Me.btnCalc.Size = New System.Drawing.Size(90, 25)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        Me.btnOK.Size = New System.Drawing.Size(90, 25)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 25)
        Me.btnCalc.Location = New System.Drawing.Point(8, 181)
        Me.btnOK.Location = New System.Drawing.Point(104, 181)
        Me.btnCancel.Location = New System.Drawing.Point(200, 181)
        Me.Controls.Add(Me.gridWind)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMean)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        '
        'frmAvgWind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 220)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAvgWind"
        Me.Text = "Average Wind"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gridWind As System.Windows.Forms.DataGridView
    Friend WithEvents colNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDir As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKts As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMean As System.Windows.Forms.Label
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
