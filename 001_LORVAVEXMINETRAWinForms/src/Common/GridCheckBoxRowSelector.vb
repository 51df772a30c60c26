' Adds checkbox row selection to a DevExpress GridView and keeps its own list of the handles of
' the selected data rows. Assigning View calls Attach, which turns on checkbox multi-select, looks
' up the built-in checkbox column and subscribes to SelectionChanged. The select and unselect
' methods only call the grid. Each selection change then rebuilds the local list from the grid's
' selected rows, leaving out group rows, so counts and indexes reflect the last change.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace Common

#Region "#gridcheckboxrowselector"
    Public Class GridCheckBoxRowSelector
        Public Event CheckValueChanged(ByVal sender As Object, ByVal rowHandle As Integer)
        Protected m_view As GridView
        Private column As GridColumn
        ''' <summary>
        ''' Row handles of the selected data rows in the order GetSelectedRows returns them; group
        ''' row handles never enter this list.
        ''' </summary>
        Protected selection As ArrayList
        ''' <summary>
        ''' Stops the SelectionChanged handler from running again while it is already rebuilding the
        ''' list.
        ''' </summary>
        Private IsRunning As Boolean = False
        Public ReadOnly Property IsSelectedAll() As Boolean
            Get
                ' Needs an attached view. With 8 visible data rows and 8 stored handles this
                ' returns True; group rows count on neither side.
                Return selection.Count = View.DataController.VisibleListSourceRowCount
            End Get
        End Property
        Public Property View() As GridView
            Get
                Return m_view
            End Get

            Set(value As GridView)
                ' Assigning the current view does nothing. A new view is first detached from the
                ' old one so the handler stays subscribed to only one grid. Assigning Nothing only
                ' detaches, because Attach returns on Nothing.
                If m_view IsNot value Then
                    Detach()
                    Attach(value)
                End If
            End Set
        End Property
        Public ReadOnly Property CheckMarkColumn() As GridColumn
            Get
                Return column
            End Get
        End Property
        Public ReadOnly Property SelectedCount() As Integer
            Get
                Return selection.Count
            End Get
        End Property
        Public Sub New()
            selection = New ArrayList()
        End Sub
        Public Sub New(ByVal view As GridView)
            ' Chains to the parameterless constructor so the list exists before the View setter
            ' attaches and events can fill it.
            Me.New()
            Me.View = view
        End Sub
        Public Function GetSelectedRow(ByVal index As Integer) As Object
            Return m_view.GetRow(selection(index))
        End Function
        Public Function GetSelectedIndex(ByVal row As Object) As Integer
            ' FindRow maps the data object to a row handle. IndexOf returns -1 when that handle is
            ' not among the selected rows.
            Dim i As Integer = m_view.FindRow(row)

            Return selection.IndexOf(i)
        End Function
        Public Function GetSelectedHandler(ByVal index As Object) As Integer
            Return selection(index)
        End Function
        Public Sub ClearSelection()
            m_view.ClearSelection()
        End Sub

        Public Sub SelectAll()
            m_view.SelectAll()
        End Sub

        Public Sub SelectGroup(ByVal rowHandle As Integer, ByVal [select] As Boolean)
            If m_view.IsGroupRow(rowHandle) Then

                ' Skips selecting a group row that is already selected. An unselect request always
                ' passes through.
                If m_view.IsRowSelected(rowHandle) AndAlso [select] Then
                    Return
                End If

                If [select] Then
                    m_view.SelectRow(rowHandle)
                Else
                    m_view.UnselectRow(rowHandle)
                End If
            End If
        End Sub

        Public Sub SelectRow(ByVal rowHandle As Integer, ByVal [select] As Boolean)
            ' Skips re-selecting a row that is already selected, so SelectionChanged is not raised
            ' for it again.
            If m_view.IsRowSelected(rowHandle) AndAlso [select] Then
                Return
            End If

            If [select] Then
                m_view.SelectRow(rowHandle)
            Else
                m_view.UnselectRow(rowHandle)
            End If
        End Sub

        Public Sub InvertRowSelection(ByVal rowHandle As Integer)
            m_view.InvertRowSelection(rowHandle)
        End Sub

        Public Function IsGroupRowSelected(ByVal rowHandle As Integer) As Boolean
            Return If(m_view.IsGroupRow(rowHandle), m_view.IsRowSelected(rowHandle), False)
        End Function

        Public Function IsGroupIndexSelected(ByVal index As Integer) As Boolean
            Return m_view.IsGroupRow(GetSelectedHandler(index))
        End Function

        Public Function IsRowSelected(ByVal rowHandle As Integer) As Boolean
            Return m_view.IsRowSelected(rowHandle)
        End Function

        Public Sub RemoveSelection(ByVal rowHandle As Integer)
            ' Changes only the local list, not the grid. The next SelectionChanged rebuilds the
            ' list and adds the row again if the grid still has it selected.
            If selection.Contains(rowHandle) Then
                selection.Remove(rowHandle)
            End If
        End Sub

        Protected Overridable Sub Attach(ByVal view As GridView)
            If view Is Nothing Then
                Return
            End If

            view.OptionsSelection.MultiSelect = True
            view.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            view.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
            view.OptionsSelection.ShowCheckBoxSelectorInGroupRow = DefaultBoolean.True
            view.Appearance.SelectedRow.BackColor = SystemColors.Highlight
            view.Appearance.SelectedRow.ForeColor = SystemColors.HighlightText
            ' Gets the grid's built-in checkbox selector column by its fixed name among the
            ' visible columns. The result is Nothing if that column is not visible.
            column = view.VisibleColumns.FirstOrDefault(Function(col As GridColumn) col.Name = "DX$CheckboxSelectorColumn")
            ' The view is stored before the handler is added, so every method can use m_view once
            ' events begin.
            m_view = view
            AddHandler m_view.SelectionChanged, AddressOf GridView1_SelectionChanged
        End Sub

        Protected Overridable Sub Detach()
            If m_view Is Nothing Then
                Return
            End If

            RemoveHandler m_view.SelectionChanged, AddressOf GridView1_SelectionChanged
            m_view = Nothing
        End Sub

        Private Sub GridView1_SelectionChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs)

            If Me.IsRunning Then
                Return
            End If
            Me.IsRunning = True

            Dim senderView As GridView = DirectCast(sender, GridView)
            ' The list is cleared and filled again from the grid on each change rather than
            ' updated step by step, so it always matches the grid after an event.
            Me.selection.Clear()
            For Each rowIndex As Integer In senderView.GetSelectedRows()
                If Not senderView.IsGroupRow(rowIndex) Then
                    Me.selection.Add(rowIndex)
                End If
            Next

            Me.IsRunning = False

        End Sub
    End Class
#End Region '#gridcheckboxrowselector

End Namespace
