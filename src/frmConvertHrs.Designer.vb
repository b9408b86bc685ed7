<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvertHrs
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
        Me.txtHrs = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSpeed = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblKts = New System.Windows.Forms.Label()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        Me.ContextMenu.Name = "ContextMenu"
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Text = "Always on Top"
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTopMost})
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Actual Search Hours:"
        Me.Label1.Size = New System.Drawing.Size(130, 13)
        Me.txtHrs.Name = "txtHrs"
        Me.txtHrs.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.txtHrs.Location = New System.Drawing.Point(144, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Actual Search Speed (kts):"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.txtSpeed.Name = "txtSpeed"
        Me.txtSpeed.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Location = New System.Drawing.Point(8, 35)
        Me.txtSpeed.Location = New System.Drawing.Point(144, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Result:"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.lblKts.Name = "lblKts"
        Me.lblKts.Text = "= Hours @ 120 kts"
        Me.lblKts.AutoSize = True
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Text = ""
        Me.lblResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResult.Size = New System.Drawing.Size(60, 18)
        Me.Label3.Location = New System.Drawing.Point(8, 60)
        Me.lblKts.Location = New System.Drawing.Point(130, 60)
        Me.lblResult.Location = New System.Drawing.Point(64, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Drag the result into Available Hours."
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 82)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHrs)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSpeed)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblKts)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.Label4)
        Me.ContextMenuStrip = Me.ContextMenu
        '
        'frmConvertHrs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 109)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmConvertHrs"
        Me.Text = "Search Hours at 120 kts"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHrs As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSpeed As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblKts As System.Windows.Forms.Label
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
