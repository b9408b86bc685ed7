''' <summary>
''' A grid column whose cells edit through a MaskedTextBox. The committed value is the text with the
''' mask's literals, blanks for prompt characters and no trailing blanks ("12 34.56S"; an untouched
''' date mask gives "  /  /       :"); values set from code are shown as they are, whether or not
''' they fit the mask.
''' </summary>
Public Class DataGridViewMaskedEditColumn
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New DataGridViewMaskedEditCell())
    End Sub

    ''' <summary>
    ''' Mask and ValidatingType live on the template cell. New cells get them through Clone, so a
    ''' change here reaches cells created afterwards, while cells already in rows keep the values
    ''' they were cloned with.
    ''' </summary>
    Public Property Mask() As String
        Get
            Return CType(CellTemplate, DataGridViewMaskedEditCell).Mask
        End Get
        Set(ByVal value As String)
            CType(CellTemplate, DataGridViewMaskedEditCell).Mask = value
        End Set
    End Property

    Public Property ValidatingType() As Type
        Get
            Return CType(CellTemplate, DataGridViewMaskedEditCell).ValidatingType
        End Get
        Set(ByVal value As Type)
            CType(CellTemplate, DataGridViewMaskedEditCell).ValidatingType = value
        End Set
    End Property
End Class

Public Class DataGridViewMaskedEditCell
    Inherits DataGridViewTextBoxCell

    Public Mask As String = ""
    Public ValidatingType As Type

    ''' <summary>
    ''' The base Clone makes the copy, and the two public fields are then set here, so cells created
    ''' from the template keep the mask and validating type.
    ''' </summary>
    Public Overrides Function Clone() As Object
        Dim cell As DataGridViewMaskedEditCell = CType(MyBase.Clone(), DataGridViewMaskedEditCell)
        cell.Mask = Mask
        cell.ValidatingType = ValidatingType
        Return cell
    End Function

    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(DataGridViewMaskedEditingControl)
        End Get
    End Property

    ' The text cell's own setup expects a TextBox (Mono casts to one), so the masked box is set up here.
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        ' The grid reuses its editing control from cell to cell, so every edit reapplies style,
        ' mask and type from this cell. Mask is set before Text so the value is laid against this
        ' cell's mask and not the previous one. The box is filled from the cell's Value, not from
        ' initialFormattedValue.
        Dim ctl As DataGridViewMaskedEditingControl = CType(DataGridView.EditingControl, DataGridViewMaskedEditingControl)
        ctl.ApplyCellStyleToEditingControl(dataGridViewCellStyle)
        ctl.Mask = Mask
        ctl.ValidatingType = ValidatingType
        ctl.Text = If(Value Is Nothing, "", Value.ToString)
    End Sub
End Class

Public Class DataGridViewMaskedEditingControl
    Inherits MaskedTextBox
    Implements IDataGridViewEditingControl

    Private grid As DataGridView
    Private changed As Boolean
    Private row As Integer

    Public Sub New()
        ' With IncludeLiterals, Text keeps the mask's literal characters but leaves out the prompt
        ' character, so unfilled positions read as blanks in the committed value.
        TextMaskFormat = MaskFormat.IncludeLiterals
    End Sub

    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            ' Only the end is trimmed. Blanks inside the text, such as an unfilled position
            ' between two literals, stay in the value.
            Return Text.TrimEnd()
        End Get
        Set(ByVal value As Object)
            Text = If(value Is Nothing, "", value.ToString)
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return EditingControlFormattedValue
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Font = dataGridViewCellStyle.Font
        ForeColor = dataGridViewCellStyle.ForeColor
        BackColor = dataGridViewCellStyle.BackColor
    End Sub

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return row
        End Get
        Set(ByVal value As Integer)
            row = value
        End Set
    End Property

    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        ' Masking with Keys.KeyCode drops Shift, Control and Alt, so Shift+Left or Control+Delete
        ' also stays with the box. Any other key goes to the control only when the grid does not
        ' want it.
        Select Case key And Keys.KeyCode
            Case Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.Delete, Keys.Back
                Return True
        End Select
        Return Not dataGridViewWantsInputKey
    End Function

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        If selectAll Then Me.SelectAll()
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return grid
        End Get
        Set(ByVal value As DataGridView)
            grid = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return changed
        End Get
        Set(ByVal value As Boolean)
            changed = value
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    ''' <summary>
    ''' changed is set before the grid is notified, so the value-changed flag is already True when
    ''' the grid reacts. A box not yet attached to a grid records the change without notifying
    ''' anyone.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        changed = True
        If grid IsNot Nothing Then grid.NotifyCurrentCellDirty(True)
        MyBase.OnTextChanged(e)
    End Sub
End Class
