' Stand-in for DevExpress (DevExpress.XtraGrid: the grid control, its columns and summaries), see README.
' GridControl hosts a DataGridView that shows the MainView; the views (Views.vb) give rows by row handle:
' a row handle is the row's position in the list that the data source gives (a DataView for a table).
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    ' The DataGridView that shows a view.
    Friend Class GridHost
        Inherits DataGridView

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
            BackgroundColor = SystemColors.Window
            BorderStyle = BorderStyle.None
            EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            RowHeadersWidth = 24
            Dock = DockStyle.Fill
        End Sub
    End Class

    Public Class ControlNavigator
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Visible As Boolean
        Public Property TextStringFormat As String = ""
    End Class

    Public Class GridLevelNode
        Public Property RelationName As String = ""
        Public Property LevelTemplate As BaseView
        Public ReadOnly Property Nodes As New GridLevelNodeCollection
    End Class

    Public Class GridLevelNodeCollection
        Inherits ObjectModel.Collection(Of GridLevelNode)

        Public Sub AddRange(ByVal nodes As GridLevelNode())
            For Each n In nodes
                Add(n)
            Next
        End Sub

        Public Overloads Function Add(ByVal relationName As String, ByVal template As BaseView) As GridLevelNode
            Dim n As New GridLevelNode With {.RelationName = relationName, .LevelTemplate = template}
            Add(n)
            Return n
        End Function
    End Class

    Public Class GridLevelTree
        Inherits GridLevelNode
    End Class

    Public Class ViewRepositoryCollection
        Inherits ObjectModel.Collection(Of BaseView)

        Public Sub AddRange(ByVal views As BaseView())
            For Each v In views
                If Not Contains(v) Then Add(v)
            Next
        End Sub
    End Class

    ' The grid: shows its MainView over DataSource.
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = -2147483648
        Public Const NewItemRowHandle As Integer = -2147483647
        Public Const AutoFilterRowHandle As Integer = -2147483646

        Private ReadOnly m_Grid As New GridHost
        Private ReadOnly m_FindPanel As New Panel With {.Dock = DockStyle.Top, .Height = 28, .Visible = False}
        Private ReadOnly m_FindBox As New TextBox With {.Left = 4, .Top = 4, .Width = 240}
        Private m_MainView As BaseView
        Private m_DataSource As Object
        Private m_DataMember As String = ""
        Private m_Init As Integer

        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property LevelTree As New GridLevelTree
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property MenuManager As IDXMenuManager
        Public Property UseEmbeddedNavigator As Boolean
        Public Property ShowOnlyPredefinedDetails As Boolean
        Public Property UseDisabledStatePainter As Boolean = True

        Public Event DataSourceChanged As EventHandler

        Public Sub New()
            Controls.Add(m_Grid)
            m_FindPanel.Controls.Add(m_FindBox)
            Controls.Add(m_FindPanel)
            AddHandler m_FindBox.TextChanged, Sub(s, e) m_MainView?.ApplyFindFilterText(m_FindBox.Text)
            AddHandler m_Grid.DataError, Sub(s, e) e.ThrowException = False
            AddHandler m_Grid.DoubleClick, Sub(s, e) OnDoubleClick(e)
        End Sub

        Friend ReadOnly Property Grid As DataGridView
            Get
                Return m_Grid
            End Get
        End Property

        Friend Sub ShowFindPanel(ByVal show As Boolean, ByVal text As String)
            m_FindPanel.Visible = show
            If show AndAlso text IsNot Nothing Then m_FindBox.Text = text
            If show Then m_FindBox.Focus()
        End Sub

        Friend ReadOnly Property FindPanelVisible As Boolean
            Get
                Return m_FindPanel.Visible
            End Get
        End Property

        Public Property MainView As BaseView
            Get
                If m_MainView Is Nothing Then MainView = New GridView
                Return m_MainView
            End Get
            Set(value As BaseView)
                If value Is m_MainView Then Return
                m_MainView?.Detach()
                m_MainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.GridControl = Me
                    value.Attach(m_Grid)
                    If m_Init = 0 Then value.OnDataSourceChanged()
                End If
            End Set
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return MainView
            End Get
        End Property

        ' The views shown: the stand-in shows no detail views, so its main view only.
        Public ReadOnly Property Views As ObjectModel.ReadOnlyCollection(Of BaseView)
            Get
                Return New List(Of BaseView) From {MainView}.AsReadOnly()
            End Get
        End Property

        ''' <summary>
        ''' Setting FocusedView does nothing, and reading it always gives MainView. In DevExpress,
        ''' the focused view can be a detail view.
        ''' </summary>
        Public Property FocusedView As BaseView
            Get
                Return MainView
            End Get
            Set(value As BaseView)
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return m_DataSource
            End Get
            Set(value As Object)
                HookSource(False)
                m_DataSource = value
                HookSource(True)
                If m_Init = 0 Then MainView.OnDataSourceChanged()
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ' A BindingSource data source given another data source: the view binds again, as DevExpress does on its reset (Mono's
        ' BindingSource gives no PropertyDescriptorChanged then, only Reset before DataSourceChanged).
        Private Sub HookSource(ByVal Hook As Boolean)
            Dim Source = TryCast(m_DataSource, BindingSource)
            If Source Is Nothing Then Return
            If Hook Then AddHandler Source.DataSourceChanged, AddressOf OnSourceReset Else RemoveHandler Source.DataSourceChanged, AddressOf OnSourceReset
        End Sub

        Private Sub OnSourceReset(sender As Object, e As EventArgs)
            If m_Init = 0 Then MainView.OnDataSourceChanged()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then HookSource(False)
            MyBase.Dispose(disposing)
        End Sub

        Public Property DataMember As String
            Get
                Return m_DataMember
            End Get
            Set(value As String)
                m_DataMember = If(value, "")
                If m_Init = 0 AndAlso m_DataSource IsNot Nothing Then MainView.OnDataSourceChanged()
            End Set
        End Property

        Public Sub RefreshDataSource()
            MainView.RefreshData()
        End Sub

        Public Sub BeginUpdate()
            m_Init += 1
        End Sub

        Public Sub EndUpdate()
            m_Init -= 1
            If m_Init = 0 Then MainView.OnDataSourceChanged()
        End Sub

        ''' <summary>
        ''' Does nothing in this stub. In DevExpress, ForceInitialize makes the grid and its views
        ''' finish initializing at once.
        ''' </summary>
        Public Sub ForceInitialize()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Init -= 1
            If m_Init = 0 Then MainView.OnDataSourceChanged()
        End Sub

        ''' <summary>
        ''' Shows a WinForms PrintPreviewDialog of plain monospace text lines built by GridPrinting.
        ''' DevExpress instead opens its own print preview of the rendered grid.
        ''' </summary>
        Public Sub ShowPrintPreview()
            GridPrinting.ShowPreview(MainView)
        End Sub

        ''' <summary>
        ''' Opens the same plain preview dialog as ShowPrintPreview, where DevExpress would open a
        ''' ribbon-style preview form.
        ''' </summary>
        Public Sub ShowRibbonPrintPreview()
            ShowPrintPreview()
        End Sub

        Public Sub Print()
            GridPrinting.Print(MainView)
        End Sub

        ''' <summary>
        ''' Every ExportTo method here writes the same tab-separated UTF-8 text of the visible
        ''' columns through GridExport, whatever format its name gives, and ignores any options
        ''' argument. DevExpress writes real XLS, XLSX, CSV, HTML or PDF files.
        ''' </summary>
        Public Sub ExportToXls(ByVal filePath As String)
            GridExport.Write(MainView, filePath)
        End Sub

        Public Sub ExportToXls(ByVal filePath As String, ByVal options As Object)
            GridExport.Write(MainView, filePath)
        End Sub

        Public Sub ExportToXlsx(ByVal filePath As String)
            GridExport.Write(MainView, filePath)
        End Sub

        Public Sub ExportToXlsx(ByVal filePath As String, ByVal options As Object)
            GridExport.Write(MainView, filePath)
        End Sub

        Public Sub ExportToCsv(ByVal filePath As String)
            GridExport.Write(MainView, filePath)
        End Sub

        Public Sub ExportToText(ByVal filePath As String)
            GridExport.Write(MainView, filePath)
        End Sub

        Public Sub ExportToHtml(ByVal filePath As String)
            GridExport.Write(MainView, filePath)
        End Sub

        Public Sub ExportToPdf(ByVal filePath As String)
            GridExport.Write(MainView, filePath)
        End Sub
    End Class

    '--- summaries ---

    Public Class GridSummaryItem
        Public Property SummaryType As SummaryItemType = SummaryItemType.None
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
        Public Property Tag As Object
        Friend Property View As ColumnView

        Public Sub New()
        End Sub

        Public Sub New(ByVal summaryType As SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub

        ' The total over the rows of the view (Sum, Count, Average, Min, Max).
        Public ReadOnly Property SummaryValue As Object
            Get
                If View Is Nothing Then Return Nothing
                Return View.CalcSummary(SummaryType, FieldName)
            End Get
        End Property

        Public Function GetDisplayText(ByVal value As Object, ByVal isExport As Boolean) As String
            If value Is Nothing Then Return ""
            If DisplayFormat = "" Then Return Convert.ToString(value)
            Try
                Return String.Format(DisplayFormat, value)
            Catch ex As FormatException
                Return Convert.ToString(value)
            End Try
        End Function

        Public Function GetDisplayText() As String
            Return GetDisplayText(SummaryValue, False)
        End Function

        Public Sub SetSummary(ByVal summaryType As SummaryItemType, ByVal displayFormat As String)
            Me.SummaryType = summaryType
            Me.DisplayFormat = displayFormat
        End Sub
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal summaryType As SummaryItemType)
            Me.SummaryType = summaryType
        End Sub

        Public Sub New(ByVal summaryType As SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub

        Public Sub New(ByVal summaryType As SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String, ByVal tag As Object)
            MyBase.New(summaryType, fieldName, displayFormat)
            Me.Tag = tag
        End Sub
    End Class

    Public Class GridGroupSummaryItem
        Inherits GridSummaryItem

        Public Property ShowInGroupColumnFooter As GridColumn

        Public Sub New()
        End Sub

        Public Sub New(ByVal summaryType As SummaryItemType, ByVal fieldName As String, ByVal showInGroupColumnFooter As GridColumn, ByVal displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
            Me.ShowInGroupColumnFooter = showInGroupColumnFooter
        End Sub
    End Class

    Public Class GridSummaryItemCollection
        Inherits ObjectModel.Collection(Of GridSummaryItem)

        Friend Property View As ColumnView

        Public Sub AddRange(ByVal items As GridSummaryItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Public Overloads Function Add(ByVal summaryType As SummaryItemType, ByVal fieldName As String) As GridSummaryItem
            Return Add(summaryType, fieldName, "")
        End Function

        Public Overloads Function Add(ByVal summaryType As SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String) As GridSummaryItem
            Dim i As New GridColumnSummaryItem(summaryType, fieldName, displayFormat)
            Add(i)
            Return i
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As GridSummaryItem)
            MyBase.InsertItem(index, item)
            item.View = View
        End Sub
    End Class

    Public Class GridGroupSummaryItemCollection
        Inherits GridSummaryItemCollection

        Public Overloads Function Add(ByVal summaryType As SummaryItemType, ByVal fieldName As String, ByVal showInGroupColumnFooter As GridColumn) As GridGroupSummaryItem
            Return Add(summaryType, fieldName, showInGroupColumnFooter, "")
        End Function

        Public Overloads Function Add(ByVal summaryType As SummaryItemType, ByVal fieldName As String, ByVal showInGroupColumnFooter As GridColumn, ByVal displayFormat As String) As GridGroupSummaryItem
            Dim i As New GridGroupSummaryItem(summaryType, fieldName, showInGroupColumnFooter, displayFormat)
            Add(i)
            Return i
        End Function
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits GridSummaryItemCollection

        Friend Property Column As GridColumn

        Protected Overrides Sub InsertItem(index As Integer, item As GridSummaryItem)
            If item.FieldName = "" AndAlso Column IsNot Nothing Then item.FieldName = Column.FieldName
            MyBase.InsertItem(index, item)
            item.View = Column?.View
        End Sub
    End Class

    '--- conditional formats ---

    Public Class GridFormatRule
        Public Property Name As String = ""
        Public Property Column As GridColumn
        Public Property ColumnApplyTo As GridColumn
        Public Property Rule As Object
        Public Property Enabled As Boolean = True
        Public Property ApplyToRow As Boolean
        Public Property Tag As Object
    End Class

    Public Class GridFormatRuleCollection
        Inherits ObjectModel.Collection(Of GridFormatRule)

        Public Sub AddRange(ByVal rules As GridFormatRule())
            For Each r In rules
                Add(r)
            Next
        End Sub

        Public Function Find(ByVal name As String) As GridFormatRule
            Return Me.FirstOrDefault(Function(r) r.Name = name)
        End Function

        Public Function Find(ByVal match As Predicate(Of GridFormatRule)) As GridFormatRule
            Return Me.FirstOrDefault(Function(r) match(r))
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As GridFormatRule
            Get
                Return Find(name)
            End Get
        End Property
    End Class

    ' Writes the rows of a view as tab-separated text (what the stand-in can export).
    Friend Module GridExport
        Public Sub Write(ByVal view As BaseView, ByVal path As String)
            Dim cv = TryCast(view, ColumnView)
            If cv Is Nothing Then Return
            Dim cols = cv.VisibleColumns.ToList()
            Using w As New IO.StreamWriter(path, False, System.Text.Encoding.UTF8)
                w.WriteLine(String.Join(vbTab, cols.Select(Function(c) c.GetCaption())))
                For h = 0 To cv.RowCount - 1
                    Dim row = h
                    w.WriteLine(String.Join(vbTab, cols.Select(Function(c) cv.GetRowCellDisplayText(row, c).Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " "))))
                Next
            End Using
        End Sub
    End Module

    ' Prints the rows of a view as a plain table (header and cell texts).
    Friend Module GridPrinting
        Private Function MakeDocument(ByVal view As BaseView) As Printing.PrintDocument
            Dim cv = TryCast(view, ColumnView)
            Dim lines As New List(Of String)
            If cv IsNot Nothing Then
                Dim cols = cv.VisibleColumns.ToList()
                lines.Add(String.Join(" | ", cols.Select(Function(c) c.GetCaption())))
                For h = 0 To cv.RowCount - 1
                    Dim row = h
                    lines.Add(String.Join(" | ", cols.Select(Function(c) cv.GetRowCellDisplayText(row, c))))
                Next
            End If
            Dim doc As New Printing.PrintDocument
            Dim index = 0
            AddHandler doc.BeginPrint, Sub(s, e) index = 0
            AddHandler doc.PrintPage, Sub(s, e)
                                          Using f As New Font(FontFamily.GenericMonospace, 8)
                                              Dim y As Single = e.MarginBounds.Top
                                              While index < lines.Count AndAlso y + f.Height < e.MarginBounds.Bottom
                                                  e.Graphics.DrawString(lines(index), f, Brushes.Black, e.MarginBounds.Left, y)
                                                  y += f.Height
                                                  index += 1
                                              End While
                                          End Using
                                          e.HasMorePages = index < lines.Count
                                      End Sub
            Return doc
        End Function

        Public Sub ShowPreview(ByVal view As BaseView)
            Using d As New PrintPreviewDialog With {.Document = MakeDocument(view)}
                d.ShowDialog()
            End Using
        End Sub

        Public Sub Print(ByVal view As BaseView)
            MakeDocument(view).Print()
        End Sub
    End Module

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Enum FixedStyle
        None = 0
        Left = 1
        Right = 2
    End Enum

    Public Enum AutoFilterCondition
        [Default] = 0
        [Like] = 1
        Equals = 2
        Contains = 3
        BeginsWith = 4
        EndsWith = 5
    End Enum

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowGroup As DefaultBoolean
        Public Property AllowIncrementalSearch As Boolean = True
        Public Property AllowMerge As DefaultBoolean
        Public Property AllowMove As Boolean = True
        Public Property AllowShowHide As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowSort As DefaultBoolean
        Public Property FixedWidth As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property ShowInExpressionEditor As Boolean = True
        Public Property TabStop As Boolean = True
        Public Property Printable As DefaultBoolean
        Public Property AllowMoveToCustomizationForm As Boolean = True
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AutoFilterCondition As AutoFilterCondition
        Public Property FilterPopupMode As Integer
        Public Property ImmediateUpdateAutoFilter As Boolean = True
    End Class

    Public Class ColumnFilterInfo
        Public Sub New()
        End Sub

        Public Sub New(ByVal filterString As String)
            Me.FilterString = filterString
        End Sub

        Public Sub New(ByVal filterCriteria As DevExpress.Data.Filtering.CriteriaOperator)
            FilterString = If(filterCriteria?.ToString(), "")
        End Sub

        Public Property FilterString As String = ""
    End Class

    ' A column of a view: the field it shows, its caption, place and editor.
    Public Class GridColumn
        Inherits Component

        Private m_FieldName As String = ""
        Private m_Caption As String = ""
        Private m_VisibleIndex As Integer = -1
        Private m_Width As Integer = 75
        Private m_GroupIndex As Integer = -1
        Private m_SortOrder As ColumnSortOrder

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property ToolTip As String = ""
        Public Property CustomizationCaption As String = ""
        Public Property ImageIndex As Integer = -1
        Public Property ImageOptions As Object
        Public Property UnboundType As UnboundColumnType = UnboundColumnType.Bound
        Public Property UnboundExpression As String = ""
        Public Property ColumnEdit As RepositoryItem
        Public Property Fixed As FixedStyle
        Public Property MinWidth As Integer = 20
        Public Property MaxWidth As Integer
        Public Property SortIndex As Integer = -1
        Public Property SortMode As Integer
        Public Property FilterMode As Integer
        Private m_FilterInfo As New ColumnFilterInfo

        ' A column filter narrows the rows the view shows (with the other columns' filters).
        Public Property FilterInfo As ColumnFilterInfo
            Get
                Return m_FilterInfo
            End Get
            Set(value As ColumnFilterInfo)
                m_FilterInfo = If(value, New ColumnFilterInfo)
                View?.ApplyColumnFilters()
            End Set
        End Property

        Public Sub ClearFilter()
            FilterInfo = Nothing
        End Sub
        Public Property ShowButtonMode As Integer
        Public Property ColVIndex As Integer
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property GroupFormat As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property Summary As GridColumnSummaryItemCollection
        Public Property View As ColumnView

        Friend GridViewColumn As DataGridViewColumn

        Public Sub New()
            Summary = New GridColumnSummaryItemCollection With {.Column = Me}
        End Sub

        Public Property FieldName As String
            Get
                Return m_FieldName
            End Get
            Set(value As String)
                m_FieldName = If(value, "")
                View?.OnColumnsChanged()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = If(value, "")
                If GridViewColumn IsNot Nothing Then GridViewColumn.HeaderText = GetCaption()
            End Set
        End Property

        Public Function GetCaption() As String
            Return If(m_Caption <> "", m_Caption, SplitName(m_FieldName))
        End Function

        Public Function GetTextCaption() As String
            Return GetCaption()
        End Function

        Private Shared Function SplitName(ByVal name As String) As String
            Return System.Text.RegularExpressions.Regex.Replace(name, "(?<=[a-z])(?=[A-Z])", " ")
        End Function

        Public Property VisibleIndex As Integer
            Get
                Return m_VisibleIndex
            End Get
            Set(value As Integer)
                m_VisibleIndex = Math.Max(-1, value)
                View?.OnColumnsChanged()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_VisibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                If value Then
                    Dim max = If(View Is Nothing, -1, View.Columns.Select(Function(c) c.m_VisibleIndex).DefaultIfEmpty(-1).Max())
                    m_VisibleIndex = max + 1
                Else
                    m_VisibleIndex = -1
                End If
                View?.OnColumnsChanged()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return If(GridViewColumn IsNot Nothing, GridViewColumn.Width, m_Width)
            End Get
            Set(value As Integer)
                m_Width = value
                If GridViewColumn IsNot Nothing AndAlso value > 0 Then GridViewColumn.Width = value
            End Set
        End Property

        Public Property GroupIndex As Integer
            Get
                Return m_GroupIndex
            End Get
            Set(value As Integer)
                m_GroupIndex = value
            End Set
        End Property

        Public Property SortOrder As ColumnSortOrder
            Get
                Return m_SortOrder
            End Get
            Set(value As ColumnSortOrder)
                m_SortOrder = value
                View?.ApplySort()
            End Set
        End Property

        ' The type of the field's values (Object until the view has data).
        Public ReadOnly Property ColumnType As Type
            Get
                Dim t = View?.GetFieldType(m_FieldName)
                If t IsNot Nothing Then Return t
                Select Case UnboundType
                    Case UnboundColumnType.Boolean : Return GetType(Boolean)
                    Case UnboundColumnType.Decimal : Return GetType(Decimal)
                    Case UnboundColumnType.Integer : Return GetType(Integer)
                    Case UnboundColumnType.DateTime : Return GetType(Date)
                    Case UnboundColumnType.String : Return GetType(String)
                End Select
                Return GetType(Object)
            End Get
        End Property

        Public ReadOnly Property IsUnbound As Boolean
            Get
                Return UnboundType <> UnboundColumnType.Bound
            End Get
        End Property

        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                Return If(View Is Nothing, -1, View.Columns.IndexOf(Me))
            End Get
        End Property

        ' The first summary of the column (a designer sets its members).
        Public ReadOnly Property SummaryItem As GridColumnSummaryItem
            Get
                If Summary.Count = 0 Then Summary.Add(New GridColumnSummaryItem(SummaryItemType.None, m_FieldName, ""))
                Return TryCast(Summary(0), GridColumnSummaryItem)
            End Get
        End Property

        Public Function GetBestWidth() As Integer
            If GridViewColumn IsNot Nothing Then Return GridViewColumn.GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True)
            Return m_Width
        End Function

        Public Sub BestFit()
            Dim w = GetBestWidth()
            If w > 0 Then Width = w
        End Sub

        Public Sub Group()
            GroupIndex = 0
        End Sub

        Public Sub UnGroup()
            GroupIndex = -1
        End Sub

        Public Overrides Function ToString() As String
            Return GetCaption()
        End Function
    End Class

    Public Class GridColumnCollection
        Inherits ObjectModel.Collection(Of GridColumn)

        Private ReadOnly m_View As ColumnView

        Public Sub New(ByVal view As ColumnView)
            m_View = view
        End Sub

        Public Sub AddRange(ByVal columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Public Overloads Function Add() As GridColumn
            Dim c = m_View.CreateColumn()
            Add(c)
            Return c
        End Function

        Public Function AddField(ByVal fieldName As String) As GridColumn
            Dim c = m_View.CreateColumn()
            c.FieldName = fieldName
            c.Name = "col" & fieldName
            Add(c)
            Return c
        End Function

        Public Function AddVisible(ByVal fieldName As String) As GridColumn
            Dim c = AddField(fieldName)
            c.Visible = True
            Return c
        End Function

        Public Function AddVisible(ByVal fieldName As String, ByVal caption As String) As GridColumn
            Dim c = AddVisible(fieldName)
            c.Caption = caption
            Return c
        End Function

        Public Function ColumnByFieldName(ByVal fieldName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function ColumnByName(ByVal name As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) c.Name = name)
        End Function

        ' By field name, as the product looks a column up (then by name).
        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                Return If(ColumnByFieldName(fieldName), ColumnByName(fieldName))
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            item.View = m_View
            If item.Summary IsNot Nothing Then
                For Each s In item.Summary
                    s.View = m_View
                Next
            End If
            m_View.OnColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).View = Nothing
            MyBase.RemoveItem(index)
            m_View.OnColumnsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c In Me
                c.View = Nothing
            Next
            MyBase.ClearItems()
            m_View.OnColumnsChanged()
        End Sub
    End Class

    Public Class GridColumnReadOnlyCollection
        Inherits ObjectModel.ReadOnlyCollection(Of GridColumn)

        Public Sub New(ByVal list As IList(Of GridColumn))
            MyBase.New(list)
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public Sub New()
        End Sub

        Public Sub New(ByVal column As GridColumn, ByVal sortOrder As ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public Property Column As GridColumn
        Public Property SortOrder As ColumnSortOrder
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits ObjectModel.Collection(Of GridColumnSortInfo)

        Friend Property View As ColumnView

        Public Sub AddRange(ByVal infos As GridColumnSortInfo())
            For Each i In infos
                MyBase.InsertItem(Count, i)
            Next
            View?.ApplySort()
        End Sub

        Public Sub ClearAndAddRange(ByVal infos As GridColumnSortInfo())
            MyBase.ClearItems()
            AddRange(infos)
        End Sub

        ''' <summary>
        ''' groupCount is ignored here, so no column becomes grouped. In DevExpress, the first
        ''' groupCount entries group the view.
        ''' </summary>
        Public Sub ClearAndAddRange(ByVal infos As GridColumnSortInfo(), ByVal groupCount As Integer)
            ClearAndAddRange(infos)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumnSortInfo)
            MyBase.InsertItem(index, item)
            View?.ApplySort()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            View?.ApplySort()
        End Sub
    End Class

    Public Class LayoutViewColumn
        Inherits GridColumn

        Public Property LayoutViewField As DevExpress.XtraGrid.Views.Layout.LayoutViewField
        Public ReadOnly Property OptionsField As New DevExpress.XtraGrid.Views.Layout.OptionsField
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ' A lookup whose popup is a grid view; the stand-in's editor shows DisplayMember like LookUpEdit.
    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        Public Property View As DevExpress.XtraGrid.Views.Grid.GridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Public Property PopupView As DevExpress.XtraGrid.Views.Base.ColumnView
        Public Property ImmediatePopup As Boolean
        Public Property PopupFilterMode As Integer
    End Class

    Public Class RepositoryItemSearchLookUpEdit
        Inherits RepositoryItemGridLookUpEdit
    End Class

End Namespace
