' Shows a company tree for browsing, rearranging, searching, editing and exporting. On first
' activation it loads a table with id, parentid and description columns from the business layer,
' adds a root row and binds the table to the tree list. Search works by building a RowFilter of
' ids on the table's default view. Save sends only rows modified since the last AcceptChanges, and
' closing asks before discarding pending changes. Every long handler shares the bEnableEvents flag
' so that a second click arriving during SetProgramMessage's DoEvents is ignored.
Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports System.Text
Imports DevExpress.XtraPrinting

Public Class xCRC190010

    '======================================================================================
    '   DECLARACION DE VARIABLES
    '======================================================================================
    Private bStart As Boolean = True
    ''' <summary>
    ''' Reentrancy guard shared by the handlers: each checks it, sets it False while working and
    ''' restores it in Finally, so events pumped by Application.DoEvents meanwhile do nothing.
    ''' </summary>
    Private bEnableEvents As Boolean = True
    ''' <summary>
    ''' Data behind the tree; its row states drive Save and the closing prompt, and its
    ''' DefaultView.RowFilter drives the search.
    ''' </summary>
    Private ClientDataTable As DataTable



    '======================================================================================
    '   INICIALIZACION DE FUNCIONES
    '======================================================================================
    Private Sub ClientTreeXtraForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus, hence the one-shot flag.
        If bStart Then
            bStart = False
            If Me.bEnableEvents Then
                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    FormNameBarStaticItem.Caption = Me.Name
                    VersionBarStaticItem.Caption = Application.ProductVersion
                    UserNameBarStaticItem.Caption = [GLOBAL].gUsuario.Nombre

                    SetProgramMessage("Obteniendo datos de empresas, espere un momento por favor...")
                    Dim clt As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.Client
                    ' The rest of the form expects columns named id, parentid and description,
                    ' with id first and parentid second.
                    ClientDataTable = clt.GetSimpleTreeReport
                    ClientDataTable.TableName = "Clients"

                    'Se inserta el primer elemeto.
                    Dim NewRow As DataRow = ClientDataTable.NewRow
                    ' Synthetic root: id 0 with parentid -1, so rows whose parentid is 0 hang
                    ' under it; GetParents stops at parentid 0 and the search filter always starts
                    ' with id = 0, keeping this root visible.
                    NewRow.Item("id") = 0
                    NewRow.Item("parentid") = -1
                    NewRow.Item("description") = "INICIO"
                    ClientDataTable.Rows.Add(NewRow)

                    'Se ordena el datatable
                    ClientDataTable.DefaultView.Sort = "description"

                    If ClientDataTable IsNot Nothing Then
                        ' Key and parent fields are taken by position, so the report's column
                        ' order matters: column 0 must be the id and column 1 the parent id.
                        ClientTreeList.KeyFieldName = ClientDataTable.Columns(0).ColumnName
                        ClientTreeList.ParentFieldName = ClientDataTable.Columns(1).ColumnName
                        ClientBindingSource.DataSource = ClientDataTable
                    End If

                    'Se acepta el datatable para no marcar ningun cambio.
                    ClientDataTable.AcceptChanges()

                    'Se expanden todos los nodos y se mueve al primer registro.
                    Me.ClientTreeList.ExpandAll()
                    Me.ClientTreeList.MoveFirst()

                Catch ex As Exception
                    MessageBox.Show($"ClientTreeXtraForm_Activated: {ex.Message}")
                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try

            End If
        End If
    End Sub

    '======================================================================================
    '   EVENTO DE GUARDAR
    '======================================================================================

    '/// <summary>
    '/// Evento que guarda el arbol de empresas en base a lo que se haya modificado en el mismo
    '/// </summary>
    Private Sub SaveBarLargeButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarLargeButtonItem.ItemClick
        If Me.bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' Commits a cell still being edited into its DataRow first; otherwise the last
                ' edit would not be marked modified and would be left out of the save.
                ClientTreeList.EndCurrentEdit()
                If ClientDataTable IsNot Nothing Then
                    If ClientDataTable.Rows.Count > 0 Then
                        ' Picks only rows modified in place since the last AcceptChanges; added or
                        ' deleted rows are not part of this array.
                        Dim RowsChanged() As DataRow = ClientDataTable.Select("", "", DataViewRowState.ModifiedCurrent)
                        If RowsChanged.Length > 0 Then
                            Dim clt As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.Client
                            If clt.UpdateClientTree(RowsChanged) Then
                                MessageBox.Show("Arbol de empresas actualizado correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' Accepting only after a successful update leaves failed rows
                                ' marked modified, so a later Save retries them and closing still
                                ' warns.
                                ClientDataTable.AcceptChanges()
                            Else
                                MessageBox.Show("No fue posible actualizar sus modificaciones, favor de reportarlo con su administrador.")
                            End If
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show($"SaveBarLargeButtonItem_ItemClick: {ex.Message}")
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

    Private Function GetDragNode(data As IDataObject) As DevExpress.XtraTreeList.Nodes.TreeListNode
        ' TryCast yields Nothing when the drag data holds something other than a tree node.
        Return TryCast(data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)), DevExpress.XtraTreeList.Nodes.TreeListNode)
    End Function

    '======================================================================================
    '   FUNCIONES DE OBTENCION DE BUSQUEDAS
    '======================================================================================

    Private Sub GetSearchResult()
        ' Builds an id-based RowFilter that keeps each description match together with its
        ' ancestors and direct children; an empty search box just clears the filter and shows the
        ' whole tree.
        Try
            '/// creamos la lista de los padres de la busqueda.
            Dim ParentsList As New List(Of String)

            '/// quitamos cualquier filtro de nuestra tabla
            ClientDataTable.DefaultView.RowFilter = ""

            ' Treats an empty or missing search text as no filter.
            If Me.NombreComercialBarEditItem.EditValue IsNot Nothing AndAlso Not String.IsNullOrEmpty(Me.NombreComercialBarEditItem.EditValue) Then
                ' Case of the LIKE match aside, single quotes are doubled so a name such as O'Neil
                ' becomes 'O''Neil' and does not break the filter expression.
                Dim rowsencontradas() As DataRow = ClientDataTable.Select($"description like '%{Me.NombreComercialBarEditItem.EditValue.ToString.Replace("'", "''")}%'", "", DataViewRowState.CurrentRows)

                For Each RowFound As DataRow In rowsencontradas
                    ' GetParents adds the match itself and its ancestors; GetChilden adds only its
                    ' direct children.
                    GetParents(RowFound, ParentsList)
                    GetChilden(RowFound, ParentsList)
                Next

                Dim FilterBuilder As New StringBuilder
                ' Example: a match with id 5 whose parent is 2 and grandparent the root gives "id
                ' = 0 or id = 5 or id = 2 " plus any children; with no matches only the root row
                ' stays. Ids repeated by overlapping matches just repeat an OR term.
                FilterBuilder.Append("id = 0 ")
                For Each CodeFilter As String In ParentsList
                    FilterBuilder.Append($"or id = {CodeFilter} ")
                Next

                ClientDataTable.DefaultView.RowFilter = FilterBuilder.ToString
            End If
        Catch ex As Exception
            MessageBox.Show($"GetSearchResult: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Walks up the tree recursively: adds the row's id, finds the row whose id equals its parentid
    ''' and repeats; the parentid chain must end at 0 or below, because there is no visited check.
    ''' Errors are shown and swallowed, so the list may be partial.
    ''' </summary>
    Private Sub GetParents(Row As DataRow, FilterCodes As List(Of String))
        Try
            If Row IsNot Nothing Then
                ' The root (id 0) is skipped because the filter already starts with id = 0.
                If Not IsDBNull(Row.Item("id")) AndAlso CInt(Row.Item("id")) > 0 Then
                    FilterCodes.Add(CStr(Row.Item("id")))
                End If

                If Not IsDBNull(Row.Item("parentid")) AndAlso CInt(Row.Item("parentid")) > 0 Then
                    Dim FoundRows() As DataRow = ClientDataTable.Select($"id = {CInt(Row.Item("parentid"))}", "", DataViewRowState.CurrentRows)
                    If FoundRows IsNot Nothing AndAlso FoundRows.Length > 0 Then
                        For Each NewRow As DataRow In FoundRows
                            GetParents(NewRow, FilterCodes)
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"GetParents: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Adds the ids of the rows one level below the given row; grandchildren are not included, and
    ''' the row's own id is left to GetParents.
    ''' </summary>
    Private Sub GetChilden(Row As DataRow, FilterCodes As List(Of String))
        Try
            If Row IsNot Nothing Then
                If Not IsDBNull(Row.Item("id")) AndAlso CInt(Row.Item("id")) > 0 Then
                    Dim ChildenFoundRows() As DataRow = ClientDataTable.Select($"parentid = {Row.Item("id")}", "", DataViewRowState.CurrentRows)
                    If ChildenFoundRows IsNot Nothing AndAlso ChildenFoundRows.Length > 0 Then
                        For Each ChildenRow As DataRow In ChildenFoundRows
                            FilterCodes.Add(ChildenRow("id").ToString.Trim)
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"GetChilden: {ex.Message}")
        End Try
    End Sub

    '======================================================================================
    '   FILTROS
    '======================================================================================


    Private Sub LockBarLargeButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LockBarLargeButtonItem.ItemClick
        ' Locking turns off node dragging and swaps the buttons so only Unlock is shown; Unlock
        ' below does the reverse.
        ClientTreeList.OptionsBehavior.DragNodes = False
        LockBarLargeButtonItem.Visibility = BarItemVisibility.Never
        UnLockBarLargeButtonItem.Visibility = BarItemVisibility.Always
    End Sub

    Private Sub UnLockBarLargeButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles UnLockBarLargeButtonItem.ItemClick
        ClientTreeList.OptionsBehavior.DragNodes = True
        LockBarLargeButtonItem.Visibility = BarItemVisibility.Always
        UnLockBarLargeButtonItem.Visibility = BarItemVisibility.Never
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' The With block adds nothing; the filtering happens in GetSearchResult on the
                ' shared table.
                SetProgramMessage("Filtrando arbol de empresas. Espere un momento por favor...")
                With Me.ClientTreeList
                    '' se filtra el arbol de empresas
                    Me.GetSearchResult()

                End With

            Catch ex As Exception
                MessageBox.Show($"SearchBarButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Runs on every close, including the Exit button; GetChanges returns Nothing when no row has
    ''' changed, and otherwise counts added, deleted and modified rows.
    ''' </summary>
    Private Sub ClientTreeXtraForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '' Se obtienen los cambios entre datatables.
        Try
            If ClientDataTable IsNot Nothing Then
                Dim Changes As DataTable = ClientDataTable.GetChanges
                If Changes IsNot Nothing Then
                    If Changes.Rows.Count > 0 Then
                        If MessageBox.Show("¿Desea salir sin guardar los cambios?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            ' Answering No keeps the form open; Yes closes it and drops the
                            ' pending edits.
                            e.Cancel = True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"ClientTreeXtraForm_FormClosing: {ex.Message}")
        End Try
    End Sub

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
                With Me.ClientTreeList
                    '' MANDAMOS LLAMAR LA VISTA PREELIMINAR DEL REPORT EXPLORER
                    .ShowPrintPreview()
                End With
            Catch ex As Exception
                MessageBox.Show($"PrintPreviewBarLargeButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If

    End Sub

    Private Sub EditCompanyBarLargeButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditCompanyBarLargeButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The focused-node checks live in EditCompany, shared with the double-click
                ' handler.
                EditCompany()
            Catch ex As Exception
                MessageBox.Show($"EditCompanyBarLargeButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If

    End Sub

    Private Sub ClientTreeList_DoubleClick(sender As Object, e As System.EventArgs) Handles ClientTreeList.DoubleClick
        If bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                EditCompany()
            Catch ex As Exception
                MessageBox.Show($"ClientTreeList_DoubleClick: {ex.Message}")
            Finally
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    Private Sub ExportExcelBarLargeButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Exportando a Excel. Espere un momento por favor...")
                ' Exports the tree control itself, so the rows exported follow the tree's current
                ' view.
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(ClientTreeList)
            Catch ex As Exception
                MessageBox.Show($"ExportExcelBarLargeButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If

    End Sub

    Private Sub ExitBarLargeButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarLargeButtonItem.ItemClick
        ' Goes through FormClosing, so the unsaved-changes prompt still applies.
        Me.Close()
    End Sub

    '======================================================================================
    '   FUNCIONES DE OBTENCION DE INFORMACIÓN DEL PROGRAMA
    '======================================================================================

#Region "INFORMACIÓN DEL PROGRAMA"

    ''' <summary>
    ''' DoEvents lets the status caption repaint before long work, but it also processes queued
    ''' clicks, which is why the handlers depend on bEnableEvents.
    ''' </summary>
    Private Sub SetProgramMessage(Message As String)
        Me.ProgramMessageBarStaticItem.Caption = Message
        Application.DoEvents()
    End Sub

#End Region


    ''' <summary>
    ''' Post-order recursion: every child's visibility is set first, and a parent stays visible when
    ''' any child is visible or when it matches the filters itself. Example: a parent that fails the
    ''' filters but has one matching child stays visible; a leaf that fails is hidden. Returns False
    ''' for Nothing or on an error, since no other value is assigned then.
    ''' </summary>
    Private Function FilterNode(Node As DevExpress.XtraTreeList.Nodes.TreeListNode) As Boolean
        Try
            If Node IsNot Nothing Then
                If Node.Nodes.Count > 0 Then
                    Dim KeepParentNode As Boolean
                    For Each CurrentNode As DevExpress.XtraTreeList.Nodes.TreeListNode In Node.Nodes
                        Dim KeepNodeAsVisible As Boolean = FilterNode(CurrentNode)

                        ' Once one child is visible the flag stays True, but the loop keeps going
                        ' so every remaining child still gets filtered.
                        If Not KeepParentNode Then
                            '' DETERMINAMOS LA VISIBILIDAD DEL HIJO.
                            KeepParentNode = KeepNodeAsVisible
                        End If
                    Next

                    '' si el valor mantiene la visibilidad del hijo, lo mostramos todo, de lo contrario
                    '' validamos si el nodo padre igual cumpe los requerimientos para ser visible
                    If KeepParentNode Then
                        Node.Visible = True
                    Else
                        '' vemos si el nodo padre ya cumple con los requerimientos de filtrado y esta visible
                        '' en el arbol.
                        If NodeShouldBeDisplayed(Node) Then
                            Node.Visible = True
                        Else
                            Node.Visible = False
                        End If
                    End If
                Else
                    '' ya que el nodo no tiene hijos, validamos si el nodo requiere ser visible
                    Node.Visible = NodeShouldBeDisplayed(Node)
                End If

                Return Node.Visible
            End If
        Catch ex As Exception
            MessageBox.Show($"FilterNode: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' A node passes only if every non-empty filter box is found, case-insensitively and trimmed,
    ''' inside the matching column's display text; empty boxes are ignored. Example: name "acme" and
    ''' RFC "X1" require both substrings. An error leaves the default False.
    ''' </summary>
    Private Function NodeShouldBeDisplayed(Node As DevExpress.XtraTreeList.Nodes.TreeListNode) As Boolean
        Try
            If Not String.IsNullOrEmpty(NombreComercialBarEditItem.EditValue) Then
                If Not InStr(Node.GetDisplayText(DescriptionTreeListColumn).Trim.ToUpper,
                             NombreComercialBarEditItem.EditValue.ToString.Trim.ToUpper) > 0 Then Return False
            End If

            If Not String.IsNullOrEmpty(ClaveBarEditItem.EditValue) Then
                If Not InStr(Node.GetDisplayText(CodeTreeListColumn).Trim.ToUpper,
                            ClaveBarEditItem.EditValue.ToString.Trim.ToUpper) > 0 Then Return False
            End If

            If Not String.IsNullOrEmpty(EjecutivoBarEditItem.EditValue) Then
                If Not InStr(Node.GetDisplayText(ExecutiveTreeListColumn).Trim.ToUpper,
                           EjecutivoBarEditItem.EditValue.ToString.Trim.ToUpper) > 0 Then Return False
            End If

            If Not String.IsNullOrEmpty(RFCBarEditItem.EditValue) Then
                If Not InStr(Node.GetDisplayText(RFCTreeListColumn).Trim.ToUpper,
                           RFCBarEditItem.EditValue.ToString.Trim.ToUpper) > 0 Then Return False
            End If

            If Not String.IsNullOrEmpty(GiroBarEditItem.EditValue) Then
                If Not InStr(Node.GetDisplayText(GiroTreeListColumn).Trim.ToUpper,
                           GiroBarEditItem.EditValue.ToString.Trim.ToUpper) > 0 Then Return False
            End If

            If Not String.IsNullOrEmpty(EstadoBarEditItem.EditValue) Then
                If Not InStr(Node.GetDisplayText(EstadoTreeListColumn).Trim.ToUpper,
                           EstadoBarEditItem.EditValue.ToString.Trim.ToUpper) > 0 Then Return False
            End If

            ' Reached only when no filled-in box rejected the node.
            Return True

        Catch ex As Exception
            MessageBox.Show($"NodeShouldBeDisplayed: {ex.Message}")
        End Try
    End Function

    Private Sub EditCompany()
        Try
            SetProgramMessage("Obteniendo los datos de la empresa...")

            ' Reads the DataRowView bound to the focused node.
            Dim gRowView As DataRowView = ClientTreeList.GetDataRecordByNode(ClientTreeList.FocusedNode)
            If gRowView IsNot Nothing AndAlso Not IsDBNull(gRowView.Item("id")) Then
                ' Rows with a blank code are skipped; the synthetic root has only id, parentid and
                ' description set, so its code is DBNull, converts to an empty string and cannot
                ' be opened.
                If gRowView.Item(Me.CodeTreeListColumn.FieldName).ToString.Trim <> "" Then
                    Dim CurrentId As Integer = gRowView.Item("id")
                    ' The integer id of the focused row is what is passed to the edit form.
                    CRM.MenuOptions.PerformClientEditForm(CurrentId)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show($"EditCompany: {ex.Message}")
        Finally
            SetProgramMessage("")
        End Try
    End Sub

End Class
