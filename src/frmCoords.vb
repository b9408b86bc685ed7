' Holds the controls and the public and private state fields of a Windows form, and releases its
' components when the form is disposed. Public fields such as the datum position, search radius
' and coordinate arrays are open for other code to set or read. The constructor runs
' InitializeComponent, so the WithEvents control fields are filled in once the form is built.
Imports System.Drawing.Printing.PaperSize

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCoords
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if disposing the
        ' component container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing is True), not
            ' during finalization, and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and assigning a new control
    ''' to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents gridTrkLine As System.Windows.Forms.DataGridView
    Friend WithEvents lblTL_Style As System.Windows.Forms.Label
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnDelRow As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnInsWPT As System.Windows.Forms.Button
    Friend WithEvents lblBuilt As System.Windows.Forms.Label
    Friend WithEvents cmbTL_Style As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label

    Public DatumLat As Double           'Datum Latitude in Decimal Degrees
    Public DatumLong As Double          'Datum Longitude in Decimal Degrees
    Public SearchRadius As Single       'Search Radius
    Public DriftLine As Integer         'Drift Line array holder checks
    Public CoordType As Integer
    Public AreaShape As Integer
    Public TrkSpace As Single
    ''' <summary>
    ''' These arrays are declared without bounds, so they stay Nothing until they are ReDim'd, and
    ''' indexing them before that throws.
    ''' </summary>
    Public ManCoordsX(), ManCoordsY() As Double
    ''' <summary>
    ''' An upper bound of 2 gives three elements in each array, indices 0 to 2.
    ''' </summary>
    Public RteCoordsX(2), RteCoordsY(2) As String   '2 Rows, 3 datum
    Public AllowOrientate, Bounded As Boolean
    Public SA_Orientation, ManOrienate As Integer
    Dim StartWpt, cmbSizeDisplay As Integer
    Dim Loading As Boolean
    ''' <summary>
    ''' A bound of 3 gives four elements, indices 0 to 3.
    ''' </summary>
    Dim BoxArea(3) As String
    Public Buffer(3) As String
    Dim NoOfLegs As Integer
    Dim PrtCoords As String
    Dim PrtList() As String
    Dim PrintPages As Integer
    Dim Editing As Boolean
    Dim RectTrap As Integer
    Dim BoolDirty As Boolean
    Public Imported As Boolean          'Imported CSV - block label printing
    Public Firstload As Boolean
    Public SolutionInput(2) As String
    Dim Lmargin, Rmargin, Tmargin, Bmargin As Integer          'Print Margins
    Dim PrintWidth, PrintHeight As Integer
    Dim FileName As String
    Dim MyTitle As String
    Dim SavedFile As String
    Dim Solution_Generated As Boolean
    Dim TLRoute(), TLWPTS() As PointF
    Dim ReLoading As Boolean

    ''' <summary>
    ''' Field defaults (False, 0, Nothing) are already in place before InitializeComponent runs
    ''' here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
