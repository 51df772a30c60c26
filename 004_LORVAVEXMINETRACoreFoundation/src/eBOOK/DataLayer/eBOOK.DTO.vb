' Holds the plain data objects and the SQL lookups for document views and templates stored in
' dbConf_Doc. CLS_TemplateFilters_Detail is a property bag describing one filter field. CLS_VIEW
' extends CLS_CONF_DOC with query-by-example searches and with shared helpers that return views as
' DataTables, ids or lightweight CLS_VIEW arrays. Every query is built as SQL text and run against
' PROCNASA.GLOBAL.CONFIG.SystemConnectionString. Errors are written to the console before being
' rethrown or rewrapped.
Namespace eBOOK.DataLayer

    ''' <summary>
    ''' Plain property bag for one filter field of a template; it has no behaviour beyond storing
    ''' what callers assign.
    ''' </summary>
    Public Class CLS_TemplateFilters_Detail

        Private m_id As Integer
        ''' <summary>
        ''' String backing fields start as "" rather than Nothing, so callers can call Trim or
        ''' compare them without a null check until something assigns Nothing.
        ''' </summary>
        Private m_variablename As String = ""
        Private m_concatena As String = ""
        Private m_fieldname As String = ""
        Private m_fielddescription As String = ""
        Private m_fieldbooktype As String = ""
        Private m_sectiontype As String = ""
        Private m_operator As String = ""
        Private m_defvalue As String = ""
        Private m_ask As Boolean = False
        ''' <summary>
        ''' Unlike the string fields, the integer and SoloLectura fields have no initializer and
        ''' start at the type default (0 or False).
        ''' </summary>
        Private m_EnvironmentVariable As Integer
        Private m_SoloLectura As Boolean
        Private m_Obligatorio As Boolean = False
        Public Property Id() As Integer
            Get
                Return m_id
            End Get
            Set(ByVal value As Integer)
                m_id = value
            End Set
        End Property
        Public Property VariableName() As String
            Get
                Return m_variablename
            End Get
            Set(ByVal value As String)
                m_variablename = value
            End Set
        End Property
        Public Property Concatena() As String
            Get
                Return m_concatena
            End Get
            Set(ByVal value As String)
                m_concatena = value
            End Set
        End Property
        Public Property FieldName() As String
            Get
                Return m_fieldname
            End Get
            Set(ByVal value As String)
                m_fieldname = value
            End Set
        End Property
        Public Property FieldDescription() As String
            Get
                Return m_fielddescription
            End Get
            Set(ByVal value As String)
                m_fielddescription = value
            End Set
        End Property

        Public Property FieldBookType() As String
            Get
                Return m_fieldbooktype
            End Get
            Set(ByVal value As String)
                m_fieldbooktype = value
            End Set
        End Property
        Public Property SectionType() As String
            Get
                Return m_sectiontype
            End Get
            Set(ByVal value As String)
                m_sectiontype = value
            End Set
        End Property
        Public Property [Operator]() As String
            Get
                Return m_operator
            End Get
            Set(ByVal value As String)
                m_operator = value
            End Set
        End Property
        Public Property DefValue() As String
            Get
                Return m_defvalue
            End Get
            Set(ByVal value As String)
                m_defvalue = value
            End Set
        End Property
        Public Property Ask() As Boolean
            Get
                Return m_ask
            End Get
            Set(ByVal value As Boolean)
                m_ask = value
            End Set
        End Property
        Public Property EnvironmentVariable() As Integer
            Get
                Return m_EnvironmentVariable
            End Get
            Set(ByVal value As Integer)
                m_EnvironmentVariable = value
            End Set
        End Property
        Public Property SoloLectura() As Boolean
            Get
                Return m_SoloLectura
            End Get
            Set(ByVal value As Boolean)
                m_SoloLectura = value
            End Set
        End Property
        Public Property Obligatorio() As Boolean
            Get
                Return m_Obligatorio
            End Get
            Set(ByVal value As Boolean)
                m_Obligatorio = value
            End Set
        End Property

        ''' <summary>
        ''' Auto-implemented property; it starts at 0 like the other integer fields.
        ''' </summary>
        Public Property FieldHelpId As Integer

    End Class

    ''' <summary>
    ''' Adds search and lookup queries on top of CLS_CONF_DOC, whose properties (Cve_Doc, Desc_Doc,
    ''' Estatus and the rest) supply both the search criteria and the result data.
    ''' </summary>
    Public Class CLS_VIEW
        Inherits CLS_CONF_DOC

        ''' <summary>
        ''' Stored and returned as given; the queries in this class take their connection string
        ''' from PROCNASA.GLOBAL.CONFIG.SystemConnectionString.
        ''' </summary>
        Private m_ConnectionString As String
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property


#Region "Constructors"

        ''' <summary>
        ''' Leaves every inherited property at its default; FindBy and SimpleHelp_FindBy rely on
        ''' such an instance as the "no criterion" baseline.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Passes the id to the CLS_CONF_DOC constructor; FindBy uses this overload to build one
        ''' result object per matching cve_doc.
        ''' </summary>
        Public Sub New(ByVal ViewId As Integer)
            MyBase.New(ViewId)
        End Sub

#End Region


#Region "buscadores"
        '----------------------------------------------------------------------
        '                    FindBy
        ' Devuelve las vistas con los criterios (filtros) especificados
        ' --------------------------------------------------------------------
        Public Function FindBy(ByVal View As CLS_VIEW) As CLS_VIEW()
            ' Query by example: each property of View that differs from a freshly constructed
            ' CLS_VIEW becomes an equality condition, joined with " and ", and the ids found are
            ' turned into CLS_VIEW objects through the id constructor.
            Dim sqlstr As String = ""
            Dim dtr As System.Data.DataTable
            Dim Vists() As CLS_VIEW = Nothing

            Try
                If Not View Is Nothing Then
                    ' Default-constructed instance whose property values mean "not set"; a
                    ' property equal to its value adds no condition.
                    Dim NullView As New CLS_VIEW

                    ' Numeric criteria are concatenated as text without quotes; the first
                    ' condition is added without a leading " and ".
                    If View.Alto_Pnlenc <> NullView.Alto_Pnlenc Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "alto_pnlenc = " & View.Alto_Pnlenc
                        Else
                            sqlstr = sqlstr & " and alto_pnlenc = " & View.Alto_Pnlenc
                        End If
                    End If

                    If View.Common_Template <> NullView.Common_Template Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "common_template = " & View.Common_Template
                        Else
                            sqlstr = sqlstr & " and Common_template = " & View.Common_Template
                        End If
                    End If

                    If View.Cve_Bloq <> NullView.Cve_Bloq Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "cve_bloq = " & View.Cve_Bloq
                        Else
                            sqlstr = sqlstr & " and cve_bloq = " & View.Cve_Bloq
                        End If
                    End If

                    If View.Cve_Doc <> NullView.Cve_Doc Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "cve_doc = " & View.Cve_Doc
                        Else
                            sqlstr = sqlstr & " and cve_doc = " & View.Cve_Doc
                        End If
                    End If

                    ' String criteria are compared trimmed and upper-cased, so a value that
                    ' differs from the default only in case or surrounding spaces adds no
                    ' condition; the value sent keeps its original spacing with single quotes
                    ' doubled, e.g. it's becomes 'it''s'.
                    If View.Desc_Doc.Trim.ToUpper <> NullView.Desc_Doc.Trim.ToUpper Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "desc_doc = '" & View.Desc_Doc.Replace("'", "''") & "'"
                        Else
                            sqlstr = sqlstr & " and desc_doc = '" & View.Desc_Doc.Replace("'", "''") & "'"
                        End If
                    End If

                    ' Estatus is added whether or not it was changed, so the search is always
                    ' restricted by status; a Nothing Estatus becomes estatus = '' via SqlText.
                    If sqlstr.Trim = String.Empty Then
                        sqlstr = sqlstr & "estatus = '" & SqlText(View.Estatus) & "'"
                    Else
                        sqlstr = sqlstr & " and estatus = '" & SqlText(View.Estatus) & "'"
                    End If

                    If View.PlantillaPadre <> NullView.PlantillaPadre Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "plantillapadre = " & View.PlantillaPadre
                        Else
                            sqlstr = sqlstr & " and plantillapadre = " & View.PlantillaPadre
                        End If
                    End If


                    If View.Reporte.Trim.ToUpper <> NullView.Reporte.Trim.ToUpper Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "reporte = '" & View.Reporte.Replace("'", "''") & "'"
                        Else
                            sqlstr = sqlstr & " and reporte = '" & View.Reporte.Replace("'", "''") & "'"
                        End If
                    End If

                    If View.Tipo_Doc <> NullView.Tipo_Doc Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "tipo_doc = " & View.Tipo_Doc
                        Else
                            sqlstr = sqlstr & " and tipo_doc = " & View.Tipo_Doc
                        End If
                    End If

                    If View.Ult_Acc <> NullView.Ult_Acc Then
                        If sqlstr.Trim = String.Empty Then
                            ' Dates are written with InvariantCulture in an ISO form with
                            ' milliseconds, e.g. 2000-01-02T03:04:05.006, so the text does not
                            ' depend on the current culture.
                            sqlstr = sqlstr & "ult_acc = '" & View.Ult_Acc.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'"
                        Else
                            sqlstr = sqlstr & " and ult_acc = '" & View.Ult_Acc.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'"
                        End If
                    End If

                    If View.Ult_Pasw.Trim.ToUpper <> NullView.Ult_Pasw.Trim.ToUpper Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "ult_pasw = '" & View.Ult_Pasw.Replace("'", "''") & "'"
                        Else
                            sqlstr = sqlstr & " and ult_pasw = '" & View.Ult_Pasw.Replace("'", "''") & "'"
                        End If
                    End If

                    ' Both branches add plantillapadre > 0 and cve_bloq > 0, so only views tied to
                    ' a parent template and a book are returned. Example: Cve_Bloq = 5 and Estatus
                    ' = "A" gives "select cve_doc from dbConf_Doc  where cve_bloq = 5 and estatus
                    ' = 'A' and plantillapadre > 0 and cve_bloq > 0;".
                    If sqlstr.Trim <> String.Empty Then
                        sqlstr = " where " & sqlstr & " and plantillapadre > 0 and cve_bloq > 0;"
                    Else
                        sqlstr = " where plantillapadre > 0 and cve_bloq > 0;"
                    End If
                    sqlstr = "select cve_doc from dbConf_Doc " & sqlstr
                    dtr = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlstr, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    If Not (dtr Is Nothing) AndAlso dtr.Rows.Count > 0 Then
                        ' Starts from an empty array; each row grows it by one with ReDim Preserve
                        ' and fills the new last slot, so the result keeps the row order of the
                        ' DataTable.
                        Vists = New CLS_VIEW() {}
                        For Each dr As System.Data.DataRow In dtr.Rows
                            ReDim Preserve Vists(Vists.Length)
                            ' Each result is built through CLS_VIEW(Integer), so whatever that
                            ' base constructor does with the id runs once per matching row.
                            Vists(Vists.Length - 1) = New CLS_VIEW(CInt(dr("cve_doc")))
                        Next
                        Return Vists
                    End If


                Else
                    ' A Nothing argument is only logged; the method then falls through and returns
                    ' Nothing without querying.
                    Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_VIEW")
                End If
            Catch ex As Exception
                ' Throw without an argument rethrows the same exception with its stack trace after
                ' the console message.
                Console.WriteLine("Error en la función CLS_VIEW.FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw
            End Try
            ' Vists is Nothing when the input is Nothing and when no row matches. Errors are
            ' written to the console and rethrown, so callers must check for Nothing rather than
            ' an empty array.
            Return Vists
        End Function

        ''' <summary>
        ''' Same criteria-building rules as FindBy, but shared, and it fills each result from the
        ''' query columns instead of calling the id constructor.
        ''' </summary>
        Public Shared Function SimpleHelp_FindBy(ByVal View As CLS_VIEW) As CLS_VIEW()
            Dim sqlstr As String = ""
            Dim dtr As System.Data.DataTable
            Dim Vists() As CLS_VIEW = Nothing

            Try
                If Not View Is Nothing Then
                    Dim NullView As New CLS_VIEW

                    If View.Alto_Pnlenc <> NullView.Alto_Pnlenc Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "alto_pnlenc = " & View.Alto_Pnlenc
                        Else
                            sqlstr = sqlstr & " and alto_pnlenc = " & View.Alto_Pnlenc
                        End If
                    End If

                    If View.Common_Template <> NullView.Common_Template Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "common_template = " & View.Common_Template
                        Else
                            sqlstr = sqlstr & " and Common_template = " & View.Common_Template
                        End If
                    End If

                    If View.Cve_Bloq <> NullView.Cve_Bloq Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "cve_bloq = " & View.Cve_Bloq
                        Else
                            sqlstr = sqlstr & " and cve_bloq = " & View.Cve_Bloq
                        End If
                    End If

                    If View.Cve_Doc <> NullView.Cve_Doc Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "cve_doc = " & View.Cve_Doc
                        Else
                            sqlstr = sqlstr & " and cve_doc = " & View.Cve_Doc
                        End If
                    End If

                    If View.Desc_Doc.Trim.ToUpper <> NullView.Desc_Doc.Trim.ToUpper Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "desc_doc = '" & View.Desc_Doc.Replace("'", "''") & "'"
                        Else
                            sqlstr = sqlstr & " and desc_doc = '" & View.Desc_Doc.Replace("'", "''") & "'"
                        End If
                    End If

                    ' As in FindBy, the status condition is always present, even when Estatus was
                    ' left at its default.
                    If sqlstr.Trim = String.Empty Then
                        sqlstr = sqlstr & "estatus = '" & SqlText(View.Estatus) & "'"
                    Else
                        sqlstr = sqlstr & " and estatus = '" & SqlText(View.Estatus) & "'"
                    End If

                    If View.PlantillaPadre <> NullView.PlantillaPadre Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "plantillapadre = " & View.PlantillaPadre
                        Else
                            sqlstr = sqlstr & " and plantillapadre = " & View.PlantillaPadre
                        End If
                    End If


                    If View.Reporte.Trim.ToUpper <> NullView.Reporte.Trim.ToUpper Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "reporte = '" & View.Reporte.Replace("'", "''") & "'"
                        Else
                            sqlstr = sqlstr & " and reporte = '" & View.Reporte.Replace("'", "''") & "'"
                        End If
                    End If

                    If View.Tipo_Doc <> NullView.Tipo_Doc Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "tipo_doc = " & View.Tipo_Doc
                        Else
                            sqlstr = sqlstr & " and tipo_doc = " & View.Tipo_Doc
                        End If
                    End If

                    If View.Ult_Acc <> NullView.Ult_Acc Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "ult_acc = '" & View.Ult_Acc.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'"
                        Else
                            sqlstr = sqlstr & " and ult_acc = '" & View.Ult_Acc.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'"
                        End If
                    End If

                    If View.Ult_Pasw.Trim.ToUpper <> NullView.Ult_Pasw.Trim.ToUpper Then
                        If sqlstr.Trim = String.Empty Then
                            sqlstr = sqlstr & "ult_pasw = '" & View.Ult_Pasw.Replace("'", "''") & "'"
                        Else
                            sqlstr = sqlstr & " and ult_pasw = '" & View.Ult_Pasw.Replace("'", "''") & "'"
                        End If
                    End If

                    ' Only plantillapadre > 0 is appended here; without a Cve_Bloq criterion,
                    ' views that have no book are included, unlike FindBy.
                    If sqlstr.Trim <> String.Empty Then
                        sqlstr = " where " & sqlstr & " and plantillapadre > 0;"
                    Else
                        sqlstr = " where plantillapadre > 0;"
                    End If
                    ' desc_doc is also selected so the results can be filled without loading each
                    ' view.
                    sqlstr = "select cve_doc, desc_doc from dbConf_Doc " & sqlstr
                    dtr = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlstr, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    If Not (dtr Is Nothing) AndAlso dtr.Rows.Count > 0 Then
                        Vists = New CLS_VIEW() {}
                        For Each dr As System.Data.DataRow In dtr.Rows
                            ReDim Preserve Vists(Vists.Length)
                            ' Lightweight result: only Cve_Doc and the trimmed Desc_Doc are set,
                            ' and every other property keeps its default.
                            Vists(Vists.Length - 1) = New CLS_VIEW()
                            Vists(Vists.Length - 1).Cve_Doc = CInt(dr("cve_doc"))
                            Vists(Vists.Length - 1).Desc_Doc = dr("desc_doc").ToString.Trim
                        Next
                        Return Vists
                    End If


                Else
                    ' Same as FindBy: a Nothing argument is logged and the method returns Nothing.
                    Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_VIEW")
                End If
            Catch ex As Exception
                ' Logs with this method's name and rethrows the original exception unchanged.
                Console.WriteLine("Error en la función CLS_VIEW.SimpleHelp_FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw
            End Try
            Return Vists
        End Function

        ''' <summary>
        ''' Returns all active views (estatus 'A') that have both a parent template and a book.
        ''' There is no Try block, so errors reach the caller without a console message.
        ''' </summary>
        Shared Function GetSimpleHelpTable() As System.Data.DataTable
            Dim table As System.Data.DataTable = Nothing
            ' Column order is cve_doc, desc_doc, tipo_doc, cve_bloq; callers that read columns by
            ' position depend on it.
            Dim Sqlstr As String = "Select cve_doc, desc_doc, tipo_doc, cve_bloq from dbconf_doc where estatus = 'A' and plantillapadre > 0 and cve_bloq > 0;"
            table = MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Sqlstr, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            Return table
        End Function
        ''' <summary>
        ''' Lists the views whose parent template is the template referenced by the given book row.
        ''' </summary>
        Shared Function GetSimpleHelpTable(BookId As Integer) As System.Data.DataTable
            Dim table As System.Data.DataTable = Nothing
            Try
                ' Joins dbconf_bloq.cve_doc to dbconf_doc.plantillapadre. Because the join is left
                ' outer, a book that exists but has no matching view still yields one row with
                ' null view columns, and an unknown BookId yields no rows. BookId is an Integer
                ' formatted directly into the text.
                Dim Sqlstr As String = String.Format("Select v.cve_doc, v.desc_doc, v.tipo_doc, v.cve_bloq from dbconf_bloq bloq left outer join dbconf_doc v on bloq.cve_doc = v.plantillapadre where bloq.cve_bloq = {0};", BookId)
                table = MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Sqlstr, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            Catch ex As Exception
                Dim message As String = String.Format("CLS_VIEW.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(message)
                ' A new Exception carrying only the message is thrown, so the caller gets neither
                ' the original exception type nor its stack trace.
                Throw New Exception(message)
            End Try

            Return table
        End Function

        ''' <summary>
        ''' Lists every view stored under the given book id, filtered only on cve_bloq. Status and
        ''' parent template are not checked here, unlike GetSimpleHelpTable().
        ''' </summary>
        Shared Function GetSimpleHelpTableExternalBook(BookId As Integer) As System.Data.DataTable
            Dim table As System.Data.DataTable = Nothing
            Try
                Dim Sqlstr As String = String.Format("Select cve_doc, desc_doc, tipo_doc, cve_bloq from dbconf_doc where cve_bloq = {0};", BookId)
                table = MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Sqlstr, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            Catch ex As Exception
                ' Uses the same "CLS_VIEW.GetSimpleHelpTable" prefix as the BookId overload, so
                ' the two methods' log lines read alike.
                Dim message As String = String.Format("CLS_VIEW.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try


            Return table
        End Function

        ''' <summary>
        ''' Returns the cve_doc of the active view whose description matches ViewName after
        ''' trimming.
        ''' </summary>
        Shared Function GetViewId(ViewName As String) As Integer
            Try
                ' ViewName is trimmed and has its quotes doubled, and the column is right-trimmed
                ' with rtrim, so trailing spaces on either side do not prevent a match. A Nothing
                ' ViewName fails at Trim and ends up in the catch block.
                Dim sSql As String = "SELECT CVE_DOC FROM dbCONF_DOC WHERE rtrim(DESC_DOC) ='" & ViewName.Trim.Replace("'", "''") & "' and estatus = 'A'"
                Dim result As Object
                result = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sSql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                ' CInt(Nothing) yields 0, so a Nothing scalar comes back as 0 rather than an
                ' error; a DBNull value makes CInt throw, and the catch block rewraps that.
                Return CInt(result)
            Catch ex As Exception
                ' Rewraps the error with only its message, prefixed "CLS_VIEW.ViewName".
                Dim message As String = String.Format("CLS_VIEW.ViewName: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function
        ''' <summary>
        ''' Returns active views with their book description and parent template description, each
        ''' column aliased for display.
        ''' </summary>
        Shared Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As System.Data.DataTable
            Dim table As System.Data.DataTable = Nothing
            ' Callers read the columns by the aliases Id, Vista, tipo, BookId, Book, PlantillaId
            ' and Plantilla, so renaming an alias changes the table's column names.
            Dim Sqlstr As String = "Select d.cve_doc as Id, d.desc_doc as Vista, d.tipo_doc as tipo, d.cve_bloq as BookId,b.des_bloq as Book,d.plantillapadre as PlantillaId,d2.desc_doc as Plantilla from dbconf_doc d "
            Sqlstr += "inner join dbconf_bloq b on b.cve_bloq=d.cve_bloq "
            ' Both joins are inner joins, so a view whose book row or parent template row is
            ' missing is left out even if it passes the filters below.
            Sqlstr += "inner join dbconf_doc d2 on d.plantillapadre=d2.cve_doc "
            Sqlstr += "where d.estatus = 'A' and d.plantillapadre > 0 and d.cve_bloq > 0;"
            table = MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Sqlstr, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            Return table
        End Function

        ''' <summary>
        ''' Turns a value into text for a single-quoted SQL literal: Nothing becomes "", and any
        ''' other value is converted with CStr and has each ' doubled, so it's becomes it''s. The
        ''' caller adds the surrounding quotes.
        ''' </summary>
        Private Shared Function SqlText(ByVal value As Object) As String
            If value Is Nothing Then
                Return ""
            End If
            Return CStr(value).Replace("'", "''")
        End Function

#End Region

    End Class

End Namespace
