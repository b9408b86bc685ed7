' Declares the working state and control fields of a Windows Forms form partial class, along with
' the constructor and disposal logic that the designer side of the form relies on. Construction
' runs InitializeComponent first. Dispose releases the components container before handing off to
' the base Form. Eight private fields hold form-wide working values (strings, integers and two
' fixed-size arrays) that any member of the class can share. The many WithEvents fields let
' handlers bind to controls through Handles clauses, and reassigning any of them moves those
' bindings to the new object.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompute
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This working state is shared across the whole form instance. Nothing initializes it here, so
    ''' the integers start at 0 and the strings at Nothing until some member assigns them.
    ''' </summary>
    Private SubConvFact As Integer
    ''' <summary>
    ''' An upper bound of 2 gives three elements, indices 0 to 2, each Nothing at first. The array
    ''' itself exists as soon as the form is constructed.
    ''' </summary>
    Private Resolve(2) As String
    Private ConvFact As String
    Private Style As String
    Private AltType As Integer
    ''' <summary>
    ''' An upper bound of 4 gives five Single slots, indices 0 to 4, all starting at 0. Index 5
    ''' would throw IndexOutOfRangeException.
    ''' </summary>
    Private ATVSdata(4) As Single
    Private ATVS As Integer
    Private NewShape As Integer

    ''' <summary>
    ''' Any code added here that uses the control fields belongs after the InitializeComponent call,
    ''' because those fields stay Nothing until something assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's window handle and child controls are still released.
        Try
            ' disposing is False on the finalizer path, where managed objects must not be touched,
            ' so the container is disposed only on an explicit Dispose. The IsNot Nothing test
            ' covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag on lets Form dispose its children and handle in the matching
            ' mode. Skipping this call would leave them undisposed.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope makes these controls reachable from other code in the same assembly, not only
    ''' from this form. With WithEvents, Handles-clause handlers follow the field when it is
    ''' reassigned and are detached when it is set to Nothing.
    ''' </summary>
    Friend WithEvents lblSide1 As System.Windows.Forms.Label
    Friend WithEvents lblSide2 As System.Windows.Forms.Label
    Friend WithEvents txtSide2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSide3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSide3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Input here is constrained by whatever Mask the control is given. Its Text may include
    ''' literal mask characters depending on TextMaskFormat.
    ''' </summary>
    Friend WithEvents txtCoord As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblCoord As System.Windows.Forms.Label
    Friend WithEvents txtCoord2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblAnswer2 As System.Windows.Forms.Label
    Friend WithEvents grpTOD As System.Windows.Forms.GroupBox
    Friend WithEvents lblTOD As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblTODP As System.Windows.Forms.Label
    Friend WithEvents txtTOD3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTOD2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTOD1 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents grpPH As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblTODnm As System.Windows.Forms.Label
    Friend WithEvents txtTOD4 As System.Windows.Forms.TextBox
    Friend WithEvents btnTOD As System.Windows.Forms.Button
    Friend WithEvents btnPH As System.Windows.Forms.Button
    Friend WithEvents lblDEG As System.Windows.Forms.Label
    Friend WithEvents lblTOD2 As System.Windows.Forms.Label
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblFPM As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is chosen, so code reading this box or cmbATVS must handle
    ''' that case before using the index.
    ''' </summary>
    Friend WithEvents cmbTOD As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' One ToolTip serves many controls. Text is attached per control through SetToolTip, not
    ''' through a property on each control.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A TabPage shows its controls only while it is the selected page of its TabControl. Controls
    ''' on an unselected page are hidden, not disposed, and keep their values.
    ''' </summary>
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents btnCalcVHF As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblVHF1 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblVHFArea As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtHR1 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblLOSRange As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtLOS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtLOS1 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents btnCalcATVS As System.Windows.Forms.Button
    Friend WithEvents btnClearATVS As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents grpATVS As System.Windows.Forms.GroupBox
    Friend WithEvents btnATVS As System.Windows.Forms.Button
    Friend WithEvents lblS As System.Windows.Forms.Label
    Friend WithEvents lblV As System.Windows.Forms.Label
    Friend WithEvents lblT As System.Windows.Forms.Label
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cmbATVS As System.Windows.Forms.ComboBox
    Friend WithEvents txtS As System.Windows.Forms.TextBox
    Friend WithEvents txtV As System.Windows.Forms.TextBox
    Friend WithEvents txtT As System.Windows.Forms.TextBox
    Friend WithEvents txtA As System.Windows.Forms.TextBox
    Friend WithEvents btnEffHrs As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents btnHorizon As System.Windows.Forms.Button
    Friend WithEvents btnCalcMisc As System.Windows.Forms.Button
    Friend WithEvents btnClrMisc As System.Windows.Forms.Button
    Friend WithEvents btnCCL As System.Windows.Forms.Button
    Friend WithEvents btnTurn As System.Windows.Forms.Button
    Friend WithEvents grpCCL As System.Windows.Forms.GroupBox
    Friend WithEvents txtCCLS As System.Windows.Forms.TextBox
    Friend WithEvents txtCCLleg As System.Windows.Forms.TextBox
    Friend WithEvents txtCCLspeed As System.Windows.Forms.TextBox
    Friend WithEvents lblCCLans As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents grpTurn As System.Windows.Forms.GroupBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lblTurnRate As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblTurnRad As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtTurnTAS As System.Windows.Forms.TextBox
    Friend WithEvents txtAOB As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents grpHzn As System.Windows.Forms.GroupBox
    Friend WithEvents txtHzn As System.Windows.Forms.TextBox
    Friend WithEvents lblHznNm As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents lblHznKm As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents grpEffHrs As System.Windows.Forms.GroupBox
    Friend WithEvents txtEffEqiv As System.Windows.Forms.TextBox
    Friend WithEvents txtEffHr As System.Windows.Forms.TextBox
    Friend WithEvents txtEffV As System.Windows.Forms.TextBox
    Friend WithEvents lblEffSrchHrs As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents btnCreep As System.Windows.Forms.Button
    Friend WithEvents grpCreep As System.Windows.Forms.GroupBox
    Friend WithEvents txtCreepL As System.Windows.Forms.TextBox
    Friend WithEvents txtCreepS As System.Windows.Forms.TextBox
    Friend WithEvents txtCreepV As System.Windows.Forms.TextBox
    Friend WithEvents lblCreep As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ContextMenuStrip appears only when assigned to a control's ContextMenuStrip property or
    ''' shown explicitly. Its items, such as mnuTopMost, raise Click through their own WithEvents
    ''' fields.
    ''' </summary>
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Clicking toggles Checked only when CheckOnClick is True. Otherwise Checked changes only when
    ''' code sets it.
    ''' </summary>
    Friend WithEvents mnuTopMost As System.Windows.Forms.ToolStripMenuItem

End Class
