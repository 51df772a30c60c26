' Makes sure that an internal "book" has its database structure, either by creating it or by
' adding the columns it lacks. checkBookStruct is the entry point: it looks up the book's id with
' getInternalBookId, then either builds everything through createInternalBook or brings existing
' tables up to date through chkTableStruct. dtCamposTablas is the single hard-coded catalogue of
' header ("E") and detail ("D") columns for each known book name. The creation path, the upgrade
' path and the template field builders all read from that catalogue, so a column added there
' reaches new tables, existing tables and template fields alike. Errors are shown in message boxes
' and are not passed back to callers.
Imports LORVAVEX.MINETRA.CoreFoundation.Templates

Namespace eBook
    Public Class CLS_INTERNALBOOKSTRUCT
        ''' <summary>
        ''' Counter behind the letter given to each numeric template field: 0 gives "A", 1 gives
        ''' "B". It lives on the instance, so header and detail fields created through the same
        ''' instance share one sequence.
        ''' </summary>
        Private idLetra As Integer = 0

        ''' <summary>
        ''' Shared entry point. It returns nothing, and every failure ends up in a message box.
        ''' </summary>
        Public Shared Sub checkBookStruct(bookName As String)
            ' A new instance is made for each call, so idLetra restarts at 0 and each newly
            ' created book's numeric letters begin at "A".
            Dim oInternalBookStruct As New CLS_INTERNALBOOKSTRUCT

            Try
                ' Both the configuration object and the book connection string must be present;
                ' otherwise nothing runs and the user is told.
                If Not LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    ' A result of 0 leads to creating a new book. getInternalBookId returns -1
                    ' after an error, and then nothing is created.
                    Dim currBookId As Integer = getInternalBookId(bookName)

                    ' A positive id means the book record already exists, so only missing columns
                    ' are added and nothing is recreated.
                    If (currBookId > 0) Then
                        oInternalBookStruct.chkTableStruct(bookName)
                    ElseIf currBookId = 0 Then
                        oInternalBookStruct.createInternalBook(bookName)
                    End If
                Else
                    MessageBox.Show("No recibí el objeto que contiene los parámetros de conexión (LORVAVEX.PROCNASA.CONFIG)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                ' The TargetSite name gives the method in which the exception was thrown, which
                ' may be deeper than this one.
                MessageBox.Show("Error en la función CLS_INTERNALBOOKSTRUCT.checkBookStruct(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Builds a new internal book in a fixed order: a template record, a block record tied to
        ''' it, the template's fields, and finally one SQL batch. That batch creates the header and
        ''' detail tables and registers them in dbMAESTRA. Each record insert that fails stops the
        ''' process with a message. The records and fields written earlier stay in place if a later
        ''' step raises.
        ''' </summary>
        Public Sub createInternalBook(BookName As String)
            Dim strSQLNewTables As String = ""
            Dim strCamposENC As String = ""
            Dim strCamposDET As String = ""

            Try
                If Not LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    Dim oPlantilla As New CLS_PLANTILLA
                    oPlantilla.DESC_DOC = BookName
                    ' The returned value is used as the template id. Zero or a negative value is
                    ' treated as failure.
                    Dim templateId As Integer = oPlantilla.insert()

                    If templateId <= 0 Then
                        MessageBox.Show("No fue posible crear la plantilla.")
                        Exit Sub
                    End If

                    Dim oBook As New CLS_BLOQUE
                    ' The block points to the template through CVE_DOC. INTERNO set to True is
                    ' what lets getInternalBookId and chkTableStruct find this book later, because
                    ' both filter on interno = 1.
                    oBook.CVE_DOC = templateId
                    oBook.DES_BLOQ = BookName
                    oBook.INTERNO = True

                    Dim bookId As Integer = oBook.insert()
                    If bookId <= 0 Then
                        MessageBox.Show("No fue posible crear el book")
                        Exit Sub
                    End If

                    ' Template fields are written before the tables exist. They depend only on the
                    ' catalogue in dtCamposTablas, not on the physical tables.
                    createTemplateFields(BookName, templateId, bookId)

                    ' Gives comma-separated column definitions for each section. A section with no
                    ' catalogue entries gives an empty string.
                    strCamposENC = strCamposCreate(BookName, "E")
                    strCamposDET = strCamposCreate(BookName, "D")

                    ' Table names come from the block id. For bookId 12 this gives dbENC12 and
                    ' dbDET12. The base columns from oBook come first, and the comma is added only
                    ' when the book has its own columns, so an empty detail list still yields
                    ' valid "CREATE TABLE dbDET12 (base columns)".
                    strSQLNewTables = "CREATE TABLE dbENC" & bookId & " (" & oBook.sqlCamposENC & IIf(strCamposENC.Trim() <> String.Empty, ", " & strCamposENC, "") & "); " & vbCrLf
                    strSQLNewTables = strSQLNewTables & "CREATE TABLE dbDET" & bookId & " (" & oBook.sqlCamposDET & IIf(strCamposDET.Trim() <> String.Empty, ", " & strCamposDET, "") & "); " & vbCrLf
                    ' Registers the pair of table names against the template and block ids.
                    ' chkTableStruct reads this row back to find the tables.
                    strSQLNewTables = strSQLNewTables & "INSERT INTO dbMAESTRA (ID_DOC, CVE_BLOQ, TAB_ENC, TAB_DET) VALUES(" & templateId & ", " & bookId & ", 'dbENC" & bookId & "', 'dbDET" & bookId & "') ;" & vbCrLf


                    ' All three statements go out as a single batch on the book connection.
                    LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(strSQLNewTables, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                Else
                    MessageBox.Show("No recibí el objeto que contiene los parámetros de conexión (LORVAVEX.PROCNASA.CONFIG)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_TEMPLATEFILTERS.createInternalBook(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' The header section is processed before the detail section. On a shared instance, detail
        ''' numeric fields therefore continue the letter sequence where the header left off.
        ''' </summary>
        Private Sub createTemplateFields(bookName As String, templateId As Integer, bookId As Integer)
            createEncTemplateFields(bookName, templateId, bookId)
            createDetTemplateFields(bookName, templateId, bookId)
        End Sub

        ''' <summary>
        ''' Turns each header catalogue row into a form control definition and saves it. Controls
        ''' are laid out in columns starting at (5, 5). bookId is received but not used in this
        ''' method.
        ''' </summary>
        Private Sub createEncTemplateFields(bookname As String, templateId As Integer, bookId As Integer)
            ' Starting position in pixels of the first control. y grows by 20 for each saved
            ' control.
            Dim x As Integer = 5
            Dim y As Integer = 5
            Dim Tabindex As Integer = 0
            Dim dtCamposENC As DataTable

            Try
                dtCamposENC = dtCamposTablas(bookname, "E")

                If Not dtCamposENC Is Nothing AndAlso dtCamposENC.Rows.Count > 0 Then
                    For Each dr In dtCamposENC.Rows
                        ' Rows without a column name or SQL type are skipped, the same as in
                        ' strCamposCreate and chkTableStruct.
                        If dr("CAMPO").ToString().Trim() <> String.Empty AndAlso dr("SQLTYPE").ToString().Trim() <> String.Empty Then
                            Dim oFldBase = New Templates.CLS_ControlBase

                            With oFldBase
                                ' Book names and column names are compared in upper case, so case
                                ' does not matter. For TemplateFilters_Sist, FILTERSTRING and
                                ' FILTERDESCRIP get special base-field roles and are required and
                                ' read-only. Their lengths, 4000 and 1000, match the nvarchar
                                ' sizes in dtCamposTablas, so keep the two in step.
                                If bookname.Trim().ToUpper() = "TemplateFilters_Sist".Trim().ToUpper() AndAlso dr("CAMPO").ToString().Trim().ToUpper() = "FILTERSTRING" Then
                                    .TipoCampo = TipoCampo.texto
                                    .esCampoBase = esCampoBase.Filter_SQL
                                    .Obligatorio = NecesarioCampo.Si
                                    .SoloLectura = RO_Campo.Si
                                    .Longitud = 4000
                                ElseIf bookname.Trim().ToUpper() = "TemplateFilters_Sist".Trim().ToUpper() AndAlso dr("CAMPO").ToString().Trim().ToUpper() = "FILTERDESCRIP" Then
                                    .TipoCampo = TipoCampo.texto
                                    .esCampoBase = esCampoBase.Filter_Name
                                    .Obligatorio = NecesarioCampo.Si
                                    .SoloLectura = RO_Campo.Si
                                    .Longitud = 1000
                                ElseIf bookname.Trim().ToUpper() = "TemplatePages_Sist".Trim().ToUpper() AndAlso dr("CAMPO").ToString().Trim().ToUpper() = "PAGEDESCRIPTION" Then
                                    .TipoCampo = TipoCampo.texto
                                    .esCampoBase = esCampoBase.Page_Description
                                    .Longitud = 500
                                Else
                                    ' Every other row takes its field type from the SQL type. A
                                    ' type missing from these lists, such as varchar, gets no type
                                    ' assignment here.
                                    Select Case dr("SQLTYPE").ToString().Trim().ToLower()
                                        Case "nvarchar", "char", "nchar"
                                            .TipoCampo = TipoCampo.texto
                                        Case "datetime", "smalldatetime"
                                            .TipoCampo = TipoCampo.fecha
                                        Case "float", "int", "bigint", "smallint", "decimal", "bit", "numeric"
                                            .TipoCampo = TipoCampo.numero
                                            ' Each numeric field takes the next capital letter.
                                            ' For TemplateFilters_Sist, TEMPLATEID (int) gets "A",
                                            ' MODIFIEDQUERY (bit) gets "B", and the detail column
                                            ' ASK (smallint) later gets "C".
                                            .Letra = Chr(Asc("A") + idLetra)
                                            idLetra += 1
                                    End Select
                                End If

                                ' A control is saved only when one of the branches above assigned
                                ' a type.
                                If oFldBase.TipoCampo.Trim() <> String.Empty Then
                                    .ID_Plantilla = templateId
                                    .Nombre = dr("CAMPO").ToString().Trim()
                                    .Descripcion = dr("DESCRIPCION").ToString().Trim()
                                    ' Tab order moves in steps of 4 (0, 4, 8, …), counting only
                                    ' controls that were saved.
                                    .TabIndex = Tabindex * 4

                                    ' Moves to a new column once y passes 220. Saves at y = 5, 25,
                                    ' …, 205 put 11 controls in a column. The 12th sees y = 225,
                                    ' so it is placed at (305, 5).
                                    If y > 220 Then
                                        y = 5
                                        x = x + 300
                                    End If

                                    .Location = New System.Drawing.Point(CInt(x), CInt(y))

                                    ' After 26 numeric fields the letter goes past "Z". The field
                                    ' is then not saved, but idLetra has already advanced.
                                    If .Letra <= "Z" Then
                                        ' Position and tab order advance only when Insert returns
                                        ' a positive value, so a failed insert leaves no gap.
                                        If .Insert() > 0 Then
                                            y = y + 20
                                            Tabindex += 1
                                        End If
                                    Else
                                        MessageBox.Show("No es posible asignar más campos numéricos.")
                                    End If
                                End If
                            End With
                        End If
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función createTemplateFields(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Same as the header pass, but each detail row becomes a grid column, saved with Insert_.
        ''' Grid columns need no screen position, so there is no x/y layout. bookId is not used here
        ''' either.
        ''' </summary>
        Private Sub createDetTemplateFields(bookname As String, templateId As Integer, bookId As Integer)
            Dim Tabindex As Integer = 0
            Dim dtCamposDET As DataTable

            Try
                dtCamposDET = dtCamposTablas(bookname, "D")

                If Not dtCamposDET Is Nothing AndAlso dtCamposDET.Rows.Count > 0 Then
                    For Each dr In dtCamposDET.Rows
                        If dr("CAMPO").ToString().Trim() <> String.Empty AndAlso dr("SQLTYPE").ToString().Trim() <> String.Empty Then
                            Dim oGridFldBase = New Templates.CLS_GridColumnBase

                            With oGridFldBase
                                ' For TemplateFilters_Sist these lengths repeat the nvarchar sizes
                                ' in dtCamposTablas (COMPARA 20, FIELDDESC 50, and so on).
                                ' variableName has no override: it falls to the type mapping and
                                ' gets no length set here.
                                If bookname.Trim().ToUpper() = "TemplateFilters_Sist".Trim().ToUpper() AndAlso (dr("CAMPO").ToString().Trim().ToUpper() = "COMPARA") Then
                                    .TipoCampo = TipoCampo.texto
                                    .Longitud = 20
                                ElseIf bookname.Trim().ToUpper() = "TemplateFilters_Sist".Trim().ToUpper() AndAlso (dr("CAMPO").ToString().Trim().ToUpper() = "FIELDDESC") Then
                                    .TipoCampo = TipoCampo.texto
                                    .Longitud = 50
                                ElseIf bookname.Trim().ToUpper() = "TemplateFilters_Sist".Trim().ToUpper() AndAlso (dr("CAMPO").ToString().Trim().ToUpper() = "DBFIELDNAME") Then
                                    .TipoCampo = TipoCampo.texto
                                    .Longitud = 50
                                ElseIf bookname.Trim().ToUpper() = "TemplateFilters_Sist".Trim().ToUpper() AndAlso (dr("CAMPO").ToString().Trim().ToUpper() = "FIELDBOOKTYPE") Then
                                    .TipoCampo = TipoCampo.texto
                                    .Longitud = 20
                                ElseIf bookname.Trim().ToUpper() = "TemplateFilters_Sist".Trim().ToUpper() AndAlso (dr("CAMPO").ToString().Trim().ToUpper() = "SEC_TYPE") Then
                                    .TipoCampo = TipoCampo.texto
                                    .Longitud = 8
                                ElseIf bookname.Trim().ToUpper() = "TemplateFilters_Sist".Trim().ToUpper() AndAlso (dr("CAMPO").ToString().Trim().ToUpper() = "OPERATOR") Then
                                    .TipoCampo = TipoCampo.texto
                                    .Longitud = 30
                                ElseIf bookname.Trim().ToUpper() = "TemplateFilters_Sist".Trim().ToUpper() AndAlso (dr("CAMPO").ToString().Trim().ToUpper() = "DEFVALUE") Then
                                    .TipoCampo = TipoCampo.texto
                                    .Longitud = 1000
                                Else
                                    Select Case dr("SQLTYPE").ToString().Trim().ToLower()
                                        Case "nvarchar", "char", "nchar"
                                            .TipoCampo = TipoCampo.texto
                                        Case "datetime", "smalldatetime"
                                            .TipoCampo = TipoCampo.fecha
                                        Case "float", "int", "bigint", "smallint", "decimal", "bit", "numeric"
                                            .TipoCampo = TipoCampo.numero
                                            ' Continues the same idLetra counter used by the
                                            ' header pass, so detail numeric letters follow the
                                            ' header ones.
                                            .Letra = Chr(Asc("A") + idLetra)
                                            idLetra += 1
                                    End Select
                                End If

                                If oGridFldBase.TipoCampo.Trim() <> String.Empty Then
                                    .ID_Plantilla = templateId
                                    .Nombre = dr("CAMPO").ToString().Trim()
                                    .Descripcion = dr("DESCRIPCION").ToString().Trim()
                                    .TabIndex = Tabindex * 4

                                    ' The same 26-letter limit applies. Tab order advances only
                                    ' when Insert_ returns a positive value.
                                    If .Letra <= "Z" Then
                                        If .Insert_() > 0 Then
                                            Tabindex += 1
                                        End If
                                    Else
                                        MessageBox.Show("No es posible asignar más campos numéricos.")
                                    End If
                                End If
                            End With
                        End If
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función createTemplateFields(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Catalogue of the columns each internal book needs, one row per column. Each row holds a
        ''' name, a caption, an SQL type and extra SQL text such as a size or default. An unknown
        ''' book name or section gives an empty table that still has its four columns.
        ''' </summary>
        Private Function dtCamposTablas(bookName As String, tipo_sec As String) As DataTable
            Dim dtCamposTabla As DataTable = New DataTable()

            ' The function returns Nothing only when an exception is caught, so callers check both
            ' for Nothing and for zero rows.
            dtCamposTablas = Nothing

            Try
                dtCamposTabla.Columns.Add("CAMPO", GetType(String))
                dtCamposTabla.Columns.Add("DESCRIPCION", GetType(String))
                dtCamposTabla.Columns.Add("SQLTYPE", GetType(String))
                dtCamposTabla.Columns.Add("INFEXTRA", GetType(String))

                ' The name is upper-cased and compared with upper-cased literals, so
                ' "templatefilters_sist" matches too.
                Select Case bookName.Trim().ToUpper()
                    Case "TemplateFilters_Sist".Trim().ToUpper()
                        Select Case tipo_sec.Trim().ToUpper()
                            Case "E"
                                Dim fila As DataRow = dtCamposTabla.NewRow()
                                fila("CAMPO") = "TEMPLATEID"
                                fila("DESCRIPCION") = "Plantilla"
                                fila("SQLTYPE") = "int"
                                fila("INFEXTRA") = ""
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "FILTERSTRING"
                                fila("DESCRIPCION") = "Filtro"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(4000)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "FILTERDESCRIP"
                                fila("DESCRIPCION") = "Descripción"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(1000)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "MODIFIEDQUERY"
                                fila("DESCRIPCION") = "Modificado"
                                fila("SQLTYPE") = "bit"
                                ' INFEXTRA is trimmed when used, so this becomes "MODIFIEDQUERY
                                ' bit default (0)" in the column definition.
                                fila("INFEXTRA") = " default (0)"
                                dtCamposTabla.Rows.Add(fila)
                            Case "D"
                                Dim fila As DataRow = dtCamposTabla.NewRow()
                                fila("CAMPO") = "variableName"
                                fila("DESCRIPCION") = "NombreVar"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(50)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "COMPARA"
                                fila("DESCRIPCION") = "Compara"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(20)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "FIELDDESC"
                                fila("DESCRIPCION") = "Descripción Campo"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(50)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "DBFIELDNAME"
                                fila("DESCRIPCION") = "Nombre Campo"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(50)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "FIELDBOOKTYPE"
                                fila("DESCRIPCION") = "Tipo"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(20)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "SEC_TYPE"
                                fila("DESCRIPCION") = "Sección"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(8)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "OPERATOR"
                                fila("DESCRIPCION") = "Operador"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(30)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "DEFVALUE"
                                fila("DESCRIPCION") = "Valor"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(1000)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "ASK"
                                fila("DESCRIPCION") = "Preguntar"
                                fila("SQLTYPE") = "smallint"
                                fila("INFEXTRA") = ""
                                dtCamposTabla.Rows.Add(fila)
                        End Select
                    Case "TemplatePages_Sist".Trim().ToUpper()
                        Select Case tipo_sec.Trim().ToUpper()
                            Case "E"
                                Dim fila As DataRow = dtCamposTabla.NewRow()
                                fila("CAMPO") = "TEMPLATEID"
                                fila("DESCRIPCION") = "Plantilla"
                                fila("SQLTYPE") = "int"
                                fila("INFEXTRA") = ""
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "PAGENAME"
                                fila("DESCRIPCION") = "Nombre"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(50)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "PAGEDESCRIPTION"
                                fila("DESCRIPCION") = "Descripción"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(500)"
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "PAGEORDER"
                                fila("DESCRIPCION") = "Orden"
                                fila("SQLTYPE") = "int"
                                fila("INFEXTRA") = ""
                                dtCamposTabla.Rows.Add(fila)
                            ' This book has no detail columns. Its detail table gets only the base
                            ' columns from the block, and no grid columns are created.
                            Case "D"
                        End Select
                    Case "Book_GlobalVars_Sist".Trim().ToUpper()
                        Select Case tipo_sec.Trim().ToUpper()
                            Case "E"
                                Dim fila As DataRow = dtCamposTabla.NewRow()
                                fila("CAMPO") = "BOOK_ID"
                                fila("DESCRIPCION") = "Book"
                                fila("SQLTYPE") = "int"
                                fila("INFEXTRA") = ""
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "BOOK_FIELD"
                                fila("DESCRIPCION") = "Campo"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(50)"
                                dtCamposTabla.Rows.Add(fila)

                            Case "D"
                        End Select

                    ' This literal is already upper case, so it matches the upper-cased book name
                    ' directly.
                    Case "WSMAXDETAIL_SIST"
                        Select Case tipo_sec.Trim().ToUpper()
                            Case "E"
                                Dim fila As DataRow = dtCamposTabla.NewRow()
                                fila("CAMPO") = "WSID"
                                fila("DESCRIPCION") = "WorkSpace Id"
                                fila("SQLTYPE") = "int"
                                fila("INFEXTRA") = ""
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "DETAILBOOK"
                                fila("DESCRIPCION") = "Book a detallar"
                                fila("SQLTYPE") = "int"
                                fila("INFEXTRA") = ""
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "DETAILVIEW"
                                fila("DESCRIPCION") = "Vista a detallar"
                                fila("SQLTYPE") = "int"
                                fila("INFEXTRA") = ""
                                dtCamposTabla.Rows.Add(fila)

                                fila = dtCamposTabla.NewRow()
                                fila("CAMPO") = "NUMDOCCOLUMN"
                                fila("DESCRIPCION") = "Columna Num Doc"
                                fila("SQLTYPE") = "nvarchar"
                                fila("INFEXTRA") = "(50)"
                                dtCamposTabla.Rows.Add(fila)
                            Case "D"
                        End Select
                End Select

                ' The table is assigned only after it is fully built. An exception part way
                ' through therefore returns Nothing instead of a partial list.
                dtCamposTablas = dtCamposTabla
            Catch ex As Exception
                MessageBox.Show("Error en la función dtCamposTablas(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Joins a section's catalogue rows into "name type extra" definitions separated by ", ".
        ''' The result is used inside CREATE TABLE. If the catalogue lookup fails or is empty, it
        ''' returns "".
        ''' </summary>
        Private Function strCamposCreate(bookname As String, tipo_sec As String) As String
            Dim dtCampos As DataTable
            Dim varCampos As String = ""
            strCamposCreate = ""

            Try
                dtCampos = dtCamposTablas(bookname, tipo_sec)

                If Not dtCampos Is Nothing AndAlso dtCampos.Rows.Count > 0 Then
                    For Each dr In dtCampos.Rows
                        If dr("CAMPO").ToString().Trim() <> String.Empty AndAlso dr("SQLTYPE").ToString().Trim() <> String.Empty Then
                            ' The first item gets no leading comma. For the TemplateFilters_Sist
                            ' header this gives "TEMPLATEID int , FILTERSTRING nvarchar (4000),
                            ' …". An empty INFEXTRA leaves a trailing space, which SQL accepts.
                            varCampos &= IIf(varCampos.Trim() = String.Empty, dr("CAMPO").ToString().Trim & " " & dr("SQLTYPE").ToString().Trim() & " " & dr("INFEXTRA").ToString().Trim(), ", " & dr("CAMPO").ToString().Trim & " " & dr("SQLTYPE").ToString().Trim() & " " & dr("INFEXTRA").ToString().Trim())
                        End If
                    Next
                End If

                strCamposCreate = varCampos
            Catch ex As Exception
                MessageBox.Show("Error en la función strCamposCreate(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Shared lookup of an active internal book's block id by its description.
        ''' </summary>
        Public Shared Function getInternalBookId(bookName As String) As Integer
            Dim varSQL As String
            Dim currBookId As Integer = 0

            Try
                If Not LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing AndAlso LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    ' Single quotes in the name are doubled so the name stays one SQL string
                    ' literal. Only active (estatus 'A') internal books match.
                    varSQL = "select cve_bloq from dbconf_bloq where des_bloq = '" & Replace(bookName, "'", "''") & "' and interno = 1 and estatus = 'A';"
                    ' If the helper returns Nothing because no row matched, CInt turns it into 0,
                    ' which checkBookStruct reads as a book to create.
                    currBookId = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(varSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK))

                    ' When CONFIG is missing, the function falls through and returns 0. After an
                    ' error it returns -1.
                    Return currBookId
                Else
                    MessageBox.Show("No recibí el objeto que contiene los parámetros de conexión (LORVAVEX.PROCNASA.CONFIG)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_INTERNALBOOKSTRUCT.getInternalBookId(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Brings the registered tables of an existing book up to date with the catalogue. It only
        ''' adds columns that are missing. It never removes columns or changes the type of a column
        ''' that already exists.
        ''' </summary>
        Private Sub chkTableStruct(bookName As String)
            Dim varSQL As String
            Dim oTables As DataTable
            Dim oCurrTable As DataTable
            Dim oRows() As DataRow
            Dim currField As String = ""
            Dim tabEnc As String
            Dim tabDet As String

            Try
                ' Finds the header and detail table names through the dbMaestra row that
                ' createInternalBook wrote for this book.
                varSQL = "select m.tab_enc as tab_enc, m.tab_det as tab_det from dbMaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = '" & bookName.Trim().Replace("'", "''") & "' and bloq.interno = 1 and bloq.estatus = 'A'"
                oTables = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(varSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                If Not oTables Is Nothing AndAlso oTables.Rows.Count > 0 Then
                    ' Only the first matching registration is used.
                    tabEnc = oTables.Rows(0)("TAB_ENC").ToString().Trim()
                    tabDet = oTables.Rows(0)("TAB_DET").ToString().Trim()

                    If tabEnc.Trim <> String.Empty AndAlso tabDet.Trim <> String.Empty Then
                        Dim oDtEnc As DataTable = dtCamposTablas(bookName, "E")

                        If Not oDtEnc Is Nothing AndAlso oDtEnc.Rows.Count > 0 Then
                            ' Reads the table's current column names from
                            ' information_schema.columns.
                            varSQL = "select column_name from information_schema.columns where table_name = '" & tabEnc.Replace("'", "''") & "';"
                            oCurrTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(varSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                            ' Leaving here also skips the detail table check.
                            If oCurrTable Is Nothing Then
                                Exit Sub
                            End If

                            For Each dr In oDtEnc.Rows
                                If dr("CAMPO").ToString().Trim() <> String.Empty AndAlso dr("SQLTYPE").ToString().Trim() <> String.Empty Then
                                    ' DataTable.Select compares strings without regard to case by
                                    ' default, so "variableName" matches a column stored as
                                    ' VARIABLENAME.
                                    oRows = oCurrTable.Select("column_name = '" & dr("CAMPO").ToString().Trim & "'", "", DataViewRowState.CurrentRows)
                                    If oRows.Length = 0 Then
                                        currField = currField & IIf(currField.Trim() = String.Empty, dr("CAMPO").ToString().Trim & " " & dr("SQLTYPE").ToString().Trim() & " " & dr("INFEXTRA").ToString().Trim(), ", " & dr("CAMPO").ToString().Trim & " " & dr("SQLTYPE").ToString().Trim() & " " & dr("INFEXTRA").ToString().Trim())
                                    End If
                                End If
                            Next

                            If currField.Trim() <> String.Empty Then
                                ' All missing header columns are added in one ALTER TABLE
                                ' statement, for example "alter table dbENC12 add MODIFIEDQUERY
                                ' bit default (0); ".
                                varSQL = "alter table " & tabEnc & " add " & currField & "; "
                                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(varSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                            End If

                        End If

                        ' The list is cleared so header columns are not added to the detail table.
                        currField = ""
                        Dim oDtDet As DataTable = dtCamposTablas(bookName, "D")

                        If Not oDtDet Is Nothing AndAlso oDtDet.Rows.Count > 0 Then
                            varSQL = "select column_name from information_schema.columns where table_name = '" & tabDet.Replace("'", "''") & "';"
                            oCurrTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(varSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                            If oCurrTable Is Nothing Then
                                Exit Sub
                            End If

                            For Each dr In oDtDet.Rows
                                If dr("CAMPO").ToString().Trim() <> String.Empty AndAlso dr("SQLTYPE").ToString().Trim() <> String.Empty Then
                                    oRows = oCurrTable.Select("column_name = '" & dr("CAMPO").ToString().Trim & "'", "", DataViewRowState.CurrentRows)
                                    If oRows.Length = 0 Then
                                        currField = currField & IIf(currField.Trim() = String.Empty, dr("CAMPO").ToString().Trim & " " & dr("SQLTYPE").ToString().Trim() & " " & dr("INFEXTRA").ToString().Trim(), ", " & dr("CAMPO").ToString().Trim & " " & dr("SQLTYPE").ToString().Trim() & " " & dr("INFEXTRA").ToString().Trim())
                                    End If
                                End If
                            Next

                            If currField.Trim() <> String.Empty Then
                                varSQL = "alter table " & tabDet & " add " & currField & "; "
                                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(varSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                            End If
                        End If
                    Else
                        ' Reached when the registration row exists but one of the table names is
                        ' empty.
                        MessageBox.Show("No está configurado la tabla de encabezado del book (" & bookName & ").")
                    End If
                Else
                    ' Reached when no dbMaestra row is linked to an active internal block with
                    ' this name.
                    MessageBox.Show("No encuentro la tabla de encabezado del book interno (" & bookName & ").")
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función chkTableStruct(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
    End Class
End Namespace
