' Lets the user browse a multi-level account catalog as a checkable tree and hands back the chosen
' accounts. Niveles defines the levels: its rows with TIPO 'NIVEL', sorted by ORDEN, each name a
' value column (COLUMNA) and an optional description column (COL_DESCRI). On first activation only
' the top level is read from the TablaDatos table by SQL, and double-clicking a leaf queries the
' next level on demand. Each node's Tag carries the pipe-separated path of level values from the
' root. A separate full build reads the in-memory Catalogo instead, filling the tree and a flat,
' indented grid source that the search box filters. On accept, checked nodes are gathered into
' SelectedAccounts and SelectedDescriptions, while Cuenta and DescCuenta hold the highlighted node
' or a memory slot.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports DevExpress.XtraBars

Namespace eBook.Forms
Public Class xEBC330011

#Region "Constructor"

    ''' <summary>
    ''' Setting Inicio_ here makes the first Activated event load the top level exactly once.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Inicio_ = True

    End Sub

#End Region

#Region "Declaraciones"

    ''' <summary>
    ''' True only from construction until the first Activated handler finishes. Activated fires
    ''' again each time the form regains focus, so this flag keeps the top-level query and grid
    ''' setup to one run.
    ''' </summary>
    Private Inicio_ As Boolean
    ''' <summary>
    ''' Re-entry guard for the double-click handler. It is cleared while a node's children load and
    ''' restored in Finally, so a second double-click that Application.DoEvents processes during the
    ''' query is ignored.
    ''' </summary>
    Private bContinua As Boolean = True
    ''' <summary>
    ''' Flat list built only by getNodosPadre. COLUMNA holds the display label indented by level,
    ''' and NIVELACUM holds the same pipe path as the node Tag. It stays Nothing until then, and
    ''' getNodosPadre, CargaColumnStyle and the search box all test that before acting.
    ''' </summary>
    Private dtSource As DataTable
    Private dgTS As DataGridTableStyle
    ''' <summary>
    ''' Running count of rows added during the full build, shown in lblRegistros; nothing resets it.
    ''' </summary>
    Private Contador As Integer
    ''' <summary>
    ''' Shared data access object for both queries. Each query first hands its SQL to
    ''' SetDataAdapter_ and then fills a new DataTable through DataAdapter, so those two calls must
    ''' stay in that order.
    ''' </summary>
    Dim daConfig As New CLS_DATA(CONFIG.SystemConnectionString)
    ''' <summary>
    ''' Number of valid entries in SelectedAccounts and SelectedDescriptions. The arrays are
    ''' re-dimensioned to one element on every reset, so they have length 1 even when nothing is
    ''' checked; read this counter, not the array length.
    ''' </summary>
    Public checkedCounter As Integer = 0
    Public SelectedAccounts() As String
    Public SelectedDescriptions() As String

#End Region

#Region " Propiedades "

    Private dtCatalogo_ As DataTable
    Public Property Catalogo() As DataTable
        Get
            Return Me.dtCatalogo_
        End Get
        Set(ByVal value As DataTable)
            ' Stores a copy, so later edits to the caller's table are not seen here. Passing
            ' Nothing throws on Copy. The catalog must be set before any double-click expansion,
            ' because getNodosHijos reads its column types.
            Me.dtCatalogo_ = value.Copy
        End Set
    End Property
    Private dtNiveles_ As DataTable
    Public Property Niveles() As DataTable
        Get
            Return Me.dtNiveles_
        End Get
        Set(ByVal value As DataTable)
            ' Stored as a copy. Its 'NIVEL' rows sorted by ORDEN fix the tree depth: index 0 is
            ' the top level, and each row's COLUMNA and COL_DESCRI must name columns present both
            ' in the catalog and in the database table.
            Me.dtNiveles_ = value.Copy
        End Set
    End Property

    Private Cuenta_ As String
    ''' <summary>
    ''' Result value. After accept it holds the highlighted node's pipe path, after a memory button
    ''' the slot number as text, and after cancel an empty string.
    ''' </summary>
    Public Property Cuenta() As String
        Get
            Return Cuenta_
        End Get
        Set(ByVal Value As String)
            Cuenta_ = Value
        End Set
    End Property

    Private DescCuenta_ As String
    Public Property DescCuenta() As String
        Get
            Return DescCuenta_
        End Get
        Set(ByVal Value As String)
            DescCuenta_ = Value
        End Set
    End Property

    'PROPIEDADES
    Private TablaDatos_ As String
    ''' <summary>
    ''' Table name inserted verbatim into the FROM clauses built in getNodosPadre2 and
    ''' getNodosHijos, so it must be set before the form is first activated.
    ''' </summary>
    Public WriteOnly Property TablaDatos() As String
        Set(ByVal Value As String)
            TablaDatos_ = Value
        End Set
    End Property

#End Region

#Region "Eventos"

    Private Sub frmAyudaNiveles_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If Inicio_ Then

                ' The status label is shown and DoEvents lets it paint before the blocking
                ' database query runs.
                lblEstatus.Visible = True
                Application.DoEvents()
                ' Select-all and cancel stay disabled during the load, so they cannot act on a
                ' half-built tree.
                Me.SelectAllBarButtonItem.Enabled = False
                Me.CancelBarButtonItem.Enabled = False

                Me.FormNameBarStaticItem.Caption = Me.Name


                ' Only root nodes are loaded here; deeper levels arrive through double-click.
                ' CargaColumnStyle then does nothing unless getNodosPadre has already built
                ' dtSource.
                getNodosPadre2()

                CargaColumnStyle()


                Me.SelectAllBarButtonItem.Enabled = True
                Me.CancelBarButtonItem.Enabled = True
                ' Starts with every node unchecked and the selection arrays and counter reset.
                SelectDesAllTree(False)

            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función " & "frmAyudaNiveles_Activated" & "(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Cleared in Finally, so a failed load is not retried on the next activation.
            Inicio_ = False
            lblEstatus.Visible = False
            Application.DoEvents()
        End Try
    End Sub

    Private Sub tvNiveles_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvNiveles.AfterSelect
        Try
            If Me.tvNiveles.SelectedNode IsNot Nothing Then
                ' The accept handler reads Cuenta from txtSeleccion.Tag, so this copy of the
                ' node's path links the highlighted node to the returned value.
                txtSeleccion.Tag = tvNiveles.SelectedNode.Tag
                txtSeleccion.Text = tvNiveles.SelectedNode.Text
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función " & "tvNiveles_Click" & "(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        ' The pattern has % on both sides, so the text matches anywhere in the label, including
        ' indented child rows. Does nothing until dtSource exists.
        If dtSource Is Nothing Then Exit Sub
        ' Single quotes are doubled, so a typed apostrophe stays inside the RowFilter string
        ' literal instead of ending it.
        dtSource.DefaultView.RowFilter = "COLUMNA LIKE '%" & sender.Text.Trim.Replace("'", "''") & "%'"
    End Sub

    Private Sub dtgNiveles_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgNiveles.CurrentCellChanged
        If dtSource.Rows.Count > 0 Then
            If IsNumeric(dtgNiveles.CurrentRowIndex) Then
                If dtgNiveles.CurrentRowIndex >= 0 Then
                    ' Highlights the whole row. Column index 1 in the table style is the hidden
                    ' NIVELACUM column, so the text box receives the path, such as "100|20",
                    ' rather than the visible label.
                    dtgNiveles.Select(dtgNiveles.CurrentRowIndex)
                    If dtSource.Columns.Count > 0 Then
                        txtSeleccion.Text = dtgNiveles.Item(dtgNiveles.CurrentRowIndex, 1)
                    End If
                End If
            End If
        End If


    End Sub
#End Region

#Region " Métodos "

    ''' <summary>
    ''' Loads the tree lazily. A node with no children has its children queried, using its Tag as
    ''' the path. A node that already has children only expands, so each branch is queried once,
    ''' unless the query returned no rows; in that case every later double-click queries again.
    ''' </summary>
    Private Sub tvNiveles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvNiveles.DoubleClick
        If bContinua Then
            Try
                If tvNiveles.SelectedNode IsNot Nothing Then
                    ' The flag is cleared before the query, because getNodosHijos calls
                    ' Application.DoEvents and could otherwise be entered again for the same node.
                    bContinua = False
                    If tvNiveles.SelectedNode.GetNodeCount(False) = 0 Then
                        getNodosHijos(tvNiveles.SelectedNode.Tag, tvNiveles.SelectedNode)
                    Else
                        tvNiveles.SelectedNode.Expand()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función " & "tvNiveles_DoubleClick" & "(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                bContinua = True
            End Try
        End If


    End Sub

    Private Sub deleteChildNodes(ByVal node As TreeNode)
        Try
            Dim i As Integer
            For i = 1 To node.GetNodeCount(False)   ' don't use 0-based notation
                node.Nodes(i - 1).Remove()
            Next
        Catch ex As Exception
            MessageBox.Show("Error en la funcion deleteChildNodes: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the whole tree and dtSource from the in-memory catalog rather than the database, and
    ''' runs only while dtSource is Nothing. The catalog is sorted by the first-level column so
    ''' equal values sit next to each other. vtsValAcum holds the previous value, so only the first
    ''' row of each run makes a node: sorted values 100, 100, 200 give nodes 100 and 200.
    ''' </summary>
    Public Sub getNodosPadre()
        Dim drsNivel_ As DataRow()
        Dim ColumnaNivel_ As String
        Dim drsNivel As DataRow()
        Dim drNivel As DataRow
        Dim vtsValAcum As Object = Nothing

        Try

            If dtSource Is Nothing Then
                Me.Cursor = Cursors.WaitCursor
                lblEstatus.Text = "Generando el catalogo..." & vbCrLf & "Este proceso puede tomar unos minutos, se realiza una sola vez."
                lblEstatus.Visible = True
                PictureBox2.Visible = True
                lblRegistros.Visible = True
                Application.DoEvents()
                dtSource = New DataTable("SourceGrid")
                dtSource.Columns.Add("COLUMNA", GetType(String))
                dtSource.Columns.Add("NIVELACUM", GetType(String))

                drsNivel_ = Me.dtNiveles_.Select("TIPO = 'NIVEL'", "ORDEN")
                If drsNivel_.Length > 0 Then
                    ColumnaNivel_ = drsNivel_(0)("COLUMNA").ToString.Trim
                    Dim DescColumnaNivel_ As String = drsNivel_(0)("COL_DESCRI").ToString.Trim

                    If dtCatalogo_ IsNot Nothing Then
                        drsNivel = dtCatalogo_.Select("", ColumnaNivel_)
                        For Each drNivel In drsNivel
                            'Si no viene vacio
                            If Not IsDBNull(drNivel(ColumnaNivel_)) Then
                                ' Both branches do the same work. This branch handles a value
                                ' change, and the Else branch handles the first non-null row,
                                ' which has no earlier value to compare against.
                                If vtsValAcum IsNot Nothing Then
                                    If vtsValAcum <> drNivel(ColumnaNivel_) Then
                                        'Se inicializa la variable
                                        vtsValAcum = drNivel(ColumnaNivel_ & "")
                                        Dim NodoNivel As New TreeNode
                                        If DescColumnaNivel_.Trim <> String.Empty Then
                                            NodoNivel.Text = drNivel(ColumnaNivel_).ToString.Trim & " " & drNivel(DescColumnaNivel_).ToString.Trim
                                        Else
                                            NodoNivel.Text = drNivel(ColumnaNivel_).ToString.Trim
                                        End If
                                        ' The root Tag is just the value, which is the first
                                        ' segment of every descendant path.
                                        NodoNivel.Tag = drNivel(ColumnaNivel_).ToString.Trim
                                        'Agrega nodo
                                        tvNiveles.Nodes.Add(NodoNivel)
                                        Dim dr As DataRow = Me.dtSource.NewRow()
                                        If DescColumnaNivel_.Trim <> String.Empty Then
                                            dr("COLUMNA") = drNivel(ColumnaNivel_).ToString.Trim & " " & drNivel(DescColumnaNivel_).ToString.Trim
                                        Else
                                            dr("COLUMNA") = drNivel(ColumnaNivel_).ToString.Trim
                                        End If
                                        dr("NIVELACUM") = drNivel(ColumnaNivel_).ToString.Trim
                                        Me.dtSource.Rows.Add(dr)
                                        Contador += 1
                                        lblRegistros.Text = Contador & " Cuentas"
                                        Application.DoEvents()
                                        'Busca los nodos hijos
                                        Dim drsNivel2_ As DataRow() = Me.dtNiveles_.Select("TIPO = 'NIVEL' AND ORDEN = " & 2)
                                        If drsNivel2_.Length > 0 Then
                                            getNodosdelPadre(drsNivel2_(0), 2, ColumnaNivel_, drNivel(ColumnaNivel_).ToString.Trim, NodoNivel)
                                        End If
                                    End If
                                Else
                                    'Se inicializa la variable
                                    vtsValAcum = drNivel(ColumnaNivel_ & "")
                                    Dim NodoNivel As New TreeNode
                                    If DescColumnaNivel_.Trim <> String.Empty Then
                                        NodoNivel.Text = drNivel(ColumnaNivel_).ToString.Trim & " " & drNivel(DescColumnaNivel_).ToString.Trim
                                    Else
                                        NodoNivel.Text = drNivel(ColumnaNivel_).ToString.Trim
                                    End If
                                    NodoNivel.Tag = drNivel(ColumnaNivel_).ToString.Trim
                                    'Agrega nodo
                                    tvNiveles.Nodes.Add(NodoNivel)

                                    Dim dr As DataRow = Me.dtSource.NewRow()
                                    If DescColumnaNivel_.Trim <> String.Empty Then
                                        dr("COLUMNA") = drNivel(ColumnaNivel_).ToString.Trim & " " & drNivel(DescColumnaNivel_).ToString.Trim
                                    Else
                                        dr("COLUMNA") = drNivel(ColumnaNivel_).ToString.Trim
                                    End If
                                    dr("NIVELACUM") = drNivel(ColumnaNivel_).ToString.Trim
                                    Me.dtSource.Rows.Add(dr)
                                    Contador += 1
                                    lblRegistros.Text = Contador & " Cuentas"
                                    Application.DoEvents()
                                    'Busca los nodos hijos
                                    Dim drsNivel2_ As DataRow() = Me.dtNiveles_.Select("TIPO = 'NIVEL' AND ORDEN = " & 2)
                                    If drsNivel2_.Length > 0 Then
                                        getNodosdelPadre(drsNivel2_(0), 2, ColumnaNivel_, drNivel(ColumnaNivel_).ToString.Trim, NodoNivel)
                                    End If
                                End If
                            End If
                        Next


                    End If
                End If

                ' Selecting the top node fires AfterSelect, which fills txtSeleccion.
                If tvNiveles.GetNodeCount(False) > 0 Then
                    tvNiveles.SelectedNode = tvNiveles.TopNode
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función " & "GetNodosPadre" & "(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            lblEstatus.Visible = False
            Application.DoEvents()
            PictureBox2.Visible = False
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Asks the database for the distinct first-level values, ordered by value, with the
    ''' description column added to both SELECT and GROUP BY when COL_DESCRI is not empty. Each
    ''' root's Tag is its bare value, the path that getNodosHijos later extends. This method touches
    ''' neither dtSource nor the catalog.
    ''' </summary>
    Private Sub getNodosPadre2()
        Dim drsNivel As DataRow()
        Dim dtPadres As DataTable
        Dim drPadre As DataRow
        Dim NodoNivel As TreeNode
        Dim columnaNivel_1, DescColumnaNivel_1, strSQL As String

        Try
            If dtNiveles_ IsNot Nothing AndAlso dtNiveles_.Rows.Count > 0 Then
                'Obtiene el Primer Nivel
                drsNivel = dtNiveles_.Select("TIPO = 'NIVEL'", "ORDEN")
                If drsNivel.Length > 0 Then
                    columnaNivel_1 = drsNivel(0)("COLUMNA").ToString.Trim
                    DescColumnaNivel_1 = drsNivel(0)("COL_DESCRI").ToString.Trim
                    ' For example, with COLUMNA A, COL_DESCRI B and table T this yields "SELECT A,
                    ' B FROM T GROUP BY A, B ORDER BY A"; with an empty COL_DESCRI the B parts
                    ' drop out.
                    strSQL = IIf(DescColumnaNivel_1 <> String.Empty, "SELECT " & columnaNivel_1 & ", " & DescColumnaNivel_1 & " FROM " & Me.TablaDatos_ & " " & _
                                                                     "GROUP BY " & columnaNivel_1 & ", " & DescColumnaNivel_1 & " ORDER BY " & columnaNivel_1, _
                                                                     "SELECT " & columnaNivel_1 & " FROM " & Me.TablaDatos_ & " " & _
                                                                     "GROUP BY " & columnaNivel_1 & " ORDER BY " & columnaNivel_1)


                    Me.daConfig.SetDataAdapter_(strSQL)
                    dtPadres = New DataTable("Padres")
                    Me.daConfig.DataAdapter.Fill(dtPadres)
                    If dtPadres.Rows.Count > 0 Then
                        For Each drPadre In dtPadres.Rows
                            'Se inicializa la variable
                            NodoNivel = New TreeNode
                            If DescColumnaNivel_1 <> String.Empty Then
                                NodoNivel.Text = drPadre(columnaNivel_1).ToString.Trim & " " & drPadre(DescColumnaNivel_1).ToString.Trim
                            Else
                                NodoNivel.Text = drPadre(columnaNivel_1).ToString.Trim
                            End If
                            NodoNivel.Tag = drPadre(columnaNivel_1).ToString.Trim
                            'Agrega nodo
                            tvNiveles.Nodes.Add(NodoNivel)


                        Next
                    End If

                End If
            End If


        Catch ex As Exception
            MessageBox.Show("Error en la función " & "getNodosPadre2" & "(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Recursively adds one level under NodoPadre from the catalog. columnasAcum is the
    ''' comma-separated list of ancestor columns and valAcum the pipe-separated list of matching
    ''' values. When their counts differ, for example because a value contains "|", the method
    ''' returns without adding anything.
    ''' </summary>
    Private Sub getNodosdelPadre(ByVal RowNivel As DataRow, ByVal Nivel As Integer, ByVal columnasAcum As String, ByVal valAcum As String, ByVal NodoPadre As TreeNode)
        Dim ColumnaNivel_, sSQL_ As String
        Dim drsNivel_ As DataRow()
        Dim arColumnas_, arValores_ As String()
        Dim sFiltro_ As String = ""
        Dim vtsValAcum As Object = Nothing
        Dim NodoNivel As New TreeNode

        Try
            ColumnaNivel_ = RowNivel("COLUMNA").ToString.Trim
            Dim DescColumnaNivel_ As String = RowNivel("COL_DESCRI").ToString.Trim


            arColumnas_ = Split(columnasAcum, ",")
            arValores_ = Split(valAcum, "|")

            ' String and date columns get quoted values and other types are written bare. Columns
            ' "A" and values "100" give "A = '100'" for a string column or "A = 100" for a numeric
            ' one.
            If arColumnas_.Length = arValores_.Length Then
                For i As Integer = 0 To arColumnas_.Length - 1
                    Dim sTipoDato_ As String = dtCatalogo_.Columns(arColumnas_(i).Trim).DataType.ToString.Trim
                    If sTipoDato_ = "System.String" Or _
                       sTipoDato_ = "System.DateTime" Then
                        sFiltro_ += arColumnas_(i) & " = '" & arValores_(i) & "' AND "
                    Else
                        sFiltro_ += arColumnas_(i) & " = " & arValores_(i) & " AND "
                    End If
                Next
            Else
                Exit Sub
            End If

            ' Removes the trailing " AND " (5 characters). Split always returns at least one
            ' element, so the filter is not empty at this point.
            sFiltro_ = Mid(sFiltro_, 1, sFiltro_.Length - 5)

            ' Sorting by the ancestor columns and then the current column puts duplicates next to
            ' each other, which the vtsValAcum check relies on to make one node per distinct
            ' value.
            drsNivel_ = dtCatalogo_.Select(sFiltro_, columnasAcum & "," & ColumnaNivel_)
            For Each drNivel As DataRow In drsNivel_
                If Not IsDBNull(drNivel(ColumnaNivel_)) Then
                    If vtsValAcum IsNot Nothing Then
                        If vtsValAcum <> drNivel(ColumnaNivel_) Then
                            'Se inicializa la variable
                            vtsValAcum = drNivel(ColumnaNivel_)
                            ' A fresh node is created for each distinct value. The node declared
                            ' at the top of the method is replaced here before any use.
                            NodoNivel = New TreeNode
                            If DescColumnaNivel_.Trim <> String.Empty Then
                                NodoNivel.Text = drNivel(ColumnaNivel_).ToString.Trim & " " & drNivel(DescColumnaNivel_).ToString.Trim
                            Else
                                NodoNivel.Text = drNivel(ColumnaNivel_).ToString.Trim
                            End If
                            'Se posiciona en el padre
                            NodoNivel.Tag = valAcum & "|" & drNivel(ColumnaNivel_).ToString.Trim
                            'Agrega nodo
                            NodoPadre.Nodes.Add(NodoNivel)

                            Dim dr As DataRow = Me.dtSource.NewRow()
                            If DescColumnaNivel_.Trim <> String.Empty Then
                                ' Indents by 20 spaces per level, so level 2 gets 40 spaces and
                                ' level 3 gets 60, while roots get none. The leading % in the
                                ' search filter still matches these indented labels.
                                dr("COLUMNA") = Space(Nivel * 20) & drNivel(ColumnaNivel_).ToString.Trim & " " & drNivel(DescColumnaNivel_).ToString.Trim
                            Else
                                dr("COLUMNA") = Space(Nivel * 20) & drNivel(ColumnaNivel_).ToString.Trim
                            End If
                            ' NIVELACUM equals the node Tag: valAcum "100" with value "20" gives
                            ' "100|20".
                            dr("NIVELACUM") = valAcum & "|" & drNivel(ColumnaNivel_).ToString.Trim
                            Me.dtSource.Rows.Add(dr)
                            Contador += 1
                            lblRegistros.Text = Contador & " Cuentas"
                            Application.DoEvents()
                            'Busca los nodos hijos
                            Dim drsNivelSiguiente_ As DataRow() = Me.dtNiveles_.Select("TIPO = 'NIVEL' AND ORDEN = " & Nivel + 1)
                            If drsNivelSiguiente_.Length > 0 Then
                                ' Passes the extended column list and path one level down, for
                                ' example "A,B" and "100|20" for level 3.
                                getNodosdelPadre(drsNivelSiguiente_(0), Nivel + 1, columnasAcum & "," & ColumnaNivel_, valAcum & "|" & drNivel(ColumnaNivel_).ToString.Trim, NodoNivel)
                            End If
                        End If
                    Else
                        'Se inicializa la variable
                        vtsValAcum = drNivel(ColumnaNivel_)
                        NodoNivel = New TreeNode
                        If DescColumnaNivel_.Trim <> String.Empty Then
                            NodoNivel.Text = drNivel(ColumnaNivel_).ToString.Trim & " " & drNivel(DescColumnaNivel_).ToString.Trim
                        Else
                            NodoNivel.Text = drNivel(ColumnaNivel_).ToString.Trim
                        End If
                        'Se posiciona en el padre
                        NodoNivel.Tag = valAcum & "|" & drNivel(ColumnaNivel_).ToString.Trim
                        'Agrega nodo
                        NodoPadre.Nodes.Add(NodoNivel)

                        Dim dr As DataRow = Me.dtSource.NewRow()
                        If DescColumnaNivel_.Trim <> String.Empty Then
                            dr("COLUMNA") = Space(Nivel * 20) & drNivel(ColumnaNivel_).ToString.Trim & " " & drNivel(DescColumnaNivel_).ToString.Trim
                        Else
                            dr("COLUMNA") = Space(Nivel * 20) & drNivel(ColumnaNivel_).ToString.Trim
                        End If
                        dr("NIVELACUM") = valAcum & "|" & drNivel(ColumnaNivel_).ToString.Trim
                        Me.dtSource.Rows.Add(dr)
                        Contador += 1
                        lblRegistros.Text = Contador & " Cuentas"
                        Application.DoEvents()
                        'Busca los nodos hijos
                        Dim drsNivelSiguiente_ As DataRow() = Me.dtNiveles_.Select("TIPO = 'NIVEL' AND ORDEN = " & Nivel + 1)
                        If drsNivelSiguiente_.Length > 0 Then
                            getNodosdelPadre(drsNivelSiguiente_(0), Nivel + 1, columnasAcum & "," & ColumnaNivel_, valAcum & "|" & drNivel(ColumnaNivel_).ToString.Trim, NodoNivel)
                        End If
                    End If
                End If

            Next

        Catch ex As Exception
            MessageBox.Show("Error en la función " & "getNodosdelPadre" & "(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The table style's MappingName must equal dtSource's table name ("SourceGrid") for the
    ''' DataGrid to apply these column styles. Binding to DefaultView lets the search box's
    ''' RowFilter show directly in the grid.
    ''' </summary>
    Private Sub CargaColumnStyle()
        Dim TextCol As DataGridTextBoxColumn

        Try
            If dtSource IsNot Nothing Then

                lblEstatus.Text = "Obteniendo el estilo..."
                Application.DoEvents()

                dgTS = New DataGridTableStyle()
                'Asociar el Table Style al DataSource
                dgTS.MappingName = dtSource.TableName.Trim
                'Estilo del Grid
                dgTS.HeaderBackColor = Color.Navy
                dgTS.HeaderForeColor = Color.White
                dgTS.ReadOnly = True
                'Elimina  Tablestyles anteriores
                dtgNiveles.TableStyles.Clear()
                dtgNiveles.TableStyles.Add(dgTS)

                'Columna 
                TextCol = New DataGridTextBoxColumn()
                TextCol.HeaderText = "COLUMNA"
                TextCol.MappingName = "COLUMNA"
                TextCol.NullText = ""
                ' Takes the full grid width minus the row header and a 5-pixel margin, with a
                ' floor of 60.
                TextCol.Width = CalculaWidthbyPorcentaje(100, dtgNiveles.Width - dtgNiveles.RowHeaderWidth - 5)
                TextCol.TextBox.MaxLength = 300
                dgTS.GridColumnStyles.Add(TextCol)

                'Columna 
                TextCol = New DataGridTextBoxColumn()
                TextCol.HeaderText = "NIVELACUM"
                TextCol.MappingName = "NIVELACUM"
                TextCol.NullText = ""
                ' Width 0 hides NIVELACUM but keeps it at column index 1, which CurrentCellChanged
                ' reads.
                TextCol.Width = 0
                TextCol.ReadOnly = True
                TextCol.TextBox.MaxLength = 0
                dgTS.GridColumnStyles.Add(TextCol)

                dtgNiveles.DataSource = dtSource.DefaultView


            End If

        Catch ex As Exception
            MessageBox.Show("Error en la funcion " & "CargaColumnStyle" & "(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the given percentage of WidthTotal, but never less than 60. At 100% of 360 it
    ''' returns 360; at 100% of 50 it returns 60. The Double result is converted to Integer on
    ''' return.
    ''' </summary>
    Private Function CalculaWidthbyPorcentaje(ByVal porcentaje_Deseado As Integer, ByVal WidthTotal As Integer) As Integer
        Try
            Dim IntPercent_Deseado_ As Double = ((WidthTotal * porcentaje_Deseado) / 100)
            If IntPercent_Deseado_ > 60 Then
                Return IntPercent_Deseado_
            Else
                Return 60
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función " & "CalculaWidthbyPorcentaje" & "(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Queries only the level directly below the path in Cuenta, whose i-th segment matches the
    ''' i-th level. With levels A, B and C and Cuenta "100|20", the WHERE clause filters A and B,
    ''' and C is selected. Each returned VALUEMEMBER, such as "100|20|5", becomes a child Tag, so
    ''' the next double-click goes one level deeper. A path with as many segments as there are
    ''' levels returns without querying.
    ''' </summary>
    Private Sub getNodosHijos(ByVal Cuenta As String, ByVal NodoPadre As TreeNode)
        Dim arCuentas As String()
        Dim drsNivel As DataRow()
        Dim i As Integer
        Dim strColunas As String = ""
        Dim DataType As String
        Dim sFiltro As String = ""
        Dim sColumna As String = ""
        Dim sDescColumna As String = ""
        Dim ValueMember As String = ""
        Dim DisplayMember As String = ""

        Try
            If Cuenta.Trim <> String.Empty Then

                lblEstatus.Text = "Filtrando información..."
                Application.DoEvents()

                'Obtiene los niveles
                drsNivel = dtNiveles_.Select("TIPO = 'NIVEL'", "ORDEN")
                'Arma el filtro
                arCuentas = Split(Cuenta, "|")
                If arCuentas.Length > 0 And drsNivel.Length > 0 Then
                    If arCuentas.Length < drsNivel.Length Then
                        For i = 0 To arCuentas.Length - 1
                            ' Each column is converted to nvarchar, with NULL turned into '' and
                            ' trailing spaces trimmed, so the VALUEMEMBER segments match the
                            ' trimmed text paths.
                            strColunas &= "RTRIM(CONVERT(nvarchar(100), ISNULL(" & drsNivel(i)("COLUMNA").ToString.Trim & ",''))),"
                            'Arma el valuemember
                            ValueMember &= "RTRIM(CONVERT(nvarchar(100), ISNULL(" & drsNivel(i)("COLUMNA").ToString.Trim & ",''))) COLLATE DATABASE_DEFAULT + '|' + "

                            DataType = dtCatalogo_.Columns(drsNivel(i)("COLUMNA").ToString.Trim).DataType.ToString.Trim
                            If DataType = "System.String" Or DataType = "System.DateTime" Then
                                ' Every value is quoted, numeric ones too, and single quotes are
                                ' doubled. String and date values keep their spaces; other types
                                ' are trimmed.
                                sFiltro &= "ISNULL(" & drsNivel(i)("COLUMNA").ToString.Trim & ",'') = '" & arCuentas(i).Replace("'", "''") & "' AND "
                            Else
                                sFiltro &= "ISNULL(" & drsNivel(i)("COLUMNA").ToString.Trim & ",'') = '" & arCuentas(i).Trim.Replace("'", "''") & "' AND "
                            End If
                        Next

                        ' Removes the trailing " AND ".
                        sFiltro = Mid(sFiltro, 1, sFiltro.Length - 5)
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

                ' After the For loop, i equals arCuentas.Length, which is the index of the level
                ' just below the path.
                If i <= drsNivel.Length - 1 Then
                    ValueMember &= "RTRIM(CONVERT(nvarchar(100), ISNULL(" & drsNivel(i)("COLUMNA").ToString.Trim & ",''))) COLLATE DATABASE_DEFAULT AS VALUEMEMBER"
                    strColunas &= "RTRIM(CONVERT(nvarchar(100), ISNULL(" & drsNivel(i)("COLUMNA").ToString.Trim & ",'')))"
                    sColumna = drsNivel(i)("COLUMNA").ToString.Trim
                    sDescColumna = drsNivel(i)("COL_DESCRI").ToString.Trim
                    If sDescColumna <> "" Then
                        ' The display text is the value, two spaces and the description. Because
                        ' the description is selected, it is also added to the GROUP BY list.
                        DisplayMember &= "RTRIM(CONVERT(nvarchar(100), ISNULL(" & sColumna & ",''))) COLLATE DATABASE_DEFAULT + '  ' + RTRIM(CONVERT(nvarchar(100), ISNULL(" & sDescColumna & ",''))) COLLATE DATABASE_DEFAULT AS DISPLAYMEMBER, "
                        strColunas &= ", RTRIM(CONVERT(nvarchar(100), ISNULL(" & sDescColumna & ",'')))"
                    Else
                        DisplayMember &= "RTRIM(CONVERT(nvarchar(100), ISNULL(" & sColumna & ",''))) COLLATE DATABASE_DEFAULT AS DISPLAYMEMBER, "
                    End If
                Else
                    Exit Sub

                End If

                lblEstatus.Text = "Obteniendo cuentas..."
                Application.DoEvents()
                ' Example shape: SELECT <display> AS DISPLAYMEMBER, <A>+'|'+<B>+'|'+<C> AS
                ' VALUEMEMBER FROM table WHERE (A and B filters) GROUP BY A, B, C[, desc] ORDER BY
                ' DISPLAYMEMBER.
                Dim SelectComand As String = "SELECT " & DisplayMember & ValueMember & " FROM " & TablaDatos_ & " WHERE (" & sFiltro & ") GROUP BY " & strColunas & " ORDER BY DISPLAYMEMBER"
                Me.daConfig.SetDataAdapter_(SelectComand)

                Dim dtIcono_ As DataTable

                dtIcono_ = New DataTable("DrillDown")
                Me.daConfig.DataAdapter.Fill(dtIcono_)

                lblEstatus.Text = "Generando saldos..."
                Application.DoEvents()
                If dtIcono_.Rows.Count > 0 Then
                    drsNivel = dtIcono_.Select("", "DISPLAYMEMBER")
                    For i = 0 To drsNivel.Length - 1
                        'Se inicializa la variable
                        Dim NodoNivel As New TreeNode
                        NodoNivel.Text = drsNivel(i)("DISPLAYMEMBER").ToString.Trim
                        NodoNivel.Tag = drsNivel(i)("VALUEMEMBER").ToString.Trim
                        NodoPadre.Nodes.Add(NodoNivel)
                    Next
                End If

                ' The parent is expanded even when no rows came back, so the node then looks like
                ' a leaf.
                NodoPadre.Expand()

            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función " & "getNodosHijos" & "(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the whole tree in pre-order, parents before children, and collects every checked node.
    ''' Its Tag goes to SelectedAccounts and its text to SelectedDescriptions, each array growing by
    ''' one slot per hit through ReDim Preserve.
    ''' </summary>
    Private Sub transverseTree()
        Dim i As Integer
        checkedCounter = 0
        ReDim SelectedAccounts(0)
        ReDim SelectedDescriptions(0)
        For i = 1 To tvNiveles.GetNodeCount(False)
            If tvNiveles.Nodes(i - 1).Checked = True Then
                checkedCounter = checkedCounter + 1
                ReDim Preserve SelectedAccounts(0 To checkedCounter - 1)
                SelectedAccounts(checkedCounter - 1) = tvNiveles.Nodes(i - 1).Tag.ToString
                ReDim Preserve SelectedDescriptions(0 To checkedCounter - 1)
                SelectedDescriptions(checkedCounter - 1) = tvNiveles.Nodes(i - 1).Text
            End If
            transverseNode(tvNiveles.Nodes(i - 1))
        Next

    End Sub

    ''' <summary>
    ''' Recurses into every child whether or not it is expanded, so checked nodes inside collapsed
    ''' branches are still collected.
    ''' </summary>
    Private Sub transverseNode(ByVal node As TreeNode)
        Dim i As Integer
        If Not (node.GetNodeCount(False) = 0) Then
            For i = 1 To node.GetNodeCount(False)   ' don't use 0-based notation

                If node.Nodes(i - 1).Checked = True Then
                    checkedCounter = checkedCounter + 1
                    ReDim Preserve SelectedAccounts(0 To checkedCounter - 1)
                    SelectedAccounts(checkedCounter - 1) = node.Nodes(i - 1).Tag.ToString
                    ReDim Preserve SelectedDescriptions(0 To checkedCounter - 1)
                    SelectedDescriptions(checkedCounter - 1) = node.Nodes(i - 1).Text
                End If
                transverseNode(node.Nodes(i - 1))   ' don't use 0-based notation
            Next
        End If
    End Sub

    ''' <summary>
    ''' Also resets checkedCounter and both arrays. Checking spreads only into expanded nodes, so
    ''' children of collapsed nodes keep their state. Unchecking clears every level.
    ''' </summary>
    Public Sub SelectDesAllTree(ByVal CheckedStatus As Boolean)
        Dim i As Integer
        checkedCounter = 0
        ReDim SelectedAccounts(0)
        ReDim SelectedDescriptions(0)
        For i = 1 To tvNiveles.GetNodeCount(False)
            tvNiveles.Nodes(i - 1).Checked = CheckedStatus
            If CheckedStatus = True Then
                If tvNiveles.Nodes(i - 1).IsExpanded = True Then
                    SelectDesAllNode(tvNiveles.Nodes(i - 1), CheckedStatus)
                End If
            Else
                SelectDesAllNode(tvNiveles.Nodes(i - 1), CheckedStatus)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies the same rule to one subtree: checking goes down only through expanded nodes, and
    ''' unchecking goes down through all of them.
    ''' </summary>
    Private Sub SelectDesAllNode(ByVal node As TreeNode, ByVal CheckedStatus As Boolean)
        Dim i As Integer
        If Not (node.GetNodeCount(False) = 0) Then
            For i = 1 To node.GetNodeCount(False)   ' don't use 0-based notation

                node.Nodes(i - 1).Checked = CheckedStatus
                If CheckedStatus = True Then
                    If node.Nodes(i - 1).IsExpanded = True Then
                        SelectDesAllNode(node.Nodes(i - 1), CheckedStatus)
                    End If
                Else
                    SelectDesAllNode(node.Nodes(i - 1), CheckedStatus)
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns a memory slot instead of tree accounts. The Integer becomes the text "3" in Cuenta,
    ''' with "Memoria 3" as the description. checkedCounter is zeroed so any earlier selection
    ''' arrays are not counted. The form closes without walking the tree.
    ''' </summary>
    Private Sub QuickSelection(ByVal memorySelected As Integer)
        checkedCounter = 0
        Cuenta_ = memorySelected
        DescCuenta_ = "Memoria " & memorySelected
        Me.Close()
    End Sub

    Private Sub btnMem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMem1.Click
        QuickSelection(1)
    End Sub

    Private Sub btnMem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMem2.Click
        QuickSelection(2)
    End Sub

    Private Sub btnMem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMem3.Click
        QuickSelection(3)
    End Sub

    Private Sub btnMem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMem4.Click
        QuickSelection(4)
    End Sub

    Private Sub btnMem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMem5.Click
        QuickSelection(5)
    End Sub

    Private Sub btnMem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMem6.Click
        QuickSelection(6)
    End Sub

    Private Sub btnMem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMem7.Click
        QuickSelection(7)
    End Sub

    Private Sub btnMem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMem8.Click
        QuickSelection(8)
    End Sub

    Private Sub btnMem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMem9.Click
        QuickSelection(9)
    End Sub

#End Region

    ''' <summary>
    ''' Requires at least one checked node, which transverseTree puts in the selection arrays.
    ''' Cuenta and DescCuenta are taken separately from the highlighted node through txtSeleccion
    ''' and may not be one of the checked nodes. DialogResult is set to OK before closing.
    ''' </summary>
    Private Sub AceptBarButtonIte_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AceptBarButtonIte.ItemClick
        Try


            Call transverseTree()

            If checkedCounter = 0 Then
                MessageBox.Show("Favor de seleccionar al menos una cuenta.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK

            If tvNiveles.SelectedNode IsNot Nothing Then
                Cuenta_ = txtSeleccion.Tag.ToString.Trim
                DescCuenta_ = txtSeleccion.Text.Trim
                Me.Close()
            Else
                If checkedCounter > 0 Then
                    Me.Close()
                Else
                    MessageBox.Show("Por favor seleccione una cuenta.")
                End If
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking everything also zeroes checkedCounter and resets the arrays. Cuenta is cleared,
    ''' but DescCuenta keeps its value.
    ''' </summary>
    Private Sub CancelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CancelBarButtonItem.ItemClick
        Call SelectDesAllTree(False)
        Cuenta_ = ""
        Me.Close()
    End Sub

    Private Sub SelectAllBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SelectAllBarButtonItem.ItemClick
        Call SelectDesAllTree(True)
    End Sub

    Private Sub UnselectAllBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles UnselectAllBarButtonItem.ItemClick
        Call SelectDesAllTree(False)
    End Sub


    ''' <summary>
    ''' On first use, replaces the lazily loaded roots with the full catalog tree. Nodes are cleared
    ''' only while dtSource is Nothing, because getNodosPadre rebuilds only then. Later clicks keep
    ''' the existing tree, and getNodosPadre returns without change. The catalog must have been set.
    ''' </summary>
    Private Sub BarButtonItem3_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Try
            Me.tvNiveles.ExpandAll()
            Me.tvNiveles.SelectedNode.ExpandAll()

            Me.tvNiveles.SelectedNode.Expand()
            If dtSource Is Nothing Then Me.tvNiveles.Nodes.Clear()
            Call getNodosPadre()
        Catch ex As Exception
            MessageBox.Show("BarButtonItem3_ItemClick:" & ex.Message)
        End Try
    End Sub
End Class
End Namespace
