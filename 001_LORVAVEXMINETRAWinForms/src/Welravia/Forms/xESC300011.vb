' Edits a three-level ribbon layout held in the dbRibbonConfiguration table: pages (ItemType 0) at
' the top of the tree, button groups (ItemType 1) under them and menu options (ItemType 2) under
' groups, each child pointing to its parent through ParentId. Load fills the typed table through
' the table adapter, and the tree list shows its rows. The add handlers append rows and write them
' at once, while renames, removals and reorders stay pending in the dataset until Save sends them
' with one Update and closes the form. Every click handler shares the bEnableEvents flag: it
' clears the flag while it works and restores it in Finally, so a second handler fired meanwhile
' returns without acting.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace Welravia.Forms

Public Class xESC300011


#Region "Variables y Objetos Internos"

    ''' <summary>
    ''' Created in LoadTreeListDatasource and given to the table adapter, so every later Update in
    ''' this form goes through this one connection.
    ''' </summary>
    Private SQLConnection As System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' Supplies the table of menu options offered when adding an option. It is created during Load,
    ''' after the tree has been filled.
    ''' </summary>
    Private RibbonConfigBAL As CLS_RibbonConfiguration
    ''' <summary>
    ''' Filter text that the add-option handler rebuilds on each call. An empty value means the
    ''' focused group has no options yet, and the lookup table is then used unfiltered.
    ''' </summary>
    Private AssignedItems As String = ""

#End Region

#Region "Private Sub xESC300010_Load(sender As Object, e As EventArgs)"
    ''' <summary>
    ''' Load event of the form.
    ''' </summary>
    ''' <param name="sender">The event source.</param>
    ''' <param name="e">The event data.</param>
    Private Sub xESC300010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bStart = True Then
            'avoid running this procedure several times
            bStart = False
            ' Cleared for the whole load so that no other handler guarded by the same flag runs
            ' while data is read. Finally sets it back even when loading fails.
            If bEnableEvents = True Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.Text = My.Resources.AssemblyName
                Me.FormNameBarStaticItem.Caption = Me.Name

                Try

                    LoadTreeListDatasource()
                    'Creamos una nueva instancia de la capa de negocios de la configuracion de Ribbon para poder
                    'Obtener los menus a utilizar.
                    RibbonConfigBAL = New CLS_RibbonConfiguration()

                    ' Opens every page and group so the whole layout is visible at once.
                    RibbonTreeList.ExpandAll()


                Catch ex As Exception
                    ' The error is shown rather than rethrown, so the form still opens, possibly
                    ' with an empty tree.
                    MessageBox.Show(String.Format("xESC300010_Load: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
#End Region

#Region "Private Sub RibbonTreeList_DragOver(sender As Object, e As DragEventArgs) Handles RibbonTreeList.DragOver"
    Private Sub RibbonTreeList_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles RibbonTreeList.DragOver
        ' Only a tree-list node drag is handled. Any other payload returns with the effect left as
        ' it came in.
        If e.Data.GetDataPresent("DevExpress.XtraTreeList.Nodes.TreeListNode", True) = False Then
            Return
        End If
        Dim MainTreeList As DevExpress.XtraTreeList.TreeList = DirectCast(sender, TreeList)
        Dim Point As Point = DirectCast(sender, TreeList).PointToClient(New Point(e.X, e.Y))
        Dim HitInfo As TreeListHitInfo = MainTreeList.CalcHitInfo(Point)
        Dim Node As TreeListNode = HitInfo.Node
        If DirectCast(MainTreeList, Object) IsNot Node Then
            Dim DraggedNode As TreeListNode =
                DirectCast(e.Data.GetData("DevExpress.XtraTreeList.Nodes.TreeListNode"),
                TreeListNode)
            ' The drop is refused when the node is dropped on itself, when it is a page (no
            ' parent), when the pointer is over no node, or when the target is not at the level of
            ' the dragged node's current parent. Example: an option (level 2, parent at level 1)
            ' may go onto another group at level 1 but not onto a page at level 0. A group may go
            ' onto another page.
            If DraggedNode IsNot Nothing AndAlso (Not (Node IsNot DraggedNode AndAlso
                    DraggedNode.ParentNode IsNot Nothing AndAlso
                Node IsNot Nothing) OrElse Node.Level <> DraggedNode.ParentNode.Level) Then
                e.Effect = DragDropEffects.None
                Return
            Else
                ' Walks up from the target through its ancestors. Meeting the dragged node means
                ' the drop would place a node inside its own subtree, so it is refused.
                While Node IsNot Nothing
                    If Node Is DraggedNode Then
                        e.Effect = DragDropEffects.None
                        Return
                    End If
                    Node = Node.ParentNode
                End While
            End If
        End If
        ' Reached when every check passes, and also when no dragged node could be read from the
        ' data.
        e.Effect = DragDropEffects.Move
    End Sub
#End Region

#Region "Private Sub RibbonTreeList_FocusedNodeChanged(sender As Object, e As FocusedNodeChangedEventArgs) Handles RibbonTreeList.FocusedNodeChanged"
    Private Sub RibbonTreeList_FocusedNodeChanged(ByVal sender As Object, ByVal e As FocusedNodeChangedEventArgs) Handles RibbonTreeList.FocusedNodeChanged
        ' With no focused node, the three buttons keep whatever state they had.
        If e.Node IsNot Nothing Then
            'Obtener el nivel de anidamiento del elemento
            Dim NodeLevel As Integer = e.Node.Level
            'El usuario podrá agregar un nuevo grupo si el nodo seleccionado es el nodo principal
            Me.AddGroupBarButtonItem.Enabled = NodeLevel = 0
            'El usuario podrá agregar una nueva opción de menu si el nodo seleccionado es el nodo hijo 
            Me.AddOptionBarButtonItem.Enabled = NodeLevel = 1
            'El usuario podrá ordenar los elementos si el elemento seleccionado tiene subniveles
            Me.ReorderBarButtonItem.Enabled = (NodeLevel = 0 OrElse NodeLevel = 1)
        End If
    End Sub
#End Region

#Region "Private Sub SaveBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick"
    Private Sub SaveBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                SetProgramMessage("Guardando la configuración del control Ribbon...")
                ' One Update sends every pending insert, edit, deletion and Order change in the
                ' table. The form closes with OK only if it succeeds; otherwise the message is
                ' shown and the form stays open with the changes still pending.
                Me.DbRibbonConfigurationTableAdapter.Update(Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration)

                MessageBox.Show("Configuración guardada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Catch ex As Exception
                MessageBox.Show(String.Format("SaveBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "Private Sub AddPageBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AddPageBarButtonItem.ItemClick"
    Private Sub AddPageBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles AddPageBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                'Validamos que el objeto existe
                If Not Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration Is Nothing Then
                    'Pedimos el nombre de la nueva pagina a agregar
                    SetProgramMessage("Selecciona el nombre de la nueva página...")
                    Dim PageDescription As String = CLS_OpenCommonDialogs.PerformTextParameterDialog("Especifica el nombre de la nueva pestaña.", _
                        "Nombre de la pestaña:", 50, Nothing)
                    ' An empty or null name ends the handler without adding anything.
                    If Not String.IsNullOrEmpty(PageDescription) Then
                        'Agregamos la nueva pagina
                        SetProgramMessage("Agregando una nueva página al control...")
                        Dim row As DataRow = Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration.NewRow()
                        row("Description") = PageDescription
                        ' Every new row gets Order 0. Positions are spread out only by the reorder
                        ' handler.
                        row("Order") = 0
                        row("ItemType") = 0
                        ' The page row is saved before the group row is built, because the group's
                        ' ParentId is read from this row's Id after that Update.
                        Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration.Rows.Add(row)
                        'Guardamos los cambios
                        Me.DbRibbonConfigurationTableAdapter.Update(Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration)

                        'Agregamos el grupo de botones al control
                        Dim PageId As Integer = CInt(row("Id"))
                        SetProgramMessage("Agregando una nueva pagina al control...")
                        ' A group with the page's own name is added under the new page, so each
                        ' page created here starts with one group and can take options at once.
                        row = Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration.NewRow()
                        row("ParentId") = PageId
                        row("Description") = PageDescription
                        row("Order") = 0
                        row("ItemType") = 1
                        Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration.Rows.Add(row)
                        'Guardamos los cambios
                        Me.DbRibbonConfigurationTableAdapter.Update(Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("AddPageBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region

#Region "Private Sub AddGroupBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AddGroupBarButtonItem.ItemClick"
    Private Sub AddGroupBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles AddGroupBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                'Validamos que el objeto existe
                If Not Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration Is Nothing Then
                    'para agregar un grupo de botones el nodo seleccionado tiene que ser un nodo principal (pagina)
                    If Not Me.RibbonTreeList.FocusedNode Is Nothing AndAlso Me.RibbonTreeList.FocusedNode.Level = 0 Then
                        'Pedimos el nombre del nuevo grupo a agregar
                        SetProgramMessage("Selecciona el nombre del nuevo grupo de botones...")
                        Dim PageDescription As String = CLS_OpenCommonDialogs.PerformTextParameterDialog("Especifica el nombre del nuevo grupo de botones.", _
                            "Nombre del Grupo:", 50, Nothing)
                        If Not String.IsNullOrEmpty(PageDescription) Then
                            'Agregamos el grupo
                            SetProgramMessage("Agregando un nuevo grupo...")
                            Dim row As DataRow = Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration.NewRow()
                            ' The group's parent is the focused page, read from the tree node's Id
                            ' column.
                            row("ParentId") = Me.RibbonTreeList.FocusedNode("Id")
                            row("Description") = PageDescription
                            row("Order") = 0
                            row("ItemType") = 1
                            Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration.Rows.Add(row)
                            'Guardamos los cambios
                            Me.DbRibbonConfigurationTableAdapter.Update(Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration)
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("AddGroupBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region

#Region "Private Sub AddOptionBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AddOptionBarButtonItem.ItemClick"
    Private Sub AddOptionBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles AddOptionBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                'para agregar una opcion de menu el nodo seleccionado tiene que ser un grupo de botones
                If Not Me.RibbonTreeList.FocusedNode Is Nothing AndAlso Me.RibbonTreeList.FocusedNode.Level = 1 Then
                    'Obtener el menu
                    Dim TablaOpciones As DataTable = Me.RibbonConfigBAL.GetOptionMenu()
                    ' The options already under the focused group are left out of the lookup, so none
                    ' is added to it twice. A removed option has no current row and can be added again.
                    If Not TablaOpciones Is Nothing Then
                        ' Builds one condition per option already under the focused group, joined
                        ' with "and". Example: if options 5 and 9 are assigned and the first
                        ' column of the option table is C, the text is "C <> 5 and C <> 9".
                        AssignedItems = String.Join(" and ", Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration.Select(String.Format("ParentId = {0} and MenuOptionId is not null", Me.RibbonTreeList.FocusedNode("Id"))).
                            Select(Function(r) String.Format("{0} <> {1}", TablaOpciones.Columns(0).ColumnName, r("MenuOptionId"))))
                        If Not String.IsNullOrEmpty(AssignedItems) Then
                            ' The filter is applied through a DataView over current rows and
                            ' copied into a new table, which becomes the list shown in the lookup.
                            ' The table returned by the business layer is not changed.
                            TablaOpciones = New DataView(TablaOpciones, AssignedItems, "", DataViewRowState.CurrentRows).ToTable()
                        End If
                    End If
                    ' When every option is already in the group, the filtered table has no rows
                    ' and the lookup is not opened.
                    If Not TablaOpciones Is Nothing AndAlso TablaOpciones.Rows.Count > 0 Then
                        ' The first column of the option table is used as the option's key and the
                        ' second as its description, both here and when the new row is filled.
                        Dim RFila As DataRow = ayudaF4x_(TablaOpciones, "", "Ayuda de Opciones de Menu", _
                            TablaOpciones.Columns(0).ColumnName, TablaOpciones.Columns(0).ColumnName, TablaOpciones.Columns(1).ColumnName, TablaOpciones.Columns(1).ColumnName, "", "", "", "")

                        ' If no row comes back from the lookup, nothing is added.
                        If Not RFila Is Nothing Then
                            SetProgramMessage("Agregando una nueva opción de menu...")
                            Dim row As DataRow = Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration.NewRow()
                            row("ParentId") = Me.RibbonTreeList.FocusedNode("Id")
                            row("Description") = RFila(TablaOpciones.Columns(1).ColumnName).ToString().Trim()
                            ' Both values are trimmed strings. The DataRow converts MenuOptionId
                            ' to its column type when it is assigned.
                            row("MenuOptionId") = RFila(TablaOpciones.Columns(0).ColumnName).ToString().Trim()
                            row("Order") = 0
                            row("ItemType") = 2
                            Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration.Rows.Add(row)

                            'Guardamos los cambios
                            Me.DbRibbonConfigurationTableAdapter.Update(Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration)
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("AddOptionBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region

#Region "Private Sub RemoveBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles RemoveBarButtonItem.ItemClick"
    Private Sub RemoveBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles RemoveBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If Not Me.RibbonTreeList.FocusedNode Is Nothing Then
                    ' Only a leaf node can be removed, so a page or group must be emptied first.
                    ' This keeps rows from being left with a ParentId that points to a removed
                    ' row.
                    If Not Me.RibbonTreeList.FocusedNode.HasChildren Then
                        If MessageBox.Show(String.Format("¿Confirma que desea eliminar el elemensto {0}?", Me.RibbonTreeList.FocusedNode("Description").ToString().Trim()), "Pregunta", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                            ' The deletion is not sent to the database here. It stays pending
                            ' until Save, unlike the add handlers, which save at once.
                            Me.RibbonTreeList.DeleteNode(Me.RibbonTreeList.FocusedNode)
                        End If
                    Else
                        MessageBox.Show("El elemento seleccionado contiene otros elementos dentro de él. Primero tiene que eliminar los elementos dentro de él para poder eliminarlo.")
                    End If
                Else
                    MessageBox.Show("Debe seleccionar el nodo a eliminar")
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("RemoveBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region

#Region "Private Sub RibbonTreeList_DoubleClick(sender As Object, e As EventArgs) Handles RibbonTreeList.DoubleClick"
    Private Sub RibbonTreeList_DoubleClick(sender As Object, e As EventArgs) Handles RibbonTreeList.DoubleClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If Not Me.RibbonTreeList.FocusedNode Is Nothing Then
                    'Obtenemos el registro actual como DataView
                    Dim activeRow As DataRowView = CType(Me.RibbonTreeList.GetDataRecordByNode(Me.RibbonTreeList.FocusedNode), DataRowView)

                    'Obtener los datos 
                    Dim NameDefault As String = activeRow("Description").ToString().Trim()
                    ' The current description is offered as the default text, so confirming
                    ' without typing keeps the same name.
                    Dim NameNodule As String = _
                        CLS_OpenCommonDialogs.PerformTextParameterDialog("Especifica el nombre del elemento: ", _
                            "Nombre:", _
                            50, _
                            Nothing, NameDefault)

                    ' An empty result leaves the description unchanged, although the confirmation
                    ' below is still shown.
                    If Not String.IsNullOrEmpty(NameNodule) Then
                        'Como es un elemento de DataView los cambios se verán en automático
                        activeRow("Description") = NameNodule
                    End If

                    'Refrescamos el dataSource del Tree para asegurar que se hicieron los cambios pertinentes
                    Me.RibbonTreeList.RefreshDataSource()
                    ' Focus steps back one visible node and then forward one. For most nodes this
                    ' returns to the same node, but on the first visible node the backward step
                    ' does nothing and focus ends on the node after it.
                    Me.RibbonTreeList.MovePrevVisible()
                    Me.RibbonTreeList.MoveNextVisible()
                    MessageBox.Show("Elemento modificado correctamente. No olvide presionar el botón guardar cuando termine de realizar todos los cambios.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("RibbonTreeList_DoubleClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub
#End Region


    ''' <summary>
    ''' Lets the user rearrange sibling nodes in a dialog, then writes their new positions into the
    ''' Order column.
    ''' </summary>
    Private Sub ReorderBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ReorderBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If Not Me.RibbonTreeList.FocusedNode Is Nothing Then
                    SetProgramMessage("Reordenar los elementos...")
                    ' The dialog receives the node collection and column index 2 as the text to
                    ' show. After OK, the nodes are rebuilt in the order its NodeArray lists them.
                    Using frmOrder As New xESC220031
                        Dim Nodes As TreeListNodes
                        'Asignar los nodos a reordenar
                        If Me.RibbonTreeList.FocusedNode.Level = 0 Then
                            'reordenar las paginas
                            Nodes = Me.RibbonTreeList.Nodes
                        Else
                            Nodes = Me.RibbonTreeList.FocusedNode.Nodes
                        End If
                        frmOrder.Nodes = Nodes
                        frmOrder.DisplayTextIndex = 2

                        If frmOrder.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            ' Clearing and re-adding leaves the same collection in NodeArray's
                            ' order, so the loop below numbers the nodes in that new order.
                            Nodes.Clear()
                            Dim NewDescription As String
                            'Reconstruir los nodos
                            For Each node As TreeListNode In frmOrder.NodeArray
                                NewDescription = node.GetValue(frmOrder.DisplayTextIndex).ToString()
                                Nodes.Add(node)
                            Next
                            Dim iNewOrder As Integer = 0
                            Dim OldDescription As String
                            ' Order is rewritten from 0 by position. Example: options reordered to
                            ' C, A, B get Order 0, 1 and 2. The new values stay pending until
                            ' Save.
                            For Each node As TreeListNode In Nodes
                                OldDescription = node.GetValue(2).ToString()
                                node.SetValue(Me.colOrder.AbsoluteIndex, iNewOrder)
                                iNewOrder += 1
                            Next

                            Application.DoEvents()
                        End If
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("ReorderBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub


#Region "Private Sub LoadTreeListDatasource()"
    Private Sub LoadTreeListDatasource()
        ' A new connection is built from the configured string each time this runs, and the
        ' adapter keeps it for every later Update.
        SQLConnection = New SqlClient.SqlConnection(CONFIG.WelraviaConnectionString)
        Me.DbRibbonConfigurationTableAdapter.Connection = SQLConnection
        ' Fill loads the typed table from the database. The tree then shows the rows as pages,
        ' groups and options through their ParentId links.
        Me.DbRibbonConfigurationTableAdapter.Fill(Me.DbFACTURaNTsminetraDataSet.dbRibbonConfiguration)
    End Sub
#End Region
End Class
End Namespace
