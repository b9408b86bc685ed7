<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClocks
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents grpUTC As System.Windows.Forms.GroupBox
    Friend WithEvents lblUTC As System.Windows.Forms.Label
    Friend WithEvents grpWA As System.Windows.Forms.GroupBox
    Friend WithEvents lblWA As System.Windows.Forms.Label
    Friend WithEvents grpNT As System.Windows.Forms.GroupBox
    Friend WithEvents lblNT As System.Windows.Forms.Label
    Friend WithEvents grpSA As System.Windows.Forms.GroupBox
    Friend WithEvents lblSA As System.Windows.Forms.Label
    Friend WithEvents grpQLD As System.Windows.Forms.GroupBox
    Friend WithEvents lblQLD As System.Windows.Forms.Label
    Friend WithEvents grpNSW As System.Windows.Forms.GroupBox
    Friend WithEvents lblNSW As System.Windows.Forms.Label
    Friend WithEvents grpACT As System.Windows.Forms.GroupBox
    Friend WithEvents lblACT As System.Windows.Forms.Label
    Friend WithEvents grpVIC As System.Windows.Forms.GroupBox
    Friend WithEvents lblVIC As System.Windows.Forms.Label
    Friend WithEvents grpTAS As System.Windows.Forms.GroupBox
    Friend WithEvents lblTAS As System.Windows.Forms.Label
    Friend WithEvents gridTimes As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents grpLight As System.Windows.Forms.GroupBox
    Friend WithEvents lstDaylight As System.Windows.Forms.ListView

    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pictStopWatch As System.Windows.Forms.PictureBox
    Friend WithEvents pictCompare As System.Windows.Forms.PictureBox
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lbl24 As System.Windows.Forms.Label
    Friend WithEvents clmUTC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmWA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmSA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmQLD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmNSW As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmACT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmVIC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmTAS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAUS As System.Windows.Forms.Button
    Friend WithEvents btnPacific As System.Windows.Forms.Button
    Friend WithEvents pictMinus As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSRR As System.Windows.Forms.Button
    Friend WithEvents btnRegion As System.Windows.Forms.Button
    Friend WithEvents btnPacific2 As System.Windows.Forms.Button
    Friend WithEvents txtTime As System.Windows.Forms.MaskedTextBox
    Friend WithEvents pictRegion As System.Windows.Forms.PictureBox
    Friend WithEvents btnHorizontal As System.Windows.Forms.Button
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents pictOnTop As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnIndian As System.Windows.Forms.Button

    Private ListActive As Boolean
    Private SunActive As Boolean
    Private CountDown As Integer
    Private CompareActive As Boolean
    Private FrmH As Integer
    Private CompZone As String

    Private Declare Function LockWindowUpdate Lib "user32.dll" (ByVal hWndLock As IntPtr) As Boolean

End Class
