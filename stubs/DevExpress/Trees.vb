' Stand-in for DevExpress (DevExpress.XtraTreeList and DevExpress.XtraNavBar), see README.
' TreeList is a TreeView whose nodes hold one value per column; a node shows its visible columns' texts.
' Bound to a DataSource it makes its nodes from KeyFieldName and ParentFieldName.
' NavBarControl shows its groups as header buttons, each with its item links (or its control container).
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes

Namespace DevExpress.XtraTreeList

    Public Enum SummaryItemType
        None = 0
        Sum = 1
        Min = 2
        Max = 3
        Count = 4
        Average = 5
        Custom = 6
    End Enum

    Public Enum DefaultNodeCheckBoxStyle
        [Default] = 0
        Check = 1
        Radio = 2
    End Enum

    Public Enum DrawFocusRectStyle
        None = 0
        CellFocus = 1
        RowFocus = 2
        RowFullFocus = 3
    End Enum

    Public Enum LineStyle
        None = 0
        Percent50 = 1
        Dark = 2
        Light = 3
        Wide = 4
        Large = 5
        Solid = 6
    End Enum

    Public Enum HitInfoType
        None = 0
        Cell = 1
        Button = 2
        Column = 3
        Empty = 4
        RowIndicator = 5
    End Enum

    Public Class TreeListOptionsBehavior
        Public Property AllowRecursiveNodeChecking As Boolean
        Public Property AutoPopulateColumns As Boolean = True
        Public Property DragNodes As Boolean
        Public Property Editable As Boolean = True
        Public Property EnableFiltering As Boolean
        Public Property PopulateServiceColumns As Boolean
        Public Property SmartMouseHover As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowExpandOnDblClick As Boolean = True
        Public Property ExpandNodesOnIncrementalSearch As Boolean
    End Class

    Public Class TreeListOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property MultiSelect As Boolean
        Public Property InvertSelection As Boolean
    End Class

    Public Class TreeListOptionsView
        Public Property CheckBoxStyle As DefaultNodeCheckBoxStyle
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property ShowCaption As Boolean
        Public Property ShowHorzLines As Boolean = True
        Public Property ShowVertLines As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowPreview As Boolean
        Public Property ShowRowFooterSummary As Boolean
        Public Property ShowSummaryFooter As Boolean
        Public Property ShowTreeLines As DefaultBoolean
        Public Property TreeLineStyle As LineStyle
        Public Property ShowColumns As Boolean = True
        Public Property ShowButtons As Boolean = True
        Public Property ShowCheckBoxes As Boolean
        Public Property AutoWidth As Boolean = True
    End Class

    Public Class TreeListOptionsPrint
        Public Property PrintAllNodes As Boolean
        Public Property PrintTree As Boolean = True
    End Class

    Public Class NodeEventArgs
        Inherits EventArgs
        Public Sub New(ByVal node As TreeListNode)
            Me.Node = node
        End Sub
        Public ReadOnly Property Node As TreeListNode
    End Class

    Public Delegate Sub NodeEventHandler(sender As Object, e As NodeEventArgs)

    Public Class BeforeExpandEventArgs
        Inherits NodeEventArgs
        Public Sub New(ByVal node As TreeListNode)
            MyBase.New(node)
        End Sub
        Public Property CanExpand As Boolean = True
    End Class

    Public Delegate Sub BeforeExpandEventHandler(sender As Object, e As BeforeExpandEventArgs)

    Public Class FocusedNodeChangedEventArgs
        Inherits NodeEventArgs
        Public Sub New(ByVal oldNode As TreeListNode, ByVal node As TreeListNode)
            MyBase.New(node)
            Me.OldNode = oldNode
        End Sub
        Public ReadOnly Property OldNode As TreeListNode
    End Class

    Public Delegate Sub FocusedNodeChangedEventHandler(sender As Object, e As FocusedNodeChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits NodeEventArgs
        Public Sub New(ByVal node As TreeListNode, ByVal column As TreeListColumn, ByVal value As Object)
            MyBase.New(node)
            Me.Column = column
            Me.Value = value
        End Sub
        Public ReadOnly Property Column As TreeListColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    Public Class TreeListHitInfo
        Public Property Node As TreeListNode
        Public Property Column As TreeListColumn
        Public Property HitInfoType As HitInfoType
        Public Property MousePoint As Point
    End Class

    ' A tree whose nodes hold one value per column.
    Public Class TreeList
        Inherits TreeView
        Implements ISupportInitialize

        Private m_DataSource As Object
        Private m_KeyFieldName As String = "ID"
        Private m_ParentFieldName As String = "ParentID"
        Private m_Init As Integer
        Private m_LastFocused As TreeListNode
        Private m_NextId As Integer
        Private m_BoundList As IBindingList

        Public ReadOnly Property Columns As TreeListColumnCollection
        Public ReadOnly Property Nodes As TreeListNodes
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property OptionsSelection As New TreeListOptionsSelection
        Public ReadOnly Property OptionsView As New TreeListOptionsView
        Public ReadOnly Property OptionsPrint As New TreeListOptionsPrint
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property Appearance As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property Caption As String = ""
        Public Property ImageIndexFieldName As String = ""
        Public Property SelectImageList As Object
        Public Property StateImageList As Object
        Public Property DataMember As String = ""
        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager
        Public Property PreviewFieldName As String = ""
        Public Property RootValue As Object

        Public Event FocusedNodeChanged As FocusedNodeChangedEventHandler
        Public Shadows Event AfterExpand As NodeEventHandler
        Public Shadows Event AfterCollapse As NodeEventHandler
        Public Shadows Event BeforeExpand As BeforeExpandEventHandler
        Public Event AfterCheckNode As NodeEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event NodeChanged As EventHandler

        Public Sub New()
            Columns = New TreeListColumnCollection(Me)
            Nodes = New TreeListNodes(Me, MyBase.Nodes, Nothing)
            HideSelection = False
            FullRowSelect = True
        End Sub

        Friend Function NewId() As Integer
            m_NextId += 1
            Return m_NextId - 1
        End Function

        Public Property DataSource As Object
            Get
                Return m_DataSource
            End Get
            Set(value As Object)
                m_DataSource = value
                RefreshDataSource()
            End Set
        End Property

        Public Property KeyFieldName As String
            Get
                Return m_KeyFieldName
            End Get
            Set(value As String)
                m_KeyFieldName = If(value, "")
                If m_DataSource IsNot Nothing Then RefreshDataSource()
            End Set
        End Property

        Public Property ParentFieldName As String
            Get
                Return m_ParentFieldName
            End Get
            Set(value As String)
                m_ParentFieldName = If(value, "")
                If m_DataSource IsNot Nothing Then RefreshDataSource()
            End Set
        End Property

        Public ReadOnly Property VisibleColumns As List(Of TreeListColumn)
            Get
                Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            End Get
        End Property

        ' Makes the nodes again from the rows of DataSource.
        Public Sub RefreshDataSource()
            If m_Init > 0 Then Return
            Dim rows As IList = Nothing
            Try
                If m_DataSource IsNot Nothing Then rows = TryCast(ListBindingHelper.GetList(m_DataSource, DataMember), IList)
            Catch ex As ArgumentException
                rows = Nothing
            End Try
            ' The tree follows its list: rows that a Fill or the code adds, changes or removes later show.
            If TryCast(rows, IBindingList) IsNot m_BoundList Then
                If m_BoundList IsNot Nothing Then RemoveHandler m_BoundList.ListChanged, AddressOf OnListChanged
                m_BoundList = TryCast(rows, IBindingList)
                If m_BoundList IsNot Nothing Then AddHandler m_BoundList.ListChanged, AddressOf OnListChanged
            End If
            If m_DataSource Is Nothing Then
                Nodes.Clear()
                Return
            End If
            If rows Is Nothing Then Return
            Dim props = ListBindingHelper.GetListItemProperties(rows)
            If Columns.Count = 0 AndAlso OptionsBehavior.AutoPopulateColumns Then
                Dim i = 0
                For Each p As PropertyDescriptor In props
                    If Not OptionsBehavior.PopulateServiceColumns AndAlso (p.Name.Equals(m_KeyFieldName, StringComparison.OrdinalIgnoreCase) OrElse p.Name.Equals(m_ParentFieldName, StringComparison.OrdinalIgnoreCase)) Then Continue For
                    Dim c = Columns.AddField(p.Name)
                    c.VisibleIndex = i
                    i += 1
                Next
            End If
            Dim keyProp = props.Find(m_KeyFieldName, True)
            Dim parentProp = props.Find(m_ParentFieldName, True)
            BeginUpdate()
            Try
                Nodes.Clear()
                Dim byKey As New Dictionary(Of String, TreeListNode)
                Dim made As New List(Of Tuple(Of TreeListNode, Object))
                For Each r In rows
                    Dim n As New TreeListNode(Me) With {.DataRecord = r}
                    For Each p As PropertyDescriptor In props
                        n.Values(p.Name) = p.GetValue(r)
                    Next
                    If Not String.IsNullOrEmpty(ImageIndexFieldName) AndAlso n.Values.ContainsKey(ImageIndexFieldName) Then
                        Dim ii As Integer
                        If Integer.TryParse(Convert.ToString(n.Values(ImageIndexFieldName)), ii) Then n.ImageIndex = ii : n.SelectedImageIndex = ii
                    End If
                    Dim key = If(keyProp Is Nothing, Nothing, keyProp.GetValue(r))
                    If key IsNot Nothing AndAlso Not IsDBNull(key) Then byKey(Convert.ToString(key)) = n
                    made.Add(Tuple.Create(n, If(parentProp Is Nothing, Nothing, parentProp.GetValue(r))))
                Next
                For Each m In made
                    Dim parent As TreeListNode = Nothing
                    Dim pk = m.Item2
                    If pk IsNot Nothing AndAlso Not IsDBNull(pk) AndAlso byKey.TryGetValue(Convert.ToString(pk), parent) AndAlso parent IsNot m.Item1 Then
                        parent.Nodes.Add(m.Item1)
                    Else
                        Nodes.Add(m.Item1)
                    End If
                    m.Item1.RefreshText()
                Next
            Finally
                EndUpdate()
            End Try
        End Sub

        ' A changed row updates its node; any other change makes the nodes again, the focused one kept.
        Private Sub OnListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged AndAlso e.NewIndex >= 0 AndAlso e.NewIndex < m_BoundList.Count Then
                Dim record = m_BoundList(e.NewIndex)
                Dim n = AllNodes().FirstOrDefault(Function(x) Equals(x.DataRecord, record))
                If n IsNot Nothing Then
                    For Each p As PropertyDescriptor In ListBindingHelper.GetListItemProperties(m_BoundList)
                        n.Values(p.Name) = p.GetValue(record)
                    Next
                    n.RefreshText()
                    Return
                End If
            End If
            Dim focusedKey = FocusedNode?.GetValue(m_KeyFieldName)
            RefreshDataSource()
            If focusedKey IsNot Nothing Then
                Dim n = FindNodeByKeyID(focusedKey)
                If n IsNot Nothing Then FocusedNode = n
            End If
        End Sub

        Public Function GetDataRecordByNode(ByVal node As TreeListNode) As Object
            Return node?.DataRecord
        End Function

        Public Function FindNodeByKeyID(ByVal keyID As Object) As TreeListNode
            Return AllNodes().FirstOrDefault(Function(n) Convert.ToString(n.GetValue(m_KeyFieldName)) = Convert.ToString(keyID))
        End Function

        Public Function FindNodeByID(ByVal id As Integer) As TreeListNode
            Return AllNodes().FirstOrDefault(Function(n) n.Id = id)
        End Function

        Public Function FindNodeByFieldValue(ByVal fieldName As String, ByVal value As Object) As TreeListNode
            Return AllNodes().FirstOrDefault(Function(n) Object.Equals(n.GetValue(fieldName), value))
        End Function

        Friend Function AllNodes() As List(Of TreeListNode)
            Dim list As New List(Of TreeListNode)
            Collect(Nodes, list)
            Return list
        End Function

        Private Shared Sub Collect(ByVal nodes As TreeListNodes, ByVal list As List(Of TreeListNode))
            For Each n As TreeListNode In nodes
                list.Add(n)
                Collect(n.Nodes, list)
            Next
        End Sub

        Public Function AppendNode(ByVal nodeData As Object, ByVal parentNode As TreeListNode) As TreeListNode
            Dim n As New TreeListNode(Me)
            n.SetData(nodeData)
            If parentNode Is Nothing Then Nodes.Add(n) Else parentNode.Nodes.Add(n)
            n.RefreshText()
            Return n
        End Function

        Public Function AppendNode(ByVal nodeData As Object, ByVal parentNodeId As Integer) As TreeListNode
            Return AppendNode(nodeData, If(parentNodeId < 0, Nothing, FindNodeByID(parentNodeId)))
        End Function

        ''' <summary>
        ''' The stateImageIndex argument is ignored here, so the node gets no state image.
        ''' DevExpress assigns it to the node's StateImageIndex. Only non-negative image indexes are
        ''' applied, so -1 keeps the node's current image.
        ''' </summary>
        Public Function AppendNode(ByVal nodeData As Object, ByVal parentNodeId As Integer, ByVal imageIndex As Integer, ByVal selectImageIndex As Integer, ByVal stateImageIndex As Integer) As TreeListNode
            Dim n = AppendNode(nodeData, parentNodeId)
            If imageIndex >= 0 Then n.ImageIndex = imageIndex
            If selectImageIndex >= 0 Then n.SelectedImageIndex = selectImageIndex
            Return n
        End Function

        Public Function AppendNode(ByVal nodeData As Object, ByVal parentNodeId As Integer, ByVal imageIndex As Integer, ByVal selectImageIndex As Integer, ByVal stateImageIndex As Integer, ByVal checkState As CheckState) As TreeListNode
            Dim n = AppendNode(nodeData, parentNodeId, imageIndex, selectImageIndex, stateImageIndex)
            n.Checked = checkState = CheckState.Checked
            Return n
        End Function

        Public Function AppendNode(ByVal nodeData As Object, ByVal parentNode As TreeListNode, ByVal tag As Object) As TreeListNode
            Dim n = AppendNode(nodeData, parentNode)
            n.Tag = tag
            Return n
        End Function

        ' A bound node's row is deleted with it.
        Public Sub DeleteNode(ByVal node As TreeListNode)
            Dim drv = TryCast(node?.DataRecord, DataRowView)
            If drv IsNot Nothing Then drv.Row.Delete()
            If node?.TreeView IsNot Nothing Then node.Remove()
        End Sub

        Public Sub ClearNodes()
            Nodes.Clear()
        End Sub

        Public Sub BeginUnboundLoad()
            BeginUpdate()
        End Sub

        Public Sub EndUnboundLoad()
            EndUpdate()
        End Sub

        ''' <summary>
        ''' EndCurrentEdit, PostEditor, CloseEditor and BestFitColumns have empty bodies in this
        ''' stub. No in-place editor exists and column widths never change. In DevExpress,
        ''' PostEditor saves the active editor's value and CloseEditor hides that editor.
        ''' BestFitColumns resizes the columns to fit their content there.
        ''' </summary>
        Public Sub EndCurrentEdit()
        End Sub

        Public Sub PostEditor()
        End Sub

        Public Sub CloseEditor()
        End Sub

        Public Sub BestFitColumns()
        End Sub

        Public Sub CheckAll()
            For Each n In AllNodes()
                n.Checked = True
            Next
        End Sub

        Public Sub UncheckAll()
            For Each n In AllNodes()
                n.Checked = False
            Next
        End Sub

        Public Function GetAllCheckedNodes() As List(Of TreeListNode)
            Return AllNodes().Where(Function(n) n.Checked).ToList()
        End Function

        Public Sub MoveFirst()
            If Nodes.Count > 0 Then FocusedNode = Nodes(0)
        End Sub

        Public Sub MoveLast()
            Dim all = AllNodes()
            If all.Count > 0 Then FocusedNode = all.Last()
        End Sub

        Public Sub MoveNextVisible()
            Dim n = TryCast(SelectedNode?.NextVisibleNode, TreeListNode)
            If n IsNot Nothing Then FocusedNode = n
        End Sub

        Public Sub MovePrevVisible()
            Dim n = TryCast(SelectedNode?.PrevVisibleNode, TreeListNode)
            If n IsNot Nothing Then FocusedNode = n
        End Sub

        Public Property FocusedNode As TreeListNode
            Get
                Return TryCast(SelectedNode, TreeListNode)
            End Get
            Set(value As TreeListNode)
                SelectedNode = value
            End Set
        End Property

        Public Property FocusedColumn As TreeListColumn

        ''' <summary>
        ''' This stub only reports Cell or Empty. Column is always the first visible column,
        ''' whatever the point's horizontal position. DevExpress finds the column under the point.
        ''' It also reports other areas, such as expand buttons, column headers and the row
        ''' indicator.
        ''' </summary>
        Public Function CalcHitInfo(ByVal pt As Point) As TreeListHitInfo
            Dim n = TryCast(GetNodeAt(pt), TreeListNode)
            Return New TreeListHitInfo With {.Node = n, .MousePoint = pt, .HitInfoType = If(n Is Nothing, HitInfoType.Empty, HitInfoType.Cell), .Column = VisibleColumns.FirstOrDefault()}
        End Function

        ''' <summary>
        ''' This stub shows the standard Windows Forms PrintPreviewDialog. The page lists each
        ''' node's text, indented three spaces per level. DevExpress instead previews the tree
        ''' through its own printing system, with column headers and cells.
        ''' </summary>
        Public Sub ShowPrintPreview()
            Using d As New PrintPreviewDialog With {.Document = MakeDocument()}
                d.ShowDialog()
            End Using
        End Sub

        Public Sub Print()
            MakeDocument().Print()
        End Sub

        Private Function MakeDocument() As Printing.PrintDocument
            Dim lines = AllNodes().Select(Function(n) New String(" "c, n.Level * 3) & n.Text).ToList()
            Dim doc As New Printing.PrintDocument
            Dim index = 0
            AddHandler doc.BeginPrint, Sub(s, e) index = 0
            AddHandler doc.PrintPage, Sub(s, e)
                                          Dim y As Single = e.MarginBounds.Top
                                          While index < lines.Count AndAlso y + Font.Height < e.MarginBounds.Bottom
                                              e.Graphics.DrawString(lines(index), Font, Brushes.Black, e.MarginBounds.Left, y)
                                              y += Font.Height
                                              index += 1
                                          End While
                                          e.HasMorePages = index < lines.Count
                                      End Sub
            Return doc
        End Function

        ' Writes the nodes (one line each, indented by level) as tab-separated text.
        Public Sub ExportToXls(ByVal filePath As String)
            Using w As New IO.StreamWriter(filePath, False, System.Text.Encoding.UTF8)
                Dim cols = VisibleColumns
                w.WriteLine(String.Join(vbTab, cols.Select(Function(c) c.GetCaption())))
                For Each n In AllNodes()
                    Dim node = n
                    w.WriteLine(String.Join(vbTab, cols.Select(Function(c) node.GetDisplayText(c))))
                Next
            End Using
        End Sub

        Public Sub ExportToXlsx(ByVal filePath As String)
            ExportToXls(filePath)
        End Sub

        ''' <summary>
        ''' The options argument is ignored here, so the export always uses the same plain
        ''' tab-separated layout. DevExpress applies the given export options.
        ''' </summary>
        Public Sub ExportToXls(ByVal filePath As String, ByVal options As Object)
            ExportToXls(filePath)
        End Sub

        Public Sub ExportToXlsx(ByVal filePath As String, ByVal options As Object)
            ExportToXls(filePath)
        End Sub

        Friend Sub OnColumnsChanged()
            If m_Init > 0 Then Return
            For Each n In AllNodes()
                n.RefreshText()
            Next
        End Sub

        Friend Sub RaiseCellValueChanged(ByVal node As TreeListNode, ByVal column As TreeListColumn, ByVal value As Object)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(node, column, value))
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            Dim n = TryCast(e.Node, TreeListNode)
            If n Is m_LastFocused Then Return
            Dim old = m_LastFocused
            m_LastFocused = n
            RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(old, n))
        End Sub

        Protected Overrides Sub OnBeforeExpand(e As TreeViewCancelEventArgs)
            MyBase.OnBeforeExpand(e)
            Dim b As New BeforeExpandEventArgs(TryCast(e.Node, TreeListNode))
            RaiseEvent BeforeExpand(Me, b)
            If Not b.CanExpand Then e.Cancel = True
        End Sub

        Protected Overrides Sub OnAfterExpand(e As TreeViewEventArgs)
            MyBase.OnAfterExpand(e)
            RaiseEvent AfterExpand(Me, New NodeEventArgs(TryCast(e.Node, TreeListNode)))
        End Sub

        Protected Overrides Sub OnAfterCollapse(e As TreeViewEventArgs)
            MyBase.OnAfterCollapse(e)
            RaiseEvent AfterCollapse(Me, New NodeEventArgs(TryCast(e.Node, TreeListNode)))
        End Sub

        Protected Overrides Sub OnAfterCheck(e As TreeViewEventArgs)
            MyBase.OnAfterCheck(e)
            RaiseEvent AfterCheckNode(Me, New NodeEventArgs(TryCast(e.Node, TreeListNode)))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Init -= 1
            If m_Init = 0 Then
                CheckBoxes = OptionsView.ShowCheckBoxes OrElse OptionsView.CheckBoxStyle = DefaultNodeCheckBoxStyle.Check
                ShowLines = OptionsView.ShowTreeLines <> DefaultBoolean.False
                If m_DataSource IsNot Nothing Then RefreshDataSource() Else OnColumnsChanged()
            End If
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Nodes

    ' A node of a TreeList: its values by column (field name), its children, its data row.
    Public Class TreeListNode
        Inherits TreeNode

        Private ReadOnly m_TreeList As DevExpress.XtraTreeList.TreeList
        Private m_Nodes As TreeListNodes
        Private m_Visible As Boolean = True

        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend Property DataRecord As Object

        Public ReadOnly Property Id As Integer

        Public Sub New(ByVal treeList As DevExpress.XtraTreeList.TreeList)
            m_TreeList = treeList
            Id = treeList.NewId()
        End Sub

        Public ReadOnly Property TreeList As DevExpress.XtraTreeList.TreeList
            Get
                Return m_TreeList
            End Get
        End Property

        Public Shadows ReadOnly Property Nodes As TreeListNodes
            Get
                If m_Nodes Is Nothing Then m_Nodes = New TreeListNodes(m_TreeList, MyBase.Nodes, Me)
                Return m_Nodes
            End Get
        End Property

        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return TryCast(Parent, TreeListNode)
            End Get
        End Property

        Public ReadOnly Property HasChildren As Boolean
            Get
                Return MyBase.Nodes.Count > 0
            End Get
        End Property

        Public ReadOnly Property RootNode As TreeListNode
            Get
                Dim n = Me
                While n.ParentNode IsNot Nothing
                    n = n.ParentNode
                End While
                Return n
            End Get
        End Property

        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Expand() Else Collapse()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return IsSelected
            End Get
            Set(value As Boolean)
                If value AndAlso m_TreeList IsNot Nothing Then m_TreeList.SelectedNode = Me
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return If(Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = value = CheckState.Checked
            End Set
        End Property

        ' A hidden node leaves its parent's nodes; shown again it comes back at the end.
        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                If m_Visible = value Then Return
                m_Visible = value
                ForeColor = If(value, Color.Empty, SystemColors.GrayText)
                If Not value Then
                    m_HiddenParent = If(CObj(Parent), CObj(TreeView))
                    Remove()
                ElseIf m_HiddenParent IsNot Nothing Then
                    If TypeOf m_HiddenParent Is TreeNode Then DirectCast(m_HiddenParent, TreeNode).Nodes.Add(Me) Else DirectCast(m_HiddenParent, TreeView).Nodes.Add(Me)
                    m_HiddenParent = Nothing
                End If
            End Set
        End Property

        Private m_HiddenParent As Object

        Friend Sub SetData(ByVal data As Object)
            Dim arr = TryCast(data, Object())
            Dim cols = m_TreeList.Columns.OrderBy(Function(c) c.AbsoluteIndex).ToList()
            If arr IsNot Nothing Then
                For i = 0 To arr.Length - 1
                    Dim key = If(i < cols.Count, FieldKey(cols(i)), i.ToString())
                    Values(key) = arr(i)
                Next
                Return
            End If
            Dim dr = TryCast(data, DataRow)
            If dr IsNot Nothing Then
                For Each c As DataColumn In dr.Table.Columns
                    Values(c.ColumnName) = dr(c)
                Next
                DataRecord = dr
                Return
            End If
            If data IsNot Nothing Then
                For Each p As PropertyDescriptor In TypeDescriptor.GetProperties(data)
                    Values(p.Name) = p.GetValue(data)
                Next
                DataRecord = data
            End If
        End Sub

        Friend Shared Function FieldKey(ByVal c As TreeListColumn) As String
            Return If(c.FieldName <> "", c.FieldName, c.Name)
        End Function

        Public Function GetValue(ByVal column As Object) As Object
            Dim key = KeyOf(column)
            If key Is Nothing Then Return Nothing
            Dim v As Object = Nothing
            If Values.TryGetValue(key, v) Then Return v
            Return Nothing
        End Function

        Public Sub SetValue(ByVal column As Object, ByVal value As Object)
            Dim key = KeyOf(column)
            If key Is Nothing Then Return
            Values(key) = value
            Dim drv = TryCast(DataRecord, DataRowView)
            If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains(key) Then drv.Row(key) = If(value, DBNull.Value)
            RefreshText()
            m_TreeList?.RaiseCellValueChanged(Me, TryCast(column, TreeListColumn), value)
        End Sub

        Default Public Property Item(ByVal column As Object) As Object
            Get
                Return GetValue(column)
            End Get
            Set(value As Object)
                SetValue(column, value)
            End Set
        End Property

        Public Function GetDisplayText(ByVal column As Object) As String
            Dim v = GetValue(column)
            Dim c = TryCast(column, TreeListColumn)
            If c Is Nothing AndAlso TypeOf column Is String Then c = m_TreeList?.Columns.ColumnByFieldName(CStr(column))
            If c IsNot Nothing Then Return c.Format.GetDisplayText(v)
            Return If(v Is Nothing OrElse IsDBNull(v), "", Convert.ToString(v))
        End Function

        Private Function KeyOf(ByVal column As Object) As String
            If column Is Nothing Then Return Nothing
            Dim c = TryCast(column, TreeListColumn)
            If c IsNot Nothing Then Return FieldKey(c)
            If TypeOf column Is Integer Then
                Dim index = CInt(column)
                Dim byIndex = m_TreeList?.Columns.FirstOrDefault(Function(x) x.AbsoluteIndex = index)
                Return If(byIndex IsNot Nothing, FieldKey(byIndex), index.ToString())
            End If
            Return Convert.ToString(column)
        End Function

        ' The node shows the texts of the visible columns.
        Friend Sub RefreshText()
            Dim cols = m_TreeList.VisibleColumns
            If cols.Count = 0 Then
                Text = If(Values.Count = 0, "", Convert.ToString(Values.Values.First()))
            Else
                Text = String.Join("   ", cols.Select(Function(c) GetDisplayText(c)).Where(Function(t) t <> ""))
            End If
        End Sub
    End Class

    Public Class TreeListNodes
        Implements IEnumerable

        Private ReadOnly m_TreeList As DevExpress.XtraTreeList.TreeList
        Private ReadOnly m_Nodes As TreeNodeCollection

        Friend Sub New(ByVal treeList As DevExpress.XtraTreeList.TreeList, ByVal nodes As TreeNodeCollection, ByVal parent As TreeListNode)
            m_TreeList = treeList
            m_Nodes = nodes
            ParentNode = parent
        End Sub

        Public ReadOnly Property ParentNode As TreeListNode

        Public ReadOnly Property TreeList As DevExpress.XtraTreeList.TreeList
            Get
                Return m_TreeList
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_Nodes.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TreeListNode
            Get
                Return TryCast(m_Nodes(index), TreeListNode)
            End Get
        End Property

        Public ReadOnly Property FirstNode As TreeListNode
            Get
                Return If(Count > 0, Item(0), Nothing)
            End Get
        End Property

        Public ReadOnly Property LastNode As TreeListNode
            Get
                Return If(Count > 0, Item(Count - 1), Nothing)
            End Get
        End Property

        Public Function Add(ByVal nodeData As Object) As TreeListNode
            Return m_TreeList.AppendNode(nodeData, ParentNode)
        End Function

        Public Function Add(ByVal node As TreeListNode) As TreeListNode
            m_Nodes.Add(node)
            Return node
        End Function

        Public Sub Remove(ByVal node As TreeListNode)
            m_Nodes.Remove(node)
        End Sub

        Public Sub RemoveAt(ByVal index As Integer)
            m_Nodes.RemoveAt(index)
        End Sub

        Public Sub Clear()
            m_Nodes.Clear()
        End Sub

        Public Function IndexOf(ByVal node As TreeListNode) As Integer
            Return m_Nodes.IndexOf(node)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Nodes.Cast(Of TreeListNode)().ToList().GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Columns

    Public Class TreeListOptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowMoveToCustomizationForm As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property FixedWidth As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    Public Class TreeListColumn
        Inherits Component

        Private m_VisibleIndex As Integer = -1
        Private m_Caption As String = ""
        Private m_FieldName As String = ""

        Public Property Name As String = ""
        Public Property Width As Integer = 75
        Public Property MinWidth As Integer = 20
        Public Property AbsoluteIndex As Integer = -1
        Public Property ColumnEdit As RepositoryItem
        Public Property SummaryFooter As DevExpress.XtraTreeList.SummaryItemType
        Public Property RowFooterSummary As DevExpress.XtraTreeList.SummaryItemType
        Public Property AllNodesSummary As Boolean
        Public Property SummaryFooterStrFormat As String = ""
        Public Property RowFooterSummaryStrFormat As String = ""
        Public Property SortOrder As SortOrder
        Public Property Tag As Object
        Public Property ToolTip As String = ""
        Public Property UnboundType As DevExpress.Data.UnboundColumnType
        Public ReadOnly Property OptionsColumn As New TreeListOptionsColumn
        Public ReadOnly Property Format As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public Property TreeList As DevExpress.XtraTreeList.TreeList

        Public Property FieldName As String
            Get
                Return m_FieldName
            End Get
            Set(value As String)
                m_FieldName = If(value, "")
                TreeList?.OnColumnsChanged()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = If(value, "")
            End Set
        End Property

        Public Function GetCaption() As String
            Return If(m_Caption <> "", m_Caption, m_FieldName)
        End Function

        Public Property VisibleIndex As Integer
            Get
                Return m_VisibleIndex
            End Get
            Set(value As Integer)
                m_VisibleIndex = Math.Max(-1, value)
                TreeList?.OnColumnsChanged()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_VisibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                If value Then
                    m_VisibleIndex = If(TreeList Is Nothing, 0, TreeList.Columns.Select(Function(c) c.m_VisibleIndex).DefaultIfEmpty(-1).Max() + 1)
                Else
                    m_VisibleIndex = -1
                End If
                TreeList?.OnColumnsChanged()
            End Set
        End Property

        ''' <summary>
        ''' BestFit has an empty body in this stub, so Width keeps its value. DevExpress resizes the
        ''' column to fit its header and cell content.
        ''' </summary>
        Public Sub BestFit()
        End Sub
    End Class

    Public Class TreeListColumnCollection
        Inherits ObjectModel.Collection(Of TreeListColumn)

        Private ReadOnly m_TreeList As DevExpress.XtraTreeList.TreeList

        Friend Sub New(ByVal treeList As DevExpress.XtraTreeList.TreeList)
            m_TreeList = treeList
        End Sub

        Public Sub AddRange(ByVal columns As TreeListColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Public Overloads Function Add() As TreeListColumn
            Dim c As New TreeListColumn
            Add(c)
            Return c
        End Function

        Public Function AddField(ByVal fieldName As String) As TreeListColumn
            Dim c As New TreeListColumn With {.FieldName = fieldName, .Name = "col" & fieldName}
            Add(c)
            Return c
        End Function

        Public Function AddVisible(ByVal fieldName As String) As TreeListColumn
            Dim c = AddField(fieldName)
            c.Visible = True
            Return c
        End Function

        Public Function ColumnByFieldName(ByVal fieldName As String) As TreeListColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function ColumnByName(ByVal name As String) As TreeListColumn
            Return Me.FirstOrDefault(Function(c) c.Name = name)
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As TreeListColumn
            Get
                Return If(ColumnByFieldName(fieldName), ColumnByName(fieldName))
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As TreeListColumn)
            MyBase.InsertItem(index, item)
            item.TreeList = m_TreeList
            If item.AbsoluteIndex < 0 Then item.AbsoluteIndex = Count - 1
            m_TreeList.OnColumnsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_TreeList.OnColumnsChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraNavBar

    Public Enum NavBarViewKind
        [Default] = 0
        ExplorerBar = 1
        SideBar = 2
        NavigationPane = 3
    End Enum

    Public Enum NavPaneState
        Expanded = 0
        Collapsed = 1
    End Enum

    Public Enum NavBarGroupStyle
        [Default] = 0
        SmallIconsText = 1
        SmallIconsList = 2
        LargeIconsText = 3
        LargeIconsList = 4
        ControlContainer = 5
    End Enum

    Public Class NavPaneOptions
        Public Property ExpandButtonMode As DevExpress.Utils.Controls.ExpandButtonMode
        Public Property ExpandedWidth As Integer = 200
        Public Property NavPaneState As NavPaneState
        Public Property ShowOverflowPanel As Boolean = True
        Public Property ShowExpandButton As Boolean = True
    End Class

    Public Class NavBarAppearances
        Public ReadOnly Property NavigationPaneHeader As New AppearanceObject
        Public ReadOnly Property GroupHeader As New AppearanceObject
        Public ReadOnly Property Item As New AppearanceObject
        Public ReadOnly Property Background As New AppearanceObject
    End Class

    Public Class NavBarLinkEventArgs
        Inherits EventArgs
        Public Sub New(ByVal link As NavBarItemLink)
            Me.Link = link
        End Sub
        Public ReadOnly Property Link As NavBarItemLink
    End Class

    Public Delegate Sub NavBarLinkEventHandler(sender As Object, e As NavBarLinkEventArgs)

    Public Class NavBarGroupEventArgs
        Inherits EventArgs
        Public Sub New(ByVal group As NavBarGroup)
            Me.Group = group
        End Sub
        Public ReadOnly Property Group As NavBarGroup
    End Class

    Public Delegate Sub NavBarGroupEventHandler(sender As Object, e As NavBarGroupEventArgs)

    Public Class NavBarItem
        Inherits Component

        Private m_Caption As String = ""

        Public Property Name As String = ""
        Public Property Hint As String = ""
        Public Property Tag As Object
        Public Property SmallImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property SmallImage As Image
        Public Property LargeImage As Image
        Public Property SuperTip As SuperToolTip
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property NavBar As NavBarControl

        Public Event LinkClicked As NavBarLinkEventHandler
        Public Event LinkPressed As NavBarLinkEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            m_Caption = caption
        End Sub

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = If(value, "")
                NavBar?.Rebuild()
            End Set
        End Property

        ' The links that show this item.
        Public ReadOnly Property Links As New List(Of NavBarItemLink)

        Friend Sub RaiseLinkClicked(ByVal link As NavBarItemLink)
            Dim e As New NavBarLinkEventArgs(link)
            RaiseEvent LinkPressed(Me, e)
            RaiseEvent LinkClicked(Me, e)
            NavBar?.RaiseLinkClicked(e)
        End Sub
    End Class

    Public Class NavBarItemLink
        Public Sub New()
        End Sub

        Public Sub New(ByVal item As NavBarItem)
            Me.Item = item
            item?.Links.Add(Me)
        End Sub

        Public Property Item As NavBarItem
        Public Property Group As NavBarGroup
        Public Property Visible As Boolean = True

        Public ReadOnly Property Caption As String
            Get
                Return If(Item?.Caption, "")
            End Get
        End Property

        Public ReadOnly Property NavBar As NavBarControl
            Get
                Return Item?.NavBar
            End Get
        End Property

        Public Sub PerformClick()
            Item?.RaiseLinkClicked(Me)
        End Sub
    End Class

    Public Class NavBarItemLinkCollection
        Inherits ObjectModel.Collection(Of NavBarItemLink)

        Private ReadOnly m_Group As NavBarGroup

        Friend Sub New(ByVal group As NavBarGroup)
            m_Group = group
        End Sub

        Public Overloads Function Add(ByVal item As NavBarItem) As NavBarItemLink
            Dim l As New NavBarItemLink(item)
            Add(l)
            Return l
        End Function

        Public Sub AddRange(ByVal links As NavBarItemLink())
            For Each l In links
                Add(l)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavBarItemLink)
            MyBase.InsertItem(index, item)
            item.Group = m_Group
            m_Group.NavBar?.Rebuild()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            m_Group.NavBar?.Rebuild()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_Group.NavBar?.Rebuild()
        End Sub
    End Class

    Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

    Public Class NavBarGroup
        Inherits Component

        Private m_Caption As String = ""
        Private m_Expanded As Boolean
        Private m_Visible As Boolean = True

        Public Property Name As String = ""
        Public Property Hint As String = ""
        Public Property Tag As Object
        Public Property SmallImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property SmallImage As Image
        Public Property LargeImage As Image
        Public Property GroupStyle As NavBarGroupStyle
        Public Property GroupClientHeight As Integer = 120
        Public Property ControlContainer As NavBarGroupControlContainer
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceBackground As New AppearanceObject
        Public ReadOnly Property AppearanceHotTracked As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public ReadOnly Property ItemLinks As NavBarItemLinkCollection
        Public Property NavBar As NavBarControl

        Public Sub New()
            ItemLinks = New NavBarItemLinkCollection(Me)
        End Sub

        Public Sub New(ByVal caption As String)
            Me.New()
            m_Caption = caption
        End Sub

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = If(value, "")
                NavBar?.Rebuild()
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return m_Expanded
            End Get
            Set(value As Boolean)
                m_Expanded = value
                NavBar?.Rebuild()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                NavBar?.Rebuild()
            End Set
        End Property

        Public Function AddItem() As NavBarItemLink
            Dim item As New NavBarItem With {.NavBar = NavBar}
            NavBar?.Items.Add(item)
            Return ItemLinks.Add(item)
        End Function
    End Class

    Public Class NavBarGroupCollection
        Inherits ObjectModel.Collection(Of NavBarGroup)

        Private ReadOnly m_NavBar As NavBarControl

        Friend Sub New(ByVal navBar As NavBarControl)
            m_NavBar = navBar
        End Sub

        Public Sub AddRange(ByVal groups As NavBarGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub

        Public Overloads Function Add() As NavBarGroup
            Dim g As New NavBarGroup
            Add(g)
            Return g
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As NavBarGroup)
            MyBase.InsertItem(index, item)
            item.NavBar = m_NavBar
            m_NavBar.Rebuild()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            m_NavBar.Rebuild()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_NavBar.Rebuild()
        End Sub
    End Class

    Public Class NavBarItemCollection
        Inherits ObjectModel.Collection(Of NavBarItem)

        Private ReadOnly m_NavBar As NavBarControl

        Friend Sub New(ByVal navBar As NavBarControl)
            m_NavBar = navBar
        End Sub

        Public Sub AddRange(ByVal items As NavBarItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Public Overloads Function Add() As NavBarItem
            Dim i As New NavBarItem
            Add(i)
            Return i
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As NavBarItem)
            MyBase.InsertItem(index, item)
            item.NavBar = m_NavBar
        End Sub
    End Class

    Public Class NavBarHitInfo
        Public Property Link As NavBarItemLink
        Public Property Group As NavBarGroup
        Public Property HitPoint As Point

        Public ReadOnly Property InLink As Boolean
            Get
                Return Link IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property InGroup As Boolean
            Get
                Return Group IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property InGroupCaption As Boolean
            Get
                Return Group IsNot Nothing AndAlso Link Is Nothing
            End Get
        End Property
    End Class

    ' The groups one under the other: a header button each; an expanded group shows its links (or its container).
    Public Class NavBarControl
        Inherits Panel
        Implements ISupportInitialize

        Private m_Init As Integer
        Private m_ActiveGroup As NavBarGroup
        Private ReadOnly m_Hits As New List(Of Tuple(Of Control, NavBarGroup, NavBarItemLink))

        Public ReadOnly Property Groups As NavBarGroupCollection
        Public ReadOnly Property Items As NavBarItemCollection
        Public ReadOnly Property OptionsNavPane As New NavPaneOptions
        Public ReadOnly Property Appearance As New NavBarAppearances
        Public Property LargeImages As Object
        Public Property SmallImages As Object
        Public Property PaintStyleKind As NavBarViewKind
        Public Property PaintStyleName As String = ""
        Public Property View As Object
        Public Property ContentButtonHint As String = ""
        Public Property LinkSelectionMode As Integer
        Public Property StoreDefaultPaintStyleName As Boolean
        Public Property SkinExplorerBarViewScrollStyle As Integer
        Public Property AllowSelectedLink As Boolean

        Public Event LinkClicked As NavBarLinkEventHandler
        Public Event ActiveGroupChanged As NavBarGroupEventHandler
        Public Event GroupExpanded As NavBarGroupEventHandler
        Public Event GroupCollapsed As NavBarGroupEventHandler

        Public Sub New()
            Groups = New NavBarGroupCollection(Me)
            Items = New NavBarItemCollection(Me)
            AutoScroll = True
        End Sub

        Friend Sub RaiseLinkClicked(ByVal e As NavBarLinkEventArgs)
            RaiseEvent LinkClicked(Me, e)
        End Sub

        Public Property ActiveGroup As NavBarGroup
            Get
                Return If(m_ActiveGroup, Groups.FirstOrDefault(Function(g) g.Visible))
            End Get
            Set(value As NavBarGroup)
                If value Is m_ActiveGroup Then Return
                m_ActiveGroup = value
                If value IsNot Nothing AndAlso OptionsNavPane IsNot Nothing AndAlso PaintStyleKind = NavBarViewKind.NavigationPane Then Rebuild()
                RaiseEvent ActiveGroupChanged(Me, New NavBarGroupEventArgs(value))
            End Set
        End Property

        ' In a navigation pane only the active group is open; otherwise each group opens by Expanded.
        Private Function IsOpen(ByVal g As NavBarGroup) As Boolean
            If PaintStyleKind = NavBarViewKind.NavigationPane Then Return g Is ActiveGroup
            Return g.Expanded
        End Function

        Friend Sub Rebuild()
            If m_Init > 0 Then Return
            SuspendLayout()
            For Each c In Controls.Cast(Of Control)().ToList()
                If TypeOf c Is NavBarGroupControlContainer Then
                    c.Visible = False
                Else
                    Controls.Remove(c)
                    c.Dispose()
                End If
            Next
            m_Hits.Clear()
            Dim parts As New List(Of Control)
            For Each g In Groups.Where(Function(x) x.Visible)
                Dim group = g
                Dim header As New Button With {.Text = g.Caption, .Dock = DockStyle.Top, .Height = 26, .TextAlign = ContentAlignment.MiddleLeft, .FlatStyle = FlatStyle.Flat}
                If g.Appearance.Options.UseFont Then header.Font = g.Appearance.Font
                ' Outside a navigation pane, this stub raises GroupExpanded on every header click,
                ' even when the click closes the group. DevExpress raises GroupCollapsed when a
                ' group collapses.
                AddHandler header.Click, Sub(s, e)
                                             If PaintStyleKind = NavBarViewKind.NavigationPane Then
                                                 ActiveGroup = group
                                             Else
                                                 group.Expanded = Not group.Expanded
                                                 RaiseEvent GroupExpanded(Me, New NavBarGroupEventArgs(group))
                                             End If
                                         End Sub
                parts.Add(header)
                m_Hits.Add(Tuple.Create(CType(header, Control), g, CType(Nothing, NavBarItemLink)))
                If Not IsOpen(g) Then Continue For
                If g.GroupStyle = NavBarGroupStyle.ControlContainer AndAlso g.ControlContainer IsNot Nothing Then
                    g.ControlContainer.Dock = DockStyle.Top
                    g.ControlContainer.Height = Math.Max(40, g.GroupClientHeight)
                    g.ControlContainer.Visible = True
                    If g.ControlContainer.Parent IsNot Me Then Controls.Add(g.ControlContainer)
                    parts.Add(g.ControlContainer)
                    Continue For
                End If
                For Each l In g.ItemLinks.Where(Function(x) x.Visible AndAlso x.Item IsNot Nothing AndAlso x.Item.Visible)
                    Dim link = l
                    Dim ll As New LinkLabel With {.Text = "    " & l.Caption, .Dock = DockStyle.Top, .Height = 22, .TextAlign = ContentAlignment.MiddleLeft, .Enabled = l.Item.Enabled}
                    AddHandler ll.LinkClicked, Sub(s, e) link.PerformClick()
                    parts.Add(ll)
                    m_Hits.Add(Tuple.Create(CType(ll, Control), g, link))
                Next
            Next
            For Each part In parts
                If part.Parent IsNot Me Then Controls.Add(part)
            Next
            ' The last control of the collection docks first: the first part goes last.
            For i = parts.Count - 1 To 0 Step -1
                parts(i).SendToBack()
            Next
            ResumeLayout()
        End Sub

        Public Function CalcHitInfo(ByVal pt As Point) As NavBarHitInfo
            Dim hi As New NavBarHitInfo With {.HitPoint = pt}
            For Each h In m_Hits
                If h.Item1.Bounds.Contains(pt) Then
                    hi.Group = h.Item2
                    hi.Link = h.Item3
                End If
            Next
            Return hi
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Init -= 1
            If m_Init = 0 Then Rebuild()
        End Sub

        Public Sub BeginUpdate()
            m_Init += 1
        End Sub

        Public Sub EndUpdate()
            m_Init -= 1
            If m_Init = 0 Then Rebuild()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraNavBar.ViewInfo

    Public Class BaseViewInfoRegistrator
    End Class

    Public Class SkinNavigationPaneViewInfoRegistrator
        Inherits BaseViewInfoRegistrator
    End Class

    Public Class StandardSkinNavigationPaneViewInfoRegistrator
        Inherits BaseViewInfoRegistrator

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The skin name is ignored in this stub, so it has no effect on drawing. DevExpress uses
        ''' it to pick the skin that paints the navigation pane.
        ''' </summary>
        Public Sub New(ByVal skinName As String)
        End Sub
    End Class

End Namespace
