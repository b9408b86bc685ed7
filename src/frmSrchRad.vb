' Declares a Windows Forms window as a partial class. Its controls are fields that
' InitializeComponent creates and lays out, and the constructor calls it. Alongside them are
' fixed-size arrays of coordinate, datum, plot, radius and drift values, public route buffer
' arrays, and flags for processing and unsaved changes. Dispose releases the designer's component
' container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmSrchRad
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls with Handles clauses, and the handlers
    ''' follow a field if it is reassigned. Friend makes the controls reachable from anywhere in the
    ''' same assembly.
    ''' </summary>
    Friend WithEvents dtLKP As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnWizard As System.Windows.Forms.Button
    Friend WithEvents SendToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCoords As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSARC_Map As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblDre As System.Windows.Forms.Label
    Friend WithEvents numDre As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpBuffer As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblBuff2 As System.Windows.Forms.Label
    Friend WithEvents lblBuff1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblBuff3 As System.Windows.Forms.Label
    Friend WithEvents gridRteBuffer As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnWPT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnLAT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnLON As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBuffAfter As System.Windows.Forms.TextBox
    Friend WithEvents txtBuffer As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtBuffBefore As System.Windows.Forms.TextBox
    Friend WithEvents grpNew As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnBuffer As System.Windows.Forms.Button
    Friend WithEvents btnCircle As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtLKP2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtLKPDTG2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' VB array sizes are upper bounds, so Latitude and Longitude each hold four strings (indices 0
    ''' to 3), and PlotDist and PlotBrg each hold six.
    ''' </summary>
    Private Latitude(3) As String
    Private Longitude(3) As String
    Private PlotDist(5) As String
    Private PlotBrg(5) As String

    ''' <summary>
    ''' Dim at class level makes these private. Each array from here to DriftDist has three slots,
    ''' indices 0 to 2.
    ''' </summary>
    Dim DatumLat(2) As Double
    Dim DatumLong(2) As Double

    Dim CoordX(2) As String
    Dim CoordY(2) As String

    Dim Lat(2) As Double
    Dim Lon(2) As Double

    Dim SearchRadius(2) As Integer
    Dim DriftLine(2) As Integer
    ''' <summary>
    ''' DriftDist is Single, so it keeps fractional values, while SearchRadius and DriftLine hold
    ''' whole numbers.
    ''' </summary>
    Dim DriftDist(2) As Single

    ''' <summary>
    ''' Processed is public so outside code can read or set it, and it starts as False.
    ''' </summary>
    Public Processed As Boolean

    Public PlotType As Integer 'used for creating the buffer polygons

    'Route Buffer variables
    Public DRteLats(2) As String
    ''' <summary>
    ''' These are public, so other code can fill or read the route buffer strings directly. Each has
    ''' three slots, like DRteLats.
    ''' </summary>
    Public DrteLons(2) As String
    Public DRteDTG(2) As String

    Private BoolDirty As Boolean
    Private FileName As String
    Private MyTitle As String
    Private SavedFile As String

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is Nothing when nothing was added to the container. When disposing is
            ' False, managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
