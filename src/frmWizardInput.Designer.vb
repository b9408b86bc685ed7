<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizardInput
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
        Me.rbAviation = New System.Windows.Forms.RadioButton()
        Me.rbMaritime = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Which search is planned?"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.rbAviation.Name = "rbAviation"
        Me.rbAviation.Text = "Aviation search (aircraft)"
        Me.rbAviation.Checked = True
        Me.rbAviation.AutoSize = True
        Me.rbAviation.Location = New System.Drawing.Point(8, 25)
        Me.rbMaritime.Name = "rbMaritime"
        Me.rbMaritime.Text = "Maritime search (vessels)"
        Me.rbMaritime.AutoSize = True
        Me.rbMaritime.Location = New System.Drawing.Point(8, 48)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        Me.btnOK.Size = New System.Drawing.Size(90, 25)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 25)
        Me.btnOK.Location = New System.Drawing.Point(8, 71)
        Me.btnCancel.Location = New System.Drawing.Point(104, 71)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbAviation)
        Me.Controls.Add(Me.rbMaritime)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        '
        'frmWizardInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(235, 110)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWizardInput"
        Me.Text = "Search Type"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbAviation As System.Windows.Forms.RadioButton
    Friend WithEvents rbMaritime As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
