''' <summary>
''' A DataGridView column whose cells hold a Date and are edited with a DateTimePicker
''' (S_Meisai2's 日付 column).
''' </summary>
Public Class CalendarColumn
    Inherits DataGridViewColumn

    ''' <summary>
    ''' The CalendarCell passed here becomes the column's cell template, so every cell the grid
    ''' creates for this column is cloned from it.
    ''' </summary>
    Public Sub New()
        MyBase.New(New CalendarCell())
    End Sub

End Class

Public Class CalendarCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        ' "d" is the culture's short date pattern, which matches the picker's Short format and the
        ' ToShortDateString text the editing control hands back.
        Me.Style.Format = "d"
    End Sub

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        ' Mono's text box cell puts a text box of its own in place of the editing control: there
        ' the base is left out.
        If Type.GetType("Mono.Runtime") Is Nothing Then MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        ' The grid has already created the control named by EditType, so this cast holds. Setting
        ' Value below raises OnValueChanged when the date differs from the picker's current one,
        ' which is why the grid reference must be set first.
        Dim ctl As CalendarEditingControl = CType(DataGridView.EditingControl, CalendarEditingControl)
        ' Mono's grid names itself to the control only after this; OnValueChanged needs it now.
        ctl.EditingControlDataGridView = DataGridView
        ' 未入力のセルは今日の日付から選ぶ
        If IsDate(Me.Value) Then ctl.Value = CDate(Me.Value) Else ctl.Value = Today
    End Sub

    ''' <summary>
    ''' When a cell of this column enters edit mode, the grid creates and hosts a control of this
    ''' type.
    ''' </summary>
    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(CalendarEditingControl)
        End Get
    End Property

    ''' <summary>
    ''' With Date as the value type, the grid parses the short-date string from the editing control
    ''' back into a Date when the edit is committed.
    ''' </summary>
    Public Overrides ReadOnly Property ValueType() As Type
        Get
            Return GetType(Date)
        End Get
    End Property

End Class

Public Class CalendarEditingControl
    Inherits DateTimePicker
    Implements IDataGridViewEditingControl

    ''' <summary>
    ''' This flag backs EditingControlValueChanged. OnValueChanged sets it, and the grid clears it
    ''' through the property after it commits.
    ''' </summary>
    Private changed As Boolean

    Public Sub New()
        Me.Format = DateTimePickerFormat.Short
    End Sub

    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            ' Only the date part reaches the grid, so any time of day on the picker is dropped
            ' when the string is parsed back.
            Return Me.Value.ToShortDateString()
        End Get
        Set(ByVal value As Object)
            ' Values that are not strings are ignored. CDate throws on a string it cannot read as
            ' a date.
            If TypeOf value Is String Then Me.Value = CDate(value)
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        ' The context is ignored, so formatting, parsing and error handling all see the same
        ' string.
        Return EditingControlFormattedValue
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        ' Only the font comes from the cell style. The picker keeps its own colours.
        Me.Font = dataGridViewCellStyle.Font
    End Sub

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex

    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        ' Masking with KeyCode drops the modifier bits, so Shift+Left is handled as Left.
        Select Case key And Keys.KeyCode
            ' These keys stay with the picker, which uses them to move between or change date
            ' parts, instead of moving the grid's current cell.
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                Return True
        End Select
        ' Any other key goes to the picker only when the grid does not claim it, so Tab and Enter
        ' still reach the grid.
        Return Not dataGridViewWantsInputKey
    End Function

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            ' The picker keeps its size and position when the date changes.
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView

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

    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
        ' 値が変わったことをグリッドに知らせる
        changed = True
        ' Without this the grid would treat the cell as unchanged and keep its old value when
        ' editing ends.
        Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
        ' The base raises ValueChanged for other listeners only after the grid has been told.
        MyBase.OnValueChanged(eventargs)
    End Sub

End Class
