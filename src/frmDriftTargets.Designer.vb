<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDriftTargets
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
        Me.lstTargets = New System.Windows.Forms.ListView()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.lstTargets.Name = "lstTargets"
        Me.lstTargets.View = System.Windows.Forms.View.Details
        Me.lstTargets.FullRowSelect = True
        Me.lstTargets.HideSelection = False
        Me.lstTargets.Columns.Add("Target", 85)
        Me.lstTargets.Columns.Add("Slope (x wind)", 85)
        Me.lstTargets.Columns.Add("Offset (kts)", 85)
        Me.lstTargets.Columns.Add("Divergence (deg)", 85)
        Me.lstTargets.Size = New System.Drawing.Size(520, 300)
        Me.lstTargets.Location = New System.Drawing.Point(8, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        Me.btnOK.Size = New System.Drawing.Size(90, 25)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 25)
        Me.btnOK.Location = New System.Drawing.Point(8, 312)
        Me.btnCancel.Location = New System.Drawing.Point(104, 312)
        Me.Controls.Add(Me.lstTargets)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        '
        'frmDriftTargets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 351)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDriftTargets"
        Me.Text = "Drift Targets"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstTargets As System.Windows.Forms.ListView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
