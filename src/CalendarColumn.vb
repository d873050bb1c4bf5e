Option Strict Off
Option Explicit On

''' <summary>
''' 日付をカレンダー（DateTimePicker）で入力する DataGridView の列
''' </summary>
Public Class CalendarColumn
    Inherits DataGridViewColumn

    Public Sub New()
        ' The cell passed here becomes the column's template, so every row of this column gets a
        ' CalendarCell.
        MyBase.New(New CalendarCell())
    End Sub
End Class

''' <summary>
''' 日付（DateTime）を持つセル：編集はカレンダーで行う
''' </summary>
Public Class CalendarCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        ' Sets the display format of the date, and the editing control returns its text in this
        ' same format.
        Style.Format = "yyyy/MM/dd"
    End Sub

    ' Mono's text box cell would put its own text box in place of the calendar, so its InitializeEditingControl
    ' is not called: Mono's grid itself hands the cell's grid, row and style to the editing control.
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        ' The grid has already created the control named by EditType, so the cast matches it.
        Dim ctl As CalendarEditingControl = CType(DataGridView.EditingControl, CalendarEditingControl)
        ' A cell with no date yet, such as one on the new row, opens the calendar at today's date
        ' instead of failing the conversion.
        ctl.Value = If(TypeOf Value Is Date, CDate(Value), Date.Today)
    End Sub

    Public Overrides ReadOnly Property EditType() As Type
        Get
            ' Tells the grid which editing control to create and host while this cell is edited.
            Return GetType(CalendarEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            ' The grid converts parsed values to Date for this cell.
            Return GetType(Date)
        End Get
    End Property
End Class

''' <summary>
''' カレンダーのセルの編集コントロール
''' </summary>
Public Class CalendarEditingControl
    Inherits DateTimePicker
    Implements IDataGridViewEditingControl

    ''' <summary>
    ''' Set by the grid through EditingControlDataGridView, and used by OnValueChanged to report
    ''' edits.
    ''' </summary>
    Private grid As DataGridView
    ''' <summary>
    ''' Backs EditingControlValueChanged. OnValueChanged sets it, and the grid reads and resets it.
    ''' </summary>
    Private changed As Boolean
    Private row As Integer

    Public Sub New()
        Format = DateTimePickerFormat.Short
    End Sub

    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            ' Always yyyy/MM/dd, the same format as the cell style, so the grid can parse the text
            ' back to a Date.
            Return Value.ToString("yyyy/MM/dd")
        End Get
        Set(ByVal v As Object)
            Dim d As Date
            ' Text that does not parse as a date, including an empty value, leaves the current
            ' date unchanged instead of raising an error.
            If Date.TryParse(CStr(v), d) Then Value = d
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        ' The same text is returned for every error context.
        Return EditingControlFormattedValue
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal style As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        ' Only the font is taken from the cell style. Colors and alignment stay as the picker's
        ' own.
        Font = style.Font
    End Sub

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return row
        End Get
        Set(ByVal v As Integer)
            row = v
        End Set
    End Property

    ' 矢印キーなどはカレンダーが使う
    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        ' Masking with Keys.KeyCode removes Shift, Ctrl and Alt, so Shift+Left is treated like
        ' Left.
        Select Case key And Keys.KeyCode
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                Return True
            Case Else
                ' Any other key goes to the calendar only when the grid does not want it, so Tab
                ' and Enter still move between cells.
                Return Not dataGridViewWantsInputKey
        End Select
    End Function

    ''' <summary>
    ''' Left empty because a date picker has no text to select.
    ''' </summary>
    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            ' Changing the date never changes the control's size, so the grid does not need to
            ' reposition it.
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return grid
        End Get
        Set(ByVal v As DataGridView)
            grid = v
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return changed
        End Get
        Set(ByVal v As Boolean)
            changed = v
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    ' 日付が変わったらグリッドに知らせる
    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
        ' The flag is set before notifying, so the grid sees a changed value when the edit ends.
        ' The Nothing check covers changes made before the grid has attached itself.
        changed = True
        If grid IsNot Nothing Then grid.NotifyCurrentCellDirty(True)
        MyBase.OnValueChanged(eventargs)
    End Sub
End Class
