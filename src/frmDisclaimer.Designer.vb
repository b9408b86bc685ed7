<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisclaimer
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
        Me.txtDisclaimer = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.txtDisclaimer.Name = "txtDisclaimer"
        Me.txtDisclaimer.Multiline = True
        Me.txtDisclaimer.ReadOnly = True
        Me.txtDisclaimer.Size = New System.Drawing.Size(420, 200)
        Me.txtDisclaimer.Location = New System.Drawing.Point(8, 6)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Text = "OK"
        Me.OKButton.Size = New System.Drawing.Size(90, 25)
        Me.OKButton.Location = New System.Drawing.Point(8, 212)
        Me.Controls.Add(Me.txtDisclaimer)
        Me.Controls.Add(Me.OKButton)
        '
        'frmDisclaimer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 251)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDisclaimer"
        Me.Text = "Disclaimer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDisclaimer As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
