<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLinks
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
        Me.lstLinks = New System.Windows.Forms.ListView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Double-click a link to open it."
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.lstLinks.Name = "lstLinks"
        Me.lstLinks.View = System.Windows.Forms.View.Details
        Me.lstLinks.FullRowSelect = True
        Me.lstLinks.HideSelection = False
        Me.lstLinks.Columns.Add("Resource", 85)
        Me.lstLinks.Columns.Add("Address", 85)
        Me.lstLinks.Size = New System.Drawing.Size(520, 200)
        Me.lstLinks.Location = New System.Drawing.Point(8, 25)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Text = "Close"
        Me.btnClose.Size = New System.Drawing.Size(90, 25)
        Me.btnClose.Location = New System.Drawing.Point(8, 231)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstLinks)
        Me.Controls.Add(Me.btnClose)
        '
        'frmLinks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 270)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLinks"
        Me.Text = "Links"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstLinks As System.Windows.Forms.ListView
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
