' Shows a checkable list of rows from a caller-supplied help table and returns the checked values,
' either as a semicolon-joined string or as detail rows of a book document. The second path
' applies when the help definition points to a multiple book that has both header and detail
' tables. The caller sets HelpTable, Help, Seleccion, NumDoc and ParentBook before showing the
' form. On the first activation, columns are built from the help's Field1 to Field4, items are
' loaded from the table, and the earlier selection is checked again. Accepting rebuilds Seleccion
' and, in multiple-book mode, updates the document's detail rows in memory; Save then writes the
' document and returns its number, and Clear empties it.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Public Class frm_AyudaMultiple

    ''' <summary>
    ''' Activated fires each time the form regains focus, so this flag limits column, item and
    ''' selection setup to the first activation; without it the columns and items would be added
    ''' again.
    ''' </summary>
    Private _inicio As Boolean = True
    ''' <summary>
    ''' Number of list columns built by CreateColumn, from 0 to 4; SaveinTables copies that many
    ''' values into each new detail row and does nothing while it is zero.
    ''' </summary>
    Private nCOLUMNAS As Integer = 0
    Private objDocument As CLS_Book_Document
    ''' <summary>
    ''' Filled by MultipleHelpBookExists on its first lookup and reused by later calls instead of
    ''' fetching the book again.
    ''' </summary>
    Private objBookMultiple As CLS_BookInfo
    ''' <summary>
    ''' Never assigned in this class, so the fallback return in Save yields 0.
    ''' </summary>
    Private nNum_doc As Integer = 0
    ''' <summary>
    ''' Checked items in the order the user checked them; btnAceptar_Click joins their texts in this
    ''' order.
    ''' </summary>
    Private SelectionList As New List(Of ListViewItem)
    ''' <summary>
    ''' Field1 values separated by ";"; read on load to pre-check items and rewritten when the
    ''' selection is accepted.
    ''' </summary>
    Private m_selection As String = ""
    Private m_dtHelp As DataTable

    ''' <summary>
    ''' Field names of the built columns in column order, starting with zero elements and growing
    ''' one slot per column; index i must match SubItems(i) of each list item, which SaveinTables
    ''' relies on.
    ''' </summary>
    Private aFields() As String = New String(-1) {}
    Private aHeaders() As String = New String(-1) {}
    Private m_HelpId As Integer = 0
    Private m_ParentBook As Integer
    Private m_ParentDocument As Integer
    ''' <summary>
    ''' Number of an existing multiple-book document to reload; zero means there is none, and Clear
    ''' sets it back to zero.
    ''' </summary>
    Private m_numdoc As Integer = 0
    Private m_objHelp As CLS_TabEstInfo

#Region "PROPIEDADES"


    ''' <summary>
    ''' Source rows for the list; it must be set before the first activation, because AutoSizeCol
    ''' and CreateItems read it.
    ''' </summary>
    Public WriteOnly Property HelpTable() As DataTable
        Set(ByVal value As DataTable)
            m_dtHelp = value
        End Set
    End Property

    ''' <summary>
    ''' On input, the previous selection to pre-check; after Aceptar, the checked texts joined with
    ''' "; ", for example "A; B".
    ''' </summary>
    Property Seleccion() As String
        Get
            Return m_selection
        End Get
        Set(ByVal Value As String)
            m_selection = Value
        End Set
    End Property

    WriteOnly Property HelpId() As Integer
        Set(ByVal Value As Integer)
            m_HelpId = Value
        End Set
    End Property

    WriteOnly Property ParentBook() As Integer
        Set(ByVal value As Integer)
            m_ParentBook = value
        End Set
    End Property

    Public WriteOnly Property ParentDocument() As Integer
        Set(ByVal value As Integer)
            m_ParentDocument = value
        End Set
    End Property

    Public Property NumDoc() As Integer
        Get
            Return m_numdoc
        End Get
        Set(ByVal value As Integer)
            m_numdoc = value
        End Set
    End Property

    ''' <summary>
    ''' Supplies Field1 to Field4, Header1 to Header4, Id and MultipleBookId; if it is not set, no
    ''' columns are built and CreateItems fails into its error message.
    ''' </summary>
    WriteOnly Property Help() As CLS_TabEstInfo
        Set(ByVal value As CLS_TabEstInfo)
            m_objHelp = value
        End Set
    End Property


#End Region

    'CARGA LA VENTANA FC190010
    Private Sub frmAyudaMultiple_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If _inicio Then
                _inicio = False

                'CREA LAS COLUMNAS DEL LISTVIEW
                CreateColumn()

                'CREA LOS ITEMS DEL LISTVIEW
                CreateItems()

                ' Runs after CreateItems, so the list items already exist when they are matched
                ' against the stored document or selection string.
                SetBookItems()
            End If
        Catch ex As Exception : MessageBox.Show("Error en la función frmAyudaMultiple_Activated(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : End Try
    End Sub

    'SELECCIONA TODO EL CONTENIDO DEL LISTBOX
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Try
            For Each Item As ListViewItem In lsvAyuda.Items
                Item.Checked = True
            Next Item

        Catch ex As Exception : MessageBox.Show("Error en la función btnSelect_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : End Try
    End Sub

    'DESELECCIONA TODO EL CONTENIDO DEL LISTBOX
    Private Sub btnDesSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesSelect.Click
        Try
            For Each Item As ListViewItem In lsvAyuda.Items
                Item.Checked = False
            Next Item

        Catch ex As Exception : MessageBox.Show("Error en la función btnDesSelect_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : End Try
    End Sub

    'ACEPTA LA SELECCION
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim SelectionText As String = ""
        Dim lMultipleBook As Boolean = False
        Dim s As ListViewItem
        Try
            ' Because m_selection is cleared here, the comparison below is true whenever the
            ' joined text is non-blank; with nothing checked, m_selection stays empty and nothing
            ' is saved.
            m_selection = ""

            'VERIFICA SI HAY UN LIBRO MULTIPLE
            If MultipleHelpBookExists() Then
                lMultipleBook = True
            End If

            'RECUPERA EL TEXTO DE LOS ITEMS PARA LUEGO GUARDARLOS EN LA BASE DE DATOS
            If SelectionList IsNot Nothing AndAlso SelectionList.Count > 0 Then
                For Each s In SelectionList
                    ' Adds "; " before every text except the first, e.g. A then B gives "A; B";
                    ' readers split on ";" and trim, so the space does no harm.
                    SelectionText &= IIf(SelectionText.Trim = "", s.Text, "; " & s.Text)
                Next
            End If

            If SelectionText.Trim <> m_selection.Trim Then
                If lMultipleBook Then
                    m_selection = SelectionText
                    ' Changes the document tables in memory only; writing them is left to Save. If
                    ' this throws, the catch below shows the error and Me.Close is skipped, so the
                    ' dialog stays open.
                    SaveinTables()
                Else
                    m_selection = SelectionText
                End If
            End If

            Me.Close()
        Catch ex As Exception : MessageBox.Show("Error en la función btnAceptar_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : End Try
    End Sub

    'AGREGA ELEMENTOS A LA LISTA DE SELECCION
    Private Sub lsvAyuda_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lsvAyuda.ItemChecked
        Try
            Me.Cursor = Cursors.WaitCursor
            ' SelectionList feeds the text built in btnAceptar_Click, while SaveinTables reads
            ' lsvAyuda.CheckedItems directly.
            If e.Item.Checked Then
                SelectionList.Add(e.Item)
            Else
                If SelectionList.Contains(e.Item) Then
                    SelectionList.Remove(e.Item)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("FC190010_Activated: " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' objDocument is created only here, so SaveinTables, Save and Clear have a document to work on
    ''' only in multiple-book mode. Errors here are reported in a message.
    ''' </summary>
    Private Sub SetBookItems()
        Try
            'SI LA AYUDA CORRESPONDE A UN LIBRO MULTIPLE
            If MultipleHelpBookExists() AndAlso m_objHelp IsNot Nothing Then

                'CARGA EL DOCUMENTO CONTENIDO EN EL LIBRO MULTIPLE
                objDocument = New CLS_Book_Document(New CLS_Book().GetBook(m_objHelp.MultipleBookId))

                'SI EXISTE UN DOCUMENTO VUELVE A CARGARLO EN EDICION
                If m_numdoc > 0 Then

                    ' Loads the saved document so its detail rows can be matched against the list
                    ' items.
                    objDocument.SetNumDocto(m_numdoc)

                    'SELECCIONA LOS ITEMS
                    If objDocument.dtDet IsNot Nothing AndAlso objDocument.dtDet.Rows.Count > 0 Then
                        For Each r As DataRow In objDocument.dtDet.Rows
                            ' Detail rows with a blank Field1 are ignored.
                            If r.Item(m_objHelp.Field1.Trim).ToString.Trim <> String.Empty Then
                                For Each item As ListViewItem In lsvAyuda.Items
                                    ' Comparison is trimmed and case-insensitive, so a stored "abc
                                    ' " checks the item "ABC".
                                    If item.Text.Trim.ToUpper = r.Item(m_objHelp.Field1.Trim).ToString.Trim.ToUpper Then
                                        item.Checked = True
                                        ' Setting Checked may already have added the item through
                                        ' lsvAyuda_ItemChecked, so the Contains test keeps the
                                        ' list free of duplicates.
                                        If Not SelectionList.Contains(item) Then SelectionList.Add(item)
                                    End If
                                Next
                            End If
                        Next
                    End If
                End If
            Else
                If m_selection.Trim <> String.Empty Then
                    ' CreateItems already checked exact, case-sensitive matches; this pass
                    ' compares without case, so it also checks items that differ only in letter
                    ' case.
                    Dim aSeleccion() As String = Split(m_selection, ";")
                    If aSeleccion.Length > 0 Then
                        For i As Integer = 0 To aSeleccion.Length - 1
                            Dim sItemText As String = aSeleccion(i).ToString.Trim
                            If sItemText.Trim <> String.Empty Then
                                For Each item As ListViewItem In lsvAyuda.Items
                                    If item.Text.Trim.ToUpper = sItemText.Trim.ToUpper Then
                                        item.Checked = True
                                    End If
                                Next
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función frm_AyudaMultiple.SetBookItems(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the help has Id &gt; 0 and MultipleBookId &gt; 0, and the book has
    ''' non-blank header and detail table names; every other case, including an exception, returns
    ''' the default False. The wait text and DoEvents let the cursor and status bar repaint during
    ''' the lookup.
    ''' </summary>
    Private Function MultipleHelpBookExists() As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            Stabar.Panels(1).Text = "Espere un momento por favor..."
            Application.DoEvents()
            If m_objHelp IsNot Nothing AndAlso m_objHelp.Id > 0 Then
                If m_objHelp.MultipleBookId > 0 Then

                    ' After the first lookup, the cached book is kept even if MultipleBookId
                    ' changes later.
                    If objBookMultiple Is Nothing Then
                        objBookMultiple = New CLS_Book().GetBook(m_objHelp.MultipleBookId)
                    End If

                    If objBookMultiple.HeaderTableName.Trim <> "" AndAlso _
                                    objBookMultiple.DetailTableName.Trim <> "" Then
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception : MessageBox.Show("Error en la función frm_AyudaMultiple.MultipleHelpBookExists(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Finally
            ' The Finally block clears the status text and cursor on every path, including the
            ' early Return True.
            Stabar.Panels(1).Text = ""
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Function

    'INICIALIZA LAS COLUMNAS DEL LISTVIEW
    Private Sub CreateColumn()

        ' Field1 is required. Field2 to Field4 are added independently when non-blank, so if
        ' Field3 is blank and Field4 is set, there are three columns and aFields holds Field1,
        ' Field2 and Field4.
        Try
            'SI LA AYUDA CORRESPONDE A UN LIBRO MULTIPLE
            If m_objHelp IsNot Nothing AndAlso m_objHelp.Field1.Trim <> "" Then
                With m_objHelp
                    lsvAyuda.Columns.Add(.Header1, CInt(AutoSizeCol(.Field1, .Header1)), HorizontalAlignment.Left)
                    ' ReDim Preserve to the current length adds one slot, and the new last slot
                    ' then receives the value.
                    ReDim Preserve aFields(aFields.Length)
                    aFields(aFields.Length - 1) = .Field1
                    ReDim Preserve aHeaders(aHeaders.Length)
                    aHeaders(aHeaders.Length - 1) = .Header1
                    nCOLUMNAS += 1
                    If .Field2.Trim <> "" Then
                        lsvAyuda.Columns.Add(.Header2, CInt(AutoSizeCol(.Field2, .Header2)), HorizontalAlignment.Left)
                        ReDim Preserve aFields(aFields.Length)
                        aFields(aFields.Length - 1) = .Field2
                        ReDim Preserve aHeaders(aHeaders.Length)
                        aHeaders(aHeaders.Length - 1) = .Header2
                        nCOLUMNAS += 1
                    End If
                    If .Field3.Trim <> "" Then
                        lsvAyuda.Columns.Add(.Header3, CInt(AutoSizeCol(.Field3, .Header3)), HorizontalAlignment.Left)
                        ReDim Preserve aFields(aFields.Length)
                        aFields(aFields.Length - 1) = .Field3
                        ReDim Preserve aHeaders(aHeaders.Length)
                        aHeaders(aHeaders.Length - 1) = .Header3
                        nCOLUMNAS += 1
                    End If
                    If .Field4.Trim <> "" Then
                        lsvAyuda.Columns.Add(.Header4, CInt(AutoSizeCol(.Field4, .Header4)), HorizontalAlignment.Left)
                        ReDim Preserve aFields(aFields.Length)
                        aFields(aFields.Length - 1) = .Field4
                        ReDim Preserve aHeaders(aHeaders.Length)
                        aHeaders(aHeaders.Length - 1) = .Header4
                        nCOLUMNAS += 1
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la funcion CreateColumn(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub CreateItems()
        Dim Item As ListViewItem
        Try

            ' Splitting an empty selection gives one empty element, which the blank test below
            ' skips.
            Dim seleccion() As String = Split(m_selection, ";")

            ' An empty filter takes every current row, sorted by Field1.
            Dim aFilas() As DataRow = m_dtHelp.Select("", m_objHelp.Field1, DataViewRowState.CurrentRows)
            For Each oRow As DataRow In aFilas
                Item = New ListViewItem(oRow(m_objHelp.Field1).ToString.Trim)
                ' Subitems are appended in the same order as the columns, so SubItems(i) lines up
                ' with aFields(i).
                If m_objHelp.Field2 <> String.Empty Then Item.SubItems.Add(oRow(m_objHelp.Field2).ToString.Trim)
                If m_objHelp.Field3 <> String.Empty Then Item.SubItems.Add(oRow(m_objHelp.Field3).ToString.Trim)
                If m_objHelp.Field4 <> String.Empty Then Item.SubItems.Add(oRow(m_objHelp.Field4).ToString.Trim)
                For i As Integer = 0 To seleccion.Length - 1
                    ' This match is trimmed but case-sensitive.
                    If seleccion(i) IsNot Nothing AndAlso seleccion(i).Trim <> String.Empty AndAlso _
                        oRow(m_objHelp.Field1).ToString.Trim = seleccion(i).Trim Then
                        Item.Checked = True
                    End If
                Next
                lsvAyuda.Items.Add(Item)
            Next
        Catch ex As Exception
            MessageBox.Show("Error en la funcion frm_AyudaMultiple.CreateItems(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'CALCULA EL ANCHO DE UNA COLUMNA
    Private Function AutoSizeCol(ByVal col_Name As String, ByVal Titulo As String) As Double
        ' Measures the header and every value of the column in the list's font, with a layout
        ' width of 500. The header gives width + 20, a wider value replaces the maximum with its
        ' width + 20, and 20 more is added on return. For example, header 60 and widest value 100
        ' give 80, then 120, and the function returns 140.
        Dim maxWidth As Integer = 0
        Dim n As Integer = m_dtHelp.Rows.Count
        Dim g As Graphics = Graphics.FromHwnd(lsvAyuda.Handle)
        Dim sf As New StringFormat(StringFormat.GenericTypographic)
        Dim size As SizeF = g.MeasureString(Titulo, lsvAyuda.Font, 500, sf)

        'Calcula el tamaño del texto de la columna
        maxWidth = size.Width + 20

        'Para cada fila del datatable se calcula el tamaño de las demás columnas
        For i As Integer = 0 To n - 1
            size = g.MeasureString(m_dtHelp.Rows(i)(col_Name).ToString, lsvAyuda.Font, 500, sf)
            ' Measured widths are Single and are rounded when stored in the Integer.
            If size.Width > maxWidth Then maxWidth = size.Width + 20
        Next
        g.Dispose()
        Return maxWidth + 20
    End Function

    ''' <summary>
    ''' Brings the document's detail rows into line with the checked items, in memory only: rows
    ''' whose Field1 is no longer checked are deleted, and checked items without a row are added. It
    ''' does nothing unless objDocument has both tables, at least one item is checked, and columns
    ''' were built. Exceptions are rethrown to btnAceptar_Click.
    ''' </summary>
    Private Sub SaveinTables()
        Try
            'SI EXISTE UN DOCUMENTO
            If objDocument IsNot Nothing Then
                With objDocument
                    'SI EL LIBRO MULTIPLE CONTIENE TABLA DE ENCABEZADO Y TABLA DE DETALLE SE REALIZA EL PROCESO DE ALMACENAMIENTO EN BD
                    If .dtEnc IsNot Nothing AndAlso .dtDet IsNot Nothing Then
                        If lsvAyuda.CheckedItems.Count > 0 And nCOLUMNAS > 0 Then
                            ' A document needs a header row; when there is none, an empty one is
                            ' created and ParentBook is set.
                            If .dtEnc.Rows.Count <= 0 Then
                                .ParentBook = m_ParentBook
                                .dtEnc.Rows.Add(objDocument.dtEnc.NewRow())
                            End If

                            ' CurrentRows leaves out rows that are already deleted, so they are
                            ' not deleted again.
                            Dim aRow() As DataRow = .dtDet.Select("", "", DataViewRowState.CurrentRows)
                            For Each oRow As DataRow In aRow
                                ' Rows with a blank Field1 are kept whatever is checked.
                                If oRow(m_objHelp.Field1.Trim).ToString.Trim <> String.Empty Then
                                    Dim lEncontrado As Boolean = False
                                    For Each selectedItem As ListViewItem In lsvAyuda.CheckedItems
                                        If selectedItem.Text.Trim.ToUpper = oRow(m_objHelp.Field1.Trim).ToString.Trim.ToUpper Then
                                            lEncontrado = True
                                            Exit For
                                        End If
                                    Next
                                    'ELIMINA EL ELEMENTO SI YA NO SE ENCUENTRA SELECCIONADO
                                    If Not lEncontrado Then
                                        oRow.Delete()
                                    End If
                                End If
                            Next

                            For Each selectedItem As ListViewItem In lsvAyuda.CheckedItems
                                ' Single quotes are doubled so the text forms a valid filter
                                ' literal; for example, it's becomes 'it''s'.
                                aRow = .dtDet.Select(m_objHelp.Field1.Trim & " = '" & selectedItem.Text.Trim.Replace("'", "''") & "'", "", DataViewRowState.CurrentRows)
                                ' A matching row already exists, so nothing is added; this
                                ' prevents duplicate detail rows.
                                If aRow.Length = 0 Then
                                    Dim nuevaFila As DataRow = .dtDet.NewRow
                                    For i As Integer = 0 To nCOLUMNAS - 1
                                        If i = 0 Then
                                            ' Column 0 comes from the item text; later columns
                                            ' come from the matching subitem.
                                            nuevaFila.Item(aFields(i).Trim) = selectedItem.Text.Trim
                                        Else
                                            nuevaFila.Item(aFields(i).Trim) = selectedItem.SubItems.Item(i).Text.Trim
                                        End If
                                    Next
                                    .dtDet.Rows.Add(nuevaFila)
                                End If
                            Next
                        End If
                    End If
                End With
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes the document through its own Save when it has a header row, then returns NUM_DOC from
    ''' that first header row, or -1 with a message if NUM_DOC is DBNull. If saving throws, the
    ''' error is shown and nNum_doc, which is 0, is returned, as also happens when there is no
    ''' document or no header row.
    ''' </summary>
    Public Function Save() As Integer
        Dim oError As Exception = Nothing
        Try
            If objDocument IsNot Nothing AndAlso objDocument.dtEnc IsNot Nothing AndAlso objDocument.dtDet IsNot Nothing Then
                With objDocument
                    If .dtEnc.Rows.Count > 0 Then
                        Try
                            Dim lResult As Integer
                            lResult = .Save()
                            ' NUM_DOC is read only after .Save() returns, so a value set during
                            ' saving is picked up.
                            If Not IsDBNull(.dtEnc.Rows(0).Item("NUM_DOC")) Then
                                Return .dtEnc.Rows(0).Item("NUM_DOC")
                            Else
                                MessageBox.Show("No fue posible obtener el número de documento de la selección múltiple.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Return -1
                            End If
                        Catch ex As Exception
                            MessageBox.Show("La selección múltiple no pudo grabarse correctamente debido al siguiente error: " & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                End With
            End If
            Return nNum_doc
        Catch ex As Exception
            MessageBox.Show("Error en la función frm_AyudaMultiple.Save(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Empties both document tables and sets NumDoc back to 0; any exception is ignored.
    ''' </summary>
    Public Sub Clear()
        Try
            If objDocument IsNot Nothing AndAlso objDocument.dtEnc IsNot Nothing Then objDocument.dtEnc.Clear()
            If objDocument IsNot Nothing AndAlso objDocument.dtDet IsNot Nothing Then objDocument.dtDet.Clear()
            m_numdoc = 0
        Catch ex As Exception

        End Try
    End Sub

End Class
