Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAllocation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Check box cells hold their value as a Boolean. The change is committed only when the cell
    ''' leaves edit mode, unless the edit is committed explicitly.
    ''' </summary>
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Image column cells display images rather than editable text.
    ''' </summary>
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewCheckBoxColumn

    ''' <summary>
    ''' Public fields here can be set by the caller after the form is constructed and before it is
    ''' shown.
    ''' </summary>
    Public Alloc_Resource_Type As String             '- Indicates if form is for Allocation or Retasking.
    Dim EditAsset As Integer                         '- Specifies which asset is being edited.
    Dim Legs_Areas As Integer                        '- Used to differentiate between Legs(True) and Box Areas(False).
    ''' <summary>
    ''' Declared without bounds, this array is Nothing until it is sized with ReDim. Indexing it
    ''' before then throws.
    ''' </summary>
    Dim LegStatus() As Boolean                       '- Array used to check if legs clash with box area.
    Dim BoolDirty As Boolean                         '- Used to set reset appropriately depending if box area has been edited.
    Dim ChangedState As Boolean                      '- Used when user changes state of check box.
    Dim Loading As Boolean                           '- Used to prevent clicks during loading stage.
    ''' <summary>
    ''' The bound 2 is an upper index, so the array holds three strings, indices 0 to 2.
    ''' </summary>
    Dim HoldLegs(2) As String                        '- Used to store original leg range assigned to an asset.
    Dim R_AllocWPTs As String
    Dim R_AllocGPX As String
    ''' <summary>
    ''' The area is held as a whole number. A Double assigned here under implicit conversion is
    ''' rounded to the nearest integer, with halves going to the even value, so 12.5 becomes 12 and
    ''' 13.5 becomes 14.
    ''' </summary>
    Dim TotArea As Integer                           '- Holds total area of each sector in SQNM.
    ''' <summary>
    ''' Whole-number area, rounded the same way as TotArea.
    ''' </summary>
    Dim Split_SQNM As Integer
    ''' <summary>
    ''' Bounds (1, 4) are upper indexes, giving 2 rows by 5 columns: 10 strings, indices (0..1,
    ''' 0..4).
    ''' </summary>
    Dim Sub_Area_Coords(1, 4) As String              '- Holds NE, NW, SW, SE coordinates of split or clipped/extracted areas of a leg.
    ''' <summary>
    ''' Same shape as Sub_Area_Coords: 2 rows by 5 columns, indices (0..1, 0..4).
    ''' </summary>
    Dim BA_Coords(1, 4) As String                    '- Holds NE, NW, SW, SE coordinates of Box Areas.
    ''' <summary>
    ''' Held as Double so datum positions keep full precision in calculations.
    ''' </summary>
    Dim DatumLat As Double                           '- Holds latitude of SMC Datum.
    Dim DatumLong As Double                          '- Holds longitude of SMC Datum.
    ' =====================================================================================================================================
    ' P U B L I C   V A R I A B L E S
    Public SrchType As String
    Public SubSrchType As String
    Public AllocFileName As String
    Public AllocWPTs As String
    Public AllocGPX As String
    ''' <summary>
    ''' Single keeps about seven significant digits. A value such as 1.2345678 is stored near
    ''' 1.234568.
    ''' </summary>
    Public Alloc_TrkSpace As Single
    ''' <summary>
    ''' Single precision, the same limit as Alloc_TrkSpace.
    ''' </summary>
    Public TrkLine_LegWpts As Single
    Public SearchTime As String

    ''' <summary>
    ''' Every WithEvents control field below stays Nothing until InitializeComponent runs. Any code
    ''' placed before this call that touches a control will throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws. Without it, the form's window handle and controls would not be released.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched. The container is also Nothing when no designer component needed
            ' one, so both checks are required.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
