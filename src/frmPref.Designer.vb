<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPref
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbLong = New System.Windows.Forms.ComboBox
        Me.cmbLat = New System.Windows.Forms.ComboBox
        Me.cmbClock = New System.Windows.Forms.ComboBox
        Me.cmbClockRegion = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbLong)
        Me.GroupBox1.Controls.Add(Me.cmbLat)
        Me.GroupBox1.Controls.Add(Me.cmbClock)
        Me.GroupBox1.Controls.Add(Me.cmbClockRegion)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(317, 165)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Set Default Values"
        '
        'cmbLong
        '
        Me.cmbLong.FormattingEnabled = True
        Me.cmbLong.Items.AddRange(New Object() {"East Meridians", "West Meridians"})
        Me.cmbLong.Location = New System.Drawing.Point(160, 124)
        Me.cmbLong.Name = "cmbLong"
        Me.cmbLong.Size = New System.Drawing.Size(142, 21)
        Me.cmbLong.TabIndex = 7
        '
        'cmbLat
        '
        Me.cmbLat.FormattingEnabled = True
        Me.cmbLat.Items.AddRange(New Object() {"Southern Hemisphere", "Northern Hemisphere"})
        Me.cmbLat.Location = New System.Drawing.Point(160, 94)
        Me.cmbLat.Name = "cmbLat"
        Me.cmbLat.Size = New System.Drawing.Size(142, 21)
        Me.cmbLat.TabIndex = 6
        '
        'cmbClock
        '
        Me.cmbClock.FormattingEnabled = True
        Me.cmbClock.Items.AddRange(New Object() {"24 Hour", "12 Hour"})
        Me.cmbClock.Location = New System.Drawing.Point(160, 63)
        Me.cmbClock.Name = "cmbClock"
        Me.cmbClock.Size = New System.Drawing.Size(142, 21)
        Me.cmbClock.TabIndex = 5
        '
        'cmbClockRegion
        '
        Me.cmbClockRegion.FormattingEnabled = True
        Me.cmbClockRegion.Items.AddRange(New Object() {"Australia", "SRR", "Regional", "Pacific Is (1)", "Pacific Is (2)", "Indian Ocean"})
        Me.cmbClockRegion.Location = New System.Drawing.Point(160, 32)
        Me.cmbClockRegion.Name = "cmbClockRegion"
        Me.cmbClockRegion.Size = New System.Drawing.Size(142, 21)
        Me.cmbClockRegion.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Clock Type:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Longitude Zone:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Latitude Zone:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Zone Clock Region:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(172, 183)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 25)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(267, 183)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 25)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Apply"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 183)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 25)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Resource Links"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'frmPref
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 215)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPref"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SAR Calculator Preferences"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbClockRegion As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbLat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbClock As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLong As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
