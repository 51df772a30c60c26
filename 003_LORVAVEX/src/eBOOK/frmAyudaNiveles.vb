' Lets the user pick accounts from a tree whose levels come from Niveles: rows with TIPO =
' 'NIVEL', in ORDEN order, each name a data column (COLUMNA) and an optional description column
' (COL_DESCRI). On load the first level is queried from the table named by TablaDatos.
' Double-clicking a childless node queries the next level, filtered by the node's Tag, a
' pipe-joined path such as "100|20". getNodosPadre and getNodosdelPadre can instead build the
' whole tree, plus an indented grid, from the in-memory Catalogo. Callers set Niveles, Catalogo
' and TablaDatos before load, and read Cuenta/DescCuenta or the Selected arrays after close.
Imports LORVAVEX.EVRERA.DataAccess
Imports DevExpress.XtraBars

Namespace eBOOK
Public Class frmAyudaNiveles
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm


    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' True from the constructor until the Load handler's Finally block, so the tree is built by
    ''' the first Load only.
    ''' </summary>
    Private Inicio_ As Boolean
    ''' <summary>
    ''' Re-entry guard for the double-click handler. getNodosHijos calls Application.DoEvents, so a
    ''' second double-click could otherwise start a nested load while the first is still querying.
    ''' </summary>
    Private bContinua As Boolean = True

    ''' <summary>
    ''' Grid source with two string columns: COLUMNA holds the indented display text and NIVELACUM
    ''' holds the pipe-joined path. Only getNodosPadre creates it, and CargaColumnStyle and the
    ''' search box do nothing while it is Nothing.
    ''' </summary>
    Private dtSource As DataTable
    Private dgTS As DataGridTableStyle
    ''' <summary>
    ''' Running total of rows added to dtSource, shown in lblRegistros. It is shared across the
    ''' recursive getNodosdelPadre calls, so it counts rows at every level.
    ''' </summary>
    Private Contador As Integer

    ''' <summary>
    ''' Number of checked nodes found by the last transverseTree. It is reset to 0 by
    ''' SelectDesAllTree and QuickSelection, and callers read it after the form closes.
    ''' </summary>
    Public checkedCounter As Integer = 0
    ''' <summary>
    ''' Tags of the checked nodes, in tree pre-order. The array is kept in step with
    ''' SelectedDescriptions, and index k of both refers to the same node.
    ''' </summary>
    Public SelectedAccounts() As String
    Public SelectedDescriptions() As String

    ''' <summary>
    ''' Private copy of the catalog. getNodosdelPadre filters it in memory, and getNodosHijos reads
    ''' only its column data types from it.
    ''' </summary>
    Private dtCatalogo_ As DataTable
    ''' <summary>
    ''' Private copy of the level definitions. Each 'NIVEL' row supplies COLUMNA, COL_DESCRI and
    ''' ORDEN for one tree depth.
    ''' </summary>
    Private dtNiveles_ As DataTable
    ''' <summary>
    ''' Result path of the highlighted node, or the memory number from QuickSelection.
    ''' </summary>
    Private Cuenta_ As String
    Private DescCuenta_ As String
    ''' <summary>
    ''' Name of the database table that is pasted directly into the SQL built by getNodosPadre2 and
    ''' getNodosHijos.
    ''' </summary>
    Private TablaDatos_ As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.Inicio_ = True
    End Sub

    Public Property Catalogo() As DataTable
        Get
            Return Me.dtCatalogo_
        End Get
        Set(ByVal Value As DataTable)
            ' Stores a copy, so later changes to the caller's table do not reach the form. A
            ' Nothing value throws here.
            Me.dtCatalogo_ = Value.Copy
        End Set
    End Property

    Public Property Niveles() As DataTable
        Get
            Return Me.dtNiveles_
        End Get
        Set(ByVal Value As DataTable)
            ' Stored as a copy like Catalogo. It must be set before Load, because getNodosPadre2
            ' skips building when it is Nothing or empty.
            Me.dtNiveles_ = Value.Copy
        End Set
    End Property

    Public Property Cuenta() As String
        Get
            Return Me.Cuenta_
        End Get
        Set(ByVal Value As String)
            Me.Cuenta_ = Value
        End Set
    End Property

    Public Property DescCuenta() As String
        Get
            Return Me.DescCuenta_
        End Get
        Set(ByVal Value As String)
            Me.DescCuenta_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only: the form reads it internally as a table name for its queries.
    ''' </summary>
    Public WriteOnly Property TablaDatos() As String
        Set(ByVal Value As String)
            Me.TablaDatos_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Checks every root node and the descendants of expanded nodes only; see SelectDesAllTree.
    ''' </summary>
    Private Sub SelectAllBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SelectAllBarButtonItem.ItemClick
        Me.SelectDesAllTree(True)

    End Sub

    Private Sub deselectBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles deselectBarButtonItem.ItemClick
        Me.SelectDesAllTree(False)
    End Sub

    ''' <summary>
    ''' transverseTree runs first so the checked selections are always gathered, even when the
    ''' highlighted node is what gets returned. A highlighted node wins and its Tag and Text, copied
    ''' into txtSeleccion by AfterSelect, become Cuenta and DescCuenta. With nothing highlighted the
    ''' form closes only if at least one node is checked; otherwise the user is asked to choose.
    ''' </summary>
    Private Sub SelectBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SelectBarButtonItem.ItemClick
        Me.transverseTree()
        If Not Me.tvNiveles.SelectedNode Is Nothing Then
            Me.Cuenta_ = Me.txtSeleccion.Tag().ToString.Trim()
            Me.DescCuenta_ = Me.txtSeleccion.Text.Trim
            Me.Close()
        Else
            If Me.checkedCounter > 0 Then
                Me.Close()
            Else
                MessageBox.Show("Por favor seleccione una cuenta.")
            End If

        End If
    End Sub


    Private Sub frmAyudaNiveles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Builds only on the first Load of this instance; Inicio_ is cleared in Finally
            ' whether or not building succeeded.
            If Me.Inicio_ Then

                Me.FormNameBarStaticItem.Caption = Me.Name

                Me.lblEstatus.Visible = True
                ' Lets the status label paint before the blocking database query starts.
                Application.DoEvents()
                ' Selection is disabled while the tree is built, so the user cannot return a
                ' half-built tree.
                Me.SelectBarButtonItem.Enabled = False
                Me.getNodosPadre2()

                ' Needs dtSource, which getNodosPadre2 does not create, so the grid is only styled
                ' when getNodosPadre has already run.
                Me.CargaColumnStyle()

                Me.SelectBarButtonItem.Enabled = True
                ' Starts with every node unchecked and the Selected arrays reset.
                SelectDesAllTree(False)
            End If
        Catch ex As System.Exception
            MessageBox.Show("Error en la función frmAyudaNiveles_Activated(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Inicio_ = False
            Me.lblEstatus.Visible = False
            Application.DoEvents()
        End Try

    End Sub
    ''' <summary>
    ''' Copies the highlighted node's path (Tag) and caption into txtSeleccion, where the Select
    ''' button reads them back.
    ''' </summary>
    Private Sub tvNiveles_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvNiveles.AfterSelect
        Try
            If Not Me.tvNiveles.SelectedNode Is Nothing Then
                Me.txtSeleccion.Tag = Me.tvNiveles.SelectedNode.Tag()
                Me.txtSeleccion.Text = Me.tvNiveles.SelectedNode.Text


            End If

        Catch ex As System.Exception
            MessageBox.Show("Error en la función tvNiveles_Click(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        ' Matches the text anywhere inside COLUMNA, the indented display text. Does nothing
        ' until dtSource exists.
        If Me.dtSource Is Nothing Then Exit Sub
        ' Single quotes are doubled so a typed apostrophe stays inside the LIKE literal. For
        ' example, O'Br becomes COLUMNA LIKE '%O''Br%'.
        Me.dtSource.DefaultView.RowFilter = "COLUMNA LIKE '%" & sender.Text.Trim.Replace("'", "''") & "%'"
    End Sub

    ''' <summary>
    ''' Keeps the grid row highlighted and shows that row's column 1, NIVELACUM, in txtSeleccion.
    ''' This means the grid puts the pipe path in the text box, while a tree selection puts the
    ''' caption there.
    ''' </summary>
    Private Sub dtgNiveles_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgNiveles.CurrentCellChanged
        If Me.dtSource.Rows.Count > 0 Then
            If IsNumeric(Me.dtgNiveles.CurrentRowIndex()) Then
                If Me.dtgNiveles.CurrentRowIndex() >= 0 Then
                    Me.dtgNiveles.Select(Me.dtgNiveles.CurrentRowIndex())
                    If Me.dtSource.Columns.Count > 0 Then
                        Me.txtSeleccion.Text = Me.dtgNiveles.Item(Me.dtgNiveles.CurrentRowIndex(), 1)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Children load lazily. A node with no child nodes gets its next level from the database. A
    ''' node that already has children is just expanded. A node whose query returned nothing stays
    ''' childless and queries again on the next double-click.
    ''' </summary>
    Private Sub tvNiveles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvNiveles.DoubleClick
        If Me.bContinua Then
            Try
                With Me.tvNiveles
                    If Not .SelectedNode Is Nothing Then
                        Me.bContinua = False
                        If .SelectedNode.GetNodeCount(False) = 0 Then
                            ' The node's Tag is its path, for example "100|20", which
                            ' getNodosHijos turns into its WHERE clause.
                            getNodosHijos(.SelectedNode.Tag, .SelectedNode)
                        Else
                            .SelectedNode.Expand()
                        End If

                    End If
                End With
            Catch ex As Exception
                MessageBox.Show("Error en la función tvNiveles_DoubleClick(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Removes the first child once for each child counted beforehand. Removing from index 0 avoids
    ''' skipping nodes as the collection shrinks.
    ''' </summary>
    Private Sub deleteChildNodes(ByVal node As TreeNode)
        Try
            Dim count, i As Integer
            count = node.GetNodeCount(False)
            For i = 1 To count
                node.Nodes.Item(0).Remove()
            Next
        Catch ex As Exception
            MessageBox.Show("Error en la funcion deleteChildNodes: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the whole tree and the grid from the in-memory catalog, and only once, because it
    ''' does nothing if dtSource already exists. The catalog is sorted on the first level's column
    ''' and valAnterior drops consecutive repeats, so each distinct non-null value becomes one root
    ''' node and one grid row. Each root then calls getNodosdelPadre for level 2, passing the first
    ''' column name and the root value as the starting path. Afterwards the first root node is
    ''' highlighted.
    ''' </summary>
    Public Sub getNodosPadre()
        Dim RowsNivelesSelected() As DataRow
        Dim ColumnaName As String
        Dim RowsPadresCatalogo() As DataRow
        Dim RowPadrecatalogo As DataRow
        Dim valAnterior As Object = Nothing
        Dim NodoPadre As TreeNode
        Dim NewRowDtNivArb As DataRow
        Dim RowsHijosNivel() As DataRow

        Try
            If Me.dtSource Is Nothing Then
                With Me
                    .Cursor = Cursors.WaitCursor
                    .lblEstatus.Text = "Generando el catalogo..." & vbCrLf & "Este proceso puede tomar unos minutos, se realiza una sola vez."
                    .lblEstatus.Visible = True
                    .PictureBox2.Visible = True
                    .lblRegistros.Visible = True
                    Application.DoEvents()


                End With

                ' The table name SourceGrid must match the table style's MappingName set in
                ' CargaColumnStyle, or the grid ignores the style.
                Me.dtSource = New DataTable("SourceGrid")
                Me.dtSource.Columns.Add("COLUMNA", GetType(String))

                Me.dtSource.Columns.Add("NIVELACUM", GetType(String))
                'Configuramos el primer Nivel
                RowsNivelesSelected = Me.dtNiveles_.Select("TIPO = 'NIVEL'", "ORDEN")
                If RowsNivelesSelected.Length > 0 Then
                    ColumnaName = RowsNivelesSelected(0).Item("COLUMNA").ToString.Trim
                    Dim columnaDescri As String = RowsNivelesSelected(0).Item("COL_DESCRI").ToString.Trim
                    If Not Me.dtCatalogo_ Is Nothing Then

                        ' An empty filter keeps every row; sorting on the root column puts equal
                        ' values next to each other, which is what lets the valAnterior comparison
                        ' drop repeats.
                        RowsPadresCatalogo = Me.dtCatalogo_.Select("", ColumnaName)
                        For Each RowPadrecatalogo In RowsPadresCatalogo
                            If Not IsDBNull(RowPadrecatalogo.Item(ColumnaName)) Then
                                ' The first non-null value has no predecessor and is handled in
                                ' the Else branch. Both branches build the same root node and grid
                                ' row.
                                If Not valAnterior Is Nothing Then
                                    If valAnterior <> RowPadrecatalogo.Item(ColumnaName) Then


                                        valAnterior = RowPadrecatalogo.Item(ColumnaName & "")
                                        NodoPadre = New TreeNode

                                        Dim textoNodo As String

                                        If columnaDescri.Trim <> String.Empty Then
                                            textoNodo = RowPadrecatalogo.Item(ColumnaName).ToString.Trim + " " + RowPadrecatalogo.Item(columnaDescri).ToString.Trim
                                        Else
                                            textoNodo = RowPadrecatalogo.Item(ColumnaName).ToString.Trim

                                        End If

                                        NodoPadre.Text = textoNodo
                                        ' The root's Tag is its bare value, which is the first
                                        ' segment of every path built below it.
                                        NodoPadre.Tag = RowPadrecatalogo.Item(ColumnaName).ToString.Trim
                                        Me.tvNiveles.Nodes.Add(NodoPadre)

                                        NewRowDtNivArb = Me.dtSource.NewRow()

                                        If columnaDescri.Trim <> String.Empty Then
                                            NewRowDtNivArb.Item("COLUMNA") = RowPadrecatalogo.Item(ColumnaName).ToString.Trim + " " + RowPadrecatalogo.Item(columnaDescri).ToString.Trim

                                        Else
                                            NewRowDtNivArb.Item("COLUMNA") = RowPadrecatalogo.Item(ColumnaName).ToString.Trim

                                        End If

                                        ' Root rows carry no indentation in COLUMNA, while child
                                        ' rows are indented with Space(Nivel * 20).
                                        NewRowDtNivArb.Item("NIVELACUM") = RowPadrecatalogo.Item(ColumnaName).ToString.Trim
                                        Me.dtSource.Rows.Add(NewRowDtNivArb)
                                        Me.Contador += 1
                                        Me.lblRegistros.Text = Me.Contador & " Cuentas"
                                        ' Refreshes the running count label during a build that
                                        ' can take a long time.
                                        Application.DoEvents()

                                        'Obtenemos los datos del Nivel 2
                                        RowsHijosNivel = Me.dtNiveles_.Select("TIPO = 'NIVEL' AND ORDEN = 2")
                                        If RowsHijosNivel.Length > 0 Then
                                            'llamamos la funcion recursiva para obtener los elementos de este nivel, es decir los hijos
                                            getNodosdelPadre(RowsHijosNivel(0), 2, ColumnaName, RowPadrecatalogo.Item(ColumnaName).ToString.Trim, NodoPadre)
                                        End If 'If RowsHijosNivel.Length > 0 Then
                                    End If 'If valAnterior <> RowPadrecatalogo.Item(ColumnaName) Then
                                Else
                                    'El Valor es el primero
                                    valAnterior = RowPadrecatalogo.Item(ColumnaName & "")
                                    NodoPadre = New TreeNode


                                    Dim textoNodo As String

                                    If columnaDescri.Trim <> String.Empty Then
                                        textoNodo = RowPadrecatalogo.Item(ColumnaName).ToString.Trim + " " + RowPadrecatalogo.Item(columnaDescri).ToString.Trim

                                    Else
                                        textoNodo = RowPadrecatalogo.Item(ColumnaName).ToString.Trim

                                    End If

                                    NodoPadre.Text = textoNodo
                                    NodoPadre.Tag = RowPadrecatalogo.Item(ColumnaName).ToString.Trim
                                    Me.tvNiveles.Nodes.Add(NodoPadre)

                                    NewRowDtNivArb = Me.dtSource.NewRow()

                                    If columnaDescri.Trim <> String.Empty Then
                                        NewRowDtNivArb.Item("COLUMNA") = RowPadrecatalogo.Item(ColumnaName).ToString.Trim + " " + RowPadrecatalogo.Item(columnaDescri).ToString.Trim

                                    Else
                                        NewRowDtNivArb.Item("COLUMNA") = RowPadrecatalogo.Item(ColumnaName).ToString.Trim

                                    End If

                                    NewRowDtNivArb.Item("NIVELACUM") = RowPadrecatalogo.Item(ColumnaName).ToString.Trim
                                    Me.dtSource.Rows.Add(NewRowDtNivArb)
                                    Me.Contador += 1
                                    Me.lblRegistros.Text = Me.Contador & " Cuentas"
                                    Application.DoEvents()

                                    'Obtenemos los datos del Nivel 2
                                    RowsHijosNivel = Me.dtNiveles_.Select("TIPO = 'NIVEL' AND ORDEN = 2")
                                    If RowsHijosNivel.Length > 0 Then
                                        'llamamos la funcion recursiva para obtener los elementos de este nivel, es decir los hijos
                                        getNodosdelPadre(RowsHijosNivel(0), 2, ColumnaName, RowPadrecatalogo.Item(ColumnaName).ToString.Trim, NodoPadre)
                                    End If

                                End If 'If Not valAnterior Is Nothing Then
                            End If
                        Next
                    End If 'If Not Me.dtCatalogo_ Is Nothing Then

                End If 'If RowsNivelesSelected.Length > 0 Then
                If Me.tvNiveles.GetNodeCount(False) > 0 Then
                    ' TopNode is the first visible node, which is the first root right after
                    ' building.
                    Me.tvNiveles.SelectedNode = Me.tvNiveles.TopNode
                End If
            End If 'If Me.dtSource Is Nothing Then


        Catch ex As System.Exception
            MessageBox.Show("Error en la función GetNodosPadre(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs even after an error, so the wait cursor and busy indicators never stay on.
            Me.lblEstatus.Visible = False
            Application.DoEvents()
            Me.PictureBox2.Visible = False
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Fills only the root level, straight from the database. GROUP BY on the first level's column,
    ''' and its description column when COL_DESCRI is set, yields one row per distinct value or
    ''' value-and-description pair, already ordered. Each row becomes a root node whose Tag is the
    ''' trimmed value. A NULL group gives an empty Tag, which getNodosHijos ignores.
    ''' </summary>
    Private Sub getNodosPadre2()
        Dim RowsNivelesSelected() As DataRow
        Dim dtPadres As DataTable
        Dim RowPadre As DataRow
        Dim NodoPadre As TreeNode
        Dim ColumnaName As String
        Dim columnaDescri As String
        Dim Sql As String

        Try
            If Not Me.dtNiveles_ Is Nothing AndAlso Me.dtNiveles_.Rows.Count > 0 Then

                'Configuramos el primer Nivel
                RowsNivelesSelected = Me.dtNiveles_.Select("TIPO = 'NIVEL'", "ORDEN")
                If RowsNivelesSelected.Length > 0 Then
                    ColumnaName = RowsNivelesSelected(0).Item("COLUMNA").ToString.Trim
                    columnaDescri = RowsNivelesSelected(0).Item("COL_DESCRI").ToString.Trim
                    ' Example with COLUMNA = CTA, COL_DESCRI = DESCR, and TablaDatos = T: SELECT
                    ' CTA, DESCR FROM T GROUP BY CTA, DESCR ORDER BY CTA.
                    Sql = IIf(columnaDescri <> String.Empty, _
                                    "SELECT " & ColumnaName & ", " & columnaDescri & " FROM " & Me.TablaDatos_ & _
                                    " GROUP BY " & ColumnaName & ", " & columnaDescri & " ORDER BY " & ColumnaName,
                                    "SELECT " & ColumnaName & " FROM " & Me.TablaDatos_ & _
                                    " GROUP BY " & ColumnaName & " ORDER BY " & ColumnaName)

                    ' Configuracion.daConfig is given the SQL through SetDataAdapter_, and its
                    ' DataAdapter then fills the local table; getNodosHijos uses the same pair.
                    Configuracion.daConfig.SetDataAdapter_(Sql)
                    dtPadres = New DataTable("Padres")
                    Configuracion.daConfig.DataAdapter.Fill(dtPadres)

                    If dtPadres.Rows.Count > 0 Then
                        For Each RowPadre In dtPadres.Rows
                            NodoPadre = New TreeNode

                            Dim textoNodo As String
                            If columnaDescri.Trim <> String.Empty Then
                                textoNodo = RowPadre.Item(ColumnaName).ToString.Trim + " " + RowPadre.Item(columnaDescri).ToString.Trim
                            Else
                                textoNodo = RowPadre.Item(ColumnaName).ToString.Trim
                            End If

                            NodoPadre.Text = textoNodo
                            NodoPadre.Tag = RowPadre.Item(ColumnaName).ToString.Trim
                            Me.tvNiveles.Nodes.Add(NodoPadre)
                        Next
                    End If

                End If 'If RowsNivelesSelected.Length > 0 Then

            End If 'If Not Me.dtNiveles_ Is Nothing AndAlso Me.dtNiveles_.Rows.Count > 0 Then

        Catch ex As Exception
            MessageBox.Show("Error en la función getNodosPadre2(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Adds one child node and one indented grid row per distinct value of this level under
    ''' NodoPadre, then recurses to the level whose ORDEN is Nivel + 1. Recursion stops when no such
    ''' level exists. columnasAcum holds comma-joined column names and valAcum holds pipe-joined
    ''' values for the path down to NodoPadre. Both must list the same number of items, or the
    ''' method returns without adding anything.
    ''' </summary>
    Private Sub getNodosdelPadre(ByVal RowNivel As DataRow, ByVal Nivel As Integer, ByVal columnasAcum As String, ByVal valAcum As String, ByVal NodoPadre As TreeNode)
        Dim ColumnaName As String
        Dim RowsHijosCatalogo() As DataRow
        Dim arrColumnasAcum() As String
        Dim arrValAcum() As String
        Dim SqlFiltro As String = ""
        Dim valAnterior As Object = Nothing
        Dim NodoHijo As New TreeNode
        Dim i As Integer

        Try
            ColumnaName = RowNivel.Item("COLUMNA").ToString.Trim
            Dim columnaDescri As String = RowNivel.Item("COL_DESCRI").ToString.Trim


            arrColumnasAcum = Split(columnasAcum, ",")
            arrValAcum = Split(valAcum, "|")
            ' Builds a filter for DataTable.Select from each column and value pair. String and
            ' DateTime columns get quoted values and all others get bare values. For example,
            ' "CTA,SUB" with "100|20", where SUB is numeric, gives CTA = '100' AND SUB = 20 AND.
            If arrColumnasAcum.Length = arrValAcum.Length Then
                For i = 0 To arrColumnasAcum.Length - 1
                    'Obtenemos el tipo de dato
                    Dim dataType As String = Me.dtCatalogo_.Columns(arrColumnasAcum(i).Trim()).DataType.ToString.Trim
                    If dataType = "System.String" Or dataType = "System.DateTime" Then
                        SqlFiltro &= arrColumnasAcum(i) & " = '" & arrValAcum(i) & "' AND "
                    Else
                        SqlFiltro &= arrColumnasAcum(i) & " = " & arrValAcum(i) & " AND "
                    End If
                Next
            Else
                'El numero de criterios y niveles, no coinciden
                Exit Sub
            End If
            ' Drops the trailing " AND ", which is 5 characters. For example, "CTA = '100' AND "
            ' becomes "CTA = '100'".
            SqlFiltro = Mid(SqlFiltro, 1, SqlFiltro.Length - 5)

            'Existe informacion de este nivel, filtramos el catalogo
            Dim RowsHijosCatalogo_ As DataRow() = Me.dtCatalogo_.Select(SqlFiltro, columnasAcum & "," & ColumnaName)
            For Each hijoCatRow As DataRow In RowsHijosCatalogo_
                If Not IsDBNull(hijoCatRow.Item(ColumnaName)) Then
                    If Not valAnterior Is Nothing Then
                        If valAnterior <> hijoCatRow.Item(ColumnaName) Then


                            valAnterior = hijoCatRow.Item(ColumnaName)


                            NodoHijo = New TreeNode

                            Dim textoNodo As String

                            If columnaDescri.Trim <> String.Empty Then
                                textoNodo = hijoCatRow.Item(ColumnaName).ToString.Trim + " " + hijoCatRow.Item(columnaDescri).ToString.Trim

                            Else
                                textoNodo = hijoCatRow.Item(ColumnaName).ToString.Trim

                            End If

                            NodoHijo.Text = textoNodo
                            ' The child path extends the parent's, for example "100" becomes
                            ' "100|20". This is the same format that getNodosHijos returns in
                            ' VALUEMEMBER and that NIVELACUM stores.
                            NodoHijo.Tag = valAcum & "|" & hijoCatRow.Item(ColumnaName).ToString.Trim
                            NodoPadre.Nodes.Add(NodoHijo)


                            Dim newRowDtVir As DataRow
                            newRowDtVir = dtSource.NewRow()

                            If columnaDescri.Trim <> String.Empty Then
                                ' Indentation grows with depth: 40 spaces at level 2 and 60 at
                                ' level 3. This makes the flat grid read like the tree, and rows
                                ' are added in tree pre-order.
                                newRowDtVir.Item("COLUMNA") = Space(Nivel * 20) + hijoCatRow.Item(ColumnaName).ToString.Trim + " " + hijoCatRow.Item(columnaDescri).ToString.Trim

                            Else
                                newRowDtVir.Item("COLUMNA") = Space(Nivel * 20) + hijoCatRow.Item(ColumnaName).ToString.Trim

                            End If

                            newRowDtVir.Item("NIVELACUM") = valAcum & "|" & hijoCatRow.Item(ColumnaName).ToString.Trim
                            dtSource.Rows.Add(newRowDtVir)
                            Me.Contador += 1
                            Me.lblRegistros.Text = Me.Contador & " Cuentas"
                            Application.DoEvents()

                            'Obtenemos los datos del siguiente nivel
                            RowsHijosCatalogo = Me.dtNiveles_.Select("TIPO = 'NIVEL' AND ORDEN = " & Nivel + 1)
                            If RowsHijosCatalogo.Length > 0 Then
                                'Llamamos a la funcion recursiva para obtener los datos de este nivel
                                getNodosdelPadre(RowsHijosCatalogo(0), Nivel + 1, columnasAcum & "," & ColumnaName, valAcum & "|" & hijoCatRow.Item(ColumnaName).ToString.Trim, NodoHijo)
                            End If

                        End If

                    Else

                        ' The first non-null value of this level; it builds the same node and row
                        ' as the branch above.
                        valAnterior = hijoCatRow.Item(ColumnaName)


                        NodoHijo = New TreeNode


                        Dim textoNodo As String

                        If columnaDescri.Trim <> String.Empty Then
                            textoNodo = hijoCatRow.Item(ColumnaName).ToString.Trim + " " + hijoCatRow.Item(columnaDescri).ToString.Trim

                        Else
                            textoNodo = hijoCatRow.Item(ColumnaName).ToString.Trim

                        End If

                        NodoHijo.Text = textoNodo
                        NodoHijo.Tag = valAcum & "|" & hijoCatRow.Item(ColumnaName).ToString.Trim
                        NodoPadre.Nodes.Add(NodoHijo)


                        Dim newRowDtVir As DataRow
                        newRowDtVir = dtSource.NewRow()

                        If columnaDescri.Trim <> String.Empty Then
                            newRowDtVir.Item("COLUMNA") = Space(Nivel * 20) + hijoCatRow.Item(ColumnaName).ToString.Trim + " " + hijoCatRow.Item(columnaDescri).ToString.Trim

                        Else
                            newRowDtVir.Item("COLUMNA") = Space(Nivel * 20) + hijoCatRow.Item(ColumnaName).ToString.Trim

                        End If

                        newRowDtVir.Item("NIVELACUM") = valAcum & "|" & hijoCatRow.Item(ColumnaName).ToString.Trim
                        dtSource.Rows.Add(newRowDtVir)
                        Me.Contador += 1
                        Me.lblRegistros.Text = Me.Contador & " Cuentas"
                        Application.DoEvents()

                        'Obtenemos los datos del siguiente nivel
                        RowsHijosCatalogo = Me.dtNiveles_.Select("TIPO = 'NIVEL' AND ORDEN = " & Nivel + 1)
                        If RowsHijosCatalogo.Length > 0 Then
                            'Llamamos a la funcion recursiva para obtener los datos de este nivel
                            getNodosdelPadre(RowsHijosCatalogo(0), Nivel + 1, columnasAcum & "," & ColumnaName, valAcum & "|" & hijoCatRow.Item(ColumnaName).ToString.Trim, NodoHijo)
                        End If

                    End If 'If Not valAnterior Is Nothing Then
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Error en la función getNodosdelPadre(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up a read-only table style for dtSource. COLUMNA fills the grid width, and NIVELACUM
    ''' gets width 0, so it stays in column 1 for the current-cell handler but is not shown. The
    ''' grid is then bound to dtSource.DefaultView, which the search box filters.
    ''' </summary>
    Private Sub CargaColumnStyle()
        Dim dgTCS As DataGridColumnStyle

        Try

            If Not Me.dtSource Is Nothing Then
                Me.lblEstatus.Text = "Obteniendo el estilo..."
                Application.DoEvents()

                Me.dgTS = New DataGridTableStyle
                Me.dgTS.MappingName = Me.dtSource.TableName.Trim()

                Me.dgTS.HeaderBackColor = Color.Navy
                Me.dgTS.HeaderForeColor = Color.White

                Me.dgTS.ReadOnly = True

                Me.dtgNiveles.TableStyles.Clear()
                Me.dtgNiveles.TableStyles.Add(Me.dgTS)

                dgTCS = New DataGridTextBoxColumn
                CType(dgTCS, DataGridTextBoxColumn).HeaderText = "COLUMNA"
                CType(dgTCS, DataGridTextBoxColumn).MappingName = "COLUMNA"
                CType(dgTCS, DataGridTextBoxColumn).NullText = ""
                ' Subtracting the row header and 5 pixels of margin makes the column fit inside
                ' the visible grid; CalculaWidthbyPorcentaje keeps it at least 60 pixels wide.
                CType(dgTCS, DataGridTextBoxColumn).Width = CalculaWidthbyPorcentaje(100, Me.dtgNiveles.Width - Me.dtgNiveles.RowHeaderWidth - 5)
                CType(dgTCS, DataGridTextBoxColumn).TextBox.MaxLength = 300
                Me.dgTS.GridColumnStyles.Add(dgTCS)


                'Nivel Actual
                dgTCS = New DataGridTextBoxColumn
                CType(dgTCS, DataGridTextBoxColumn).HeaderText = "NIVELACUM"
                CType(dgTCS, DataGridTextBoxColumn).MappingName = "NIVELACUM"
                CType(dgTCS, DataGridTextBoxColumn).NullText = ""
                CType(dgTCS, DataGridTextBoxColumn).Width = 0
                CType(dgTCS, DataGridTextBoxColumn).ReadOnly = True
                CType(dgTCS, DataGridTextBoxColumn).TextBox.MaxLength = 0

                Me.dgTS.GridColumnStyles.Add(dgTCS)

                Me.dtgNiveles.DataSource = Me.dtSource.DefaultView()

            End If
        Catch ex As Exception
            MessageBox.Show("Error en la funcion CargaColumnStyle(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the given percentage of WidthTotal, at least 60. For example, 100% of 480 gives 480,
    ''' while 100% of 40 gives 60. The Double result is converted to Integer on return.
    ''' </summary>
    Private Function CalculaWidthbyPorcentaje(ByVal porcentaje_Deseado As Integer, ByVal WidthTotal As Integer) As Integer
        Dim porcentaje As Double
        Try
            porcentaje = (WidthTotal * porcentaje_Deseado) / 100

            If porcentaje > 60 Then
                CalculaWidthbyPorcentaje = porcentaje
            Else
                CalculaWidthbyPorcentaje = 60
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CalculaWidthbyPorcentaje(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Loads the children of one node from the database. Cuenta is the node's path, for example
    ''' "100|20". Its segment count picks how many level definitions, by ORDEN position, become
    ''' equality conditions, and the next definition names the column to list. An empty path, a path
    ''' with no deeper level, or a path at least as long as the level list adds nothing.
    ''' </summary>
    Private Sub getNodosHijos(ByVal Cuenta As String, ByVal NodoPadre As TreeNode)
        Dim Niveles() As DataRow
        Dim arrColumnas() As String
        Dim i As Integer
        Dim columnaAcum As String = ""
        Dim dataType As String
        Dim sqlAcum As String = ""
        Dim sqlFiltro As String = ""
        Dim sqlSelect As String = ""
        Dim displayMember As String
        Dim displayValue As String
        Dim sqlDisplayMember As String = ""
        Dim sqlValueMember As String = ""
        Dim sqlCuentas As String
        Dim dtDrillDown As DataTable
        Dim NodeDrillDown As TreeNode
        Dim rowsHijos() As DataRow
        Try

            If Cuenta.Trim <> String.Empty Then

                Me.lblEstatus.Text = "Filtrando información..."
                Application.DoEvents()
                Niveles = Me.dtNiveles_.Select("TIPO = 'NIVEL'", "ORDEN")

                arrColumnas = Split(Cuenta, "|")
                ' The path needs fewer segments than there are levels, so that a next level
                ' remains; a 2-segment path needs at least 3 level rows.
                If arrColumnas.Length > 0 AndAlso Niveles.Length > 0 AndAlso arrColumnas.Length < Niveles.Length Then
                    For i = 0 To arrColumnas.Length - 1
                        'Preparamos las columnas y el where del nodo
                        columnaAcum &= Niveles(i).Item("COLUMNA").ToString.Trim & ","
                        ' Concatenates the path columns with '|' so each result row carries its
                        ' full path. RTRIM and the shared collation keep the values of different
                        ' types joinable.
                        sqlDisplayMember &= "RTRIM(CONVERT(nvarchar(100), " & Niveles(i).Item("COLUMNA").ToString.Trim & ")) COLLATE DATABASE_DEFAULT + '|' + "
                        ' Only the data type is read from the in-memory catalog. Strings and dates
                        ' are quoted with their apostrophes doubled, and other types are written
                        ' bare.
                        dataType = Me.dtCatalogo_.Columns(Niveles(i).Item("COLUMNA").ToString.Trim()).DataType.ToString.Trim
                        If dataType = "System.String" Or dataType = "System.DateTime" Then
                            sqlSelect &= Niveles(i).Item("COLUMNA").ToString.Trim & " = '" & arrColumnas(i).Replace("'", "''") & "' AND "
                        Else
                            sqlSelect &= Niveles(i).Item("COLUMNA").ToString.Trim & " = " & arrColumnas(i) & " AND "
                        End If
                    Next
                    ' Drops the trailing " AND ", as getNodosdelPadre does.
                    sqlSelect = Mid(sqlSelect, 1, sqlSelect.Length - 5)
                Else
                    'El numero de nodos y de criterios seleccionados no coinciden
                    Exit Sub
                End If

                'Obtenemos los datos para DisplayMember y el ValueMember del siguiente nivel
                If i <= Niveles.Length - 1 Then
                    ' The expression built in sqlDisplayMember gains this level's column and is
                    ' aliased VALUEMEMBER. For path "100|20" a row's value reads "100|20|5", the
                    ' child's own path.
                    sqlDisplayMember &= "RTRIM(CONVERT(nvarchar(100), " & Niveles(i).Item("COLUMNA").ToString.Trim & ")) COLLATE DATABASE_DEFAULT AS VALUEMEMBER"
                    columnaAcum &= Niveles(i).Item("COLUMNA").ToString.Trim
                    displayMember = Niveles(i).Item("COLUMNA").ToString.Trim
                    displayValue = Niveles(i).Item("COL_DESCRI").ToString.Trim
                    If displayValue <> "" Then
                        ' The caption is the value and its description joined by two spaces. The
                        ' description column is also added to GROUP BY, so distinct
                        ' value-and-description pairs come back.
                        sqlValueMember &= "RTRIM(CONVERT(nvarchar(100), " & displayMember & ")) COLLATE DATABASE_DEFAULT + '  ' + RTRIM(CONVERT(nvarchar(100), " & displayValue & ")) COLLATE DATABASE_DEFAULT AS DISPLAYMEMBER, "
                        columnaAcum &= ", " & displayValue
                    Else
                        sqlValueMember &= "RTRIM(CONVERT(nvarchar(100), " & displayMember & ")) COLLATE DATABASE_DEFAULT AS DISPLAYMEMBER, "
                    End If
                Else
                    'Estamos en el ultimo nivel
                    Exit Sub
                End If

                Me.lblEstatus.Text = "Obteniendo cuentas..."
                Application.DoEvents()

                ' The final query has this shape: SELECT <caption> AS DISPLAYMEMBER, <path> AS
                ' VALUEMEMBER FROM table WHERE (path conditions) GROUP BY path columns, next
                ' column [, description] ORDER BY next column.
                sqlCuentas = "SELECT " & sqlValueMember & sqlDisplayMember & " FROM " & Me.TablaDatos_ & " WHERE (" & sqlSelect & ")" & " GROUP BY " & columnaAcum & " ORDER BY " & displayMember

                Configuracion.daConfig.SetDataAdapter_(sqlCuentas)
                dtDrillDown = New DataTable("DrillDown")
                Configuracion.daConfig.DataAdapter.Fill(dtDrillDown)

                Me.lblEstatus.Text = "Generando saldos..."
                Application.DoEvents()

                If dtDrillDown.Rows.Count > 0 Then
                    ' The rows are re-sorted by caption text. Captions are strings, so numeric
                    ' codes order as text: "10" comes before "9".
                    rowsHijos = dtDrillDown.Select("", "DISPLAYMEMBER")
                    For i = 0 To rowsHijos.Length - 1
                        NodeDrillDown = New TreeNode
                        NodeDrillDown.Text = rowsHijos(i).Item("DISPLAYMEMBER").ToString.Trim
                        ' Storing the full path as Tag lets a later double-click on this child
                        ' query the level below it.
                        NodeDrillDown.Tag = rowsHijos(i).Item("VALUEMEMBER").ToString.Trim
                        NodoPadre.Nodes.Add(NodeDrillDown)
                    Next
                End If
                NodoPadre.Expand()
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función getNodosHijos(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the checked-selection outputs by walking all nodes, parents before their
    ''' descendants. ReDim to index 0 leaves one empty slot, so with no checks both arrays still
    ''' have length 1 and checkedCounter is 0. Example: checked root A and its checked child A1 give
    ''' {A's Tag, A1's Tag}.
    ''' </summary>
    Private Sub transverseTree()
        'Reset properties
        checkedCounter = 0
        ReDim SelectedAccounts(0)
        ReDim SelectedDescriptions(0)
        Dim i, cnt As Integer
        'Loop through each top level node
        cnt = tvNiveles.GetNodeCount(False)
        For i = 1 To cnt
            'Test for a checked node
            If tvNiveles.Nodes.Item(i - 1).Checked Then
                checkedCounter += 1

                ' Grows each array by one and keeps the earlier entries. SelectedAccounts and
                ' SelectedDescriptions always grow together.
                ReDim Preserve SelectedAccounts(checkedCounter - 1)
                SelectedAccounts(checkedCounter - 1) = tvNiveles.Nodes(i - 1).Tag

                ReDim Preserve SelectedDescriptions(checkedCounter - 1)
                SelectedDescriptions(checkedCounter - 1) = tvNiveles.Nodes(i - 1).Text

            End If
            'Test for any child nodes
            transverseNode(tvNiveles.Nodes(i - 1))
        Next
    End Sub

    ''' <summary>
    ''' Recursive part of transverseTree. It appends each checked child and then walks that child's
    ''' subtree, adding to the same counter and arrays.
    ''' </summary>
    Private Sub transverseNode(ByVal node As TreeNode)
        ' The child count is used as a Boolean, so a leaf (0) ends the recursion.
        If node.GetNodeCount(False) Then
            Dim i, cnt As Integer
            'Create a loop for the number of child nodes
            'that each node has
            cnt = node.GetNodeCount(False)
            For i = 1 To cnt
                If node.Nodes.Item(i - 1).Checked Then
                    checkedCounter += 1

                    ReDim Preserve SelectedAccounts(checkedCounter - 1)
                    SelectedAccounts(checkedCounter - 1) = node.Nodes(i - 1).Tag

                    ReDim Preserve SelectedDescriptions(checkedCounter - 1)
                    SelectedDescriptions(checkedCounter - 1) = node.Nodes(i - 1).Text



                End If
                transverseNode(node.Nodes(i - 1))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets Checked on nodes and resets the checked-selection outputs without rebuilding them.
    ''' Checking stops at collapsed nodes, so their descendants keep their state. Unchecking reaches
    ''' every descendant. Until transverseTree runs again, checkedCounter stays 0.
    ''' </summary>
    Private Sub SelectDesAllTree(ByVal CheckedStatus As Boolean)
        'Reset properties
        checkedCounter = 0
        ReDim SelectedAccounts(0)
        ReDim SelectedDescriptions(0)
        Dim i, cnt As Integer
        'Loop through each top level node
        cnt = tvNiveles.GetNodeCount(False)
        For i = 1 To cnt
            tvNiveles.Nodes.Item(i - 1).Checked = CheckedStatus
            If CheckedStatus Then
                If tvNiveles.Nodes.Item(i - 1).IsExpanded Then
                    SelectDesAllNode(tvNiveles.Nodes(i - 1), CheckedStatus)
                End If
            Else
                SelectDesAllNode(tvNiveles.Nodes(i - 1), CheckedStatus)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recursive part of SelectDesAllTree. It follows the same rule: when checking it descends only
    ''' into expanded children, and when unchecking it descends into all of them.
    ''' </summary>
    Private Sub SelectDesAllNode(ByVal node As TreeNode, ByVal CheckedStatus As Boolean)
        If node.GetNodeCount(False) Then
            Dim i, cnt As Integer
            'Create a loop for the number of child nodes
            'that each node has
            cnt = node.GetNodeCount(False)
            For i = 1 To cnt
                node.Nodes.Item(i - 1).Checked = CheckedStatus
                If CheckedStatus Then
                    If node.Nodes.Item(i - 1).IsExpanded Then
                        SelectDesAllNode(node.Nodes(i - 1), CheckedStatus)
                    End If
                Else
                    SelectDesAllNode(node.Nodes(i - 1), CheckedStatus)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns a memory slot instead of an account. Cuenta becomes the number as text, for example
    ''' "3", and DescCuenta becomes "Memoria 3". checkedCounter is set to 0, so callers see no
    ''' checked accounts.
    ''' </summary>
    Private Sub QuickSelection(ByVal memorySelected As Integer)
        Me.checkedCounter = 0
        Me.Cuenta_ = memorySelected
        Me.DescCuenta_ = "Memoria " & memorySelected
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each of the nine btnMem handlers passes its own number, 1 to 9, to QuickSelection.
    ''' </summary>
    Private Sub btnMem1_Click(sender As Object, e As EventArgs)
        QuickSelection(1)
    End Sub

    Private Sub btnMem2_Click(sender As Object, e As EventArgs)
        QuickSelection(2)
    End Sub

    Private Sub btnMem3_Click(sender As Object, e As EventArgs)
        QuickSelection(3)
    End Sub

    Private Sub btnMem4_Click(sender As Object, e As EventArgs)
        QuickSelection(4)
    End Sub

    Private Sub btnMem5_Click(sender As Object, e As EventArgs)
        QuickSelection(5)
    End Sub

    Private Sub btnMem6_Click(sender As Object, e As EventArgs)
        QuickSelection(6)
    End Sub

    Private Sub btnMem7_Click(sender As Object, e As EventArgs)
        QuickSelection(7)
    End Sub

    Private Sub btnMem8_Click(sender As Object, e As EventArgs)
        QuickSelection(8)
    End Sub

    Private Sub btnMem9_Click(sender As Object, e As EventArgs)
        QuickSelection(9)
    End Sub
End Class
End Namespace
