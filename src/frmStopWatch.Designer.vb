<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStopWatch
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblTime = New System.Windows.Forms.Label()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Text = "00:00:00"
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.lblTime.Size = New System.Drawing.Size(150, 32)
        Me.lblTime.Location = New System.Drawing.Point(8, 6)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Text = "Start"
        Me.btnStart.Size = New System.Drawing.Size(60, 25)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Text = "Stop"
        Me.btnStop.Size = New System.Drawing.Size(60, 25)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Text = "Reset"
        Me.btnReset.Size = New System.Drawing.Size(60, 25)
        Me.btnStart.Location = New System.Drawing.Point(8, 44)
        Me.btnStop.Location = New System.Drawing.Point(74, 44)
        Me.btnReset.Location = New System.Drawing.Point(140, 44)
        Me.Timer1.Interval = 100
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnReset)
        '
        'frmStopWatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(208, 83)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmStopWatch"
        Me.Text = "Stop Watch"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
End Class
