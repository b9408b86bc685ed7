<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizardHelp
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
        Me.pnlTSC = New System.Windows.Forms.Panel()
        Me.pnlTSCText = New System.Windows.Forms.Label()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.pnlSearchText = New System.Windows.Forms.Label()
        Me.pnlCoords = New System.Windows.Forms.Panel()
        Me.pnlCoordsText = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.pnlTSC.Name = "pnlTSC"
        Me.pnlTSCText.Name = "pnlTSCText"
        Me.pnlTSCText.Text = "Track Spacing: choose the target, the search platform and the conditions, type a practical track spacing and go on. The sweep width, coverage and POD of that spacing go to the solution."
        Me.pnlTSCText.Size = New System.Drawing.Size(300, 110)
        Me.pnlTSCText.Location = New System.Drawing.Point(8, 6)
        Me.pnlTSC.Size = New System.Drawing.Size(320, 120)
        Me.pnlTSC.Location = New System.Drawing.Point(8, 8)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearchText.Name = "pnlSearchText"
        Me.pnlSearchText.Text = "Compromise Search: enter the area and the hours available, then tick the row of the compromise table that the search will use and go on to Coords."
        Me.pnlSearchText.Size = New System.Drawing.Size(300, 110)
        Me.pnlSearchText.Location = New System.Drawing.Point(8, 6)
        Me.pnlSearch.Size = New System.Drawing.Size(320, 120)
        Me.pnlSearch.Location = New System.Drawing.Point(8, 8)
        Me.pnlCoords.Name = "pnlCoords"
        Me.pnlCoordsText.Name = "pnlCoordsText"
        Me.pnlCoordsText.Text = "Coords: check the search area, the track spacing and the start point of the legs, then press the wizard button to write the SAR Solution PDF."
        Me.pnlCoordsText.Size = New System.Drawing.Size(300, 110)
        Me.pnlCoordsText.Location = New System.Drawing.Point(8, 6)
        Me.pnlCoords.Size = New System.Drawing.Size(320, 120)
        Me.pnlCoords.Location = New System.Drawing.Point(8, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        Me.btnOK.Size = New System.Drawing.Size(90, 25)
        Me.btnOK.Location = New System.Drawing.Point(240, 132)
        Me.Controls.Add(Me.pnlTSC)
        Me.Controls.Add(Me.pnlSearch)
        Me.Controls.Add(Me.pnlCoords)
        Me.Controls.Add(Me.btnOK)
        Me.pnlTSC.Controls.Add(Me.pnlTSCText)
        Me.pnlSearch.Controls.Add(Me.pnlSearchText)
        Me.pnlCoords.Controls.Add(Me.pnlCoordsText)
        '
        'frmWizardHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 170)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWizardHelp"
        Me.Text = "Wizard Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTSC As System.Windows.Forms.Panel
    Friend WithEvents pnlTSCText As System.Windows.Forms.Label
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents pnlSearchText As System.Windows.Forms.Label
    Friend WithEvents pnlCoords As System.Windows.Forms.Panel
    Friend WithEvents pnlCoordsText As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
