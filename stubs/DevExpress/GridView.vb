' Stand-in for DevExpress (DevExpress.XtraGrid.Views.Grid, .BandedGrid, .Layout, .Grid.ViewInfo), see README.
' GridView adds the grid's own options, appearances, row styles and hit tests to ColumnView (Views.vb).
' Grouping, bands and cards are kept as set and the rows are shown as a plain table.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Grid

    ''' <summary>
    ''' Imitates the DevExpress grid, banded and layout views on top of a WinForms DataGridView
    ''' handed to Attach: the option classes only hold values, and GridView copies a few options and
    ''' appearances onto the DataGridView in ApplyGridOptions. While attached, GridView listens to
    ''' RowPrePaint and MouseUp to raise RowStyle and PopupMenuShowing, and Detach removes both
    ''' handlers. Group, master-detail and customization calls do nothing, and hit tests come from
    ''' DataGridView.HitTest rather than from a layout of the view's own.
    ''' </summary>
    Public Enum DrawFocusRectStyle
        None = 0
        CellFocus = 1
        RowFocus = 2
        RowFullFocus = 3
    End Enum

    Public Enum GridMultiSelectMode
        RowSelect = 0
        CellSelect = 1
        CheckBoxRowSelect = 2
    End Enum

    Public Enum NewItemRowPosition
        None = 0
        Top = 1
        Bottom = 2
    End Enum

    Public Enum GridGroupPanelText
        [Default] = 0
    End Enum

    Public Class GridOptionsBehavior
        Inherits ViewOptionsBehavior
        Public Property AutoExpandAllGroups As Boolean
        Public Property AllowFixedGroups As DefaultBoolean
        Public Property AllowPixelScrolling As DefaultBoolean
        Public Property AllowPartialGroups As DefaultBoolean
        Public Property CopyToClipboardWithColumnHeaders As Boolean = True
        Public Property SmartVertScrollBar As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Inherits ViewOptionsSelection
        Public Property MultiSelectMode As GridMultiSelectMode
        Public Property CheckBoxSelectorField As String = ""
        Public Property CheckBoxSelectorColumnWidth As Integer
        Public Property ShowCheckBoxSelectorInColumnHeader As DefaultBoolean
        Public Property ShowCheckBoxSelectorInGroupRow As DefaultBoolean
        Public Property ShowCheckBoxSelectorInPrintExport As DefaultBoolean
        Public Property InvertSelection As Boolean
        Public Property UseIndicatorForSelection As Boolean = True
    End Class

    Public Class GridOptionsView
        Inherits ViewOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowFooter As Boolean
        Public Property ShowGroupedColumns As Boolean
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowPreview As Boolean
        Public Property ShowHorizontalLines As DefaultBoolean
        Public Property ShowVerticalLines As DefaultBoolean
        Public Property ColumnAutoWidth As Boolean = True
        Public Property RowAutoHeight As Boolean
        Public Property BestFitMaxRowCount As Integer = -1
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property GroupDrawMode As Integer
        Public Property GroupFooterShowMode As Integer
        Public Property AllowCellMerge As Boolean
        Public Property AllowHtmlDrawHeaders As Boolean
        Public Property AllowHtmlDrawGroups As Boolean = True
        Public Property ShowButtonMode As Integer
        Public Property ShowChildrenInGroupPanel As Boolean
        Public Property WaitAnimationOptions As Integer
        Public Property ColumnHeaderAutoHeight As DefaultBoolean
    End Class

    Public Class GridOptionsCustomization
        Inherits ViewOptionsCustomization
        Public Property AllowHotTrackFields As Boolean = True
        Public Property AllowChangeColumnParent As Boolean
        Public Property AllowChangeBandParent As Boolean
        Public Property AllowBandMoving As Boolean = True
        Public Property AllowBandResizing As Boolean = True
        Public Property ShowBandsInCustomizationForm As Boolean = True
        Public Property CustomizationFormSearchBoxVisible As Boolean
    End Class

    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property EnableGroupRowMenu As Boolean
        Public Property ShowAddNewSummaryItem As DefaultBoolean
        Public Property ShowAutoFilterRowItem As Boolean = True
        Public Property ShowConditionalFormattingItem As Boolean
        Public Property ShowDateTimeGroupIntervalItems As Boolean = True
        Public Property ShowGroupSortSummaryItems As Boolean = True
        Public Property ShowSplitItem As Boolean = True
    End Class

    Public Class GridOptionsPrint
        Public Property AutoWidth As Boolean = True
        Public Property ExpandAllDetails As Boolean
        Public Property ExpandAllGroups As Boolean = True
        Public Property PrintDetails As Boolean
        Public Property PrintFooter As Boolean = True
        Public Property PrintGroupFooter As Boolean = True
        Public Property PrintHeader As Boolean = True
        Public Property PrintHorzLines As Boolean = True
        Public Property PrintVertLines As Boolean = True
        Public Property UsePrintStyles As Boolean = True
        Public Property PrintPreview As Boolean
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
    End Class

    Public Class GridOptionsDetail
        Public Property ShowDetailTabs As Boolean = True
        Public Property EnableMasterViewMode As Boolean = True
        Public Property AllowExpandEmptyDetails As Boolean
        Public Property SmartDetailExpand As Boolean = True
        Public Property AllowZoomDetail As Boolean = True
        Public Property ShowDetailTabsInPrint As Boolean
    End Class

    Public Class GridOptionsNavigation
        Public Property AutoFocusNewRow As Boolean
        Public Property AutoMoveRowFocus As Boolean = True
        Public Property EnterMoveNextColumn As Boolean
        Public Property UseTabKey As Boolean = True
    End Class

    Public Class GridOptionsClipboard
        Public Property AllowHtmlFormat As DefaultBoolean
        Public Property AllowCopy As DefaultBoolean
        Public Property ClipboardMode As DevExpress.Export.ClipboardMode
        Public Property CopyCollapsedData As DefaultBoolean
        Public Property CopyColumnHeaders As DefaultBoolean
        Public Property PasteMode As DevExpress.Export.PasteMode
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property ViewCaption As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property GroupButton As New AppearanceObject
        Public ReadOnly Property GroupPanel As New AppearanceObject
        Public ReadOnly Property GroupRow As New AppearanceObject
        Public ReadOnly Property GroupFooter As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
        Public ReadOnly Property Preview As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property FocusedCell As New AppearanceObject
        Public ReadOnly Property HideSelectionRow As New AppearanceObject
        Public ReadOnly Property Empty As New AppearanceObject
        Public ReadOnly Property TopNewRow As New AppearanceObject
        Public ReadOnly Property FilterPanel As New AppearanceObject
        Public ReadOnly Property BandPanel As New AppearanceObject
        Public ReadOnly Property HorzLine As New AppearanceObject
        Public ReadOnly Property VertLine As New AppearanceObject
    End Class

    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property HighPriority As Boolean
        Public ReadOnly Property State As Integer
    End Class

    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)

    Public Class RowCellStyleEventArgs
        Inherits RowStyleEventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal appearance As AppearanceObject, ByVal cellValue As Object)
            MyBase.New(rowHandle, appearance)
            Me.Column = column
            Me.CellValue = cellValue
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
    End Class

    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)

    Public Class CalcPreviewTextEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Property PreviewText As String = ""
    End Class

    Public Delegate Sub CalcPreviewTextEventHandler(sender As Object, e As CalcPreviewTextEventArgs)

    Public Class GridFooterCellInfoArgs
        Public Property Bounds As Rectangle
        Public Property DisplayText As String = ""
        Public Property Value As Object
    End Class

    Public Class ObjectPainter
        ''' <summary>
        ''' Draws nothing in this stub, whereas the DevExpress painter renders the default footer
        ''' cell.
        ''' </summary>
        Public Sub DrawObject(ByVal info As Object)
        End Sub
    End Class

    Public Class FooterCellCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(ByVal column As GridColumn, ByVal info As GridFooterCellInfoArgs, ByVal graphics As Graphics)
            Me.Column = column
            Me.Info = info
            Me.Graphics = graphics
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public Property Info As GridFooterCellInfoArgs
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Painter As New ObjectPainter
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Handled As Boolean
        Public ReadOnly Property Bounds As Rectangle
            Get
                Return If(Info?.Bounds, Rectangle.Empty)
            End Get
        End Property
    End Class

    Public Delegate Sub FooterCellCustomDrawEventHandler(sender As Object, e As FooterCellCustomDrawEventArgs)

    Public Enum GridMenuType
        User = 0
        Summary = 1
        Column = 2
        Group = 3
        Row = 4
        AutoFilter = 5
    End Enum

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Sub New(ByVal menuType As GridMenuType, ByVal menu As DXPopupMenu, ByVal hitInfo As ViewInfo.GridHitInfo)
            Me.MenuType = menuType
            Me.Menu = menu
            Me.HitInfo = hitInfo
        End Sub
        Public ReadOnly Property MenuType As GridMenuType
        Public Property Menu As DXPopupMenu
        Public ReadOnly Property HitInfo As ViewInfo.GridHitInfo
        Public Property Allow As Boolean = True
        Public ReadOnly Property Point As Point
    End Class

    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)

    Public Class GridColumnVisibleCollection
        Inherits GridColumnReadOnlyCollection
        Public Sub New(ByVal list As IList(Of GridColumn))
            MyBase.New(list)
        End Sub
    End Class

    ' The grid's table view.
    Public Class GridView
        Inherits ColumnView

        Private m_GroupCount As Integer

        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property AppearancePrint As New GridViewAppearances
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property OptionsClipboard As New GridOptionsClipboard
        Public ReadOnly Property OptionsLayout As New OptionsLayoutGrid
        Public ReadOnly Property GroupSummary As GridGroupSummaryItemCollection
        Public Property GroupPanelText As String = ""
        Public Property GroupFormat As String = ""
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property PreviewFieldName As String = ""
        Public Property PreviewLineCount As Integer = -1
        Public Property RowHeight As Integer = -1
        Public Property IndicatorWidth As Integer = -1
        Public Property HorzScrollVisibility As Integer
        Public Property VertScrollVisibility As Integer
        Public Property ScrollStyle As Integer
        Public Property LevelIndent As Integer = -1
        Public Property ChildGridLevelName As String = ""
        Public Property BestFitMaxRowCount As Integer = -1

        Public Event RowStyle As RowStyleEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event CalcPreviewText As CalcPreviewTextEventHandler
        Public Event CustomDrawFooterCell As FooterCellCustomDrawEventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler
        Public Event MasterRowExpanded As EventHandler
        Public Event CustomRowCellEdit As EventHandler

        Public Sub New()
            GroupSummary = New GridGroupSummaryItemCollection With {.View = Me}
        End Sub

        Public Sub New(ByVal grid As GridControl)
            Me.New()
            GridControl = grid
        End Sub

        Public Shadows ReadOnly Property OptionsBehavior As GridOptionsBehavior
            Get
                Return DirectCast(MyBase.OptionsBehavior, GridOptionsBehavior)
            End Get
        End Property

        Public Shadows ReadOnly Property OptionsSelection As GridOptionsSelection
            Get
                Return DirectCast(MyBase.OptionsSelection, GridOptionsSelection)
            End Get
        End Property

        Public Shadows ReadOnly Property OptionsView As GridOptionsView
            Get
                Return DirectCast(MyBase.OptionsView, GridOptionsView)
            End Get
        End Property

        Public Shadows ReadOnly Property OptionsCustomization As GridOptionsCustomization
            Get
                Return DirectCast(MyBase.OptionsCustomization, GridOptionsCustomization)
            End Get
        End Property

        Protected Overrides Function CreateOptionsBehavior() As ViewOptionsBehavior
            Return New GridOptionsBehavior
        End Function

        Protected Overrides Function CreateOptionsSelection() As ViewOptionsSelection
            Return New GridOptionsSelection
        End Function

        Protected Overrides Function CreateOptionsView() As ViewOptionsView
            Return New GridOptionsView
        End Function

        Protected Overrides Function CreateOptionsCustomization() As ViewOptionsCustomization
            Return New GridOptionsCustomization
        End Function

        Protected Overrides Function UseAutoWidth() As Boolean
            Return OptionsView.ColumnAutoWidth
        End Function

        ''' <summary>
        ''' Setting it only stores the number, so no rows get grouped. The getter returns the larger
        ''' of that number and the count of columns whose GroupIndex is 0 or more, so setting 2 with
        ''' one grouped column reads back 2. In DevExpress the count follows the columns that are
        ''' actually grouped.
        ''' </summary>
        Public Property GroupCount As Integer
            Get
                Return Math.Max(m_GroupCount, Columns.Where(Function(c) c.GroupIndex >= 0).Count())
            End Get
            Set(value As Integer)
                m_GroupCount = value
            End Set
        End Property

        ' Rows are not grouped here: no row is a group row.
        Public Function IsGroupRow(ByVal rowHandle As Integer) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Always 0 here; DevExpress returns the row's nesting level below its group rows.
        ''' </summary>
        Public Function GetRowLevel(ByVal rowHandle As Integer) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' Always InvalidRowHandle here; DevExpress returns the handle of the group row that holds
        ''' the row.
        ''' </summary>
        Public Function GetParentRowHandle(ByVal rowHandle As Integer) As Integer
            Return GridControl.InvalidRowHandle
        End Function

        ''' <summary>
        ''' Always 0 here; DevExpress returns how many rows a group row holds.
        ''' </summary>
        Public Function GetChildRowCount(ByVal rowHandle As Integer) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' This and the following group, master-detail and customization calls have empty bodies in
        ''' this stub, where DevExpress expands or collapses rows or opens the customization form.
        ''' </summary>
        Public Sub ExpandAllGroups()
        End Sub

        Public Sub CollapseAllGroups()
        End Sub

        Public Sub ExpandGroupRow(ByVal rowHandle As Integer)
        End Sub

        Public Sub CollapseGroupRow(ByVal rowHandle As Integer)
        End Sub

        Public Sub ExpandMasterRow(ByVal rowHandle As Integer)
        End Sub

        Public Sub CollapseAllDetails()
        End Sub

        Public Sub ShowCustomization()
        End Sub

        Public Sub HideCustomization()
        End Sub

        ''' <summary>
        ''' Takes its answer from DataGridView.HitTest, so the row handle is the DataGridView row
        ''' index. Hit kinds other than cell, row header, column header and empty space stay None.
        ''' DevExpress works the answer out from its own layout and also reports group panel, footer
        ''' and column edge hits.
        ''' </summary>
        Public Function CalcHitInfo(ByVal pt As Point) As ViewInfo.GridHitInfo
            Dim hi As New ViewInfo.GridHitInfo With {.HitPoint = pt, .View = Me}
            If Grid Is Nothing Then Return hi
            Dim t = Grid.HitTest(pt.X, pt.Y)
            If t.ColumnIndex >= 0 Then hi.Column = TryCast(Grid.Columns(t.ColumnIndex).Tag, GridColumn)
            Select Case t.Type
                Case DataGridViewHitTestType.Cell
                    hi.RowHandle = t.RowIndex
                    hi.HitTest = ViewInfo.GridHitTest.RowCell
                Case DataGridViewHitTestType.RowHeader
                    hi.RowHandle = t.RowIndex
                    hi.HitTest = ViewInfo.GridHitTest.RowIndicator
                Case DataGridViewHitTestType.ColumnHeader
                    hi.HitTest = ViewInfo.GridHitTest.Column
                Case DataGridViewHitTestType.None
                    hi.HitTest = ViewInfo.GridHitTest.EmptyRow
            End Select
            Return hi
        End Function

        Public Function CalcHitInfo(ByVal x As Integer, ByVal y As Integer) As ViewInfo.GridHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function

        Friend Overrides Sub Attach(grid As DataGridView)
            MyBase.Attach(grid)
            AddHandler grid.RowPrePaint, AddressOf OnGridRowPrePaint
            AddHandler grid.MouseUp, AddressOf OnGridMouseUpMenu
        End Sub

        Friend Overrides Sub Detach()
            If Grid IsNot Nothing Then
                RemoveHandler Grid.RowPrePaint, AddressOf OnGridRowPrePaint
                RemoveHandler Grid.MouseUp, AddressOf OnGridMouseUpMenu
            End If
            MyBase.Detach()
        End Sub

        Protected Overrides Sub ApplyGridOptions()
            MyBase.ApplyGridOptions()
            ' DataGridView always puts its new-item row last, so Top and Bottom both give a bottom
            ' row here, unlike DevExpress, where Top places it above the data rows.
            Grid.AllowUserToAddRows = OptionsView.NewItemRowPosition <> NewItemRowPosition.None AndAlso OptionsBehavior.AllowAddRows <> DefaultBoolean.False AndAlso OptionsBehavior.Editable
            If Appearance.HeaderPanel.Options.UseFont Then Grid.ColumnHeadersDefaultCellStyle.Font = Appearance.HeaderPanel.Font
            If Not Appearance.SelectedRow.BackColor.IsEmpty Then Grid.DefaultCellStyle.SelectionBackColor = Appearance.SelectedRow.BackColor
            If Not Appearance.SelectedRow.ForeColor.IsEmpty Then Grid.DefaultCellStyle.SelectionForeColor = Appearance.SelectedRow.ForeColor
        End Sub

        ' The colours that RowStyle gives a row.
        Private Sub OnGridRowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs)
            ' Only BackColor, ForeColor and Font from the handler reach the row, HighPriority is
            ' ignored and State stays 0, whereas DevExpress applies the whole appearance the
            ' handler sets.
            If RowStyleEvent Is Nothing OrElse e.RowIndex < 0 OrElse e.RowIndex >= RowCount Then Return
            Dim a As New AppearanceObject
            RaiseEvent RowStyle(Me, New RowStyleEventArgs(e.RowIndex, a))
            Dim style = Grid.Rows(e.RowIndex).DefaultCellStyle
            If Not a.BackColor.IsEmpty Then style.BackColor = a.BackColor
            If Not a.ForeColor.IsEmpty Then style.ForeColor = a.ForeColor
            If a.Options.UseFont Then style.Font = a.Font
        End Sub

        Private Sub OnGridMouseUpMenu(sender As Object, e As MouseEventArgs)
            If e.Button <> MouseButtons.Right OrElse PopupMenuShowingEvent Is Nothing Then Return
            Dim hi = CalcHitInfo(e.Location)
            Dim menu As New DXPopupMenu
            ' Only Row or User is given as the menu type, and Point is left empty. DevExpress also
            ' raises this for column, group, footer and auto-filter menus and fills Point.
            Dim args As New PopupMenuShowingEventArgs(If(hi.InRow, GridMenuType.Row, GridMenuType.User), menu, hi)
            RaiseEvent PopupMenuShowing(Me, args)
            If Not args.Allow OrElse args.Menu Is Nothing OrElse args.Menu.Items.Count = 0 Then Return
            Dim strip As New ContextMenuStrip
            For Each item In args.Menu.Items
                Dim it = item
                If it.BeginGroup AndAlso strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator)
                Dim mi As New ToolStripMenuItem(it.Caption, it.Image) With {.Enabled = it.Enabled}
                AddHandler mi.Click, Sub(s, ev) it.PerformClick()
                strip.Items.Add(mi)
            Next
            strip.Show(Grid, e.Location)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo

    Public Enum GridHitTest
        None = 0
        Column = 1
        ColumnEdge = 2
        ColumnPanel = 3
        RowCell = 4
        RowIndicator = 5
        Row = 6
        GroupPanel = 7
        EmptyRow = 8
        Footer = 9
        RowPreview = 10
    End Enum

    Public Class GridRowInfo
        Public Property RowKey As Object
        Public Property RowHandle As Integer
    End Class

    Public Class GridHitInfo
        Public Property View As BaseView
        Public Property HitPoint As Point
        Public Property HitTest As GridHitTest
        Public Property Column As GridColumn
        Public Property RowHandle As Integer = GridControl.InvalidRowHandle

        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowIndicator OrElse HitTest = GridHitTest.Row
            End Get
        End Property

        Public ReadOnly Property InRowCell As Boolean
            Get
                Return HitTest = GridHitTest.RowCell
            End Get
        End Property

        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property

        Public ReadOnly Property InColumnPanel As Boolean
            Get
                Return HitTest = GridHitTest.Column OrElse HitTest = GridHitTest.ColumnPanel
            End Get
        End Property

        Public ReadOnly Property InGroupRow As Boolean
            Get
                ' Always False in this stub; in DevExpress it is true when the point is over a
                ' group row.
                Return False
            End Get
        End Property

        Public ReadOnly Property InGroupPanel As Boolean
            Get
                Return HitTest = GridHitTest.GroupPanel
            End Get
        End Property

        Public ReadOnly Property InFooter As Boolean
            Get
                Return HitTest = GridHitTest.Footer
            End Get
        End Property

        Public ReadOnly Property IsValid As Boolean
            Get
                Return HitTest <> GridHitTest.None
            End Get
        End Property

        Public ReadOnly Property RowInfo As GridRowInfo
            Get
                Dim cv = TryCast(View, ColumnView)
                Return New GridRowInfo With {.RowHandle = RowHandle, .RowKey = cv?.GetRow(RowHandle)}
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid

    Public Class BandedGridColumn
        Inherits GridColumn

        Public Property OwnerBand As GridBand
        Public Property RowIndex As Integer
        Public Property ColIndex As Integer
        Public Property AutoFillDown As Boolean
    End Class

    Public Class BandedGridColumnCollection
        Inherits ObjectModel.Collection(Of BandedGridColumn)

        Private ReadOnly m_Band As GridBand

        Friend Sub New(ByVal band As GridBand)
            m_Band = band
        End Sub

        Public Sub AddRange(ByVal columns As BandedGridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BandedGridColumn)
            MyBase.InsertItem(index, item)
            item.OwnerBand = m_Band
        End Sub
    End Class

    Public Class GridBand
        Inherits Component

        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property ToolTip As String = ""
        Public Property Width As Integer
        Public Property Fixed As FixedStyle
        Public Property Visible As Boolean = True
        Public Property VisibleIndex As Integer
        Public Property RowCount As Integer = 1
        Public Property MinWidth As Integer
        Public Property Tag As Object
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property OptionsBand As New GridBandOptions
        Public ReadOnly Property Columns As BandedGridColumnCollection
        Public ReadOnly Property Children As GridBandCollection

        Public Sub New()
            Columns = New BandedGridColumnCollection(Me)
            Children = New GridBandCollection
        End Sub
    End Class

    Public Class GridBandOptions
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowPress As Boolean = True
        Public Property FixedWidth As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    Public Class GridBandCollection
        Inherits ObjectModel.Collection(Of GridBand)

        Public Sub AddRange(ByVal bands As GridBand())
            For Each b In bands
                Add(b)
            Next
        End Sub

        Public Overloads Function AddBand(ByVal caption As String) As GridBand
            Dim b As New GridBand With {.Caption = caption}
            Add(b)
            Return b
        End Function
    End Class

    Public Class BandedGridView
        Inherits DevExpress.XtraGrid.Views.Grid.GridView

        Public ReadOnly Property Bands As New GridBandCollection
        Public Property BandPanelRowHeight As Integer = -1
        Public Property MinBandPanelRowCount As Integer = 1

        Friend Overrides Function CreateColumn() As GridColumn
            Return New BandedGridColumn
        End Function
    End Class

    Public Class AdvBandedGridView
        Inherits BandedGridView
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Layout

    Public Enum LayoutViewMode
        SingleRecord = 0
        Row = 1
        Column = 2
        MultiRow = 3
        MultiColumn = 4
        Carousel = 5
        MultiRecord = 6
    End Enum

    Public Enum ScrollBarOrientation
        [Default] = 0
        Horizontal = 1
        Vertical = 2
    End Enum

    Public Enum SortFilterButtonShowMode
        [Default] = 0
        Nowhere = 1
        RecordTextButton = 2
        Both = 3
    End Enum

    Public Enum FieldTextAlignMode
        [Default] = 0
        AlignInGroups = 1
        AlignGlobal = 2
        AutoSize = 3
        CustomSize = 4
    End Enum

    Public Class OptionsField
        Public Property SortFilterButtonShowMode As SortFilterButtonShowMode
        Public Property SortFilterButtonLocation As Integer
    End Class

    Public Class LayoutViewOptionsView
        Inherits ViewOptionsView
        Public Property AnimationType As GridAnimationType
        Public Property ShowCardCaption As Boolean = True
        Public Property ShowHeaderPanel As Boolean = True
        Public Property ShowCardExpandButton As Boolean = True
        Public Property ShowCardLines As Boolean = True
        Public Property ShowFieldHints As Boolean = True
        Public Property ViewMode As LayoutViewMode
        Public Property CardArrangeRule As Integer
        Public Property CardsAlignment As Integer
    End Class

    Public Class LayoutViewOptionsCustomization
        Inherits ViewOptionsCustomization
        Public Property AllowCustomizeFieldLayout As Boolean
    End Class

    Public Class LayoutViewOptionsItemText
        Public Property AlignMode As FieldTextAlignMode
        Public Property TextToControlDistance As Integer = 5
    End Class

    Public Class LayoutViewOptionsMultiRecordMode
        Public Property MaxCardColumns As Integer = -1
        Public Property MaxCardRows As Integer = -1
        Public Property MultiRowScrollBarOrientation As ScrollBarOrientation
        Public Property MultiColumnScrollBarOrientation As ScrollBarOrientation
        Public Property StretchCardToViewWidth As Boolean
        Public Property StretchCardToViewHeight As Boolean
    End Class

    Public Class LayoutViewField
        Inherits DevExpress.XtraLayout.LayoutControlItem

        Public Property EditorPreferredWidth As Integer
        Public Property FieldName As String = ""
    End Class

    Public Class LayoutViewCard
        Inherits DevExpress.XtraLayout.LayoutControlGroup

        Public Property ExpandButtonLocation As GroupElementLocation
        Public Property HeaderButtonsLocation As GroupElementLocation
    End Class

    ' Cards are shown here as the rows of a table.
    Public Class LayoutView
        Inherits ColumnView

        Public ReadOnly Property OptionsItemText As New LayoutViewOptionsItemText
        Public ReadOnly Property OptionsMultiRecordMode As New LayoutViewOptionsMultiRecordMode
        Public ReadOnly Property HiddenItems As New DevExpress.XtraLayout.LayoutItemCollection
        Public Property CardMinSize As Size
        Public Property CardHorzInterval As Integer
        Public Property CardVertInterval As Integer
        Public Property TemplateCard As LayoutViewCard
        Public Property CardCaptionFormat As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal grid As GridControl)
            GridControl = grid
        End Sub

        Public Shadows ReadOnly Property OptionsView As LayoutViewOptionsView
            Get
                Return DirectCast(MyBase.OptionsView, LayoutViewOptionsView)
            End Get
        End Property

        Public Shadows ReadOnly Property OptionsCustomization As LayoutViewOptionsCustomization
            Get
                Return DirectCast(MyBase.OptionsCustomization, LayoutViewOptionsCustomization)
            End Get
        End Property

        Protected Overrides Function CreateOptionsView() As ViewOptionsView
            Return New LayoutViewOptionsView
        End Function

        Protected Overrides Function CreateOptionsCustomization() As ViewOptionsCustomization
            Return New LayoutViewOptionsCustomization
        End Function

        Friend Overrides Function CreateColumn() As GridColumn
            Return New LayoutViewColumn
        End Function

        Protected Overrides Function UseAutoWidth() As Boolean
            Return True
        End Function
    End Class

    Public Class CardView
        Inherits LayoutView
    End Class

End Namespace
