' Supplies a DataGridView column whose cells hold dates, display them in the short date format and
' are edited with a drop-down calendar. The column uses CalendarCell as its template. The cell
' names CalendarEditingControl as its EditType, and when editing starts the cell loads its value
' into the control that the grid created. While the user edits, the control reports each change to
' the grid, which reads the text back through EditingControlFormattedValue. The cell's "d" format
' and the control's short date string keep display and editing in one layout.
Imports System.Windows.Forms

Namespace eBook
    ''' <summary>
    ''' Date column of the capture grids, the date counterpart of CLS_HourColumn: its cells show the
    ''' short date and are edited with a drop-down calendar.
    ''' </summary>
    Public Class CLS_CalendarColumn
        Inherits DataGridViewColumn

        Public Sub New()
            ' Passing a CalendarCell to the base constructor makes it the template that is cloned
            ' for every new row of this column.
            MyBase.New(New CalendarCell())
        End Sub

        Public Overrides Property CellTemplate() As DataGridViewCell
            Get
                Return MyBase.CellTemplate
            End Get
            Set(ByVal value As DataGridViewCell)
                ' Nothing is accepted, and so is any subclass of CalendarCell. Any other cell type
                ' is rejected so that every cell in the column opens the calendar editor.
                If (value IsNot Nothing) AndAlso Not GetType(CalendarCell).IsAssignableFrom(value.GetType()) Then
                    Throw New InvalidCastException("Must be a CalendarCell")
                End If
                MyBase.CellTemplate = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Text cell that shows a short date and opens a CalendarEditingControl.
    ''' </summary>
    Public Class CalendarCell
        Inherits DataGridViewTextBoxCell

        Public Sub New()
            ' "d" is the short date pattern of the current culture, the same layout the editing
            ' control returns from ToShortDateString.
            Me.Style.Format = "d"
        End Sub

        Public Overrides Sub InitializeEditingControl(rowIndex As Integer, initialFormattedValue As Object, dataGridViewCellStyle As DataGridViewCellStyle)
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            ' The cast succeeds because the grid builds its editing control from EditType, which
            ' names CalendarEditingControl.
            Dim ctl As CalendarEditingControl = DirectCast(Me.DataGridView.EditingControl, CalendarEditingControl)
            ' An empty cell opens the calendar on today.
            If Me.Value IsNot Nothing AndAlso Not IsDBNull(Me.Value) AndAlso IsDate(Me.Value) Then
                ' CDate also converts date text, so a cell holding a string such as "5/3/2024"
                ' opens on that date.
                ctl.Value = CDate(Me.Value)
            Else
                ctl.Value = Today
            End If
        End Sub

        Public Overrides ReadOnly Property EditType() As Type
            Get
                Return GetType(CalendarEditingControl)
            End Get
        End Property

        Public Overrides ReadOnly Property ValueType() As Type
            Get
                ' Declaring Date makes the grid convert the committed short date text into a Date
                ' value for the cell.
                Return GetType(Date)
            End Get
        End Property

        Public Overrides ReadOnly Property DefaultNewRowValue() As Object
            Get
                ' A new row's cell starts at today's date rather than being empty.
                Return Today
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Short-date DateTimePicker that edits a CalendarCell.
    ''' </summary>
    Friend Class CalendarEditingControl
        Inherits DateTimePicker
        Implements IDataGridViewEditingControl

        Private dataGridViewControl As DataGridView
        ''' <summary>
        ''' This flag is set by OnValueChanged and read and reset by the grid through
        ''' EditingControlValueChanged.
        ''' </summary>
        Private valueIsChanged As Boolean = False
        Private rowIndexNum As Integer

        Public Sub New()
            Me.Format = DateTimePickerFormat.Short
        End Sub

        Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                ' Returns the short date text only. The time part of the picker's value is dropped
                ' when the grid reads it back.
                Return Value.ToShortDateString()
            End Get
            Set(ByVal value As Object)
                ' Only string input is applied; other types are ignored. DateTime.Parse throws if
                ' the text is not a recognizable date.
                If TypeOf value Is String Then Me.Value = DateTime.Parse(CStr(value))
            End Set
        End Property

        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Return EditingControlFormattedValue
        End Function

        Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Me.Font = dataGridViewCellStyle.Font
            Me.CalendarForeColor = dataGridViewCellStyle.ForeColor
            Me.CalendarMonthBackground = dataGridViewCellStyle.BackColor
        End Sub

        Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
            Get
                Return rowIndexNum
            End Get
            Set(ByVal value As Integer)
                rowIndexNum = value
            End Set
        End Property

        Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            ' Masking with Keys.KeyCode removes the modifier bits. For example, Shift+Left becomes
            ' Keys.Left and stays with the picker.
            Select Case key And Keys.KeyCode
                Case Keys.Right, Keys.Left, Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.[End]
                    Return True
                Case Else
                    ' Any other key stays with the picker only when the grid does not claim it for
                    ' itself.
                    Return Not dataGridViewWantsInputKey
            End Select
        End Function

        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        End Sub

        Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Return False
            End Get
        End Property

        Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
            Get
                Return dataGridViewControl
            End Get
            Set(ByVal value As DataGridView)
                dataGridViewControl = value
            End Set
        End Property

        Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
            Get
                Return valueIsChanged
            End Get
            Set(ByVal value As Boolean)
                valueIsChanged = value
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return MyBase.Cursor
            End Get
        End Property

        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            ' The flag is set before the grid is notified, so the grid sees the control as changed
            ' when it commits the cell.
            valueIsChanged = True
            ' Marking the current cell dirty makes the grid treat the edit as pending and pull the
            ' new value when editing ends.
            EditingControlDataGridView.NotifyCurrentCellDirty(True)
            MyBase.OnValueChanged(eventargs)
        End Sub
    End Class
End Namespace
