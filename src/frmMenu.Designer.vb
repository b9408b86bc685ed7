<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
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
        Me.grpWorksheets = New System.Windows.Forms.GroupBox()
        Me.btnNWM = New System.Windows.Forms.Button()
        Me.btnSrchRad = New System.Windows.Forms.Button()
        Me.btnAirSearch = New System.Windows.Forms.Button()
        Me.btnVSLsearch = New System.Windows.Forms.Button()
        Me.btnCoords = New System.Windows.Forms.Button()
        Me.grpCalculators = New System.Windows.Forms.GroupBox()
        Me.btnATVS = New System.Windows.Forms.Button()
        Me.btnTSC = New System.Windows.Forms.Button()
        Me.btnTSCM = New System.Windows.Forms.Button()
        Me.btnIntercept = New System.Windows.Forms.Button()
        Me.btnGridConverter = New System.Windows.Forms.Button()
        Me.btnCalcPOD = New System.Windows.Forms.Button()
        Me.btnFuel = New System.Windows.Forms.Button()
        Me.grpTools = New System.Windows.Forms.GroupBox()
        Me.btnClocks = New System.Windows.Forms.Button()
        Me.btnSARC_Map = New System.Windows.Forms.Button()
        Me.btnBD = New System.Windows.Forms.Button()
        Me.btnDaylight = New System.Windows.Forms.Button()
        Me.btnTimeCalculator = New System.Windows.Forms.Button()
        Me.btnCompute = New System.Windows.Forms.Button()
        Me.grpResources = New System.Windows.Forms.GroupBox()
        Me.btnLinks = New System.Windows.Forms.Button()
        Me.btnUserGuide = New System.Windows.Forms.Button()
        Me.btnPref = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnNWM
        '
        Me.btnNWM.Location = New System.Drawing.Point(8, 20)
        Me.btnNWM.Name = "btnNWM"
        Me.btnNWM.Size = New System.Drawing.Size(130, 26)
        Me.btnNWM.Text = "Maritime Drift"
        Me.grpWorksheets.Controls.Add(Me.btnNWM)
        '
        'btnSrchRad
        '
        Me.btnSrchRad.Location = New System.Drawing.Point(8, 50)
        Me.btnSrchRad.Name = "btnSrchRad"
        Me.btnSrchRad.Size = New System.Drawing.Size(130, 26)
        Me.btnSrchRad.Text = "Land Plot"
        Me.grpWorksheets.Controls.Add(Me.btnSrchRad)
        '
        'btnAirSearch
        '
        Me.btnAirSearch.Location = New System.Drawing.Point(8, 80)
        Me.btnAirSearch.Name = "btnAirSearch"
        Me.btnAirSearch.Size = New System.Drawing.Size(130, 26)
        Me.btnAirSearch.Text = "Air Search"
        Me.grpWorksheets.Controls.Add(Me.btnAirSearch)
        '
        'btnVSLsearch
        '
        Me.btnVSLsearch.Location = New System.Drawing.Point(8, 110)
        Me.btnVSLsearch.Name = "btnVSLsearch"
        Me.btnVSLsearch.Size = New System.Drawing.Size(130, 26)
        Me.btnVSLsearch.Text = "Maritime Search"
        Me.grpWorksheets.Controls.Add(Me.btnVSLsearch)
        '
        'btnCoords
        '
        Me.btnCoords.Location = New System.Drawing.Point(8, 140)
        Me.btnCoords.Name = "btnCoords"
        Me.btnCoords.Size = New System.Drawing.Size(130, 26)
        Me.btnCoords.Text = "Coords"
        Me.grpWorksheets.Controls.Add(Me.btnCoords)
        '
        'grpWorksheets
        '
        Me.grpWorksheets.Location = New System.Drawing.Point(8, 8)
        Me.grpWorksheets.Name = "grpWorksheets"
        Me.grpWorksheets.Size = New System.Drawing.Size(146, 178)
        Me.grpWorksheets.Text = "Worksheets"
        Me.Controls.Add(Me.grpWorksheets)
        '
        'btnATVS
        '
        Me.btnATVS.Location = New System.Drawing.Point(8, 20)
        Me.btnATVS.Name = "btnATVS"
        Me.btnATVS.Size = New System.Drawing.Size(130, 26)
        Me.btnATVS.Text = "ATVS Calculator"
        Me.grpCalculators.Controls.Add(Me.btnATVS)
        '
        'btnTSC
        '
        Me.btnTSC.Location = New System.Drawing.Point(8, 50)
        Me.btnTSC.Name = "btnTSC"
        Me.btnTSC.Size = New System.Drawing.Size(130, 26)
        Me.btnTSC.Text = "Track Space (A)"
        Me.grpCalculators.Controls.Add(Me.btnTSC)
        '
        'btnTSCM
        '
        Me.btnTSCM.Location = New System.Drawing.Point(8, 80)
        Me.btnTSCM.Name = "btnTSCM"
        Me.btnTSCM.Size = New System.Drawing.Size(130, 26)
        Me.btnTSCM.Text = "Track Space (M)"
        Me.grpCalculators.Controls.Add(Me.btnTSCM)
        '
        'btnIntercept
        '
        Me.btnIntercept.Location = New System.Drawing.Point(8, 110)
        Me.btnIntercept.Name = "btnIntercept"
        Me.btnIntercept.Size = New System.Drawing.Size(130, 26)
        Me.btnIntercept.Text = "Intercept && Escort"
        Me.grpCalculators.Controls.Add(Me.btnIntercept)
        '
        'btnGridConverter
        '
        Me.btnGridConverter.Location = New System.Drawing.Point(8, 140)
        Me.btnGridConverter.Name = "btnGridConverter"
        Me.btnGridConverter.Size = New System.Drawing.Size(130, 26)
        Me.btnGridConverter.Text = "Grid Converter"
        Me.grpCalculators.Controls.Add(Me.btnGridConverter)
        '
        'btnCalcPOD
        '
        Me.btnCalcPOD.Location = New System.Drawing.Point(8, 170)
        Me.btnCalcPOD.Name = "btnCalcPOD"
        Me.btnCalcPOD.Size = New System.Drawing.Size(130, 26)
        Me.btnCalcPOD.Text = "Cumulative POD"
        Me.grpCalculators.Controls.Add(Me.btnCalcPOD)
        '
        'btnFuel
        '
        Me.btnFuel.Location = New System.Drawing.Point(8, 200)
        Me.btnFuel.Name = "btnFuel"
        Me.btnFuel.Size = New System.Drawing.Size(130, 26)
        Me.btnFuel.Text = "Fuel Calculator"
        Me.grpCalculators.Controls.Add(Me.btnFuel)
        '
        'grpCalculators
        '
        Me.grpCalculators.Location = New System.Drawing.Point(162, 8)
        Me.grpCalculators.Name = "grpCalculators"
        Me.grpCalculators.Size = New System.Drawing.Size(146, 238)
        Me.grpCalculators.Text = "Calculators"
        Me.Controls.Add(Me.grpCalculators)
        '
        'btnClocks
        '
        Me.btnClocks.Location = New System.Drawing.Point(8, 20)
        Me.btnClocks.Name = "btnClocks"
        Me.btnClocks.Size = New System.Drawing.Size(130, 26)
        Me.btnClocks.Text = "Zone Clocks"
        Me.grpTools.Controls.Add(Me.btnClocks)
        '
        'btnSARC_Map
        '
        Me.btnSARC_Map.Location = New System.Drawing.Point(8, 50)
        Me.btnSARC_Map.Name = "btnSARC_Map"
        Me.btnSARC_Map.Size = New System.Drawing.Size(130, 26)
        Me.btnSARC_Map.Text = "SARC_Map"
        Me.grpTools.Controls.Add(Me.btnSARC_Map)
        '
        'btnBD
        '
        Me.btnBD.Location = New System.Drawing.Point(8, 80)
        Me.btnBD.Name = "btnBD"
        Me.btnBD.Size = New System.Drawing.Size(130, 26)
        Me.btnBD.Text = "Bearing\Distance"
        Me.grpTools.Controls.Add(Me.btnBD)
        '
        'btnDaylight
        '
        Me.btnDaylight.Location = New System.Drawing.Point(8, 110)
        Me.btnDaylight.Name = "btnDaylight"
        Me.btnDaylight.Size = New System.Drawing.Size(130, 26)
        Me.btnDaylight.Text = "First-Last Light"
        Me.grpTools.Controls.Add(Me.btnDaylight)
        '
        'btnTimeCalculator
        '
        Me.btnTimeCalculator.Location = New System.Drawing.Point(8, 140)
        Me.btnTimeCalculator.Name = "btnTimeCalculator"
        Me.btnTimeCalculator.Size = New System.Drawing.Size(130, 26)
        Me.btnTimeCalculator.Text = "Time Difference"
        Me.grpTools.Controls.Add(Me.btnTimeCalculator)
        '
        'btnCompute
        '
        Me.btnCompute.Location = New System.Drawing.Point(8, 170)
        Me.btnCompute.Name = "btnCompute"
        Me.btnCompute.Size = New System.Drawing.Size(130, 26)
        Me.btnCompute.Text = "Computations"
        Me.grpTools.Controls.Add(Me.btnCompute)
        '
        'grpTools
        '
        Me.grpTools.Location = New System.Drawing.Point(316, 8)
        Me.grpTools.Name = "grpTools"
        Me.grpTools.Size = New System.Drawing.Size(146, 208)
        Me.grpTools.Text = "Tools"
        Me.Controls.Add(Me.grpTools)
        '
        'btnLinks
        '
        Me.btnLinks.Location = New System.Drawing.Point(8, 20)
        Me.btnLinks.Name = "btnLinks"
        Me.btnLinks.Size = New System.Drawing.Size(130, 26)
        Me.btnLinks.Text = "Links"
        Me.grpResources.Controls.Add(Me.btnLinks)
        '
        'grpResources
        '
        Me.grpResources.Location = New System.Drawing.Point(470, 8)
        Me.grpResources.Name = "grpResources"
        Me.grpResources.Size = New System.Drawing.Size(146, 58)
        Me.grpResources.Text = "Resources"
        Me.Controls.Add(Me.grpResources)
        '
        'btnUserGuide
        '
        Me.btnUserGuide.Location = New System.Drawing.Point(8, 250)
        Me.btnUserGuide.Name = "btnUserGuide"
        Me.btnUserGuide.Size = New System.Drawing.Size(146, 26)
        Me.btnUserGuide.Text = "Info Guide"
        Me.Controls.Add(Me.btnUserGuide)
        '
        'btnPref
        '
        Me.btnPref.Location = New System.Drawing.Point(162, 250)
        Me.btnPref.Name = "btnPref"
        Me.btnPref.Size = New System.Drawing.Size(146, 26)
        Me.btnPref.Text = "Preferences"
        Me.Controls.Add(Me.btnPref)
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(316, 250)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(146, 26)
        Me.btnExit.Text = "Exit"
        Me.Controls.Add(Me.btnExit)
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 286)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SAR Calculator"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpWorksheets As System.Windows.Forms.GroupBox
    Friend WithEvents btnNWM As System.Windows.Forms.Button
    Friend WithEvents btnSrchRad As System.Windows.Forms.Button
    Friend WithEvents btnAirSearch As System.Windows.Forms.Button
    Friend WithEvents btnVSLsearch As System.Windows.Forms.Button
    Friend WithEvents btnCoords As System.Windows.Forms.Button
    Friend WithEvents grpCalculators As System.Windows.Forms.GroupBox
    Friend WithEvents btnATVS As System.Windows.Forms.Button
    Friend WithEvents btnTSC As System.Windows.Forms.Button
    Friend WithEvents btnTSCM As System.Windows.Forms.Button
    Friend WithEvents btnIntercept As System.Windows.Forms.Button
    Friend WithEvents btnGridConverter As System.Windows.Forms.Button
    Friend WithEvents btnCalcPOD As System.Windows.Forms.Button
    Friend WithEvents btnFuel As System.Windows.Forms.Button
    Friend WithEvents grpTools As System.Windows.Forms.GroupBox
    Friend WithEvents btnClocks As System.Windows.Forms.Button
    Friend WithEvents btnSARC_Map As System.Windows.Forms.Button
    Friend WithEvents btnBD As System.Windows.Forms.Button
    Friend WithEvents btnDaylight As System.Windows.Forms.Button
    Friend WithEvents btnTimeCalculator As System.Windows.Forms.Button
    Friend WithEvents btnCompute As System.Windows.Forms.Button
    Friend WithEvents grpResources As System.Windows.Forms.GroupBox
    Friend WithEvents btnLinks As System.Windows.Forms.Button
    Friend WithEvents btnUserGuide As System.Windows.Forms.Button
    Friend WithEvents btnPref As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
