' Stand-in for DevExpress (DevExpress.XtraGrid.Views: base, column, grid, banded and layout views), see README.
' A view shows the rows of its grid's data source in the grid's DataGridView. Row handles are positions in
' the data source's list (a table's DataView, sorted and filtered as shown); the focused row, the selection,
' cell values and display texts, unbound columns, sorting and the find panel go through that list.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>
    ''' Imitates DevExpress grid views on top of a WinForms DataGridView. BaseView passes the grid's
    ''' mouse, key and focus events on as its own. ColumnView keeps the focused handle, a selection
    ''' set and a cache of unbound values, and reads and writes cells through the bound list. Row
    ''' handles are plain positions in that list, so sorting and filtering work by rewriting a
    ''' DataView's Sort and RowFilter and take effect only when the source is a table. BuildColumns
    ''' turns the view's columns into DataGridView columns. OnDataSourceChanged binds the grid only
    ''' after Attach has given the view one.
    ''' </summary>
    Public Enum GridAnimationType
        [Default] = 0
        NeverAnimate = 1
        AnimateAllContent = 2
        AnimateFocusedItem = 3
    End Enum

    Public Enum EditorShowMode
        [Default] = 0
        MouseDown = 1
        MouseUp = 2
        Click = 3
        MouseDownFocused = 4
    End Enum

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal prevFocusedRowHandle As Integer, ByVal focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal prevFocusedColumn As GridColumn, ByVal focusedColumn As GridColumn)
            Me.PrevFocusedColumn = prevFocusedColumn
            Me.FocusedColumn = focusedColumn
        End Sub
        Public ReadOnly Property PrevFocusedColumn As GridColumn
        Public ReadOnly Property FocusedColumn As GridColumn
    End Class

    Public Delegate Sub FocusedColumnChangedEventHandler(sender As Object, e As FocusedColumnChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    Public Class CustomColumnDataEventArgs
        Inherits EventArgs
        Public Sub New(ByVal column As GridColumn, ByVal listSourceRowIndex As Integer, ByVal row As Object, ByVal value As Object, ByVal isGetData As Boolean)
            Me.Column = column
            Me.ListSourceRowIndex = listSourceRowIndex
            Me.Row = row
            Me.Value = value
            Me.IsGetData = isGetData
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public ReadOnly Property Row As Object
        Public Property Value As Object
        Public ReadOnly Property IsGetData As Boolean
        Public ReadOnly Property IsSetData As Boolean
            Get
                Return Not IsGetData
            End Get
        End Property
    End Class

    Public Delegate Sub CustomColumnDataEventHandler(sender As Object, e As CustomColumnDataEventArgs)

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public Sub New(ByVal column As GridColumn, ByVal value As Object, ByVal displayText As String, ByVal listSourceRowIndex As Integer)
            Me.Column = column
            Me.Value = value
            Me.DisplayText = displayText
            Me.ListSourceRowIndex = listSourceRowIndex
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
        Public ReadOnly Property ListSourceRowIndex As Integer
    End Class

    Public Delegate Sub CustomColumnDisplayTextEventHandler(sender As Object, e As CustomColumnDisplayTextEventArgs)

    Public Class ValidateRowEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
    End Class

    Public Delegate Sub ValidateRowEventHandler(sender As Object, e As ValidateRowEventArgs)

    Public Class RowObjectEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
    End Class

    Public Delegate Sub RowObjectEventHandler(sender As Object, e As RowObjectEventArgs)

    Public Class InitNewRowEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
    End Class

    Public Delegate Sub InitNewRowEventHandler(sender As Object, e As InitNewRowEventArgs)

    Public Class BaseContainerValidateEditorEventArgs
        Inherits EventArgs
        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
    End Class

    Public Delegate Sub BaseContainerValidateEditorEventHandler(sender As Object, e As BaseContainerValidateEditorEventArgs)

    ' The counts a view's data gives.
    Public Class ViewDataController
        Private ReadOnly m_View As ColumnView
        Friend Sub New(ByVal view As ColumnView)
            m_View = view
        End Sub

        Public ReadOnly Property VisibleListSourceRowCount As Integer
            Get
                Return m_View.RowCount
            End Get
        End Property

        ''' <summary>
        ''' This counts the filtered DataView, because RowCount does, unlike DevExpress, where
        ''' ListSourceRowCount counts every row of the underlying source whatever the filter.
        ''' </summary>
        Public ReadOnly Property ListSourceRowCount As Integer
            Get
                Return m_View.DataRowCount
            End Get
        End Property

        Public ReadOnly Property ListSource As IList
            Get
                Return m_View.GetList()
            End Get
        End Property
    End Class

    Public Class ViewOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowAddRows As DefaultBoolean
        Public Property AllowDeleteRows As DefaultBoolean
        Public Property AutoPopulateColumns As Boolean = True
        Public Property AutoSelectAllInEditor As Boolean = True
        Public Property FocusLeaveOnTab As Boolean
        Public Property AutoFocusNewRow As Boolean
        Public Property EditorShowMode As EditorShowMode
        Public Property ImmediateUpdateRowPosition As Boolean = True
        Public Property CacheValuesOnRowUpdating As Integer
        Public Property KeepFocusedRowOnUpdate As Boolean = True
        Public Property AllowIncrementalSearch As Boolean
    End Class

    Public Class ViewOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
    End Class

    Public Class ViewOptionsView
        Public Property ShowViewCaption As Boolean
        Public Property ShowFilterPanelMode As Integer
        Public Property ShowIndicator As Boolean = True
        Public Property ShowColumnHeaders As Boolean = True
    End Class

    Public Class ViewOptionsCustomization
        Public Property AllowFilter As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowRowSizing As Boolean
    End Class

    Public Class ColumnViewOptionsFind
        Public Property AllowFindPanel As Boolean = True
        Public Property AlwaysVisible As Boolean
        Public Property FindNullPrompt As String = ""
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowFindButton As Boolean = True
        Public Property ShowClearButton As Boolean = True
        Public Property FindDelay As Integer = 1000
        Public Property FindMode As Integer
        Public Property SearchInPreview As Boolean
        Public Property HighlightFindResults As Boolean = True
        Public Property FindFilterColumns As String = "*"
    End Class

    Public Class OptionsColumnLayout
        Public Property RemoveOldColumns As Boolean = True
        Public Property AddNewColumns As Boolean = True
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
        Public Property StoreLayout As Boolean = True
    End Class

    Public Class OptionsLayoutGrid
        Inherits OptionsLayoutBase
        Public ReadOnly Property Columns As New OptionsColumnLayout
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
        Public Property StoreDataSettings As Boolean = True
        Public Property StoreVisualOptions As Boolean = True
    End Class

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private m_GridControl As GridControl
        Private m_ViewCaption As String = ""

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property BorderStyle As BorderStyles
        Public Property DetailHeight As Integer = 350
        Public Property LevelName As String = ""
        Public Property PaintStyleName As String = ""

        Public Event DataSourceChanged As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event Click As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        ''' <summary>
        ''' MouseWheel is declared, but Attach never hooks the grid's MouseWheel, so this event
        ''' never fires here, unlike DevExpress.
        ''' </summary>
        Public Event MouseWheel As MouseEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event GotFocus As EventHandler
        Public Event LostFocus As EventHandler

        Protected Grid As DataGridView

        Public Property GridControl As GridControl
            Get
                Return m_GridControl
            End Get
            Set(value As GridControl)
                m_GridControl = value
            End Set
        End Property

        Public Property ViewCaption As String
            Get
                Return m_ViewCaption
            End Get
            Set(value As String)
                m_ViewCaption = If(value, "")
            End Set
        End Property

        ' The rows the view shows: the grid's data source as a list (a table gives its DataView).
        Public ReadOnly Property DataSource As Object
            Get
                Return GetList()
            End Get
        End Property

        Public Function GetList() As IList
            If m_GridControl Is Nothing OrElse m_GridControl.DataSource Is Nothing Then Return Nothing
            Try
                Return TryCast(ListBindingHelper.GetList(m_GridControl.DataSource, m_GridControl.DataMember), IList)
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function

        Public Overridable ReadOnly Property RowCount As Integer
            Get
                Dim l = GetList()
                Return If(l Is Nothing, 0, l.Count)
            End Get
        End Property

        Public ReadOnly Property IsVisible As Boolean
            Get
                Return m_GridControl IsNot Nothing AndAlso m_GridControl.Visible
            End Get
        End Property

        Public ReadOnly Property IsFocusedView As Boolean
            Get
                Return Grid IsNot Nothing AndAlso Grid.Focused
            End Get
        End Property

        Friend Overridable Sub Attach(ByVal grid As DataGridView)
            Me.Grid = grid
            AddHandler grid.DoubleClick, AddressOf OnGridDoubleClick
            AddHandler grid.Click, AddressOf OnGridClick
            AddHandler grid.MouseDown, AddressOf OnGridMouseDown
            AddHandler grid.MouseUp, AddressOf OnGridMouseUp
            AddHandler grid.MouseMove, AddressOf OnGridMouseMove
            AddHandler grid.KeyDown, AddressOf OnGridKeyDown
            AddHandler grid.KeyUp, AddressOf OnGridKeyUp
            AddHandler grid.KeyPress, AddressOf OnGridKeyPress
            AddHandler grid.GotFocus, AddressOf OnGridGotFocus
            AddHandler grid.LostFocus, AddressOf OnGridLostFocus
        End Sub

        Friend Overridable Sub Detach()
            If Grid Is Nothing Then Return
            RemoveHandler Grid.DoubleClick, AddressOf OnGridDoubleClick
            RemoveHandler Grid.Click, AddressOf OnGridClick
            RemoveHandler Grid.MouseDown, AddressOf OnGridMouseDown
            RemoveHandler Grid.MouseUp, AddressOf OnGridMouseUp
            RemoveHandler Grid.MouseMove, AddressOf OnGridMouseMove
            RemoveHandler Grid.KeyDown, AddressOf OnGridKeyDown
            RemoveHandler Grid.KeyUp, AddressOf OnGridKeyUp
            RemoveHandler Grid.KeyPress, AddressOf OnGridKeyPress
            RemoveHandler Grid.GotFocus, AddressOf OnGridGotFocus
            RemoveHandler Grid.LostFocus, AddressOf OnGridLostFocus
            Grid = Nothing
        End Sub

        Private Sub OnGridDoubleClick(sender As Object, e As EventArgs)
            RaiseEvent DoubleClick(Me, If(TypeOf e Is MouseEventArgs, DXMouseEventArgs.GetMouseArgs(e), e))
        End Sub

        Private Sub OnGridClick(sender As Object, e As EventArgs)
            RaiseEvent Click(Me, If(TypeOf e Is MouseEventArgs, DXMouseEventArgs.GetMouseArgs(e), e))
        End Sub

        Private Sub OnGridMouseDown(sender As Object, e As MouseEventArgs)
            RaiseEvent MouseDown(Me, e)
        End Sub

        Private Sub OnGridMouseUp(sender As Object, e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub

        Private Sub OnGridMouseMove(sender As Object, e As MouseEventArgs)
            RaiseEvent MouseMove(Me, e)
        End Sub

        Private Sub OnGridKeyDown(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        Private Sub OnGridKeyUp(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyUp(Me, e)
        End Sub

        Private Sub OnGridKeyPress(sender As Object, e As KeyPressEventArgs)
            RaiseEvent KeyPress(Me, e)
        End Sub

        Private Sub OnGridGotFocus(sender As Object, e As EventArgs)
            RaiseEvent GotFocus(Me, e)
        End Sub

        Private Sub OnGridLostFocus(sender As Object, e As EventArgs)
            RaiseEvent LostFocus(Me, e)
        End Sub

        Friend Overridable Sub OnDataSourceChanged()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub

        Friend Overridable Sub ApplyFindFilterText(ByVal text As String)
        End Sub

        Public Overridable Sub RefreshData()
            If Grid Is Nothing OrElse m_GridControl Is Nothing OrElse m_GridControl.DataSource Is Nothing Then Return
            Try
                Dim cm = TryCast(Grid.BindingContext?(m_GridControl.DataSource, m_GridControl.DataMember), CurrencyManager)
                cm?.Refresh()
            Catch ex As ArgumentException
            End Try
            Grid.Invalidate()
        End Sub

        Public Sub Focus()
            Grid?.Focus()
        End Sub

        Public Sub Invalidate()
            Grid?.Invalidate()
        End Sub

        Public Sub LayoutChanged()
            Grid?.Invalidate()
        End Sub

        ''' <summary>
        ''' BeginUpdate does nothing here, so changes made before EndUpdate repaint at once, unlike
        ''' DevExpress, which holds painting until the matching EndUpdate; EndUpdate here reloads
        ''' the data through RefreshData instead.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            RefreshData()
        End Sub

        ''' <summary>
        ''' BeginDataUpdate locks nothing here, unlike DevExpress, which defers sorting, filtering
        ''' and summaries until EndDataUpdate.
        ''' </summary>
        Public Sub BeginDataUpdate()
        End Sub

        Public Sub EndDataUpdate()
            RefreshData()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub ShowPrintPreview()
            GridPrinting.ShowPreview(Me)
        End Sub

        ''' <summary>
        ''' No ribbon-style preview is shown: this opens the same preview as ShowPrintPreview.
        ''' </summary>
        Public Sub ShowRibbonPrintPreview()
            GridPrinting.ShowPreview(Me)
        End Sub

        Public Sub Print()
            GridPrinting.Print(Me)
        End Sub

        ''' <summary>
        ''' Every export method, whatever format its name gives, makes the same GridExport.Write
        ''' call and ignores any options argument, unlike DevExpress, where each method writes its
        ''' own file format and honours its options.
        ''' </summary>
        Public Sub ExportToXls(ByVal filePath As String)
            GridExport.Write(Me, filePath)
        End Sub

        Public Sub ExportToXls(ByVal filePath As String, ByVal options As Object)
            GridExport.Write(Me, filePath)
        End Sub

        Public Sub ExportToXlsx(ByVal filePath As String)
            GridExport.Write(Me, filePath)
        End Sub

        Public Sub ExportToXlsx(ByVal filePath As String, ByVal options As Object)
            GridExport.Write(Me, filePath)
        End Sub

        Public Sub ExportToCsv(ByVal filePath As String)
            GridExport.Write(Me, filePath)
        End Sub

        Public Sub ExportToText(ByVal filePath As String)
            GridExport.Write(Me, filePath)
        End Sub

        Public Sub ExportToPdf(ByVal filePath As String)
            GridExport.Write(Me, filePath)
        End Sub

        Public Overridable Sub SaveLayoutToXml(ByVal xmlFile As String)
        End Sub

        ''' <summary>
        ''' The options argument is ignored here; DevExpress uses it to choose which settings go
        ''' into the layout.
        ''' </summary>
        Public Sub SaveLayoutToXml(ByVal xmlFile As String, ByVal options As OptionsLayoutBase)
            SaveLayoutToXml(xmlFile)
        End Sub

        Public Overridable Sub RestoreLayoutFromXml(ByVal xmlFile As String)
        End Sub

        Public Sub RestoreLayoutFromXml(ByVal xmlFile As String, ByVal options As OptionsLayoutBase)
            RestoreLayoutFromXml(xmlFile)
        End Sub
    End Class

    ' A view with columns: rows by handle, focus, selection, values, editing.
    Public Class ColumnView
        Inherits BaseView

        Private m_Focused As Integer = GridControl.InvalidRowHandle
        Private m_Moving As Boolean
        Private m_Binding As Boolean
        Private m_ColumnsDirty As Boolean
        Private m_FindText As String = ""
        Private m_ActiveFilter As String = ""
        Private m_ActiveFilterEnabled As Boolean = True
        Private ReadOnly m_Selection As New HashSet(Of Integer)
        Private ReadOnly m_Unbound As New Dictionary(Of Object, Dictionary(Of String, Object))
        Private m_ActiveEditor As Control

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection
        Public ReadOnly Property FormatRules As New GridFormatRuleCollection
        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind
        Public ReadOnly Property DataController As ViewDataController
        Public ReadOnly Property OptionsBehavior As ViewOptionsBehavior
        Public ReadOnly Property OptionsSelection As ViewOptionsSelection
        Public ReadOnly Property OptionsView As ViewOptionsView
        Public ReadOnly Property OptionsCustomization As ViewOptionsCustomization
        Public Property NewItemRowText As String = ""

        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        ''' <summary>
        ''' FocusedColumnChanged, CellValueChanging and ValidatingEditor are declared but never
        ''' raised by this class, unlike DevExpress, which raises them as column focus moves, as an
        ''' editor's value changes and as an editor posts its value.
        ''' </summary>
        Public Event FocusedColumnChanged As FocusedColumnChangedEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CellValueChanging As CellValueChangedEventHandler
        Public Event CustomUnboundColumnData As CustomColumnDataEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event ShowingEditor As CancelEventHandler
        Public Event ShownEditor As EventHandler
        Public Event HiddenEditor As EventHandler
        Public Event ValidatingEditor As BaseContainerValidateEditorEventHandler
        Public Event ValidateRow As ValidateRowEventHandler
        Public Event RowUpdated As RowObjectEventHandler
        Public Event InitNewRow As InitNewRowEventHandler
        Public Event SelectionChanged As SelectionChangedEventHandler
        Public Event ColumnFilterChanged As EventHandler

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            SortInfo.View = Me
            DataController = New ViewDataController(Me)
            OptionsBehavior = CreateOptionsBehavior()
            OptionsSelection = CreateOptionsSelection()
            OptionsView = CreateOptionsView()
            OptionsCustomization = CreateOptionsCustomization()
        End Sub

        Protected Overridable Function CreateOptionsBehavior() As ViewOptionsBehavior
            Return New ViewOptionsBehavior
        End Function

        Protected Overridable Function CreateOptionsSelection() As ViewOptionsSelection
            Return New ViewOptionsSelection
        End Function

        Protected Overridable Function CreateOptionsView() As ViewOptionsView
            Return New ViewOptionsView
        End Function

        Protected Overridable Function CreateOptionsCustomization() As ViewOptionsCustomization
            Return New ViewOptionsCustomization
        End Function

        Friend Overridable Function CreateColumn() As GridColumn
            Return New GridColumn
        End Function

        '--- rows ---

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Function IsValidRowHandle(ByVal rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        Public Function IsDataRow(ByVal rowHandle As Integer) As Boolean
            Return IsValidRowHandle(rowHandle)
        End Function

        Public Function IsNewItemRow(ByVal rowHandle As Integer) As Boolean
            Return rowHandle = GridControl.NewItemRowHandle
        End Function

        Public Function GetRow(ByVal rowHandle As Integer) As Object
            Dim l = GetList()
            If l Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= l.Count Then Return Nothing
            Return l(rowHandle)
        End Function

        Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
            Dim r = TryCast(GetRow(rowHandle), DataRowView)
            Return r?.Row
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Public Function GetDataSourceRowIndex(ByVal rowHandle As Integer) As Integer
            Dim r = GetRow(rowHandle)
            If r Is Nothing Then Return -1
            Dim drv = TryCast(r, DataRowView)
            If drv IsNot Nothing Then Return drv.Row.Table.Rows.IndexOf(drv.Row)
            Return rowHandle
        End Function

        Public Function GetFocusedDataSourceRowIndex() As Integer
            Return GetDataSourceRowIndex(FocusedRowHandle)
        End Function

        Public Function GetRowHandle(ByVal dataSourceIndex As Integer) As Integer
            Dim l = GetList()
            If l Is Nothing Then Return GridControl.InvalidRowHandle
            Dim dv = TryCast(l, DataView)
            If dv IsNot Nothing Then
                If dataSourceIndex < 0 OrElse dataSourceIndex >= dv.Table.Rows.Count Then Return GridControl.InvalidRowHandle
                Dim row = dv.Table.Rows(dataSourceIndex)
                For i = 0 To dv.Count - 1
                    If dv(i).Row Is row Then Return i
                Next
                Return GridControl.InvalidRowHandle
            End If
            Return If(dataSourceIndex >= 0 AndAlso dataSourceIndex < l.Count, dataSourceIndex, GridControl.InvalidRowHandle)
        End Function

        ''' <summary>
        ''' No group rows are built here, so a handle and its visible index are the same number,
        ''' unlike DevExpress, where grouping adds group rows with negative handles and shifts the
        ''' visible indices.
        ''' </summary>
        Public Function GetVisibleIndex(ByVal rowHandle As Integer) As Integer
            Return If(IsValidRowHandle(rowHandle), rowHandle, -1)
        End Function

        Public Function GetVisibleRowHandle(ByVal visibleIndex As Integer) As Integer
            Return If(IsValidRowHandle(visibleIndex), visibleIndex, GridControl.InvalidRowHandle)
        End Function

        ' The handle of the first row whose field holds a value, or InvalidRowHandle.
        Public Function LocateByValue(ByVal fieldName As String, ByVal value As Object) As Integer
            For h = 0 To RowCount - 1
                Dim v = GetRowCellValue(h, fieldName)
                If Object.Equals(v, value) OrElse (v IsNot Nothing AndAlso value IsNot Nothing AndAlso Convert.ToString(v) = Convert.ToString(value)) Then Return h
            Next
            Return GridControl.InvalidRowHandle
        End Function

        Public Function LocateByValue(ByVal startRowHandle As Integer, ByVal column As GridColumn, ByVal value As Object) As Integer
            For h = Math.Max(0, startRowHandle) To RowCount - 1
                If Object.Equals(GetRowCellValue(h, column), value) Then Return h
            Next
            Return GridControl.InvalidRowHandle
        End Function

        Public Function FindRow(ByVal row As Object) As Integer
            Dim l = GetList()
            If l Is Nothing Then Return GridControl.InvalidRowHandle
            For i = 0 To l.Count - 1
                Dim item = l(i)
                If item Is row OrElse (TypeOf item Is DataRowView AndAlso DirectCast(item, DataRowView).Row Is row) Then Return i
            Next
            Return GridControl.InvalidRowHandle
        End Function

        '--- focus ---

        Public Property FocusedRowHandle As Integer
            Get
                Dim n = RowCount
                If n = 0 Then Return GridControl.InvalidRowHandle
                If m_Focused = GridControl.InvalidRowHandle Then Return 0
                Return Math.Max(0, Math.Min(m_Focused, n - 1))
            End Get
            Set(value As Integer)
                Dim prev = FocusedRowHandle
                Dim n = RowCount
                If value = GridControl.InvalidRowHandle OrElse n = 0 Then
                    m_Focused = value
                Else
                    m_Focused = Math.Max(0, Math.Min(value, n - 1))
                End If
                SyncGridFocus()
                Dim now = FocusedRowHandle
                If now <> prev Then RaiseFocusedRowChanged(prev, now)
            End Set
        End Property

        Public Property FocusedColumn As GridColumn
            Get
                Dim c = Grid?.CurrentCell
                If c IsNot Nothing Then
                    Dim col = TryCast(Grid.Columns(c.ColumnIndex).Tag, GridColumn)
                    If col IsNot Nothing Then Return col
                End If
                Return VisibleColumns.FirstOrDefault()
            End Get
            Set(value As GridColumn)
                If value?.GridViewColumn Is Nothing OrElse Grid Is Nothing Then Return
                Dim h = FocusedRowHandle
                If h >= 0 AndAlso h < Grid.Rows.Count Then
                    Try
                        Grid.CurrentCell = Grid.Rows(h).Cells(value.GridViewColumn.Index)
                    Catch ex As InvalidOperationException
                    End Try
                End If
            End Set
        End Property

        Protected Sub RaiseFocusedRowChanged(ByVal prev As Integer, ByVal now As Integer)
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, now))
        End Sub

        Private Function GridInStep() As Boolean
            Return Grid IsNot Nothing AndAlso Grid.DataSource IsNot Nothing AndAlso Grid.Rows.Count = RowCount + If(Grid.AllowUserToAddRows, 1, 0)
        End Function

        Private Sub SyncGridFocus()
            If Not GridInStep() Then Return
            Dim h = FocusedRowHandle
            If h < 0 OrElse h >= Grid.Rows.Count Then Return
            m_Moving = True
            Try
                Dim col = Grid.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).FirstOrDefault()
                If col IsNot Nothing AndAlso (Grid.CurrentCell Is Nothing OrElse Grid.CurrentCell.RowIndex <> h) Then Grid.CurrentCell = Grid.Rows(h).Cells(col.Index)
                If Not OptionsSelection.MultiSelect Then
                    Grid.ClearSelection()
                    Grid.Rows(h).Selected = True
                End If
            Catch ex As InvalidOperationException
            Finally
                m_Moving = False
            End Try
        End Sub

        Public Sub MoveFirst()
            FocusedRowHandle = 0
        End Sub

        Public Sub MoveLast()
            FocusedRowHandle = RowCount - 1
        End Sub

        Public Sub MoveNext()
            FocusedRowHandle = FocusedRowHandle + 1
        End Sub

        Public Sub MovePrev()
            FocusedRowHandle = Math.Max(0, FocusedRowHandle - 1)
        End Sub

        Public Sub MoveBy(ByVal delta As Integer)
            ' With no row focused (InvalidRowHandle) the move starts from the first row.
            FocusedRowHandle = Math.Max(0, Math.Max(0, FocusedRowHandle) + delta)
        End Sub

        Public Sub MoveLastVisible()
            MoveLast()
        End Sub

        ''' <summary>
        ''' A page is a fixed ten rows here, unlike DevExpress, which moves by the number of rows
        ''' that fit in the view.
        ''' </summary>
        Public Sub MoveNextPage()
            MoveBy(10)
        End Sub

        Public Sub MovePrevPage()
            MoveBy(-10)
        End Sub

        '--- selection ---

        Public Function GetSelectedRows() As Integer()
            If GridInStep() Then
                Dim rows = Grid.SelectedRows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Index).ToList()
                If rows.Count = 0 Then rows = Grid.SelectedCells.Cast(Of DataGridViewCell)().Select(Function(c) c.RowIndex).Where(Function(i) i < RowCount).Distinct().ToList()
                rows.Sort()
                If rows.Count > 0 Then Return rows.ToArray()
            ElseIf m_Selection.Count > 0 Then
                Return m_Selection.Where(Function(h) IsValidRowHandle(h)).OrderBy(Function(h) h).ToArray()
            End If
            Dim f = FocusedRowHandle
            Return If(IsValidRowHandle(f), {f}, New Integer() {})
        End Function

        Public Sub SelectRow(ByVal rowHandle As Integer)
            If Not IsValidRowHandle(rowHandle) Then Return
            m_Selection.Add(rowHandle)
            If GridInStep() Then Grid.Rows(rowHandle).Selected = True
        End Sub

        Public Sub UnselectRow(ByVal rowHandle As Integer)
            m_Selection.Remove(rowHandle)
            If GridInStep() AndAlso IsValidRowHandle(rowHandle) Then Grid.Rows(rowHandle).Selected = False
        End Sub

        Public Sub SelectRows(ByVal startRowHandle As Integer, ByVal endRowHandle As Integer)
            For h = Math.Min(startRowHandle, endRowHandle) To Math.Max(startRowHandle, endRowHandle)
                SelectRow(h)
            Next
        End Sub

        Public Sub ClearSelection()
            m_Selection.Clear()
            If GridInStep() Then Grid.ClearSelection()
        End Sub

        Public Sub SelectAll()
            For h = 0 To RowCount - 1
                m_Selection.Add(h)
            Next
            If GridInStep() Then Grid.SelectAll()
        End Sub

        Public Function IsRowSelected(ByVal rowHandle As Integer) As Boolean
            Return GetSelectedRows().Contains(rowHandle)
        End Function

        Public Sub InvertRowSelection(ByVal rowHandle As Integer)
            If IsRowSelected(rowHandle) Then UnselectRow(rowHandle) Else SelectRow(rowHandle)
        End Sub

        '--- values ---

        Friend Function GetFieldType(ByVal fieldName As String) As Type
            Dim l = GetList()
            If l Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return Nothing
            Dim p = ListBindingHelper.GetListItemProperties(l).Find(fieldName, True)
            Return p?.PropertyType
        End Function

        Private Shared Function RowKey(ByVal row As Object) As Object
            Dim drv = TryCast(row, DataRowView)
            Return If(drv IsNot Nothing, CObj(drv.Row), row)
        End Function

        Private Shared Function ReadField(ByVal row As Object, ByVal fieldName As String) As Object
            If row Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return Nothing
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then
                If drv.Row.Table.Columns.Contains(fieldName) Then Return drv(fieldName)
                Return Nothing
            End If
            Dim p = TypeDescriptor.GetProperties(row).Find(fieldName, True)
            Return p?.GetValue(row)
        End Function

        Private Shared Sub WriteField(ByVal row As Object, ByVal fieldName As String, ByVal value As Object)
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then
                If drv.Row.Table.Columns.Contains(fieldName) Then drv.Row(fieldName) = If(value, DBNull.Value)
                Return
            End If
            Dim p = TypeDescriptor.GetProperties(row).Find(fieldName, True)
            If p IsNot Nothing AndAlso Not p.IsReadOnly Then p.SetValue(row, If(IsDBNull(value), Nothing, value))
        End Sub

        Private Function GetUnbound(ByVal rowHandle As Integer, ByVal row As Object, ByVal column As GridColumn) As Object
            Dim store As Dictionary(Of String, Object) = Nothing
            Dim key = RowKey(row)
            Dim name = UnboundKey(column)
            If m_Unbound.TryGetValue(key, store) AndAlso store.ContainsKey(name) Then Return store(name)
            Dim value As Object = Nothing
            If Not String.IsNullOrEmpty(column.UnboundExpression) Then value = UnboundExpressions.Evaluate(column.UnboundExpression, row)
            Dim e As New CustomColumnDataEventArgs(column, GetDataSourceRowIndex(rowHandle), row, value, True)
            RaiseEvent CustomUnboundColumnData(Me, e)
            Return e.Value
        End Function

        Private Shared Function UnboundKey(ByVal column As GridColumn) As String
            Return If(column.FieldName <> "", column.FieldName, column.Name)
        End Function

        Private Sub SetUnbound(ByVal rowHandle As Integer, ByVal row As Object, ByVal column As GridColumn, ByVal value As Object)
            Dim key = RowKey(row)
            Dim store As Dictionary(Of String, Object) = Nothing
            If Not m_Unbound.TryGetValue(key, store) Then
                store = New Dictionary(Of String, Object)
                m_Unbound(key) = store
            End If
            store(UnboundKey(column)) = value
            RaiseEvent CustomUnboundColumnData(Me, New CustomColumnDataEventArgs(column, GetDataSourceRowIndex(rowHandle), row, value, False))
        End Sub

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Dim row = GetRow(rowHandle)
            If row Is Nothing Then Return Nothing
            If column.IsUnbound Then Return GetUnbound(rowHandle, row, column)
            Return ReadField(row, column.FieldName)
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            Dim c = Columns.ColumnByFieldName(fieldName)
            If c IsNot Nothing AndAlso c.IsUnbound Then Return GetRowCellValue(rowHandle, c)
            Return ReadField(GetRow(rowHandle), fieldName)
        End Function

        Public Function GetFocusedRowCellValue(ByVal column As GridColumn) As Object
            Return GetRowCellValue(FocusedRowHandle, column)
        End Function

        Public Function GetFocusedRowCellValue(ByVal fieldName As String) As Object
            Return GetRowCellValue(FocusedRowHandle, fieldName)
        End Function

        Public Function GetRowCellDisplayText(ByVal rowHandle As Integer, ByVal column As GridColumn) As String
            If column Is Nothing Then Return ""
            Dim value = GetRowCellValue(rowHandle, column)
            Dim text As String
            If column.ColumnEdit IsNot Nothing AndAlso Not TypeOf column.ColumnEdit Is RepositoryItemTextEdit OrElse TypeOf column.ColumnEdit Is RepositoryItemLookUpEditBase OrElse TypeOf column.ColumnEdit Is RepositoryItemImageComboBox Then
                text = column.ColumnEdit.GetDisplayText(If(column.DisplayFormat.FormatType <> FormatType.None, column.DisplayFormat, Nothing), value)
            Else
                text = column.DisplayFormat.GetDisplayText(value)
            End If
            Dim e As New CustomColumnDisplayTextEventArgs(column, value, text, GetDataSourceRowIndex(rowHandle))
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Public Function GetRowCellDisplayText(ByVal rowHandle As Integer, ByVal fieldName As String) As String
            Dim c = Columns.ColumnByFieldName(fieldName)
            If c IsNot Nothing Then Return GetRowCellDisplayText(rowHandle, c)
            Return Convert.ToString(ReadField(GetRow(rowHandle), fieldName))
        End Function

        Public Function GetFocusedRowCellDisplayText(ByVal column As GridColumn) As String
            Return GetRowCellDisplayText(FocusedRowHandle, column)
        End Function

        Public Function GetFocusedRowCellDisplayText(ByVal fieldName As String) As String
            Return GetRowCellDisplayText(FocusedRowHandle, fieldName)
        End Function

        Public Function GetFocusedDisplayText() As String
            Return GetRowCellDisplayText(FocusedRowHandle, FocusedColumn)
        End Function

        Public Function GetFocusedValue() As Object
            Return GetRowCellValue(FocusedRowHandle, FocusedColumn)
        End Function

        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            If column Is Nothing Then Return
            Dim row = GetRow(rowHandle)
            If row Is Nothing Then Return
            If column.IsUnbound Then
                SetUnbound(rowHandle, row, column, value)
            Else
                WriteField(row, column.FieldName, value)
            End If
            If GridInStep() AndAlso rowHandle < Grid.Rows.Count Then Grid.InvalidateRow(rowHandle)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String, ByVal value As Object)
            Dim c = Columns.ColumnByFieldName(fieldName)
            If c IsNot Nothing Then
                SetRowCellValue(rowHandle, c, value)
            Else
                Dim row = GetRow(rowHandle)
                If row IsNot Nothing Then WriteField(row, fieldName, value)
            End If
        End Sub

        Public Sub SetFocusedRowCellValue(ByVal column As GridColumn, ByVal value As Object)
            SetRowCellValue(FocusedRowHandle, column, value)
        End Sub

        Public Sub SetFocusedRowCellValue(ByVal fieldName As String, ByVal value As Object)
            SetRowCellValue(FocusedRowHandle, fieldName, value)
        End Sub

        Public Sub SetFocusedValue(ByVal value As Object)
            SetRowCellValue(FocusedRowHandle, FocusedColumn, value)
        End Sub

        ' The total of a field over the rows shown.
        Friend Function CalcSummary(ByVal type As SummaryItemType, ByVal fieldName As String) As Object
            Dim n = RowCount
            If type = SummaryItemType.Count Then Return n
            Dim values As New List(Of Decimal)
            For h = 0 To n - 1
                Dim v = GetRowCellValue(h, fieldName)
                If v Is Nothing OrElse IsDBNull(v) Then Continue For
                Dim d As Decimal
                If Decimal.TryParse(Convert.ToString(v), d) Then values.Add(d)
            Next
            Select Case type
                Case SummaryItemType.Sum : Return values.Sum()
                Case SummaryItemType.Average : Return If(values.Count = 0, CObj(Nothing), values.Average())
                Case SummaryItemType.Min : Return If(values.Count = 0, CObj(Nothing), values.Min())
                Case SummaryItemType.Max : Return If(values.Count = 0, CObj(Nothing), values.Max())
            End Select
            Return Nothing
        End Function

        '--- editing ---

        Private ReadOnly Property CanEdit As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            End Get
        End Property

        Public Property ActiveEditor As Object
            Get
                Return m_ActiveEditor
            End Get
            Set(value As Object)
            End Set
        End Property

        Public ReadOnly Property IsEditing As Boolean
            Get
                Return Grid IsNot Nothing AndAlso Grid.IsCurrentCellInEditMode
            End Get
        End Property

        Public Sub ShowEditor()
            If Grid IsNot Nothing AndAlso CanEdit Then Grid.BeginEdit(True)
        End Sub

        ''' <summary>
        ''' HideEditor ends the edit with EndEdit, which commits the cell's value, unlike
        ''' DevExpress, where HideEditor throws away the editor's changes; here it does the same as
        ''' CloseEditor.
        ''' </summary>
        Public Sub HideEditor()
            Grid?.EndEdit()
        End Sub

        Public Sub CloseEditor()
            Grid?.EndEdit()
        End Sub

        Public Function PostEditor() As Boolean
            If Grid Is Nothing Then Return True
            Return Grid.EndEdit()
        End Function

        ''' <summary>
        ''' Gives True on every path that returns, unlike DevExpress, which gives False when the row
        ''' fails validation and is not saved.
        ''' </summary>
        Public Function UpdateCurrentRow() As Boolean
            If Grid IsNot Nothing Then Grid.EndEdit()
            Dim drv = TryCast(GetFocusedRow(), DataRowView)
            If drv IsNot Nothing AndAlso (drv.IsEdit OrElse drv.IsNew) Then drv.EndEdit()
            Return True
        End Function

        Public Sub CancelUpdateCurrentRow()
            Grid?.CancelEdit()
        End Sub

        Public Sub AddNewRow()
            Dim l = TryCast(GetList(), IBindingList)
            If l Is Nothing OrElse Not l.AllowNew Then Return
            Dim row = l.AddNew()
            Dim ed = TryCast(row, IEditableObject)
            ' The new row is committed at once through EndEdit, and InitNewRow is raised only
            ' after that, unlike DevExpress, where the new row stays pending until it is updated
            ' or focus leaves it.
            ed?.EndEdit()
            Dim h = FindRow(row)
            If h < 0 Then h = RowCount - 1
            RefreshData()
            FocusedRowHandle = h
            RaiseEvent InitNewRow(Me, New InitNewRowEventArgs(h))
        End Sub

        Public Sub DeleteRow(ByVal rowHandle As Integer)
            Dim l = GetList()
            If l Is Nothing OrElse Not IsValidRowHandle(rowHandle) Then Return
            Dim drv = TryCast(l(rowHandle), DataRowView)
            If drv IsNot Nothing Then
                drv.Delete()
            ElseIf Not l.IsFixedSize AndAlso Not l.IsReadOnly Then
                l.RemoveAt(rowHandle)
                If Not TypeOf l Is IBindingList Then RefreshData()
            End If
            m_Selection.Clear()
        End Sub

        Public Sub DeleteSelectedRows()
            For Each h In GetSelectedRows().OrderByDescending(Function(x) x)
                DeleteRow(h)
            Next
        End Sub

        '--- columns ---

        Public ReadOnly Property VisibleColumns As GridColumnReadOnlyCollection
            Get
                Return New GridColumnReadOnlyCollection(Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList())
            End Get
        End Property

        Public ReadOnly Property GroupedColumns As GridColumnReadOnlyCollection
            Get
                Return New GridColumnReadOnlyCollection(Columns.Where(Function(c) c.GroupIndex >= 0).OrderBy(Function(c) c.GroupIndex).ToList())
            End Get
        End Property

        ' Makes the columns from the fields of the data source (all visible).
        Public Sub PopulateColumns()
            Dim l = GetList()
            If l Is Nothing Then Return
            PopulateColumns(l)
        End Sub

        Public Sub PopulateColumns(ByVal dataSource As Object)
            Dim props As PropertyDescriptorCollection
            Try
                props = ListBindingHelper.GetListItemProperties(dataSource)
            Catch ex As ArgumentException
                Return
            End Try
            m_Binding = True
            Try
                Columns.Clear()
                Dim i = 0
                For Each p As PropertyDescriptor In props
                    If GetType(IList).IsAssignableFrom(p.PropertyType) AndAlso p.PropertyType IsNot GetType(Byte()) Then Continue For
                    Dim c = CreateColumn()
                    c.FieldName = p.Name
                    c.Name = "col" & p.Name
                    c.VisibleIndex = i
                    Columns.Add(c)
                    i += 1
                Next
            Finally
                m_Binding = False
            End Try
            OnColumnsChanged()
        End Sub

        Friend Sub OnColumnsChanged()
            If m_Binding Then Return
            m_ColumnsDirty = True
            If Grid Is Nothing Then Return
            If Grid.IsHandleCreated Then
                Grid.BeginInvoke(New Action(AddressOf BuildColumnsIfDirty))
            Else
                BuildColumnsIfDirty()
            End If
        End Sub

        Private Sub BuildColumnsIfDirty()
            If m_ColumnsDirty Then BuildColumns()
        End Sub

        Public Sub BestFitColumns()
            If Grid Is Nothing Then Return
            Try
                Grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Public Sub BestFitColumns(ByVal fast As Boolean)
            BestFitColumns()
        End Sub

        ' Makes the grid's columns from the visible columns of the view.
        Friend Overridable Sub BuildColumns()
            m_ColumnsDirty = False
            If Grid Is Nothing Then Return
            For Each c In Columns
                c.GridViewColumn = Nothing
            Next
            Grid.Columns.Clear()
            Dim autoWidth = UseAutoWidth()
            For Each col In Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
                Dim dc = MakeGridColumn(col)
                dc.DataPropertyName = If(col.IsUnbound, "", col.FieldName)
                dc.Name = If(col.Name <> "", col.Name, col.FieldName)
                dc.HeaderText = col.GetCaption()
                dc.ToolTipText = col.ToolTip
                dc.Tag = col
                If autoWidth Then
                    dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dc.FillWeight = Math.Max(1, col.Width)
                ElseIf col.Width > 0 Then
                    dc.Width = col.Width
                End If
                Dim fmt = col.DisplayFormat.CellFormat()
                If fmt <> "" Then dc.DefaultCellStyle.Format = fmt
                Select Case col.AppearanceCell.TextOptions.HAlignment
                    Case HorzAlignment.Center : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case HorzAlignment.Far : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case HorzAlignment.Near : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End Select
                If Not col.AppearanceCell.BackColor.IsEmpty Then dc.DefaultCellStyle.BackColor = col.AppearanceCell.BackColor
                If Not col.AppearanceCell.ForeColor.IsEmpty Then dc.DefaultCellStyle.ForeColor = col.AppearanceCell.ForeColor
                If col.AppearanceCell.Options.UseFont Then dc.DefaultCellStyle.Font = col.AppearanceCell.Font
                dc.ReadOnly = Not CanEditColumn(col)
                dc.SortMode = If(OptionsCustomization.AllowSort AndAlso col.OptionsColumn.AllowSort <> DefaultBoolean.False, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
                dc.Resizable = If(col.OptionsColumn.AllowSize AndAlso Not col.OptionsColumn.FixedWidth, DataGridViewTriState.True, DataGridViewTriState.False)
                Grid.Columns.Add(dc)
                If col.Fixed = FixedStyle.Left Then dc.Frozen = True
                col.GridViewColumn = dc
            Next
        End Sub

        Protected Overridable Function UseAutoWidth() As Boolean
            Return False
        End Function

        Private Function CanEditColumn(ByVal col As GridColumn) As Boolean
            Return CanEdit AndAlso col.OptionsColumn.AllowEdit AndAlso Not col.OptionsColumn.ReadOnly
        End Function

        Private Function MakeGridColumn(ByVal col As GridColumn) As DataGridViewColumn
            Dim edit = col.ColumnEdit
            Dim type = col.ColumnType
            If TypeOf edit Is RepositoryItemCheckEdit OrElse (edit Is Nothing AndAlso (type Is GetType(Boolean) OrElse type Is GetType(Boolean?))) Then
                Dim ce = TryCast(edit, RepositoryItemCheckEdit)
                Dim c As New DataGridViewCheckBoxColumn
                If ce IsNot Nothing AndAlso ce.ValueChecked IsNot Nothing AndAlso Not TypeOf ce.ValueChecked Is Boolean Then
                    c.TrueValue = ce.ValueChecked
                    c.FalseValue = ce.ValueUnchecked
                End If
                Return c
            End If
            Dim lookup = TryCast(edit, RepositoryItemLookUpEditBase)
            If lookup IsNot Nothing AndAlso lookup.DataSource IsNot Nothing AndAlso lookup.ValueMember <> "" Then
                Dim c As New DataGridViewComboBoxColumn With {.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing, .FlatStyle = FlatStyle.Flat}
                Try
                    c.DataSource = lookup.DataSource
                    c.ValueMember = lookup.ValueMember
                    c.DisplayMember = If(lookup.DisplayMember <> "", lookup.DisplayMember, lookup.ValueMember)
                Catch ex As ArgumentException
                End Try
                Return c
            End If
            Dim icb = TryCast(edit, RepositoryItemImageComboBox)
            If icb IsNot Nothing AndAlso icb.Items.Count > 0 Then
                Dim c As New DataGridViewComboBoxColumn With {.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing, .FlatStyle = FlatStyle.Flat}
                c.DataSource = icb.Items.OfType(Of ImageComboBoxItem)().Select(Function(i) New KeyValuePair(Of Object, String)(i.Value, i.Description)).ToList()
                c.ValueMember = "Key"
                c.DisplayMember = "Value"
                Return c
            End If
            If TypeOf edit Is RepositoryItemPictureEdit OrElse type Is GetType(Byte()) OrElse GetType(Image).IsAssignableFrom(type) Then
                Return New DataGridViewImageColumn With {.ImageLayout = DataGridViewImageCellLayout.Zoom}
            End If
            Return New DataGridViewTextBoxColumn
        End Function

        '--- data source ---

        Friend Overrides Sub OnDataSourceChanged()
            If GridControl Is Nothing Then Return
            Dim prev = FocusedRowHandle
            m_Unbound.Clear()
            m_Selection.Clear()
            If Columns.Count = 0 AndAlso OptionsBehavior.AutoPopulateColumns AndAlso GetList() IsNot Nothing Then PopulateColumns()
            ApplySort()
            m_Focused = GridControl.InvalidRowHandle
            If Grid IsNot Nothing Then
                m_Binding = True
                Try
                    ' Mono's CurrencyManager of a list, kept by the form's BindingContext, keeps its position when the list shrinks
                    ' without a change notice, and the grid bound to it, or bound to it again, fails: its Refresh (RefreshData's for
                    ' the new source) brings it back in.
                    If Grid.DataSource IsNot Nothing Then TryCast(Grid.BindingContext?(Grid.DataSource, Grid.DataMember), CurrencyManager)?.Refresh()
                    BuildColumns()
                    ApplyGridOptions()
                    Grid.DataSource = Nothing
                    Grid.DataMember = GridControl.DataMember
                    RefreshData()
                    Grid.DataSource = GridControl.DataSource
                Catch ex As ArgumentException
                Finally
                    m_Binding = False
                End Try
                SyncGridFocus()
            End If
            If ActiveFilterString <> "" OrElse m_FindText <> "" OrElse Columns.Any(Function(c) c.FilterInfo.FilterString <> "") Then ApplyFilter()
            MyBase.OnDataSourceChanged()
            Dim now = FocusedRowHandle
            If now <> prev Then RaiseFocusedRowChanged(prev, now)
        End Sub

        Protected Overridable Sub ApplyGridOptions()
            Grid.MultiSelect = OptionsSelection.MultiSelect
            Grid.RowHeadersVisible = OptionsView.ShowIndicator
            Grid.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
            Grid.AllowUserToOrderColumns = OptionsCustomization.AllowColumnMoving
            Grid.AllowUserToResizeColumns = OptionsCustomization.AllowColumnResizing
            Grid.AllowUserToResizeRows = OptionsCustomization.AllowRowSizing
            Grid.ReadOnly = False
            Grid.AutoSizeColumnsMode = If(UseAutoWidth(), DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
        End Sub

        Public Overrides Sub RefreshData()
            m_Unbound.Clear()
            MyBase.RefreshData()
        End Sub

        Public Sub RefreshRow(ByVal rowHandle As Integer)
            If GridInStep() AndAlso IsValidRowHandle(rowHandle) Then Grid.InvalidateRow(rowHandle)
        End Sub

        Public Sub InvalidateRow(ByVal rowHandle As Integer)
            RefreshRow(rowHandle)
        End Sub

        Public Sub InvalidateRows()
            Grid?.Invalidate()
        End Sub

        '--- sorting and filtering ---

        Friend Sub ApplySort()
            ' Sorting applies only when the list is a DataView, and it skips unbound columns and
            ' fields the table lacks, unlike DevExpress, which sorts any list and sorts unbound
            ' columns too.
            Dim dv = TryCast(GetList(), DataView)
            If dv Is Nothing Then Return
            Dim parts As New List(Of String)
            Dim infos = SortInfo.Where(Function(s) s.Column IsNot Nothing AndAlso s.SortOrder <> ColumnSortOrder.None).Select(Function(s) Tuple.Create(s.Column, s.SortOrder)).ToList()
            If infos.Count = 0 Then infos = Columns.Where(Function(c) c.SortOrder <> ColumnSortOrder.None).OrderBy(Function(c) c.SortIndex).Select(Function(c) Tuple.Create(c, c.SortOrder)).ToList()
            For Each i In infos
                If Not i.Item1.IsUnbound AndAlso dv.Table.Columns.Contains(i.Item1.FieldName) Then
                    parts.Add("[" & i.Item1.FieldName & "]" & If(i.Item2 = ColumnSortOrder.Descending, " DESC", " ASC"))
                End If
            Next
            If parts.Count > 0 Then
                Try
                    dv.Sort = String.Join(", ", parts)
                Catch ex As Exception
                End Try
            End If
        End Sub

        Public Sub ClearSorting()
            SortInfo.Clear()
            Dim dv = TryCast(GetList(), DataView)
            If dv IsNot Nothing Then dv.Sort = ""
        End Sub

        ''' <summary>
        ''' The string goes to DataView.RowFilter with only == rewritten, unlike DevExpress, which
        ''' parses its own criteria language. Syntax a DataColumn expression rejects makes
        ''' ApplyFilter fall back to an empty RowFilter, which drops every filter.
        ''' </summary>
        Public Property ActiveFilterString As String
            Get
                Return m_ActiveFilter
            End Get
            Set(value As String)
                m_ActiveFilter = If(value, "")
                ApplyFilter()
                RaiseEvent ColumnFilterChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ActiveFilterEnabled As Boolean
            Get
                Return m_ActiveFilterEnabled
            End Get
            Set(value As Boolean)
                m_ActiveFilterEnabled = value
                ApplyFilter()
            End Set
        End Property

        Public ReadOnly Property ActiveFilter As ViewFilter
            Get
                Return New ViewFilter(Me)
            End Get
        End Property

        Friend Sub ApplyColumnFilters()
            ApplyFilter()
            RaiseEvent ColumnFilterChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub ClearColumnsFilter()
            m_ActiveFilter = ""
            For Each c In Columns
                c.FilterInfo.FilterString = ""
            Next
            ApplyFilter()
            RaiseEvent ColumnFilterChanged(Me, EventArgs.Empty)
        End Sub

        Public Property FindFilterText As String
            Get
                Return m_FindText
            End Get
            Set(value As String)
                ApplyFindFilter(value)
            End Set
        End Property

        Public Sub ApplyFindFilter(ByVal text As String)
            m_FindText = If(text, "")
            ApplyFilter()
        End Sub

        Friend Overrides Sub ApplyFindFilterText(text As String)
            ApplyFindFilter(text)
        End Sub

        Public Sub ShowFindPanel()
            GridControl?.ShowFindPanel(True, m_FindText)
        End Sub

        Public Sub HideFindPanel()
            GridControl?.ShowFindPanel(False, Nothing)
            ApplyFindFilter("")
        End Sub

        Public ReadOnly Property IsFindPanelVisible As Boolean
            Get
                Return GridControl IsNot Nothing AndAlso GridControl.FindPanelVisible
            End Get
        End Property

        ' Filters a table's rows: the active filter (as a DataView filter) and the find text over the visible columns.
        Private Sub ApplyFilter()
            ' A source that is not a DataView is left unfiltered here, unlike DevExpress, which
            ' filters any list.
            Dim dv = TryCast(GetList(), DataView)
            If dv Is Nothing Then Return
            Dim parts As New List(Of String)
            If m_ActiveFilterEnabled AndAlso m_ActiveFilter <> "" Then parts.Add("(" & m_ActiveFilter.Replace("==", "=") & ")")
            If m_ActiveFilterEnabled Then
                For Each c In Columns.Where(Function(x) x.FilterInfo.FilterString <> "")
                    parts.Add("(" & c.FilterInfo.FilterString.Replace("==", "=") & ")")
                Next
            End If
            If m_FindText.Trim() <> "" Then
                Dim words = m_FindText.Trim().Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]")
                Dim cols = VisibleColumns.Where(Function(c) Not c.IsUnbound AndAlso dv.Table.Columns.Contains(c.FieldName)).
                    Select(Function(c) "CONVERT([" & c.FieldName & "], 'System.String') LIKE '%" & words & "%'").ToList()
                If cols.Count > 0 Then parts.Add("(" & String.Join(" OR ", cols) & ")")
            End If
            Try
                dv.RowFilter = String.Join(" AND ", parts)
            Catch ex As Exception
                dv.RowFilter = ""
            End Try
            m_Selection.Clear()
        End Sub

        '--- layout files ---

        Public Overrides Sub SaveLayoutToXml(xmlFile As String)
            ' Only each column's Name, FieldName, VisibleIndex and Width are saved, in this stub's
            ' own document shape. DevExpress stores far more, such as sorting, filters and
            ' appearance, in its own layout format, so layout files from the real control do not
            ' match this one.
            LayoutDocument().Save(xmlFile)
        End Sub

        ' The layout that CLS_ControlsLayouts keeps per user: the same document, through a stream.
        Public Sub SaveLayoutToStream(stream As IO.Stream, Optional options As OptionsLayoutBase = Nothing)
            LayoutDocument().Save(stream)
        End Sub

        Public Sub RestoreLayoutFromStream(stream As IO.Stream, Optional options As OptionsLayoutBase = Nothing)
            RestoreLayout(XElement.Load(stream))
        End Sub

        Private Function LayoutDocument() As XElement
            Return New XElement("Layout", Columns.Select(Function(c) New XElement("Column",
                New XAttribute("Name", c.Name), New XAttribute("FieldName", c.FieldName),
                New XAttribute("VisibleIndex", c.VisibleIndex), New XAttribute("Width", c.Width))))
        End Function

        Public Overrides Sub RestoreLayoutFromXml(xmlFile As String)
            If Not IO.File.Exists(xmlFile) Then Return
            RestoreLayout(XElement.Load(xmlFile))
        End Sub

        Private Sub RestoreLayout(doc As XElement)
            m_Binding = True
            Try
                For Each e In doc.Elements("Column")
                    Dim c = If(Columns.ColumnByName(CStr(e.Attribute("Name"))), Columns.ColumnByFieldName(CStr(e.Attribute("FieldName"))))
                    If c Is Nothing Then Continue For
                    c.VisibleIndex = CInt(e.Attribute("VisibleIndex"))
                    c.Width = CInt(e.Attribute("Width"))
                Next
            Finally
                m_Binding = False
            End Try
            OnColumnsChanged()
        End Sub

        '--- grid events ---

        Friend Overrides Sub Attach(grid As DataGridView)
            MyBase.Attach(grid)
            AddHandler grid.CurrentCellChanged, AddressOf OnGridCurrentCellChanged
            AddHandler grid.SelectionChanged, AddressOf OnGridSelectionChanged
            AddHandler grid.CellBeginEdit, AddressOf OnGridCellBeginEdit
            AddHandler grid.CellEndEdit, AddressOf OnGridCellEndEdit
            AddHandler grid.CellValueChanged, AddressOf OnGridCellValueChanged
            AddHandler grid.CellFormatting, AddressOf OnGridCellFormatting
            AddHandler grid.EditingControlShowing, AddressOf OnGridEditingControlShowing
            AddHandler grid.CellDoubleClick, AddressOf OnGridCellDoubleClick
            AddHandler grid.CurrentCellDirtyStateChanged, AddressOf OnGridDirtyStateChanged
            AddHandler grid.RowValidating, AddressOf OnGridRowValidating
            AddHandler grid.DataBindingComplete, AddressOf OnGridBindingComplete
            If m_ColumnsDirty OrElse grid.Columns.Count = 0 Then BuildColumns()
        End Sub

        Friend Overrides Sub Detach()
            If Grid IsNot Nothing Then
                RemoveHandler Grid.CurrentCellChanged, AddressOf OnGridCurrentCellChanged
                RemoveHandler Grid.SelectionChanged, AddressOf OnGridSelectionChanged
                RemoveHandler Grid.CellBeginEdit, AddressOf OnGridCellBeginEdit
                RemoveHandler Grid.CellEndEdit, AddressOf OnGridCellEndEdit
                RemoveHandler Grid.CellValueChanged, AddressOf OnGridCellValueChanged
                RemoveHandler Grid.CellFormatting, AddressOf OnGridCellFormatting
                RemoveHandler Grid.EditingControlShowing, AddressOf OnGridEditingControlShowing
                RemoveHandler Grid.CellDoubleClick, AddressOf OnGridCellDoubleClick
                RemoveHandler Grid.CurrentCellDirtyStateChanged, AddressOf OnGridDirtyStateChanged
                RemoveHandler Grid.RowValidating, AddressOf OnGridRowValidating
                RemoveHandler Grid.DataBindingComplete, AddressOf OnGridBindingComplete
            End If
            MyBase.Detach()
        End Sub

        Private Sub OnGridBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
            If m_Moving Then Return
            SyncGridFocus()
        End Sub

        Private Sub OnGridCurrentCellChanged(sender As Object, e As EventArgs)
            If m_Moving OrElse m_Binding OrElse Grid.CurrentCell Is Nothing Then Return
            Dim h = Grid.CurrentCell.RowIndex
            If h >= RowCount Then Return
            Dim prev = FocusedRowHandle
            m_Focused = h
            If prev <> h Then RaiseFocusedRowChanged(prev, h)
        End Sub

        Private Sub OnGridSelectionChanged(sender As Object, e As EventArgs)
            If m_Binding Then Return
            m_Selection.Clear()
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(CollectionChangeAction.Refresh, -1))
        End Sub

        Private Sub OnGridCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            Dim col = TryCast(Grid.Columns(e.ColumnIndex).Tag, GridColumn)
            If col Is Nothing OrElse Not CanEditColumn(col) Then
                e.Cancel = True
                Return
            End If
            Dim c As New CancelEventArgs
            RaiseEvent ShowingEditor(Me, c)
            If c.Cancel Then e.Cancel = True
        End Sub

        Private Sub OnGridEditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
            m_ActiveEditor = e.Control
            Dim col = TryCast(Grid.CurrentCell?.OwningColumn?.Tag, GridColumn)
            col?.ColumnEdit?.HookControl(e.Control)
            InPlaceButtons.Show(e.Control, TryCast(col?.ColumnEdit, RepositoryItemButtonEdit))
            RaiseEvent ShownEditor(Me, EventArgs.Empty)
        End Sub

        Private Sub OnGridCellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
            Dim col = TryCast(Grid.Columns(e.ColumnIndex).Tag, GridColumn)
            If m_ActiveEditor IsNot Nothing Then
                col?.ColumnEdit?.UnhookControl(m_ActiveEditor)
                InPlaceButtons.Hide(m_ActiveEditor)
            End If
            m_ActiveEditor = Nothing
            RaiseEvent HiddenEditor(Me, EventArgs.Empty)
        End Sub

        ' A check box changes its value at once, not when the cell is left.
        Private Sub OnGridDirtyStateChanged(sender As Object, e As EventArgs)
            If Grid.IsCurrentCellDirty AndAlso TypeOf Grid.CurrentCell Is DataGridViewCheckBoxCell Then Grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Private Sub OnGridCellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If m_Binding OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim col = TryCast(Grid.Columns(e.ColumnIndex).Tag, GridColumn)
            If col Is Nothing Then Return
            Dim value = Grid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If col.IsUnbound Then
                Dim row = GetRow(e.RowIndex)
                If row IsNot Nothing Then SetUnbound(e.RowIndex, row, col, value)
            End If
            col.ColumnEdit?.RaiseEditValueChanged(Me, EventArgs.Empty)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(e.RowIndex, col, value))
        End Sub

        Private Sub OnGridCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex >= RowCount Then Return
            Dim col = TryCast(Grid.Columns(e.ColumnIndex).Tag, GridColumn)
            If col Is Nothing Then Return
            If col.IsUnbound Then
                Dim v = GetRowCellValue(e.RowIndex, col)
                If TypeOf Grid.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                    e.Value = v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v)
                    e.FormattingApplied = True
                Else
                    e.Value = If(v Is Nothing, "", col.DisplayFormat.GetDisplayText(v))
                    e.FormattingApplied = True
                End If
            End If
        End Sub

        Private Sub OnGridCellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.ColumnIndex < 0 Then Return
            Dim col = TryCast(Grid.Columns(e.ColumnIndex).Tag, GridColumn)
            col?.ColumnEdit?.RaiseDoubleClick(Me, EventArgs.Empty)
        End Sub

        Private Sub OnGridRowValidating(sender As Object, e As DataGridViewCellCancelEventArgs)
            If m_Binding OrElse e.RowIndex < 0 OrElse e.RowIndex >= RowCount OrElse Not Grid.IsCurrentRowDirty Then Return
            Dim v As New ValidateRowEventArgs(e.RowIndex, GetRow(e.RowIndex))
            RaiseEvent ValidateRow(Me, v)
            If Not v.Valid Then
                e.Cancel = True
                If v.ErrorText <> "" Then MessageBox.Show(v.ErrorText)
            Else
                RaiseEvent RowUpdated(Me, New RowObjectEventArgs(e.RowIndex, v.Row))
            End If
        End Sub
    End Class

    Public Class ViewFilter
        Private ReadOnly m_View As ColumnView
        Friend Sub New(ByVal view As ColumnView)
            m_View = view
        End Sub

        Public Sub Clear()
            m_View.ClearColumnsFilter()
        End Sub

        Public ReadOnly Property Expression As String
            Get
                Return m_View.ActiveFilterString
            End Get
        End Property
    End Class

    ' The buttons of a ButtonEdit column, shown at the side of the grid's text editor while a cell is edited.
    Friend Module InPlaceButtons
        Public Sub Show(ByVal editor As Control, ByVal item As RepositoryItemButtonEdit)
            Hide(editor)
            If item Is Nothing OrElse TypeOf item Is RepositoryItemLookUpEditBase OrElse TypeOf item Is RepositoryItemComboBox Then Return
            If Not TypeOf editor Is TextBox Then Return
            For Each eb In item.Buttons.Where(Function(b) b.Visible)
                Dim button = eb
                Dim b As New Button With {.Text = eb.DisplayText(), .Width = 22, .Dock = DockStyle.Right, .TabStop = False, .FlatStyle = FlatStyle.Flat, .Tag = "InPlaceButton"}
                AddHandler b.Click, Sub(s, e) item.RaiseButtonClick(editor, button)
                editor.Controls.Add(b)
            Next
        End Sub

        Public Sub Hide(ByVal editor As Control)
            If editor Is Nothing Then Return
            For Each b In editor.Controls.OfType(Of Button)().Where(Function(x) "InPlaceButton".Equals(x.Tag)).ToList()
                editor.Controls.Remove(b)
                b.Dispose()
            Next
        End Sub
    End Module

    ' Works out a column's UnboundExpression for a row of a table (the Iif, comparison and arithmetic the designers write).
    Friend Module UnboundExpressions
        Private ReadOnly s_Tables As New Dictionary(Of String, DataTable)

        ''' <summary>
        ''' Only rows from a DataTable (DataRowView) get a value here. Any other row, or an
        ''' expression the DataColumn syntax rejects, gives Nothing, unlike DevExpress, which
        ''' evaluates unbound expressions over any data source.
        ''' </summary>
        Public Function Evaluate(ByVal expression As String, ByVal row As Object) As Object
            Dim drv = TryCast(row, DataRowView)
            If drv Is Nothing Then Return Nothing
            Try
                Dim source = drv.Row.Table
                Dim key = source.GetHashCode().ToString() & "|" & expression
                Dim t As DataTable = Nothing
                If Not s_Tables.TryGetValue(key, t) Then
                    t = source.Clone()
                    For Each c As DataColumn In t.Columns
                        c.Expression = ""
                        c.ReadOnly = False
                        c.AllowDBNull = True
                        c.Unique = False
                    Next
                    t.PrimaryKey = Nothing
                    t.Constraints.Clear()
                    t.Columns.Add("__Unbound", GetType(Object), Translate(expression))
                    s_Tables(key) = t
                End If
                t.Rows.Clear()
                Dim r = t.NewRow()
                For Each c As DataColumn In source.Columns
                    If c.ColumnName <> "__Unbound" Then r(c.ColumnName) = drv.Row(c)
                Next
                t.Rows.Add(r)
                Dim v = r("__Unbound")
                Return If(IsDBNull(v), Nothing, v)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ' The product's criteria syntax as a DataColumn expression: == to =, Iif with several conditions nested.
        Friend Function Translate(ByVal expression As String) As String
            Dim s = expression.Replace("==", "=").Replace("!=", "<>")
            Dim i = s.IndexOf("Iif(", StringComparison.OrdinalIgnoreCase)
            While i >= 0
                Dim start = i + 4
                Dim depth = 1
                Dim args As New List(Of String)
                Dim last = start
                Dim j = start
                Dim inString = False
                While j < s.Length AndAlso depth > 0
                    Dim ch = s(j)
                    If ch = "'"c Then inString = Not inString
                    If Not inString Then
                        If ch = "("c Then depth += 1
                        If ch = ")"c Then depth -= 1
                        If (ch = ","c AndAlso depth = 1) OrElse depth = 0 Then
                            args.Add(s.Substring(last, j - last).Trim())
                            last = j + 1
                        End If
                    End If
                    j += 1
                End While
                Dim nested = args.Last()
                For k = args.Count - 3 To 0 Step -2
                    nested = "IIF(" & args(k) & ", " & args(k + 1) & ", " & nested & ")"
                Next
                s = s.Substring(0, i) & "IIF" & nested.Substring(3) & s.Substring(j)
                i = s.IndexOf("Iif(", i + 4, StringComparison.Ordinal)
            End While
            Return s
        End Function
    End Module

End Namespace
