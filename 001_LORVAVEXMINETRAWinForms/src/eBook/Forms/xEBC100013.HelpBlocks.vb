' Builds and maintains "help block" books on the form: CreaBloqueAyuda copies up to four named
' fields (CAMPO1 to CAMPO4) from the book whose name is in TABNOM into a new template and a new
' internal book, and chkTemplateforHelp re-registers those same fields as grid columns on the
' template of a book already linked through BLQMULTI. Both read field definitions through the
' form's shared daConfig adapter into one DataTable and turn each matched row into a
' CLS_GridColumnBase insert. CreaBloqueAyuda must run first, since it writes the new book id into
' BLQMULTI and chkTemplateforHelp does nothing while BLQMULTI is 0 or less. ValidaNombresenBD
' works on the form's dtNOMBRES table and finds the first free "Descripcion_" number.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSplashScreen
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Templates

Namespace eBook.Forms
    Partial Public Class xEBC100013

        ''' <summary>
        ''' Creates a template, its grid columns and an internal book for a help record, then links
        ''' the book back to the record through BLQMULTI. Every failure is reported by a message box
        ''' and never thrown to the caller.
        ''' </summary>
        Private Sub CreaBloqueAyuda(Ayuda As CLS_TAB_EST)
            Dim IDb As Integer
            Dim oBook As New CLS_BookInfo
            Dim dtColumns As New DataTable
            Dim rows() As DataRow
            Dim sSqlTable As String
            Dim oPlantilla As CLS_PLANTILLA
            Dim idPlantilla As Integer
            Dim newidBook As Integer
            Dim pIndice As Integer = 0

            Try

                Dim oBookBL As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                ' The source book is found by its trimmed name. If no id above 0 comes back, the
                ' method ends silently and creates nothing.
                IDb = oBookBL.GetBookId(Ayuda.TABNOM.Trim)

                If IDb > 0 Then
                    oBook = oBookBL.GetBook(IDb)

                    oPlantilla = New CLS_PLANTILLA
                    With oPlantilla
                        .DESC_DOC = Ayuda.DESCRIP
                        .ALTO_PNLENC = 4
                        ' insert returns the new template id. Only a value above 0 counts as
                        ' success, and every grid column below is attached to this id.
                        idPlantilla = .insert()
                    End With
                    If idPlantilla > 0 Then
                        dtColumns.Clear()
                        sSqlTable = ""

                        ' The same adapter is reused: CommandText is replaced before each Fill,
                        ' and each Fill appends to dtColumns. The aliases give every query the
                        ' same four columns (DESCRIPCION, NOMBRE, LONGITUD, TIPO), so rows from
                        ' different tables merge into one schema. In dbDOC_GRL01, F_OBS picks the
                        ' kind: 0 text with its stored length, 1 date, 2 file, 3 yes/no.
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT DATO_GEN AS DESCRIPCION, NOMBRE, LONGITUD AS LONGITUD, 'TEXTO' AS TIPO FROM dbDOC_GRL01 WHERE CVE_DOC = {0} AND F_OBS = 0", oBook.TemplateId)
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT DATO_GEN AS DESCRIPCION, NOMBRE, 0 AS LONGITUD, 'FECHA' AS TIPO FROM dbDOC_GRL01 WHERE CVE_DOC = {0} AND F_OBS = 1", oBook.TemplateId)
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT DATO_GEN AS DESCRIPCION, NOMBRE, 0 AS LONGITUD, 'ARCHIVO' AS TIPO FROM dbDOC_GRL01 WHERE CVE_DOC = {0} AND F_OBS = 2", oBook.TemplateId)
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT DATO_GEN AS DESCRIPCION, NOMBRE, 0 AS LONGITUD, 'SINO' AS TIPO FROM dbDOC_GRL01 WHERE CVE_DOC = {0} AND F_OBS = 3", oBook.TemplateId)
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)
                        ' Key fields come from their own table with a fixed LONGITUD of 8, and
                        ' numeric fields come from dbDOC_NUM03 with 0. The template id is
                        ' concatenated straight into the text.
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT CLAVE AS DESCRIPCION, NOMBRE, 8 AS LONGITUD, 'CLAVE' AS TIPO FROM dbDOC_CVE02 WHERE CVE_DOC = " & oBook.TemplateId
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT DATO_NUM AS DESCRIPCION, NOMBRE, 0 AS LONGITUD, 'NUMERO' AS TIPO FROM dbDOC_NUM03 WHERE CVE_DOC = " & oBook.TemplateId
                        CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)

                        ' An empty CAMPO1 is skipped. A name that matches no row is also skipped,
                        ' with no message.
                        If Ayuda.CAMPO1 <> String.Empty Then
                            ' Only rows(0) is used. If a name exists in more than one source, the
                            ' row from the earliest Fill wins, in the order text, date, file,
                            ' yes/no, key, numeric.
                            rows = dtColumns.Select("NOMBRE = '" & Ayuda.CAMPO1 & "'", "", DataViewRowState.CurrentRows)
                            If rows.Length > 0 Then
                                If rows(0)("TIPO").ToString.Trim = "TEXTO" OrElse rows(0)("TIPO").ToString.Trim = "ARCHIVO" Then
                                    ' Each matched field appends one column fragment, for example
                                    ' a text field Folio with LONGITUD 20 gives ", [Folio]
                                    ' nvarchar(20) ". Key fields always get nvarchar(50), dates
                                    ' DATETIME, yes/no BIT and numbers FLOAT.
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] nvarchar(" & rows(0)("LONGITUD") & ") "
                                ElseIf rows(0)("TIPO").ToString.Trim = "CLAVE" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] nvarchar(50) "
                                ElseIf rows(0)("TIPO").ToString.Trim = "FECHA" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] DATETIME "
                                ElseIf rows(0)("TIPO").ToString.Trim = "SINO" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] BIT "
                                ElseIf rows(0)("TIPO").ToString.Trim = "NUMERO" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] FLOAT "
                                End If

                                ' Registers the field as a grid column of the new template.
                                ' TabIndex is the running pIndice, so the fields keep the order
                                ' CAMPO1 to CAMPO4.
                                Dim oGridColumn3 = New CLS_GridColumnBase
                                With oGridColumn3
                                    .TipoCampo = rows(0)("TIPO").ToString.Trim
                                    .ID_Plantilla = idPlantilla
                                    .Descripcion = rows(0)("DESCRIPCION").ToString.Trim
                                    .TabIndex = pIndice
                                    .Nombre = rows(0)("NOMBRE").ToString.Trim
                                    If rows(0)("TIPO").ToString.Trim.ToUpper = "NUMERO" Then
                                        ' pIndice is always a multiple of 4, so the quotient is
                                        ' whole. Values 0, 4, 8 and 12 give "A", "B", "C" and "D".
                                        ' Only numeric fields get a letter, but the letter counts
                                        ' every earlier successful insert of any type.
                                        .Letra = Chr(65 + (pIndice / 4))
                                    End If
                                    .NombreColumna = rows(0)("NOMBRE").ToString.Trim
                                    ' pIndice advances only when Insert_ returns above 0. For
                                    ' example, if CAMPO1 fails to insert, CAMPO2 still gets
                                    ' TabIndex 0 and letter "A".
                                    If .Insert_ > 0 Then
                                        pIndice += 4
                                    End If
                                End With
                            End If
                        End If

                        ' This block repeats the CAMPO1 steps for CAMPO2 and continues the shared
                        ' pIndice, so its TabIndex depends on whether CAMPO1 was inserted.
                        If Ayuda.CAMPO2 <> String.Empty Then
                            rows = dtColumns.Select("NOMBRE = '" & Ayuda.CAMPO2 & "'", "", DataViewRowState.CurrentRows)
                            If rows.Length > 0 Then
                                If rows(0)("TIPO").ToString.Trim = "TEXTO" OrElse rows(0)("TIPO").ToString.Trim = "ARCHIVO" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] nvarchar(" & rows(0)("LONGITUD") & ") "
                                ElseIf rows(0)("TIPO").ToString.Trim = "CLAVE" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] nvarchar(50) "
                                ElseIf rows(0)("TIPO").ToString.Trim = "FECHA" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] DATETIME "
                                ElseIf rows(0)("TIPO").ToString.Trim = "SINO" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] BIT "
                                ElseIf rows(0)("TIPO").ToString.Trim = "NUMERO" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] FLOAT "
                                End If
                                Dim oGridColumn3 = New CLS_GridColumnBase
                                With oGridColumn3
                                    .TipoCampo = rows(0)("TIPO").ToString.Trim
                                    .ID_Plantilla = idPlantilla
                                    .Descripcion = rows(0)("DESCRIPCION").ToString.Trim
                                    .TabIndex = pIndice
                                    .Nombre = rows(0)("NOMBRE").ToString.Trim
                                    If rows(0)("TIPO").ToString.Trim.ToUpper = "NUMERO" Then
                                        .Letra = Chr(65 + (pIndice / 4))
                                    End If
                                    .NombreColumna = rows(0)("NOMBRE").ToString.Trim
                                    If .Insert_ > 0 Then
                                        pIndice += 4
                                    End If
                                End With
                            End If
                        End If

                        ' This block repeats the same steps for CAMPO3. With two earlier
                        ' successful inserts, pIndice is 8, so a numeric CAMPO3 gets letter "C".
                        If Ayuda.CAMPO3 <> String.Empty Then
                            rows = dtColumns.Select("NOMBRE = '" & Ayuda.CAMPO3 & "'", "", DataViewRowState.CurrentRows)
                            If rows.Length > 0 Then
                                If rows(0)("TIPO").ToString.Trim = "TEXTO" OrElse rows(0)("TIPO").ToString.Trim = "ARCHIVO" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] nvarchar(" & rows(0)("LONGITUD") & ") "
                                ElseIf rows(0)("TIPO").ToString.Trim = "CLAVE" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] nvarchar(50) "
                                ElseIf rows(0)("TIPO").ToString.Trim = "FECHA" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] DATETIME "
                                ElseIf rows(0)("TIPO").ToString.Trim = "SINO" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] BIT "
                                ElseIf rows(0)("TIPO").ToString.Trim = "NUMERO" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] FLOAT "
                                End If
                                Dim oGridColumn3 = New CLS_GridColumnBase
                                With oGridColumn3
                                    .TipoCampo = rows(0)("TIPO").ToString.Trim
                                    .ID_Plantilla = idPlantilla
                                    .Descripcion = rows(0)("DESCRIPCION").ToString.Trim
                                    .TabIndex = pIndice
                                    .Nombre = rows(0)("NOMBRE").ToString.Trim
                                    If rows(0)("TIPO").ToString.Trim.ToUpper = "NUMERO" Then
                                        .Letra = Chr(65 + (pIndice / 4))
                                    End If
                                    .NombreColumna = rows(0)("NOMBRE").ToString.Trim
                                    If .Insert_ > 0 Then
                                        pIndice += 4
                                    End If
                                End With
                            End If
                        End If

                        ' This block repeats the same steps for CAMPO4, the last of the fixed four
                        ' fields. A fifth field would need another copy of this block.
                        If Ayuda.CAMPO4 <> String.Empty Then
                            rows = dtColumns.Select("NOMBRE = '" & Ayuda.CAMPO4 & "'", "", DataViewRowState.CurrentRows)
                            If rows.Length > 0 Then
                                If rows(0)("TIPO").ToString.Trim = "TEXTO" OrElse rows(0)("TIPO").ToString.Trim = "ARCHIVO" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] nvarchar(" & rows(0)("LONGITUD") & ") "
                                ElseIf rows(0)("TIPO").ToString.Trim = "CLAVE" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] nvarchar(50) "
                                ElseIf rows(0)("TIPO").ToString.Trim = "FECHA" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] DATETIME "
                                ElseIf rows(0)("TIPO").ToString.Trim = "SINO" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] BIT "
                                ElseIf rows(0)("TIPO").ToString.Trim = "NUMERO" Then
                                    sSqlTable &= ", [" & rows(0)("NOMBRE").ToString.Trim & "] FLOAT "
                                End If

                                Dim oGridColumn3 = New CLS_GridColumnBase
                                With oGridColumn3
                                    .TipoCampo = rows(0)("TIPO").ToString.Trim
                                    .ID_Plantilla = idPlantilla
                                    .Descripcion = rows(0)("DESCRIPCION").ToString.Trim
                                    .TabIndex = pIndice
                                    .Nombre = rows(0)("NOMBRE").ToString.Trim
                                    If rows(0)("TIPO").ToString.Trim.ToUpper = "NUMERO" Then
                                        .Letra = Chr(65 + (pIndice / 4))
                                    End If
                                    .NombreColumna = rows(0)("NOMBRE").ToString.Trim
                                    If .Insert_ > 0 Then
                                        pIndice += 4
                                    End If
                                End With
                            End If
                        End If
                        ' sSqlTable is non-empty exactly when at least one CAMPO matched a row,
                        ' because every TIPO the six queries can produce reaches one of the
                        ' branches. This test is the only place the fragments are used.
                        If sSqlTable <> String.Empty Then
                            ' A fresh CLS_BookInfo replaces the source book object. From here on,
                            ' oBook describes the new internal book that points at the new
                            ' template.
                            oBook = New CLS_BookInfo
                            With oBook
                                .Description = Ayuda.DESCRIP
                                .TemplateId = idPlantilla
                                .IsInternalBook = True
                                ' Save returns the new book id. Only a value above 0 lets the
                                ' table creation and the link to the help record go ahead.
                                newidBook = oBookBL.Save(oBook)
                            End With
                            If newidBook > 0 Then
                                ' The book's tables are created before BLQMULTI is set and saved.
                                ' The stored BLQMULTI is what chkTemplateforHelp later checks to
                                ' find this book.
                                oBookBL.CreateNormalBookTables(oBook)
                                Ayuda.BLQMULTI = newidBook
                                Ayuda.update()
                            Else
                                MessageBox.Show("No fue posible crear el book", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    Else
                        MessageBox.Show("No fue posible crear la plantilla", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Catch ex As Exception
                ' ex.TargetSite.Name puts the method that raised the error into the message, which
                ' can be deeper than this method.
                MessageBox.Show("Error en la función CreaBloqueAyuda(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' Adds grid columns for CAMPO1 to CAMPO4 to the template of the book already linked in
        ''' BLQMULTI, taking the field definitions from the book named in TABNOM. It returns -1
        ''' after a caught exception. Every other path ends without a Return, so the result is the
        ''' Integer default 0.
        ''' </summary>
        Private Function chkTemplateforHelp(Ayuda As CLS_TAB_EST) As Integer
            Dim pIndice As Integer = 0
            Dim oBook As CLS_BookInfo
            Dim IsourBook As CLS_BookInfo

            Dim oGridColumn3 As CLS_GridColumnBase

            Dim rows() As DataRow
            Dim dtColumns As DataTable
            Dim pid As Integer

            Try
                ' Help records not yet linked by CreaBloqueAyuda (BLQMULTI 0 or less) are left
                ' untouched.
                If Ayuda.BLQMULTI > 0 Then
                    Dim oBookBL As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                    oBook = oBookBL.GetBook(Ayuda.BLQMULTI)
                    If oBook.TemplateId > 0 Then
                        ' Two books are involved. oBook is the linked help book that receives the
                        ' columns, and IsourBook is the source book looked up by name that
                        ' supplies the field definitions.
                        pid = oBookBL.GetBookId(Ayuda.TABNOM.Trim)
                        If pid > 0 Then
                            IsourBook = oBookBL.GetBook(pid)
                            dtColumns = New DataTable
                            ' These are the same six queries as in CreaBloqueAyuda, run against
                            ' the source book's template and appended into a new dtColumns in the
                            ' same order. When names are duplicated, the same source row wins here
                            ' too.
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT DATO_GEN AS DESCRIPCION, NOMBRE, LONGITUD AS LONGITUD, 'TEXTO' AS TIPO FROM dbDOC_GRL01 WHERE CVE_DOC = {0} AND F_OBS = 0", IsourBook.TemplateId)
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT DATO_GEN AS DESCRIPCION, NOMBRE, 0 AS LONGITUD, 'FECHA' AS TIPO FROM dbDOC_GRL01 WHERE CVE_DOC = {0} AND F_OBS = 1", IsourBook.TemplateId)
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT DATO_GEN AS DESCRIPCION, NOMBRE, 0 AS LONGITUD, 'ARCHIVO' AS TIPO FROM dbDOC_GRL01 WHERE CVE_DOC = {0} AND F_OBS = 2", IsourBook.TemplateId)
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT DATO_GEN AS DESCRIPCION, NOMBRE, 0 AS LONGITUD, 'SINO' AS TIPO FROM dbDOC_GRL01 WHERE CVE_DOC = {0} AND F_OBS = 3", IsourBook.TemplateId)
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT CLAVE AS DESCRIPCION, NOMBRE, 8 AS LONGITUD, 'CLAVE' AS TIPO FROM dbDOC_CVE02 WHERE CVE_DOC = " & IsourBook.TemplateId
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT DATO_NUM AS DESCRIPCION, NOMBRE, 0 AS LONGITUD, 'NUMERO' AS TIPO FROM dbDOC_NUM03 WHERE CVE_DOC = " & IsourBook.TemplateId
                            CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dtColumns)
                            ' Matching works as in CreaBloqueAyuda, using rows(0) and skipping
                            ' empty or unmatched names. No SQL fragment is built and no book or
                            ' table is created.
                            If Ayuda.CAMPO1 <> String.Empty Then
                                rows = dtColumns.Select(String.Format("NOMBRE = '{0}'", Ayuda.CAMPO1), "", DataViewRowState.CurrentRows)
                                If rows.Length > 0 Then

                                    oGridColumn3 = New CLS_GridColumnBase
                                    With oGridColumn3
                                        .TipoCampo = rows(0)("TIPO").ToString.Trim
                                        ' The column belongs to the help book's template, not the
                                        ' source template that described the field.
                                        .ID_Plantilla = oBook.TemplateId
                                        .Descripcion = rows(0)("DESCRIPCION").ToString.Trim
                                        .TabIndex = pIndice
                                        .Nombre = rows(0)("NOMBRE").ToString.Trim
                                        If rows(0)("TIPO").ToString.Trim.ToUpper = "NUMERO" Then
                                            ' The letter rule is the same: pIndice 0, 4, 8 and 12
                                            ' give "A" to "D", and it advances only on a
                                            ' successful Insert_.
                                            .Letra = Chr(65 + (pIndice / 4))
                                        End If
                                        .NombreColumna = rows(0)("NOMBRE").ToString.Trim
                                        If .Insert_ > 0 Then
                                            pIndice += 4
                                        End If
                                    End With

                                End If
                            End If
                            ' CAMPO2 follows CAMPO1 and continues the shared pIndice, so a failed
                            ' insert of CAMPO1 moves CAMPO2 to TabIndex 0.
                            If Ayuda.CAMPO2 <> String.Empty Then
                                rows = dtColumns.Select("NOMBRE = '" & Ayuda.CAMPO2 & "'", "", DataViewRowState.CurrentRows)
                                If rows.Length > 0 Then

                                    oGridColumn3 = New CLS_GridColumnBase
                                    With oGridColumn3
                                        .TipoCampo = rows(0)("TIPO").ToString.Trim
                                        .ID_Plantilla = oBook.TemplateId
                                        .Descripcion = rows(0)("DESCRIPCION").ToString.Trim
                                        .TabIndex = pIndice
                                        .Nombre = rows(0)("NOMBRE").ToString.Trim
                                        If rows(0)("TIPO").ToString.Trim.ToUpper = "NUMERO" Then
                                            .Letra = Chr(65 + (pIndice / 4))
                                        End If
                                        .NombreColumna = rows(0)("NOMBRE").ToString.Trim
                                        If .Insert_ > 0 Then
                                            pIndice += 4
                                        End If
                                    End With

                                End If
                            End If
                            ' CAMPO3 uses the same steps, with TabIndex equal to 4 times the
                            ' number of earlier successful inserts.
                            If Ayuda.CAMPO3 <> String.Empty Then
                                rows = dtColumns.Select("NOMBRE = '" & Ayuda.CAMPO3 & "'", "", DataViewRowState.CurrentRows)
                                If rows.Length > 0 Then

                                    oGridColumn3 = New CLS_GridColumnBase
                                    With oGridColumn3
                                        .TipoCampo = rows(0)("TIPO").ToString.Trim
                                        .ID_Plantilla = oBook.TemplateId
                                        .Descripcion = rows(0)("DESCRIPCION").ToString.Trim
                                        .TabIndex = pIndice
                                        .Nombre = rows(0)("NOMBRE").ToString.Trim
                                        If rows(0)("TIPO").ToString.Trim.ToUpper = "NUMERO" Then
                                            .Letra = Chr(65 + (pIndice / 4))
                                        End If
                                        .NombreColumna = rows(0)("NOMBRE").ToString.Trim
                                        If .Insert_ > 0 Then
                                            pIndice += 4
                                        End If
                                    End With

                                End If
                            End If
                            ' CAMPO4 is the last of the four fixed fields, and at most it gets
                            ' TabIndex 12 and letter "D".
                            If Ayuda.CAMPO4 <> String.Empty Then
                                rows = dtColumns.Select("NOMBRE = '" & Ayuda.CAMPO4 & "'", "", DataViewRowState.CurrentRows)
                                If rows.Length > 0 Then

                                    oGridColumn3 = New CLS_GridColumnBase
                                    With oGridColumn3
                                        .TipoCampo = rows(0)("TIPO").ToString.Trim
                                        .ID_Plantilla = oBook.TemplateId
                                        .Descripcion = rows(0)("DESCRIPCION").ToString.Trim
                                        .TabIndex = pIndice
                                        .Nombre = rows(0)("NOMBRE").ToString.Trim
                                        If rows(0)("TIPO").ToString.Trim.ToUpper = "NUMERO" Then
                                            .Letra = Chr(65 + (pIndice / 4))
                                        End If
                                        .NombreColumna = rows(0)("NOMBRE").ToString.Trim
                                        If .Insert_ > 0 Then
                                            pIndice += 4
                                        End If
                                    End With


                                End If
                            End If
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función chkTemplateforHelp(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' -1 is the only explicit result, so callers can tell a caught error apart from
                ' the 0 returned on every other path.
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Returns the smallest number n not below idMax for which no row of dtNOMBRES has the
        ''' trimmed NOMBRE "Descripcion_n". For example, with Descripcion_3 and Descripcion_4
        ''' present and idMax 3, the first pass finds 3, the second finds 4 and the third finds
        ''' nothing, so it returns 5.
        ''' </summary>
        Private Function ValidaNombresenBD(ByVal idMax As Integer) As Integer
            Try
                'Si hay nombres posibles, buscar si ya exitet el nombre en la BD
                If dtNOMBRES.Rows.Count > 0 Then
                    Dim row As DataRow
                    ' The sort applies to DefaultView only. The For Each below walks
                    ' dtNOMBRES.Rows in stored order, and the result does not depend on order
                    ' because every pass scans all rows.
                    dtNOMBRES.DefaultView.Sort = "NOMBRE DESC"
                    Dim NoRepetido As Boolean = False
                    ' Each pass either exits early on a match, leaving NoRepetido False and
                    ' raising idMax so the scan restarts, or reaches the end with every row having
                    ' set NoRepetido to True. The loop therefore stops only after a full pass with
                    ' no match.
                    Do While Not NoRepetido
                        For Each row In dtNOMBRES.Rows
                            ' The candidate name is rebuilt from the current idMax on each row. A
                            ' DBNull NOMBRE fails this cast and goes to the Catch.
                            If Trim(CType(row("NOMBRE"), String)) = "Descripcion_" & idMax Then
                                NoRepetido = False
                                idMax += 1
                                Exit For
                            Else
                                NoRepetido = True
                            End If
                        Next
                    Loop
                End If
                ' If dtNOMBRES has no rows, idMax comes back unchanged.
                Return idMax
            Catch ex As Exception
                ' After the message, the function ends without a Return, so an error yields the
                ' Integer default 0.
                MessageBox.Show("Error en función ValidaNombreenDB: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function
    End Class
End Namespace
