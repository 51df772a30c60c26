' Builds the FROM and WHERE clauses of a report query from the books loaded on the form, and also
' lays out the book controls in a relation diagram, sets up the common-template option and
' restores saved relations. GenerateFrom and GenerateWhere both take a hashtable that maps
' bracketed table names such as "[name]" to aliases, so the caller must fill it with every header
' and detail table involved before calling either one. The master book is the
' BookFieldsXtraUserControl flagged isMasterBook in the filter panel. The fields grid's DataTable
' decides whether a book contributes its header (TIPOSEC 'E') or detail ('D') table, while each
' relation control in BookRelationsXtraUserControl1 adds one join to a complementary book.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.WinForms.eBook.Reports

Namespace eBook.Forms
Partial Public Class xEBR120011

    ''' <summary>
    ''' Container whose scrollable child panel holds one BookRelationXtraUserControl per
    ''' master-to-complementary relation; GenerateFrom and GetRelations both go through it.
    ''' </summary>
    Friend WithEvents BookRelationsXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.BookRelationsXtraUserControl
    ''' <summary>
    ''' Button that EnableCommonTemplateOption clicks in code when an opened report is marked as a
    ''' common template.
    ''' </summary>
    Friend WithEvents CommonTemplatesSimpleButton As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Layout item wrapping the common-template button; hiding it hides the option.
    ''' </summary>
    Friend WithEvents CommonTemplatesLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Returns the FROM clause text (without the FROM keyword) using the aliases in tablesAlias. It
    ''' returns "" and shows a warning when no book control exists, and also returns "" for a single
    ''' book with no selected rows in the grid.
    ''' </summary>
    Private Function GenerateFrom(ByVal tablesAlias As Hashtable) As String
        ' Obtener la cantidad de libros habilidatos
        Dim BooksAbleCount As Integer = GetBookCount()

        ' Default result, kept when none of the branches below assign a value.
        GenerateFrom = ""

        ' Si existe al menos un libro habilitado
        If BooksAbleCount > 0 Then

            ' The grid's rows carry BLOQUE (the book id) and TIPOSEC ('E' header, 'D' detail),
            ' which the Select filters below use.
            Dim dtFieldsGrid As DataTable = Me.FieldsGridControl.DataSource
            Dim bookMaster As BookFieldsXtraUserControl = Nothing

            Dim serverDbName As String

            ' The first exact-type control flagged as master is used; the rest of the code reads
            ' its table names and BookId.
            For Each ctrl As Control In Me.FilterSplitContainerControl.Panel1.Controls
                If GetType(BookFieldsXtraUserControl).Equals(ctrl.GetType()) AndAlso CType(ctrl, BookFieldsXtraUserControl).isMasterBook Then
                    bookMaster = CType(ctrl, BookFieldsXtraUserControl)
                    Exit For
                End If
            Next

            ' Prefix for external books: server S and database D give "[S].[D].[dbo].", no server
            ' gives "[D].[dbo].", and a local book gives "", so the table name is used as is. IIf
            ' evaluates every argument, so the external server and database properties are read
            ' even for local books.
            serverDbName = IIf(bookMaster.IsExternalBook,
                                 IIf(Not String.IsNullOrWhiteSpace(bookMaster.ServerNameByExternalBook), String.Format("[{0}].", bookMaster.ServerNameByExternalBook), "") &
                                   String.Format("[{0}].[dbo].", bookMaster.DbNameByExternalBook),
                               "")

            ' Si existe solo una tabla significa no es necesario hacer relaciones
            If BooksAbleCount = 1 Then

                ' Only CurrentRows are matched, so rows deleted from the grid do not count as
                ' selected header fields.
                Dim rowsMasterbookheader = dtFieldsGrid.Select("BLOQUE = " & bookMaster.BookId & " And TIPOSEC = 'E'", "", DataViewRowState.CurrentRows)
                Dim rowsMasterBookHaveHeader As Boolean = (rowsMasterbookheader.Length > 0)

                rowsMasterbookheader = dtFieldsGrid.Select("BLOQUE = " & bookMaster.BookId & " AND TIPOSEC = 'D'", "", DataViewRowState.CurrentRows)
                Dim rowsMasterBookHaveDetail As Boolean = (rowsMasterbookheader.Length > 0)

                ' Uses the header as the driving table so that headers without detail rows are
                ' still returned.
                If rowsMasterBookHaveHeader And rowsMasterBookHaveDetail Then

                    ' With aliases T1 for header H and T2 for detail D this yields "H T1 LEFT
                    ' OUTER JOIN D T2 ON T1.CVE_ENC = T2.CVE_ENC".
                    GenerateFrom = serverDbName + bookMaster.HeaderTableName +
                            String.Format(" {0}", tablesAlias(String.Format("[{0}]", bookMaster.HeaderTableName))) &
                                         " LEFT OUTER JOIN " & serverDbName & bookMaster.DetailTableName &
                            String.Format(" {0} ON ", tablesAlias(String.Format("[{0}]", bookMaster.DetailTableName))) & String.Format("{0}", tablesAlias(String.Format("[{0}]", bookMaster.HeaderTableName))) & ".CVE_ENC = " &
                            String.Format("{0}", tablesAlias(String.Format("[{0}]", bookMaster.DetailTableName))) & ".CVE_ENC"
                ElseIf rowsMasterBookHaveHeader Then
                    ' Only header fields are selected, so the header table alone is enough.
                    GenerateFrom = serverDbName + bookMaster.HeaderTableName.Trim() &
                            String.Format(" {0}", tablesAlias(String.Format("[{0}]", bookMaster.HeaderTableName)))
                ElseIf rowsMasterBookHaveDetail Then
                    ' Only detail fields are selected, so the detail table stands alone.
                    GenerateFrom = serverDbName + bookMaster.DetailTableName.Trim() &
                            String.Format(" {0}", tablesAlias(String.Format("[{0}]", bookMaster.DetailTableName)))
                End If

            Else
                ' strGvFrom collects joins whose master field is a header field, and strInvFrom
                ' collects those whose master field is a detail field. Each fragment ends in "
                ' LEFT OUTER JOIN " so that the next fragment or table can follow it.
                Dim strGvFrom As String = ""
                Dim strInvFrom As String = ""

                ' validar si el maestro tiene detalle, los complementarios con detalle se pondran como invalidos, hasta que solo  queden con cabecera se pondran como validos

                Dim rowsMasterbookheader = dtFieldsGrid.Select("BLOQUE = " & bookMaster.BookId & " AND TIPOSEC = 'D'", "", DataViewRowState.CurrentRows)
                ' Decides later whether the master detail table and the strInvFrom joins are
                ' appended after the master header.
                Dim masterBookHaveDetail As Boolean = (rowsMasterbookheader.Length > 0)

                ' Counts the extra detail aliases already handed out so that each complementary
                ' detail table gets a distinct T number.
                Dim extraDetailAliasCount As Integer = 0

                ' Each exact-type relation control describes one join from a master field to a
                ' complementary field.
                For Each ctrl As Control In Me.BookRelationsXtraUserControl1.RelationConainerXtraScrollableControl.Controls
                    If GetType(BookRelationXtraUserControl).Equals(ctrl.GetType()) Then
                        Dim relationBetweenBooksCtrl As BookRelationXtraUserControl = CType(ctrl, BookRelationXtraUserControl)

                        ' obtiene si el campo de la relacion si esta seleccionado en el grid o no, este indicara despues si
                        ' se necesita seleccionar multiple, o no.
                        rowsMasterbookheader = DirectCast(DirectCast(relationBetweenBooksCtrl.MasterBookFieldsLookUpEdit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).DataSource, DataTable).Select(("COLUMNA = '" & relationBetweenBooksCtrl.MasterBookFieldsLookUpEdit.EditValue & "'"), "", DataViewRowState.CurrentRows)


                        ' These stay empty when the selected master column is not found in the
                        ' lookup's table.
                        Dim masterFieldTypeName = ""
                        Dim masterFieldMultiple = ""
                        Dim masterFieldNameAlias = ""

                        ' Declared as String, so assigning True or False stores "True" or "False",
                        ' and the If below converts it back to Boolean.
                        Dim masterFieldHaveMultiple As String = ""

                        If rowsMasterbookheader.Length > 0 Then
                            ' TIPOCAMPO is compared with the complementary field's type, and
                            ' MULTIPLE is tested against 1 to decide whether a conversion is
                            ' needed.
                            masterFieldTypeName = rowsMasterbookheader(0).Item("TIPOCAMPO").ToString().Trim
                            masterFieldMultiple = rowsMasterbookheader(0).Item("MULTIPLE")


                            If rowsMasterbookheader(0).Item("TIPOSEC").ToString().Trim = "E" Then
                                ' A header field is qualified by the master header alias, e.g.
                                ' T1.[CODE]; that routes the join into strGvFrom.
                                masterFieldNameAlias = String.Format("{0}", tablesAlias(String.Format("[{0}]", relationBetweenBooksCtrl.MasterBookInfo.HeaderTableName))) & ".[" & relationBetweenBooksCtrl.MasterBookFieldsLookUpEdit.EditValue.ToString().Trim() & "]"
                                masterFieldHaveMultiple = True
                            Else
                                ' A detail field is qualified by the master detail alias, which
                                ' routes the join into strInvFrom, placed after the master detail
                                ' table.
                                masterFieldNameAlias = String.Format("{0}", tablesAlias(String.Format("[{0}]", relationBetweenBooksCtrl.MasterBookInfo.DetailTableName))) & ".[" & relationBetweenBooksCtrl.MasterBookFieldsLookUpEdit.EditValue.ToString().Trim() & "]"
                                masterFieldHaveMultiple = False
                            End If

                        End If


                        ' Same lookup for the complementary side; its EditValue is trimmed before
                        ' building the COLUMNA filter.
                        rowsMasterbookheader = DirectCast(DirectCast(relationBetweenBooksCtrl.ComplementaryBookFieldsLookUpEdit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).DataSource, DataTable).Select(("COLUMNA = '" & relationBetweenBooksCtrl.ComplementaryBookFieldsLookUpEdit.EditValue.ToString().Trim() & "'"), "", DataViewRowState.CurrentRows)

                        Dim complementaryFieldTypeName As String = ""
                        Dim complementaryFieldMultiple As String = ""
                        Dim complementaryFieldNameAlias As String = ""
                        Dim complementaryBookHaveHeader As String = ""
                        Dim serverdb As String = ""

                        ' Per-relation table prefix built with the same rule as the master prefix,
                        ' from the relation control's external-book settings.
                        serverdb = IIf(relationBetweenBooksCtrl.IsExternalBook,
                                       IIf(Not String.IsNullOrWhiteSpace(relationBetweenBooksCtrl.ServerNameByExternalBook), String.Format("[{0}].", relationBetweenBooksCtrl.ServerNameByExternalBook), "") &
                                         String.Format("[{0}].[dbo].", relationBetweenBooksCtrl.DbNameByExternalBook),
                                       "")


                        If rowsMasterbookheader.Length > 0 Then
                            complementaryFieldTypeName = rowsMasterbookheader(0).Item("TIPOCAMPO").ToString().Trim
                            complementaryFieldMultiple = rowsMasterbookheader(0).Item("MULTIPLE")


                            If rowsMasterbookheader(0).Item("TIPOSEC").ToString().Trim = "E" Then
                                ' The complementary condition carries its own NUM_DOC filter, so
                                ' the ON clause becomes e.g. "(T1.[X] = T3.[CODE] AND T3.NUM_DOC >
                                ' 0)".
                                complementaryFieldNameAlias = String.Format("{0}", tablesAlias(String.Format("[{0}]", relationBetweenBooksCtrl.ComplementaryBookInfo.HeaderTableName))) & ".[" & relationBetweenBooksCtrl.ComplementaryBookFieldsLookUpEdit.EditValue.ToString().Trim() & "] AND " &
                                                                String.Format("{0}", tablesAlias(String.Format("[{0}]", relationBetweenBooksCtrl.ComplementaryBookInfo.HeaderTableName))) & ".NUM_DOC > 0"

                                ' Like the master flag, this String holds "True"/"False" and
                                ' chooses between joining the header plus detail, or the detail
                                ' alone.
                                complementaryBookHaveHeader = True
                            Else
                                complementaryFieldNameAlias = String.Format("{0}", tablesAlias(String.Format("[{0}]", relationBetweenBooksCtrl.ComplementaryBookInfo.DetailTableName))) & ".[" & relationBetweenBooksCtrl.ComplementaryBookFieldsLookUpEdit.EditValue.ToString().Trim() & "] AND " &
                                                                String.Format("{0}", tablesAlias(String.Format("[{0}]", relationBetweenBooksCtrl.ComplementaryBookInfo.DetailTableName))) & ".NUM_DOC > 0"

                                complementaryBookHaveHeader = False
                            End If
                        End If


                        ' When the two field types differ and either side is multiple, any NUMERO
                        ' side is wrapped in Convert(nvarchar(10), ...) so that both sides compare
                        ' as text.
                        If masterFieldTypeName <> complementaryFieldTypeName Then
                            If (masterFieldMultiple = 1) OrElse (complementaryFieldMultiple = 1) Then
                                If masterFieldTypeName = "NUMERO" Then
                                    ' The closing parenthesis must come before " AND", otherwise
                                    ' the NUM_DOC condition would fall inside Convert.
                                    If InStr(masterFieldNameAlias, " AND") > 0 Then
                                        masterFieldNameAlias = "Convert(nvarchar(10), " & Replace(masterFieldNameAlias, " AND", ") AND")
                                    Else
                                        ' A master alias such as T1.[ID] becomes
                                        ' "Convert(nvarchar(10), T1.[ID])".
                                        masterFieldNameAlias = "Convert(nvarchar(10), " & masterFieldNameAlias & ")"
                                    End If

                                End If

                                If complementaryFieldTypeName = "NUMERO" Then
                                    If InStr(complementaryFieldNameAlias, "AND") > 0 Then
                                        ' "T3.[C] AND T3.NUM_DOC > 0" becomes
                                        ' "Convert(nvarchar(10), T3.[C]) AND T3.NUM_DOC > 0";
                                        ' Replace acts on every " AND" in the alias.
                                        complementaryFieldNameAlias = "Convert(nvarchar(10), " & Replace(complementaryFieldNameAlias, " AND", ") AND")
                                    Else
                                        complementaryFieldNameAlias = "Convert(nvarchar(10), " & complementaryFieldNameAlias & ")"
                                    End If
                                End If
                            End If

                        End If

                        ' Si el campo de relacion del maestro esta seleccionado se debe hacer un join a su cabecera
                        '  Ademas la tabla maestra hace join de acuerdo a su tabla de cabecera
                        '  y la tabla complementaria hace join de acuerdo a su tabla de detalle
                        ' en este caso no se agrega la cabecera (si la tiene) porque por lo menos ya existe una donde
                        If masterFieldHaveMultiple Then
                            ' The complementary header is joined on the relation, and its detail
                            ' table is then joined on CVE_ENC.
                            If complementaryBookHaveHeader Then

                                ' The complementary detail table gets the next unused T number
                                ' after the tablesAlias entries and earlier detail aliases; e.g.
                                ' with 3 entries the first is T4, the next T5. These aliases are
                                ' not added to tablesAlias.
                                strGvFrom = strGvFrom & " " & serverdb & relationBetweenBooksCtrl.ComplementaryBookInfo.HeaderTableName &
                            String.Format(" {0}", tablesAlias(String.Format("[{0}]", relationBetweenBooksCtrl.ComplementaryBookInfo.HeaderTableName))) &
                                            " ON (" & masterFieldNameAlias & " = " & complementaryFieldNameAlias & ")" &
                                            " LEFT OUTER JOIN " & serverdb & relationBetweenBooksCtrl.ComplementaryBookInfo.DetailTableName &
                            String.Format(" T{0}", tablesAlias.Count + 1 + extraDetailAliasCount) &
                                            " ON " & String.Format("{0}", tablesAlias(String.Format("[{0}]", relationBetweenBooksCtrl.ComplementaryBookInfo.HeaderTableName))) & ".CVE_ENC = " &
                                            String.Format("T{0}", tablesAlias.Count + 1 + extraDetailAliasCount) & ".CVE_ENC" &
                                            " LEFT OUTER JOIN "
                                ' Advances the counter so that the next complementary header gets
                                ' the following T number.
                                extraDetailAliasCount += 1

                            Else
                                ' The complementary book has only its detail table, which is
                                ' joined directly on the relation condition.
                                strGvFrom = strGvFrom & " " & serverdb & relationBetweenBooksCtrl.ComplementaryBookInfo.DetailTableName &
                             String.Format(" {0}", tablesAlias(String.Format("[{0}]", relationBetweenBooksCtrl.ComplementaryBookInfo.DetailTableName))) &
                                            " ON (" & masterFieldNameAlias & " = " & complementaryFieldNameAlias & ")" &
                                            " LEFT OUTER JOIN "

                            End If


                        Else

                            ' The master field lives in the master detail table, so these joins go
                            ' into strInvFrom, which is emitted after that table is in scope.
                            If complementaryBookHaveHeader Then

                                ' Joins the complementary header on the relation; no detail table
                                ' is added for it here.
                                strInvFrom = strInvFrom & " " & serverdb & relationBetweenBooksCtrl.ComplementaryBookInfo.HeaderTableName &
                             String.Format(" {0}", tablesAlias(String.Format("[{0}]", relationBetweenBooksCtrl.ComplementaryBookInfo.HeaderTableName))) &
                                            " ON (" & masterFieldNameAlias & " = " & complementaryFieldNameAlias & ")" &
                                            " LEFT OUTER JOIN "

                            Else
                                ' Joins the complementary detail table on the relation.
                                strInvFrom = strInvFrom & " " & serverdb & relationBetweenBooksCtrl.ComplementaryBookInfo.DetailTableName &
                            String.Format(" {0}", tablesAlias(String.Format("[{0}]", relationBetweenBooksCtrl.ComplementaryBookInfo.DetailTableName))) &
                                            " ON (" & masterFieldNameAlias & " = " & complementaryFieldNameAlias & ")" &
                                            " LEFT OUTER JOIN "
                            End If

                        End If
                    End If
                Next


                ' strInvFrom always ends the clause, so its trailing " LEFT OUTER JOIN " (17
                ' characters) is removed.
                If strInvFrom <> String.Empty Then
                    If strInvFrom.Length >= 17 Then
                        strInvFrom = Mid(strInvFrom, 1, strInvFrom.Length - 17)
                    End If
                End If


                ' No relation uses a master detail field, so the layout depends only on whether
                ' the master has detail fields.
                If strInvFrom = String.Empty Then

                    ' Without master detail fields, strGvFrom is the end of the clause, so its
                    ' trailing join keyword is trimmed.
                    If Not masterBookHaveDetail Then

                        If strGvFrom <> String.Empty Then
                            If strGvFrom.Length >= 17 Then
                                strGvFrom = Mid(strGvFrom, 1, strGvFrom.Length - 17)
                            End If
                        End If

                        ' The header's own " LEFT OUTER JOIN " leads into the first strGvFrom
                        ' fragment, e.g. " H T1 LEFT OUTER JOIN  C T3 ON (T1.[X] = T3.[Y] AND
                        ' T3.NUM_DOC > 0) ".
                        GenerateFrom = " " + serverDbName + bookMaster.HeaderTableName &
                               String.Format(" {0}", tablesAlias(String.Format("[{0}]", bookMaster.HeaderTableName))) & " LEFT OUTER JOIN " &
                               IIf(strGvFrom <> String.Empty, strGvFrom, "") & " "

                    Else

                        ' strGvFrom stays untrimmed here, so its last " LEFT OUTER JOIN " leads
                        ' into the master detail table; when strGvFrom is empty, the header's join
                        ' does.
                        GenerateFrom = " " + serverDbName + bookMaster.HeaderTableName &
                               String.Format(" {0}", tablesAlias(String.Format("[{0}]", bookMaster.HeaderTableName))) & " LEFT OUTER JOIN " &
                               IIf(strGvFrom <> String.Empty, strGvFrom, "") & " " & serverDbName & bookMaster.DetailTableName & String.Format(" {0}", tablesAlias(String.Format("[{0}]", bookMaster.DetailTableName))) & " ON " & String.Format("{0}", tablesAlias(String.Format("[{0}]", bookMaster.HeaderTableName))) & ".CVE_ENC = " &
                               String.Format("{0}", tablesAlias(String.Format("[{0}]", bookMaster.DetailTableName))) & ".CVE_ENC " &
                               IIf(strInvFrom <> String.Empty, " LEFT OUTER JOIN " & strInvFrom, "")
                    End If

                Else

                    ' Some relation uses a master detail field, so the master detail table is
                    ' always joined before strInvFrom, whatever masterBookHaveDetail says.
                    GenerateFrom = " " + serverDbName + bookMaster.HeaderTableName &
                            String.Format(" {0}", tablesAlias(String.Format("[{0}]", bookMaster.HeaderTableName))) & " LEFT OUTER JOIN " &
                            IIf(strGvFrom <> String.Empty, strGvFrom, "") & " " & serverDbName & bookMaster.DetailTableName & String.Format(" {0}", tablesAlias(String.Format("[{0}]", bookMaster.DetailTableName))) & " ON " & String.Format("{0}", tablesAlias(String.Format("[{0}]", bookMaster.HeaderTableName))) & ".CVE_ENC = " &
                            String.Format("{0}", tablesAlias(String.Format("[{0}]", bookMaster.DetailTableName))) & ".CVE_ENC " &
                            IIf(strInvFrom <> String.Empty, " LEFT OUTER JOIN " & strInvFrom, "")
                End If

            End If

        Else
            ' Shown when GetBookCount returns 0; the function then returns "".
            MessageBox.Show("Al menos debe exitir un book", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Function

    ''' <summary>
    ''' Returns the filter text from BuildFiltersXtraUserControl1 with the master header's NUM_DOC
    ''' &gt; 0 condition always appended: "T1.A = 5" becomes "T1.A = 5 AND T1.NUM_DOC &gt; 0", and
    ''' an empty filter becomes "T1.NUM_DOC &gt; 0".
    ''' </summary>
    Private Function GenerateWhere(ByVal tablesAlias As Hashtable) As String

        ' Se obtiene la cadena de filtros generada
        Dim strWhere = BuildFiltersXtraUserControl1.GenerateFilterString(tablesAlias)

        ' libro maestro
        Dim bookMaster As BookFieldsXtraUserControl = Nothing

        ' Se obtiene el libro maestro
        For Each ctrl As Control In Me.FilterSplitContainerControl.Panel1.Controls
            ' Every control in the panel is cast, and the first one flagged as master supplies the
            ' header alias.
            If CType(ctrl, BookFieldsXtraUserControl).isMasterBook Then
                bookMaster = CType(ctrl, BookFieldsXtraUserControl)
                Exit For
            End If
        Next

        ' The alias is looked up by the bracketed header table name, the same key format
        ' GenerateFrom uses.
        strWhere = strWhere & IIf((strWhere <> String.Empty), " AND " & tablesAlias(String.Format("[{0}]", bookMaster.HeaderTableName)) & ".NUM_DOC > 0", tablesAlias(String.Format("[{0}]", bookMaster.HeaderTableName)) & ".NUM_DOC > 0")

        Return strWhere

    End Function

    ''' <summary>
    ''' Gives GenerateFrom the number of book controls, which picks between no book, a single book,
    ''' or related books.
    ''' </summary>
    Private Function GetBookCount() As Integer

        Dim bookCount = 0

        ' Devuelve la cantidad total de libros activos
        For Each ctrl As Control In Me.FilterSplitContainerControl.Panel1.Controls
            If GetType(BookFieldsXtraUserControl).Equals(ctrl.GetType()) Then
                bookCount = bookCount + 1
            End If
        Next
        ' Zero makes GenerateFrom show its warning and return "".
        Return bookCount

    End Function

    ''' <summary>
    ''' Places the master book control and stacks the other book controls to its right, then draws a
    ''' black two-pixel line from the master's right-middle point to each other control's
    ''' left-middle point.
    ''' </summary>
    Private Sub SetGraphicsPositions()

        Dim positionMasterX As Integer
        Dim positionMasterY As Integer
        Dim positionRelationControlX As Integer
        Dim positionRelationControlY As Integer

        Dim lapiz As New Pen(Color.Black, 2)

        ' Status text shown while positions are set and lines are drawn.
        SetProgramMessage("Dibujando Relaciones...")

        ' Lines are drawn directly on the scrollable control's surface through this Graphics
        ' object.
        Dim grafo As Graphics = Me.GraficoXtraScrollableControl.CreateGraphics()


        ' The typed loop variable means every child control must be a BookFieldsXtraUserControl.
        For Each ctrl As BookFieldsXtraUserControl In Me.GraficoXtraScrollableControl.Controls
            If ctrl.isMasterBook Then

                If Me.ComplementaryTreeList.Nodes.FirstNode IsNot Nothing Then
                    ' When the complementary tree has a first node, the master goes to the top
                    ' left so that the others fit at x = 500.
                    ctrl.Location = New Point(40, 20)
                    positionMasterX = ctrl.Location.X + ctrl.Width
                    ' The division gives a Double that rounds on assignment, e.g. y 20 and height
                    ' 75 give 57.5, stored as 58.
                    positionMasterY = ctrl.Location.Y + (ctrl.Height / 2)
                Else
                    ' With no complementary nodes, the master is centred in the panel and no line
                    ' origin is set.
                    ctrl.Location = New Point((Me.GraficoXtraScrollableControl.Width / 2) - (ctrl.Width / 2), (Me.GraficoXtraScrollableControl.Height / 2) - (ctrl.Height / 2))
                End If
            End If
        Next

        Dim relationControlCounter As Integer = 0

        ' Clears earlier lines with the standard control colour before the new ones are drawn.
        grafo.Clear(Color.FromKnownColor(KnownColor.Control))
        For Each ctrl As BookFieldsXtraUserControl In Me.GraficoXtraScrollableControl.Controls
            If ctrl.isMasterBook = False Then
                ' Controls stack by height, e.g. with height 100 the first is at (500, 20) and the
                ' second at (500, 120).
                ctrl.Location = New Point(500, relationControlCounter * ctrl.Height + 20)
                relationControlCounter = relationControlCounter + 1
                positionRelationControlX = ctrl.Location.X
                positionRelationControlY = ctrl.Location.Y + (ctrl.Height / 2)
                ' Each line runs from the master's right edge to the current control's left edge
                ' at mid-height.
                grafo.DrawLine(lapiz, positionMasterX, positionMasterY, positionRelationControlX, positionRelationControlY)
            End If
        Next

        grafo.Save()
        ' The Graphics object and the pen created in this method are released here.
        grafo.Dispose()
        lapiz.Dispose()

    End Sub

    ''' <summary>
    ''' Hides the common-template option unless a book id is configured and at least one book has
    ''' partial names; for a saved report marked as a common template, it clicks the button so its
    ''' handler runs.
    ''' </summary>
    Private Sub EnableCommonTemplateOption()

        'obtiene el libro configurado en parametros del sistema
        Dim commonTemplateBookId = CLS_CONFIGIMPORTEXCEL.getBookId()

        ' Obtiene la coleccion de libros maestro que se utilizaran para generar la plantilla comun
        Dim commonTemplateBooks = GetCommonTemplateBooks()

        ' muestra solo en el caso que exista al menos un libro enlazado para generar la plantilla comun
        If ((commonTemplateBookId <= 0) OrElse (commonTemplateBooks.Count <= 0)) Then
            ' Hidden when the configured id is zero or negative, or when no book qualifies.
            Me.CommonTemplatesLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If

        ' A positive ReportId means an existing report is being edited.
        If Me.ReportId > 0 Then

            If (Me.ReportInfo IsNot Nothing) Then
                If (Me.ReportInfo.IsCommonTemplate) Then
                    ' PerformClick runs the button's Click handler as if the user had pressed it.
                    Me.CommonTemplatesSimpleButton.PerformClick()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the Book of each control in the field-selection panel whose five partial names,
    ''' joined together, are not blank after trimming.
    ''' </summary>
    Private Function GetCommonTemplateBooks() As List(Of CLS_BookInfo)

        Dim commonTemplateBookList As New List(Of CLS_BookInfo)

        For Each ctrl As BookFieldsXtraUserControl In Me.FieldSelectionSplitContainerControl.Panel1.Controls
            Dim partialCadena As String = ""

            If ctrl.Book IsNot Nothing Then

                ' The parts are joined and then trimmed, so names that are only spaces do not
                ' qualify.
                partialCadena = ctrl.Book.PartialName1 + ctrl.Book.PartialName2 + ctrl.Book.PartialName3 + ctrl.Book.PartialName4 + ctrl.Book.PartialName5

                If partialCadena.Trim <> String.Empty Then
                    commonTemplateBookList.Add(ctrl.Book)
                End If

            End If

        Next

        Return commonTemplateBookList

    End Function

    ''' <summary>
    ''' Passes the current report info and questions to m_ReportBAL.Save and returns its integer
    ''' result.
    ''' </summary>
    Private Function SaveReport() As Integer

        Return m_ReportBAL.Save(Me.ReportInfo, Me.ReportQuestions)

    End Function

    ''' <summary>
    ''' Loads into BookRelationsXtraUserControl1 the saved relation for the complementary book when
    ''' the dataset has a row for it, and otherwise loads an empty relation for the pair.
    ''' </summary>
    Private Function GetRelations(ByVal MasterbookId As Integer, ByVal idComplementary As Integer) As Integer


        If (Me.ReportDataSet1.BookRelationXtraUserControl IsNot Nothing) AndAlso
           (Me.ReportDataSet1.BookRelationXtraUserControl.Rows.Count > 0) Then


            Dim idComplementaryList As New List(Of Integer)

            ' Gathers the complementary ids so that one Contains check decides whether a saved
            ' relation exists.
            For Each relationRow As ReportsDataSet.BookRelationXtraUserControlRow In Me.ReportDataSet1.BookRelationXtraUserControl.Rows
                idComplementaryList.Add(relationRow.ComplementaryBookId)
            Next


            Dim dt = Me.ReportDataSet1.BookRelationXtraUserControl.DataSet.Tables("BookRelationXtraUserControl")

            If idComplementaryList.Contains(idComplementary) Then
                ' Filters and sorts on the second column by position; the extra Format argument is
                ' ignored, and the first match supplies its third and fourth columns to
                ' LoadRelations.
                Dim relationRows = dt.Select(String.Format("{0}={1}", dt.Columns(1).ColumnName, idComplementary),
                                             String.Format("{0}", dt.Columns(1).ColumnName, idComplementary), DataViewRowState.CurrentRows)

                If relationRows IsNot Nothing Then
                    Me.BookRelationsXtraUserControl1.LoadRelations(MasterbookId, idComplementary, relationRows(0).Item(2), relationRows(0).Item(3))
                End If
            Else
                ' No saved relation for this complementary book, so the relation is loaded with
                ' both field values empty.
                Me.BookRelationsXtraUserControl1.LoadRelations(MasterbookId, idComplementary, Nothing, Nothing)
            End If
        Else
            ' The relation table is missing or empty, so an empty relation is loaded.
            Me.BookRelationsXtraUserControl1.LoadRelations(MasterbookId, idComplementary, Nothing, Nothing)
        End If

    End Function

End Class
End Namespace
