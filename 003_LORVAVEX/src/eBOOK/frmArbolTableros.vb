Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK
Public Class frmArbolTableros

#Region "Propiedad"
    Dim IsFolder0_ As Boolean = False
#End Region

#Region "Metodos Publicos"
    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
#End Region

#Region "Propiedad"
    Private dtTableros As DataTable
#End Region
#Region "Properties"
    Public WriteOnly Property TABLEROS() As DataTable
        Set(ByVal Value As DataTable)
            dtTableros = Value
        End Set
    End Property
#End Region
#Region "Eventos"
    Private Sub SC100011_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.FormNameBarStaticItem.Caption = Me.Name
        treeMenu.AllowDrop = True
        treeMenu.HideSelection = False

        SetMenuTreeview()
    End Sub
    Private Sub SC100011_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is set in the designer, so Escape reaches the form even while the tree has
        ' focus.
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

    Public Sub treeMenu_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeMenu.ItemDrag
        ' AllowDrop doubles as the move switch from the toolbar button, so no drag starts while
        ' moving is off.
        If treeMenu.AllowDrop = True Then
            Me.DoDragDrop(e.Item, DragDropEffects.Move)
        End If
    End Sub

    Public Sub treeMenu_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeMenu.DragEnter
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Public Sub treeMenu_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeMenu.DragOver
        ' Determine whether node data is in the format we want.
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Exit Sub

        Dim ThisBox As System.Windows.Forms.TreeView = CType(sender, System.Windows.Forms.TreeView)

        ' Determine if Data Item is currently over the TreeView Control and if so then
        ' determine that Node.
        ' If the mouse moves outside the source TreeView
        ' control, then no node will be selected.
        Dim TargetPoint As Point = TryCast(sender, System.Windows.Forms.TreeView).PointToClient(New Point(e.X, e.Y))
        Dim TargetNode As System.Windows.Forms.TreeNode = ThisBox.GetNodeAt(TargetPoint)

        ' Select the node the mouse is directly over.
        If ThisBox IsNot TargetNode Then
            ThisBox.SelectedNode = TargetNode

            ' Index 1 marks a dashboard, set in SetSubTreeview; only folders can take children, so
            ' dropping onto a dashboard is refused.
            If TargetNode IsNot Nothing AndAlso TargetNode.ImageIndex = 1 Then
                e.Effect = DragDropEffects.None

                Exit Sub
            End If

            ' Check that the node the mouse is over is not part of the node being
            ' dragged, or set the DragDropEffects to none.  If this is not done,
            ' then an endless recursive loop may occur.
            Dim SourceNode As System.Windows.Forms.TreeNode = e.Data.GetData("System.Windows.Forms.TreeNode")

            ' Walk up from the target through its parents; if the dragged node is found, the drop
            ' would put a node inside itself or its own subtree, so it is refused.
            While TargetNode IsNot Nothing
                If TargetNode Is SourceNode Then
                    e.Effect = DragDropEffects.None

                    Exit Sub
                End If

                TargetNode = TargetNode.Parent
            End While
        End If

        ' set the DragDropEffects.
        e.Effect = DragDropEffects.Move
    End Sub

    Public Sub treeMenu_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeMenu.DragDrop
        ' Check that the data is of the expected format.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = False Then Return

        ' Get the TreeView the node should be dropped on.
        Dim MyTreeView As System.Windows.Forms.TreeView = CType(sender, System.Windows.Forms.TreeView)

        ' Get the node that was dropped.
        Dim Update_Item As TreeNode = e.Data.GetData("System.Windows.Forms.TreeNode")
        ' The drop target is the node that DragOver last selected under the mouse, not the node at
        ' the drop point.
        Dim TargetNode As TreeNode = MyTreeView.SelectedNode

        'Actualiza todos los Hijos del Item
        treeMenu_Moved(Update_Item, TargetNode, True)
        ' A failed save leaves the node attached in its old place, so nothing is moved.
        If Update_Item.TreeView IsNot Nothing Then Return

        ' treeMenu_Moved has already saved the new parent and removed the node from its old place,
        ' so here it is only re-added under the target, or under "Inicio" (parent id 0) when there
        ' is no target; only "Inicio" itself goes back to the top level.
        If TargetNode Is Nothing Then
            If MyTreeView.Nodes.Count > 0 Then MyTreeView.Nodes(0).Nodes.Add(Update_Item) Else MyTreeView.Nodes.Add(Update_Item)
        Else
            If TargetNode.GetNodeCount(True) = 0 Then
                Dim Parent As TreeNode = TargetNode.Parent
                TargetNode.Nodes.Insert(TargetNode.Index + 1, Update_Item)

            Else
                TargetNode.Nodes.Add(Update_Item)
            End If
        End If

        Update_Item.EnsureVisible()
        MyTreeView.SelectedNode = Update_Item
    End Sub

    Private Sub treeMenu_Moved(ByVal Update_Item As TreeNode, ByVal TargetNode As TreeNode, ByVal canDelete As Boolean)
        Dim IdMenuSource As String = CType(Update_Item.Tag, String)

        Dim Menu_Parent_ID As String = Nothing
        If TargetNode IsNot Nothing Then Menu_Parent_ID = CType(TargetNode.Tag, String)


        Cursor = Cursors.WaitCursor

        Try
            ' A missing or blank parent tag is saved as 0, the same id as the top-level node
            ' "Inicio".
            If Menu_Parent_ID Is Nothing Then Menu_Parent_ID = "0"
            If Menu_Parent_ID.Trim.Length = 0 Then Menu_Parent_ID = "0"

            ' CLng makes both ids numeric, so a tag that is not a number throws and is reported by
            ' the Catch below.
            Dim strQuery As String = "UPDATE dbEFCONF20 SET MENU20=" & CLng(Menu_Parent_ID).ToString & " WHERE ID=" & CLng(IdMenuSource).ToString & ";"

            Dim rtn As Integer = SqlHelper.ExecuteNonQuery(strQuery, CONFIG.SystemConnectionString)

            'Actualiza todos los Hijos del Item
            Dim idxNodo As Integer
            ' Each child is saved again with its own node as parent, and canDelete is False, so
            ' only the dropped node is taken out of the tree and its children move with it.
            For idxNodo = 1 To Update_Item.GetNodeCount(False)
                treeMenu_Moved(Update_Item.Nodes(idxNodo - 1), Update_Item, False)
            Next

            If canDelete = True Then
                Update_Item.Remove()
            End If

        Catch ex As Exception
            MessageBox.Show("treeMenu_Moved: " & ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub RemoveNode(ByVal node As TreeNode)
        Dim myItem As New CLS_ITEMS

        myItem.ID = CInt(node.Tag)
        Try
            Dim idxNodo As Integer
            ' Children are deleted before their parent, and an error in one child is reported
            ' without stopping the rest.
            For idxNodo = 1 To node.GetNodeCount(False)
                RemoveNode(node.Nodes(idxNodo - 1))
            Next
            myItem.Deleted()
        Catch ex As Exception
            MessageBox.Show("Error al tratar de eliminar el elemento '" & node.Text & "': " & ex.Message)
        End Try
    End Sub

    Private Sub SetMenuTreeview()
        Dim MenuPrincipal As TreeNode

        Try

            treeMenu.Nodes.Clear()
            ' The table is only loaded from the database when TABLEROS was not set before the form
            ' loaded.
            If dtTableros Is Nothing Then dtTableros = CLS_TABLEROCONTROL.getAllTablerosandFolders()

            MenuPrincipal = New TreeNode("Inicio")
            ' Tag 0 matches the MENU20 value of top-level rows, so a drop onto "Inicio" saves them
            ' at the top.
            MenuPrincipal.Tag = 0
            treeMenu.Nodes.Add(MenuPrincipal)

            SetSubTreeview(MenuPrincipal, 0)

            MenuPrincipal.ImageIndex = 0
            MenuPrincipal.Expand()


        Catch ex As Exception
            MessageBox.Show("SetMenuTreeview : " & ex.Message)
        End Try

    End Sub
    Private Sub SetSubTreeview(ByVal pNode As TreeNode, ByVal IdMenu As Integer)
        Try
            Dim itemRow As DataRow
            Dim IdItem As Integer
            Dim subItem As TreeNode

            ' Children of a node are the rows whose MENU20 equals its id, ordered by name; "M"
            ' rows are folders and are filled in recursively.
            Dim rows() As DataRow = dtTableros.Select("MENU20=" & IdMenu.ToString, "NOMBRE20")
            For Each itemRow In rows
                IdItem = CInt(itemRow("ID"))
                subItem = New TreeNode(itemRow("NOMBRE20").ToString.Trim)
                pNode.Nodes.Add(subItem)
                If itemRow("FORREP20").ToString.Trim.ToUpper = "M" Then
                    subItem.ImageIndex = 0
                    subItem.SelectedImageIndex = 0
                    SetSubTreeview(subItem, IdItem)
                Else
                    subItem.ImageIndex = 1
                    subItem.SelectedImageIndex = 1
                End If
                ' treeMenu_Moved reads this id back as the row to update.
                subItem.Tag = itemRow("ID")
            Next

        Catch ex As Exception
            MessageBox.Show("SetSubTreeview : " & ex.Message)
        End Try

    End Sub
#End Region

    Private Sub LokBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LokBarButtonItem.ItemClick
        Try
            ' The caption holds the state: the designer starts it at "No Mover" with dropping
            ' allowed, and each click flips both.
            If Me.LokBarButtonItem.Caption = "Mover" Then
                Me.LokBarButtonItem.Caption = "No Mover"

                treeMenu.AllowDrop = True
                Me.LokBarButtonItem.LargeImageIndex = 1

            Else
                Me.LokBarButtonItem.Caption = "Mover"
                treeMenu.AllowDrop = False
                Me.LokBarButtonItem.LargeImageIndex = 2

            End If
        Catch ex As Exception
            MessageBox.Show("Button1_Click : " & ex.Message)
        End Try
    End Sub
End Class
End Namespace
