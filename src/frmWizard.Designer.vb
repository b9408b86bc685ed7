<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizard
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
        Me.lblType = New System.Windows.Forms.Label()
        Me.pictTick1 = New System.Windows.Forms.PictureBox()
        Me.lblSearchArea = New System.Windows.Forms.Label()
        Me.pictTick2 = New System.Windows.Forms.PictureBox()
        Me.lblTrkSpace = New System.Windows.Forms.Label()
        Me.pictTick3 = New System.Windows.Forms.PictureBox()
        Me.lblCompromise = New System.Windows.Forms.Label()
        Me.pictTick4 = New System.Windows.Forms.PictureBox()
        Me.lblLegs = New System.Windows.Forms.Label()
        Me.pictTick5 = New System.Windows.Forms.PictureBox()
        Me.lblSolution = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        Me.lblType.Name = "lblType"
        Me.lblType.Text = ""
        Me.lblType.Visible = False
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(8, 6)
        Me.pictTick1.Name = "pictTick1"
        Me.pictTick1.Visible = False
        Me.pictTick1.Size = New System.Drawing.Size(16, 16)
        Me.lblSearchArea.Name = "lblSearchArea"
        Me.lblSearchArea.Text = "1. Search Area"
        Me.lblSearchArea.AutoSize = True
        Me.pictTick1.Location = New System.Drawing.Point(8, 25)
        Me.lblSearchArea.Location = New System.Drawing.Point(30, 26)
        Me.pictTick2.Name = "pictTick2"
        Me.pictTick2.Visible = False
        Me.pictTick2.Size = New System.Drawing.Size(16, 16)
        Me.lblTrkSpace.Name = "lblTrkSpace"
        Me.lblTrkSpace.Text = "2. Track Spacing"
        Me.lblTrkSpace.AutoSize = True
        Me.pictTick2.Location = New System.Drawing.Point(8, 47)
        Me.lblTrkSpace.Location = New System.Drawing.Point(30, 48)
        Me.pictTick3.Name = "pictTick3"
        Me.pictTick3.Visible = False
        Me.pictTick3.Size = New System.Drawing.Size(16, 16)
        Me.lblCompromise.Name = "lblCompromise"
        Me.lblCompromise.Text = "3. Compromise Search"
        Me.lblCompromise.AutoSize = True
        Me.pictTick3.Location = New System.Drawing.Point(8, 69)
        Me.lblCompromise.Location = New System.Drawing.Point(30, 70)
        Me.pictTick4.Name = "pictTick4"
        Me.pictTick4.Visible = False
        Me.pictTick4.Size = New System.Drawing.Size(16, 16)
        Me.lblLegs.Name = "lblLegs"
        Me.lblLegs.Text = "4. Search Legs"
        Me.lblLegs.AutoSize = True
        Me.pictTick4.Location = New System.Drawing.Point(8, 91)
        Me.lblLegs.Location = New System.Drawing.Point(30, 92)
        Me.pictTick5.Name = "pictTick5"
        Me.pictTick5.Visible = False
        Me.pictTick5.Size = New System.Drawing.Size(16, 16)
        Me.lblSolution.Name = "lblSolution"
        Me.lblSolution.Text = "5. SAR Solution"
        Me.lblSolution.AutoSize = True
        Me.pictTick5.Location = New System.Drawing.Point(8, 113)
        Me.lblSolution.Location = New System.Drawing.Point(30, 114)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.pictTick1)
        Me.Controls.Add(Me.lblSearchArea)
        Me.Controls.Add(Me.pictTick2)
        Me.Controls.Add(Me.lblTrkSpace)
        Me.Controls.Add(Me.pictTick3)
        Me.Controls.Add(Me.lblCompromise)
        Me.Controls.Add(Me.pictTick4)
        Me.Controls.Add(Me.lblLegs)
        Me.Controls.Add(Me.pictTick5)
        Me.Controls.Add(Me.lblSolution)
        '
        'frmWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(192, 143)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.TopMost = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmWizard"
        Me.Text = "Solution Wizard"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents pictTick1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSearchArea As System.Windows.Forms.Label
    Friend WithEvents pictTick2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTrkSpace As System.Windows.Forms.Label
    Friend WithEvents pictTick3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblCompromise As System.Windows.Forms.Label
    Friend WithEvents pictTick4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblLegs As System.Windows.Forms.Label
    Friend WithEvents pictTick5 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSolution As System.Windows.Forms.Label
End Class
