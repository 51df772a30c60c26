' Maintains the menu hierarchy stored in table dbNIVMEN00 through a tree view. SetMenuTreeview
' loads every row into dtMENU, and SetSubTreeview nests the rows by IDPADRE00 under an untagged
' root, ordering siblings by their CLAVES00 code. Each node's Tag carries its row ID, and its
' ImageIndex marks a folder (0) or a leaf entry (1); the toolbar, context menu and drag-and-drop
' handlers use these two values to decide what is allowed. Add, edit and delete act on the
' database and then rebuild the whole tree, while a drag-drop updates the database and then moves
' the node locally. Codes add one letter per level to the parent's code, and the toolbar handlers
' share the bEnableEvents flag as a guard against reentry.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports System.Windows.Forms
Namespace Welravia.Forms
Public Class xESC100013
    ' Objetos utilizados únicamente para la Configuración de los Menús
    Private dtMENU As DataTable
    Private IsFolder0_ As Boolean = False 'Indica si el elemento a ingresar es una carpeta o un subelemento

    ''' <summary>
    ''' Opens the element dialog for the selected node and then rebuilds the tree. bEnableEvents is
    ''' cleared while this runs, so a second click raised meanwhile is ignored. The Return taken
    ''' when nothing is selected still passes through Finally, which restores the flag and the
    ''' cursor.
    ''' </summary>
    Private Sub AddElementBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddElementBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try
                If treeMenu.SelectedNode Is Nothing Then Return

                Using f As New xESC200011
                    f.SelectedNode = treeMenu.SelectedNode
                    f.ShowDialog()
                End Using

                ' Rebuilding from the database picks up any change saved while the dialog was
                ' open, with images and sibling order recomputed.
                SetMenuTreeview()
            Catch ex As Exception
                MessageBox.Show($"AddElementBarButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub


    ''' <summary>
    ''' bStart limits this setup to the first Load. Drag-and-drop starts disabled and is turned on
    ''' only by the Move button. HideSelection is off so the selected node stays highlighted while
    ''' the ribbon has focus, since every command acts on SelectedNode.
    ''' </summary>
    Private Sub xESC100012_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                Me.Text = My.Resources.AssemblyName
                Me.FormNameBarStaticItem.Caption = Me.Name

                Try
                    treeMenu.AllowDrop = False
                    treeMenu.HideSelection = False
                    SetMenuTreeview()

                Catch ex As Exception
                    MessageBox.Show($"xESC100012_Load: {ex.Message}")
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If

    End Sub

    '  Permiten agregar drag-and-drop capacity al control Trew-View
    Public Sub treeMenu_ItemDrag _
        (ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) _
    Handles treeMenu.ItemDrag
        ' A drag starts only while the Move toggle has set AllowDrop. The node object itself is
        ' the payload that DragOver and DragDrop read back.
        If treeMenu.AllowDrop Then
            ' Define the DataObject.
            ' The DataObject object is used to store and transport data.
            ' It represents the node that will be moved. 
            DoDragDrop(e.Item, DragDropEffects.Move)
        End If
    End Sub 'ItemDrag

    ''' <summary>
    ''' Only TreeNode payloads are accepted; anything else gets the no-drop effect.
    ''' </summary>
    Public Sub TreeView1_DragEnter _
        (ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles treeMenu.DragEnter
        ' See if ths is a TreeNode.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub 'TreeView1_DragEnter

    ''' <summary>
    ''' Checks the drop target as the pointer moves and selects the hovered node on the way, because
    ''' DragDrop later takes its target from SelectedNode rather than from the drop point.
    ''' </summary>
    Public Sub TreeView1_DragOver _
        (ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles treeMenu.DragOver
        ' Verify that this is a TreeNode.
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Return
        ' Get the TreeView object.
        Dim MyTree As TreeView = _
            CType(sender, TreeView)

        ' Select the node over which the object has been dragged.
        Dim pt As Point = _
            CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
        Dim hover_node As TreeNode = _
            MyTree.GetNodeAt(pt)
        If Not hover_node Is MyTree Then
            MyTree.SelectedNode = _
                  hover_node

            ' Verify that the selected node is not a leaf.
            If Not hover_node Is Nothing Then
                ' Leaves (image 1) cannot receive children, so dropping onto one is refused.
                If hover_node.ImageIndex = 1 Then
                    e.Effect = DragDropEffects.None
                    Exit Sub
                End If
            End If

            ' Verify that we are not dropping this node onto its children.
            Dim hover_parent As TreeNode
            Dim drag_node As TreeNode

            ' Get the node being dragged.
            drag_node = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            ' See if the hover node is this node or a child of this node.
            ' Don't drop this node here.
            hover_parent = hover_node

            ' Walks from the hovered node up to the root. Meeting the dragged node means the
            ' target is that node or one of its descendants, and a move there would make a node
            ' its own ancestor. Example: dragging A over C in A > B > C reaches A after two parent
            ' steps and is refused.
            Do Until hover_parent Is Nothing
                If hover_parent Is drag_node Then
                    e.Effect = DragDropEffects.None
                    Return
                End If
                hover_parent = hover_parent.Parent
            Loop
        End If

        ' This is an acceptable drop.
        e.Effect = DragDropEffects.Move
    End Sub 'TreeView1_DragOver

    ''' <summary>
    ''' Performs the drop. treeMenu_Moved first writes the new parent and codes to the database and
    ''' detaches the node; only then is the node reattached under the selected target.
    ''' </summary>
    Public Sub TreeView1_DragDrop _
        (ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles treeMenu.DragDrop
        ' Verify that this is a TreeNode.
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Return

        ' Get the TreeView object.
        Dim MyTree As TreeView = _
            CType(sender, TreeView)

        ' Get the node being dragged.
        Dim dragged_node As TreeNode = _
            CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        ' See where we are dropping it.
        Dim parent_node As TreeNode = _
            MyTree.SelectedNode
        treeMenu_Moved(dragged_node, parent_node, True)
        ' If the node is still in a tree, treeMenu_Moved did not detach it (it had no target, or
        ' an error came before Remove), so the tree is left as it was.
        If dragged_node.TreeView IsNot Nothing Then Return

        If parent_node Is Nothing Then
            ' Attach to the root.
            MyTree.Nodes.Add(dragged_node)
        Else
            ' Attach to the parent node.
            If parent_node.GetNodeCount(True) = 0 Then
                parent_node.Nodes.Insert(parent_node.Index + 1, dragged_node)
            Else
                parent_node.Nodes.Add(dragged_node)
            End If
        End If

        ' Make sure the parent is visible.
        dragged_node.EnsureVisible()

        ' Select the node where we dropped it.
        MyTree.SelectedNode = dragged_node
    End Sub 'TreeView1_DragDrop

    ''' <summary>
    ''' Re-parents one node in the database and gives it the next code under the target. The
    ''' target's existing children are renumbered first, so GetNextCode appends after a gap-free A,
    ''' B, C… sequence. Example: under target "B" with children "BA" and "BB", the moved node
    ''' becomes "BC".
    ''' </summary>
    Private Sub treeMenu_Moved(ByVal Update_Item As TreeNode, ByVal TargetNode As TreeNode, ByVal canDelete As Boolean)
        If TargetNode Is Nothing Then Return
        Dim IdMenu As String = CType(Update_Item.Tag, String)
        Dim IdPadre As String = CType(TargetNode.Tag, String)

        Me.Cursor = Cursors.WaitCursor
        Try

            ' An untagged or blank target is the root, stored as parent 0, the same value
            ' SetSubTreeview uses for top-level rows.
            If IdPadre Is Nothing Then IdPadre = "0"
            If IdPadre.Trim.Length = 0 Then IdPadre = "0"
            RearrangeChildren(TargetNode)

            Dim qry As String
            Dim lRecordsAffected As Integer

            Dim sClave00 As String = GetNextCode(TargetNode)

            ' IdMenu and IdPadre go in unquoted as numbers; single quotes inside the code are
            ' doubled so the string literal stays well-formed.
            qry = "UPDATE dbNIVMEN00 SET " & _
                    "IDPADRE00=" & IdPadre & "," & _
                    "CLAVES00='" & Replace(sClave00, "'", "''") & "' " & _
                    " WHERE ID=" & IdMenu & ";"
            ' The row is updated before its children are handled, because RearrangeChildren and
            ' GetNextCode read the node's code back through CLS_MENU, and the descendants must see
            ' the new prefix.
            lRecordsAffected = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(qry, PROCNASA.GLOBAL.CONFIG.CONN_STRING_SIST)

            Dim ixCount As Integer
            ' Each child is processed with the moved node as target and canDelete False. It keeps
            ' its parent and its place in the tree while its code is rebuilt from the new prefix,
            ' and this repeats down the whole subtree.
            For ixCount = 1 To Update_Item.GetNodeCount(False)
                treeMenu_Moved(Update_Item.Nodes(ixCount - 1), Update_Item, False)
            Next
            ' Only the top-level call detaches the node; TreeView1_DragDrop then reattaches it.
            If canDelete Then Update_Item.Remove()

        Catch ex As Exception
            MessageBox.Show("treeMenu_Moved: " + ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Deletes the rows depth-first through CLS_MENU and announces each child, then removes the
    ''' node from the tree. A child that reports IsExpanded after Expand is treated as having
    ''' descendants and is passed to treeMenu_Explore.
    ''' </summary>
    Private Sub treeMenu_Remove(ByVal Remove_Item As TreeNode)
        Try
            Dim tnx As TreeNode

            Remove_Item.Expand()
            Dim fMN As New CoreFoundation.Welravia.BusinessLayer.CLS_MENU

            For Each tnx In Remove_Item.Nodes
                MsgBox("Borrando... " & tnx.Text, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Aviso")
                tnx.Expand()
                If tnx.IsExpanded Then
                    treeMenu_Explore(tnx)
                    tnx.Collapse()
                End If
                fMN.Delete(CType(tnx.Tag, Integer))
            Next
            fMN.Delete(CType(Remove_Item.Tag, Integer))

            MsgBox("Borrando... " & Remove_Item.Text, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Aviso")
            Remove_Item.Collapse()
            Remove_Item.Remove()

        Catch ex As Exception
            MessageBox.Show("treeMenu_Remove: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recursive helper for treeMenu_Remove. It deletes each descendant's row before the node's own
    ''' row and uses the same expand test to decide where to descend.
    ''' </summary>
    Private Sub treeMenu_Explore(ByVal Explore_Item As TreeNode)
        Try
            Dim tnx As TreeNode

            Dim fMN As New CoreFoundation.Welravia.BusinessLayer.CLS_MENU

            For Each tnx In Explore_Item.Nodes
                MsgBox(tnx.Text)
                tnx.Expand()
                If tnx.IsExpanded Then
                    treeMenu_Explore(tnx)
                    tnx.Collapse()
                End If
                fMN.Delete(CType(tnx.Tag, Integer))
            Next
            fMN.Delete(CType(Explore_Item.Tag, Integer))
        Catch ex As Exception
            MessageBox.Show("treeMenu_Explore: " + ex.Message)
        End Try
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        IsFolder0_ = True
        AddElementBarButtonItem.PerformClick()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' This context menu entry clears IsFolder0_ and reuses the toolbar Add handler, so the
        ' same guard and rebuild apply.
        IsFolder0_ = False
        AddElementBarButtonItem.PerformClick()
    End Sub


    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        DeleteBarButtonItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Keeps the commands in step with the selection. A leaf cannot take children or be reordered.
    ''' The root's Tag is never set, so it compares equal to 0, and the root cannot be deleted or
    ''' edited.
    ''' </summary>
    Private Sub treeMenu_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeMenu.AfterSelect
        Dim selectedNode As TreeNode = treeMenu.SelectedNode
        If selectedNode.IsSelected Then
            If selectedNode.ImageIndex = 1 Then
                AddElementBarButtonItem.Enabled = False
                MenuItem2.Enabled = False
                MenuItem1.Enabled = False
                ReorderBarButtonItem.Enabled = False
            Else
                AddElementBarButtonItem.Enabled = True
                MenuItem2.Enabled = True
                MenuItem1.Enabled = True
                ReorderBarButtonItem.Enabled = True
            End If
            If selectedNode.Tag = 0 Then
                DeleteBarButtonItem.Enabled = False
                MenuItem4.Enabled = False
                MenuItem5.Enabled = False
                EditElementBarButtonItem.Enabled = False
            Else
                DeleteBarButtonItem.Enabled = True
                MenuItem4.Enabled = True
                MenuItem5.Enabled = True
                EditElementBarButtonItem.Enabled = True
            End If
        End If
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        EditElementBarButtonItem.PerformClick()
    End Sub

    ''' <summary>
    ''' MenuItem1 runs reordering, and AfterSelect enables or disables it together with the Reorder
    ''' button.
    ''' </summary>
    Private Sub MenuItem1_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        changeOrder()
    End Sub

    ''' <summary>
    ''' Escape disposes the form, which closes it.
    ''' </summary>
    Private Sub SC100011_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Double-click and the Edit button both go through editItem.
    ''' </summary>
    Private Sub treeMenu_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeMenu.DoubleClick
        editItem()
    End Sub

    Private Sub EditBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditElementBarButtonItem.ItemClick
        editItem()
    End Sub

    ''' <summary>
    ''' Deletes the selected node and its whole subtree from the database, then rebuilds the tree
    ''' and selects the root.
    ''' </summary>
    Private Sub DeleteBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try
                If treeMenu.SelectedNode Is Nothing Then
                    MessageBox.Show("Seleccione un elemento para poder eliminarlo", "Aviso")
                    Return
                End If

                Dim sNodeText As String = treeMenu.SelectedNode.Text
                Dim snSelectedNodeParent As TreeNode

                ' The root has no Tag and therefore no row to delete; it compares equal to 0 here.
                If treeMenu.SelectedNode.Tag = 0 Then
                    MessageBox.Show("No es posible eliminar el Menu Principal", "Aviso")
                    Return
                End If

                If MsgBox($"Esta usted seguro que desea eliminar a '{sNodeText}' ?", MsgBoxStyle.YesNo, "Confirme") = MsgBoxResult.Yes Then
                    snSelectedNodeParent = treeMenu.SelectedNode.Parent
                    ' RemoveNode works only on the database; the tree shows the deletion once
                    ' SetMenuTreeview rebuilds it.
                    RemoveNode(treeMenu.SelectedNode)
                    SetMenuTreeview()


                    ' The rebuild discards the old node objects, so the selection falls back to
                    ' the root.
                    treeMenu.SelectedNode = treeMenu.Nodes(0)
                    MsgBox($"El elemento '{sNodeText}' fue eliminado con exito", MsgBoxStyle.OkOnly, "Aviso")

                End If
            Catch ex As Exception
                MessageBox.Show($"DeleteBarLargeButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reordering goes through changeOrder under the shared guard; changeOrder makes its own checks
    ''' on the selection.
    ''' </summary>
    Private Sub ReorderBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ReorderBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try
                changeOrder()
            Catch ex As Exception
                MessageBox.Show($"ReorderBarLargeButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The caption text holds the toggle state: "Mover" means drag-and-drop is currently off. A
    ''' click flips the caption, the button image and treeMenu.AllowDrop, which treeMenu_ItemDrag
    ''' checks before it starts a drag.
    ''' </summary>
    Private Sub MoveBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MoveBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try
                If MoveBarButtonItem.Caption = "Mover" Then
                    MoveBarButtonItem.Caption = "No Mover"
                    MoveBarButtonItem.LargeImageIndex = 11
                    treeMenu.AllowDrop = True
                Else
                    MoveBarButtonItem.Caption = "Mover"
                    MoveBarButtonItem.LargeImageIndex = 12
                    treeMenu.AllowDrop = False
                End If
            Catch ex As Exception
                MessageBox.Show($"MoveBarLargeButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the xESC120011 dialog modally; Using disposes it once it is closed.
    ''' </summary>
    Private Sub PermitionsBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PermitionsBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try
                Using xESC120011_1 As xESC120011 = New xESC120011
                    xESC120011_1.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show($"PermitionsBarLargeButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Hands off to CLS_FormFunctionTrigger, which shows its ribbon configuration form.
    ''' </summary>
    Private Sub RibbonBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ShortcutsBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try
                Dim fFFT As New CLS_FormFunctionTrigger
                fFFT.PerformRibbonConfigurationForm()
            Catch ex As Exception
                MessageBox.Show($"RibbonBarLargeButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Throws away the whole tree and rebuilds it from a fresh CLS_MENU.GetMenu result. The root
    ''' node gets no Tag, and the Tag = 0 checks and treeMenu_Moved rely on this to recognise it.
    ''' Top-level rows are those with IDPADRE00 = 0.
    ''' </summary>
    Private Sub SetMenuTreeview()
        Try
            treeMenu.Nodes.Clear()
            Dim fMenu As New CoreFoundation.Welravia.BusinessLayer.CLS_MENU

            dtMENU = fMenu.GetMenu

            ' Agrego algunos Nodos

            Dim rootnode As New TreeNode("Menú principal")
            treeMenu.Nodes.Add(rootnode)
            SetSubTreeview(rootnode, 0)

            ' Image 0 marks the root as a folder, so it accepts new children and drops.
            rootnode.ImageIndex = 0
            rootnode.Expand()

        Catch ex As Exception
            MessageBox.Show("SetMenuTreeview : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds under pNode the rows whose IDPADRE00 equals IdMenu, sorted by Claves00 so siblings
    ''' appear in code order. Example: row 5 (parent 0, code A, activa00 false) and row 9 (parent 5,
    ''' code AA, activa00 true) give root &gt; 5 &gt; 9, with 5 as a folder and 9 as a leaf.
    ''' </summary>
    Private Sub SetSubTreeview(ByVal pNode As TreeNode, ByVal IdMenu As Integer)
        Try
            Dim drA() As DataRow = dtMENU.Select("IDPADRE00=" & IdMenu.ToString, "Claves00", DataViewRowState.CurrentRows)
            Dim IDTemp As Integer
            Dim node As TreeNode
            For Each dr As DataRow In drA
                IDTemp = CType(dr("ID"), Integer)
                node = New TreeNode(CType(dr("OPCION00"), String))
                pNode.Nodes.Add(node)
                ' A row with activa00 false is a folder and is filled in recursively. A row with
                ' activa00 true is a leaf, and no rows beneath it are loaded.
                If Not dr("activa00") Then
                    node.ImageIndex = 0
                    node.SelectedImageIndex = 0
                    SetSubTreeview(node, IDTemp)
                Else
                    node.ImageIndex = 1
                    node.SelectedImageIndex = 1
                End If
                ' Tag holds the row ID that the delete, move and edit operations use.
                node.Tag = dr("ID")
            Next
        Catch E As Exception
            MessageBox.Show("SetSubTreeview : " + E.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the subtree bottom-up, children before parents. The child count is read once and
    ''' children are reached by index, which works because this method removes nothing from the
    ''' tree. An error in a child is reported inside that child's own call, so the parent's row is
    ''' still deleted.
    ''' </summary>
    Private Sub RemoveNode(ByVal node As TreeNode)
        Try
            Dim fMenu As New CLS_MENU
            Dim nodeCount As Integer = node.GetNodeCount(False)
            Dim i As Integer
            For i = 1 To nodeCount
                RemoveNode(node.Nodes(i - 1))
            Next
            fMenu.Delete(CType(node.Tag, Integer))
        Catch ex As Exception
            MessageBox.Show("Error al tratar de eliminar el elemento '" & node.Text & "': " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the code for a new last child: the parent's stored code plus the letter for position
    ''' childCount + 1. Example: a parent with code "AB" and 2 children gives "AB" &amp; Chr(67) =
    ''' "ABC". Past 26 children the characters run beyond "Z". On error the result is an empty code.
    ''' </summary>
    Private Function GetNextCode(selectedNode As TreeNode) As String
        Dim Code As String
        Try
            Dim childrenCount As Integer = selectedNode.GetNodeCount(False)
            ' The root has no row, so its children's codes are single letters; with 3 children the
            ' result is "D".
            If selectedNode.Tag = 0 Then
                Code = CType(Chr(childrenCount + 1 + Asc("A") - 1), String)
                Return Code
            End If

            Code = ""
            Dim fMEN As New CLS_MENU
            Dim mni As CLS_MenuInfo = fMEN.GetEntityObject(selectedNode.Tag)
            If Not mni Is Nothing Then
                Code = mni.Code
            End If
            Code = Code & CType(Chr(childrenCount + 1 + Asc("A") - 1), String)
        Catch ex As Exception
            MessageBox.Show("Error en getNextCode: " & ex.Message)
            Code = ""
        End Try

        Return Code
    End Function

    'This sub reorders the children of the given node.
    Private Sub RearrangeChildren(ByVal node As TreeNode)
        ' Rewrites the children's codes as the parent's code plus A, B, C… in current tree order,
        ' then recurses so each grandchild gets its parent's new prefix. The parent's code is read
        ' from the database, so the parent must be renumbered first, which the top-down recursion
        ' ensures. An untagged node uses an empty prefix. A tagged node with no stored row stops
        ' the renumbering.
        Dim childCount As Integer = node.GetNodeCount(False)

        Dim Code As String = ""
        Dim i As Integer, sQry As String = ""

        If childCount = 0 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Try
            ' Find the parent's code.
            Dim fMEN As New CLS_MENU
            If node.Tag Is Nothing Then
                Code = ""
            Else
                Dim mni As CLS_MenuInfo = fMEN.GetEntityObject(node.Tag)
                If Not mni Is Nothing Then
                    Code = mni.Code
                Else
                    Exit Sub
                End If
            End If
            ' Rearrange the children.
            For i = 1 To childCount
                ' sQry keeps the statements from earlier iterations, so each execution runs every
                ' update built so far for this parent.
                sQry = sQry & "update dbNIVMEN00 set claves00='" & Replace(Code, "'", "''") & CType(Chr(i + Asc("A") - 1), String) & "'" & _
                    " where id=" & node.Nodes(i - 1).Tag & ";"
                Dim lRecordsAffected As Integer
                lRecordsAffected = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(sQry, PROCNASA.GLOBAL.CONFIG.CONN_STRING_SIST)

                ' Rearrange this child's children.
                RearrangeChildren(node.Nodes(i - 1))
            Next i

        Catch ex As Exception
            MessageBox.Show("Error en RearrangeChildren: " + ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user reorder the selected node's children in the xESC220032 dialog. On OK the codes
    ''' are renumbered from the tree's current child order, so the order the children have when the
    ''' dialog closes is the one that is stored. A node with no children is refused with a message.
    ''' </summary>
    Private Sub changeOrder()
        Using f As New xESC220032


        If treeMenu.SelectedNode Is Nothing Then Return
        If treeMenu.SelectedNode.GetNodeCount(False) = 0 Then
            MessageBox.Show("No puedo reordenar ya que el elemento aun no tiene subordinados", "Aviso")
            Return
        End If
        f.ParentNode = treeMenu.SelectedNode
        f.ShowDialog()
        If f.DialogResult = Windows.Forms.DialogResult.OK Then
            RearrangeChildren(treeMenu.SelectedNode)
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Opens the element dialog in edit mode for the selected node, then rebuilds the tree. Unlike
    ''' the toolbar handlers, it does not touch bEnableEvents.
    ''' </summary>
    Private Sub editItem()
        Try
            If treeMenu.SelectedNode Is Nothing Then Return
            Dim f As New xESC200011
            f.SelectedNode = treeMenu.SelectedNode
            f.EditElement = True
            f.ShowDialog()
            f.Dispose()
            SetMenuTreeview()
        Catch ex As Exception
            MessageBox.Show("EditItem: " + ex.Message)
        End Try
    End Sub

End Class
End Namespace
