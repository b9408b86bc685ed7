<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserGuide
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserGuide))
        Dim Node3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Overview")
        Dim Node4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Disclaimer")
        Dim Node1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("About")
        Dim Node0 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SAR Calculator", New System.Windows.Forms.TreeNode() {Node3, Node4, Node1})
        Dim Node6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Maritime Drift")
        Dim Node9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Land Plot")
        Dim Node7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Air Search")
        Dim Node8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Maritime Search")
        Dim Node24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Coords")
        Dim Node27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Allocation Editor")
        Dim Node5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Worksheets", New System.Windows.Forms.TreeNode() {Node6, Node9, Node7, Node8, Node24, Node27})
        Dim Node13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ATVS Calculator")
        Dim Node14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Track Space (A)")
        Dim Node15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Track Space (M)")
        Dim Node17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Intercept & Escort")
        Dim Node22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Grid Converter")
        Dim Node16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cumulative POD")
        Dim Node18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Fuel Calculator")
        Dim Node10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Calculators", New System.Windows.Forms.TreeNode() {Node13, Node14, Node15, Node17, Node22, Node16, Node18})
        Dim Node23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Zone Clocks")
        Dim Node2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SARC_Map")
        Dim Node20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bearing\Distance")
        Dim Node19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("First-Last Light")
        Dim Node21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time Difference")
        Dim Node25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Computations")
        Dim Node11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tools", New System.Windows.Forms.TreeNode() {Node23, Node2, Node20, Node19, Node21, Node25})
        Dim Node26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Links")
        Dim Node12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Resources", New System.Windows.Forms.TreeNode() {Node26})
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pictResource = New System.Windows.Forms.PictureBox
        Me.pictToolbox = New System.Windows.Forms.PictureBox
        Me.pictCalc = New System.Windows.Forms.PictureBox
        Me.pictWS = New System.Windows.Forms.PictureBox
        Me.pictAPP = New System.Windows.Forms.PictureBox
        Me.lblHelp = New System.Windows.Forms.Label
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.GroupBox1.SuspendLayout()
        CType(Me.pictResource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictToolbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictWS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictAPP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pictResource)
        Me.GroupBox1.Controls.Add(Me.pictToolbox)
        Me.GroupBox1.Controls.Add(Me.pictCalc)
        Me.GroupBox1.Controls.Add(Me.pictWS)
        Me.GroupBox1.Controls.Add(Me.pictAPP)
        Me.GroupBox1.Controls.Add(Me.lblHelp)
        Me.GroupBox1.Controls.Add(Me.TreeView1)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 6)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(366, 261)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'pictResource
        '
        Me.pictResource.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictResource.Image = CType(resources.GetObject("pictResource.Image"), System.Drawing.Image)
        Me.pictResource.Location = New System.Drawing.Point(202, 81)
        Me.pictResource.Margin = New System.Windows.Forms.Padding(2)
        Me.pictResource.Name = "pictResource"
        Me.pictResource.Size = New System.Drawing.Size(104, 105)
        Me.pictResource.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictResource.TabIndex = 12
        Me.pictResource.TabStop = False
        Me.pictResource.Visible = False
        '
        'pictToolbox
        '
        Me.pictToolbox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictToolbox.Image = CType(resources.GetObject("pictToolbox.Image"), System.Drawing.Image)
        Me.pictToolbox.Location = New System.Drawing.Point(202, 81)
        Me.pictToolbox.Margin = New System.Windows.Forms.Padding(2)
        Me.pictToolbox.Name = "pictToolbox"
        Me.pictToolbox.Size = New System.Drawing.Size(104, 105)
        Me.pictToolbox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictToolbox.TabIndex = 11
        Me.pictToolbox.TabStop = False
        Me.pictToolbox.Visible = False
        '
        'pictCalc
        '
        Me.pictCalc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictCalc.Image = CType(resources.GetObject("pictCalc.Image"), System.Drawing.Image)
        Me.pictCalc.Location = New System.Drawing.Point(202, 81)
        Me.pictCalc.Margin = New System.Windows.Forms.Padding(2)
        Me.pictCalc.Name = "pictCalc"
        Me.pictCalc.Size = New System.Drawing.Size(104, 105)
        Me.pictCalc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictCalc.TabIndex = 10
        Me.pictCalc.TabStop = False
        Me.pictCalc.Visible = False
        '
        'pictWS
        '
        Me.pictWS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictWS.Image = CType(resources.GetObject("pictWS.Image"), System.Drawing.Image)
        Me.pictWS.Location = New System.Drawing.Point(202, 81)
        Me.pictWS.Margin = New System.Windows.Forms.Padding(2)
        Me.pictWS.Name = "pictWS"
        Me.pictWS.Size = New System.Drawing.Size(104, 105)
        Me.pictWS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictWS.TabIndex = 9
        Me.pictWS.TabStop = False
        Me.pictWS.Visible = False
        '
        'pictAPP
        '
        Me.pictAPP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictAPP.Image = CType(resources.GetObject("pictAPP.Image"), System.Drawing.Image)
        Me.pictAPP.Location = New System.Drawing.Point(202, 81)
        Me.pictAPP.Margin = New System.Windows.Forms.Padding(2)
        Me.pictAPP.Name = "pictAPP"
        Me.pictAPP.Size = New System.Drawing.Size(104, 105)
        Me.pictAPP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictAPP.TabIndex = 8
        Me.pictAPP.TabStop = False
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.SystemColors.Control
        Me.lblHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHelp.ForeColor = System.Drawing.Color.Navy
        Me.lblHelp.Location = New System.Drawing.Point(151, 14)
        Me.lblHelp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(211, 239)
        Me.lblHelp.TabIndex = 1
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(10, 14)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(2)
        Me.TreeView1.Name = "TreeView1"
        Node3.Name = "Node3"
        Node3.Text = "Overview"
        Node4.Name = "Node4"
        Node4.Text = "Disclaimer"
        Node1.Name = "Node0"
        Node1.Text = "About"
        Node0.Name = "Node0"
        Node0.Text = "SAR Calculator"
        Node6.Name = "Node6"
        Node6.Text = "Maritime Drift"
        Node9.Name = "Node9"
        Node9.Text = "Land Plot"
        Node7.Name = "Node7"
        Node7.Text = "Air Search"
        Node8.Name = "Node8"
        Node8.Text = "Maritime Search"
        Node24.Name = "Node1"
        Node24.Text = "Coords"
        Node27.Name = "Node1"
        Node27.Text = "Allocation Editor"
        Node5.Name = "Node5"
        Node5.Text = "Worksheets"
        Node13.Name = "Node13"
        Node13.Text = "ATVS Calculator"
        Node14.Name = "Node14"
        Node14.Text = "Track Space (A)"
        Node15.Name = "Node15"
        Node15.Text = "Track Space (M)"
        Node17.Name = "Node17"
        Node17.Text = "Intercept & Escort"
        Node22.Name = "Node22"
        Node22.Text = "Grid Converter"
        Node16.Name = "Node16"
        Node16.Text = "Cumulative POD"
        Node18.Name = "Node22"
        Node18.Text = "Fuel Calculator"
        Node10.Name = "Node10"
        Node10.Text = "Calculators"
        Node23.Name = "Node18"
        Node23.Text = "Zone Clocks"
        Node2.Name = "Node2"
        Node2.Text = "SARC_Map"
        Node20.Name = "Node20"
        Node20.Text = "Bearing\Distance"
        Node19.Name = "Node19"
        Node19.Text = "First-Last Light"
        Node21.Name = "Node21"
        Node21.Text = "Time Difference"
        Node25.Name = "Node23"
        Node25.Text = "Computations"
        Node11.Name = "Node11"
        Node11.Text = "Tools"
        Node26.Name = "Node26"
        Node26.Text = "Links"
        Node12.Name = "Node12"
        Node12.Text = "Resources"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {Node0, Node5, Node10, Node11, Node12})
        Me.TreeView1.Size = New System.Drawing.Size(137, 240)
        Me.TreeView1.TabIndex = 0
        '
        'frmUserGuide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 271)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmUserGuide"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SAR Calculator - Info Guide"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.pictResource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictToolbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictCalc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictWS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictAPP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents pictAPP As System.Windows.Forms.PictureBox
    Friend WithEvents pictResource As System.Windows.Forms.PictureBox
    Friend WithEvents pictToolbox As System.Windows.Forms.PictureBox
    Friend WithEvents pictCalc As System.Windows.Forms.PictureBox
    Friend WithEvents pictWS As System.Windows.Forms.PictureBox
End Class
