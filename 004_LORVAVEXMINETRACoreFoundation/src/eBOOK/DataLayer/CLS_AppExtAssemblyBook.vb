' Loads, saves and queries the configuration that maps an external application's fields onto an
' eBook book. Each configuration is stored as one header record plus one detail record per field
' mapping, in the tables of the book named by BookName. The constructors that take an Id, or an
' assembly and book name, fill the object through GetData, which reads the header row first and
' then the detail rows sharing its num_doc, via LoadHeaderFromRow and LoadDetailFromRows. Insert
' and Update turn the same properties back into field-value lists for InsertinBook or
' UpdateinBook. Records are retired by negating num_doc; the name lookup, FindBy and
' GetInstalledAssemblies only see rows with num_doc above zero, while loading by Id does not
' filter on the sign.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBOOK.DataLayer
''' <summary>
''' Esta clase envuelve la configuración completa de un libro de una aplicación externa.
''' </summary>
Public Class CLS_AppExtAssemblyBookConfig
    Implements IMINETRA_DATA

#Region "[Miembros]"
    ''' <summary>
    ''' Book under which the configuration records themselves are stored; GetData, FindBy,
    ''' GetInstalledAssemblies and DeleteAssemblyInformation resolve their table names from it.
    ''' </summary>
    Public Const BookName As String = "AppExtAssembly_Sist"

    ''' <summary>
    ''' Holds the header's num_doc; a negative value marks a record retired by
    ''' DeleteAssemblyInformation.
    ''' </summary>
    Private m_Id As Integer
    Private m_AssemblyName As String = ""
    Private m_AssemblyBookName As String = ""
    Private m_AssemblyBookDescription As String = ""
    ''' <summary>
    ''' Id of the eBook book the mapping targets; HeaderTableName and DetailTableName resolve their
    ''' tables from this value, not from BookName.
    ''' </summary>
    Private m_AssemblyBookId As Integer
    ''' <summary>
    ''' Stays Nothing until LoadDetailFromRows finds at least one detail row or a caller assigns a
    ''' list; Insert and Update loop over it without a null check.
    ''' </summary>
    Private m_AssemblyBookFields As List(Of CLS_AppExtAssemblyBookField)
    ''' <summary>
    ''' Lazy caches for HeaderTableName and DetailTableName; an empty or blank value means not
    ''' resolved yet.
    ''' </summary>
    Private m_HeaderTableName As String = ""
    Private m_DetailTableName As String = ""

#End Region

#Region "[Propiedades]"
    Public Property Id As Integer
        Get
            Return Me.m_Id
        End Get
        Set(value As Integer)
            Me.m_Id = value
        End Set
    End Property
    Public Property AssemblyName As String
        Get
            Return Me.m_AssemblyName
        End Get
        Set(value As String)
            Me.m_AssemblyName = value
        End Set
    End Property
    Public Property AssemblyBookName As String
        Get
            Return Me.m_AssemblyBookName
        End Get
        Set(value As String)
            Me.m_AssemblyBookName = value
        End Set
    End Property
    Public Property AssemblyBookDescription As String
        Get
            Return Me.m_AssemblyBookDescription
        End Get
        Set(value As String)
            Me.m_AssemblyBookDescription = value
        End Set
    End Property
    Public Property AssemblyBookId As Integer
        Get
            Return Me.m_AssemblyBookId
        End Get
        Set(value As Integer)
            Me.m_AssemblyBookId = value
        End Set
    End Property
    Public Property AssemblyBookFields As List(Of CLS_AppExtAssemblyBookField)
        Get
            Return Me.m_AssemblyBookFields
        End Get
        Set(value As List(Of CLS_AppExtAssemblyBookField))
            Me.m_AssemblyBookFields = value
        End Set
    End Property
    ''' <summary>
    ''' Resolves the target book's header table on first read and caches it. A blank result is not
    ''' cached, so it is looked up again on the next read, and changing AssemblyBookId afterwards
    ''' does not refresh a name already cached.
    ''' </summary>
    Public ReadOnly Property HeaderTableName As String
        Get
            If Me.m_HeaderTableName Is Nothing OrElse Me.m_HeaderTableName.Trim = "" Then
                m_HeaderTableName = GetHeaderTableName(Me.AssemblyBookId)
            End If
            Return Me.m_HeaderTableName
        End Get
    End Property
    ''' <summary>
    ''' Same lazy lookup as HeaderTableName, for the target book's detail table.
    ''' </summary>
    Public ReadOnly Property DetailTableName As String
        Get
            If Me.m_DetailTableName Is Nothing OrElse Me.m_DetailTableName.Trim = "" Then
                m_DetailTableName = GetDetailTableName(Me.AssemblyBookId)
            End If
            Return Me.m_DetailTableName
        End Get
    End Property
#End Region

#Region "[Métodos]"
    ''' <summary>
    ''' Crea una nueva instancia de la clase
    ''' </summary>
    Sub New()

    End Sub
    ''' <summary>
    ''' Crea una nueva instancia de la clase y carga los datos correspondiente al Id del libro
    ''' dado como parámetro.
    ''' </summary>
    ''' <param name="Id">Id de la configuración de libro a cargar</param>
    Sub New(ByVal Id As Integer)
        ' Leaves the object with its default values when either table name resolves blank or no
        ' header row has that num_doc.
        GetData(Id)
    End Sub

    ''' <summary>
    ''' Loads the active configuration (num_doc above zero) for that application and book name pair.
    ''' </summary>
    Sub New(ByVal AssemblyName As String, ByVal AssemblyBookName As String)
        GetData(AssemblyName, AssemblyBookName)
    End Sub
    ''' <summary>
    ''' Carga los datos de configuración del libro identificado por el Id dado como parámetro
    ''' </summary>
    ''' <param name="Id">Id de la configuración a cargar</param>
    Private Sub GetData(ByVal Id As Integer)
        Try
            ' Both tables belong to the configuration book itself; if either resolves blank the
            ' method returns without loading anything and without raising an error.
            Dim headTableName As String = GetHeaderTableName(eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig.BookName)
            Dim detailTableName As String = GetDetailTableName(eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig.BookName)

            If headTableName IsNot Nothing AndAlso headTableName.Trim <> "" AndAlso
               detailTableName IsNot Nothing AndAlso detailTableName.Trim <> "" Then
                ' Id is an Integer, so concatenating it keeps the statement well formed; no
                ' num_doc > 0 filter is applied here, so a retired record can still be loaded by
                ' its negated number.
                Dim sSQL As String = "select * from " & headTableName & " where num_doc = " & Id & ";"
                Dim data As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sSQL, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                    ' Only the first header row is used.
                    Dim head As DataRow = data.Rows(0)
                    LoadHeaderFromRow(head)
                    sSQL = "select * from " & detailTableName & " where num_doc = " & Id & ";"
                    data = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sSQL, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    ' Without detail rows AssemblyBookFields keeps what it held before, which is
                    ' Nothing for a new instance.
                    If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                        LoadDetailFromRows(data.Rows)
                    End If
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_AppExtAssemblyBookConfig.GetData: " & ex.Message)
            Throw ex
        End Try
    End Sub
    Private Sub GetData(ByVal AssemblyName As String, ByVal AssemblyBookName As String)
        Try
            Dim headTableName As String = GetHeaderTableName(eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig.BookName)
            Dim detailTableName As String = GetDetailTableName(eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig.BookName)

            If headTableName IsNot Nothing AndAlso headTableName.Trim <> "" AndAlso
               detailTableName IsNot Nothing AndAlso detailTableName.Trim <> "" Then
                ' Single quotes in both names are doubled so they stay inside their SQL literals;
                ' retired rows are excluded, and if several active headers match, only the first
                ' is loaded.
                Dim sSQL As String = "select * from " & headTableName & " where assemblyname = '" & Replace(AssemblyName, "'", "''") & "' and assemblybookname = '" & Replace(AssemblyBookName, "'", "''") & "' and num_doc > 0;"
                Dim data As DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sSQL, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                    Dim head As DataRow = data.Rows(0)
                    LoadHeaderFromRow(head)
                    ' Details are fetched by the num_doc read from the header row, since the
                    ' caller supplied only names.
                    sSQL = "select * from " & detailTableName & " where num_doc = " & head.Item("num_doc") & ";"
                    data = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sSQL, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                        LoadDetailFromRows(data.Rows)
                    End If
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_AppExtAssemblyBookConfig.GetData: " & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A DBNull num_doc or assemblybookid leaves the current value in place, while DBNull text
    ''' columns become empty strings through ToString. Any failure, including a Nothing row, is
    ''' rethrown as a new exception whose message is prefixed with the method name.
    ''' </summary>
    Private Sub LoadHeaderFromRow(ByVal Row As DataRow)
        Try
            If Row IsNot Nothing Then
                If Not IsDBNull(Row("num_doc")) Then Me.m_Id = CInt(Row("num_doc"))
                Me.m_AssemblyName = Row("assemblyname").ToString.Trim
                Me.m_AssemblyBookName = Row("assemblybookname").ToString.Trim
                Me.m_AssemblyBookDescription = Row("assemblybookdesc").ToString.Trim
                If Not IsDBNull(Row("assemblybookid")) Then m_AssemblyBookId = CInt(Row("assemblybookid"))
            Else
                Throw New Exception("No recibí los datos necesarios para inicializar el objeto.")
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_AppextAssemblyBookConfig.LoadHeaderFromRow: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a fresh list with one CLS_AppExtAssemblyBookField per row, in row order, replacing
    ''' any previous list; an empty or Nothing collection leaves the current list untouched.
    ''' </summary>
    Private Sub LoadDetailFromRows(ByVal Rows As DataRowCollection)
        Try
            If Rows IsNot Nothing AndAlso Rows.Count <> 0 Then
                Me.m_AssemblyBookFields = New List(Of CLS_AppExtAssemblyBookField)
                For Each _Row As DataRow In Rows
                    Dim bkFieldInfo As New CLS_AppExtAssemblyBookField
                    With bkFieldInfo
                        .AssemblyField = _Row("assemblyfield").ToString.Trim
                        .BookField = _Row("bookfield").ToString.Trim
                        ' A DBNull section type keeps the enum's default value; any other value is
                        ' cast to eSectionType.
                        If Not IsDBNull(_Row("sectiontype")) Then .SectionType = CType(_Row("sectiontype"), eSectionType)
                        .FieldDocumentation = _Row("Documentation").ToString.Trim
                    End With
                    Me.m_AssemblyBookFields.Add(bkFieldInfo)
                Next
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_AppextAssemblyBookConfig.LoadDetailFromRows: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)

        End Try
    End Sub

    ''' <summary>
    ''' Maps the header properties and every field mapping to column-value pairs and returns the
    ''' result of InsertinBook for the configuration book; unlike Update, num_doc is not sent.
    ''' AssemblyBookFields must not be Nothing, otherwise the loop fails and the error is rethrown
    ''' with a method-name prefix.
    ''' </summary>
    Public Function Insert() As Integer Implements IMINETRA_DATA.Insert
        Dim head As New List(Of CLS_FieldValues)
        Dim detail As List(Of List(Of CLS_FieldValues)) = Nothing

        Try
            head.Add(New CLS_FieldValues("assemblyname", Me.AssemblyName, FieldType.Texto))
            head.Add(New CLS_FieldValues("assemblybookname", Me.AssemblyBookName, FieldType.Texto))
            head.Add(New CLS_FieldValues("assemblybookdesc", Me.AssemblyBookDescription, FieldType.Texto))
            ' Numeric values travel as strings tagged FieldType.Numero, so an AssemblyBookId of 7
            ' is sent as "7".
            head.Add(New CLS_FieldValues("assemblybookid", CStr(Me.AssemblyBookId), FieldType.Numero))

            If head IsNot Nothing Then
                detail = New List(Of List(Of CLS_FieldValues))
                For Each book As CLS_AppExtAssemblyBookField In AssemblyBookFields
                    Dim values As New List(Of CLS_FieldValues)
                    values.Add(New CLS_FieldValues("assemblyfield", book.AssemblyField, FieldType.Texto))
                    values.Add(New CLS_FieldValues("bookfield", book.BookField, FieldType.Texto))
                    ' The section type is sent as its integer value: a member whose value is 2
                    ' becomes "2".
                    values.Add(New CLS_FieldValues("sectiontype", CStr(CInt(book.SectionType)), FieldType.Numero))
                    values.Add(New CLS_FieldValues("documentation", book.FieldDocumentation, FieldType.Texto))

                    detail.Add(values)
                Next
            End If

            Return InsertinBook(BookName, head, detail)
        Catch ex As Exception
            Dim msg As String = "CLS_AppExtAssemblyBookConfig.Insert: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Sends the same pairs as Insert plus num_doc, and passes Id converted to Long to
    ''' UpdateinBook; the detail list is rebuilt from AssemblyBookFields as it stands at call time,
    ''' with the same non-Nothing requirement as Insert.
    ''' </summary>
    Public Function Update() As Integer Implements IMINETRA_DATA.Update
        Dim head As New List(Of CLS_FieldValues)
        Dim detail As List(Of List(Of CLS_FieldValues)) = Nothing

        Try
            head.Add(New CLS_FieldValues("num_doc", CStr(Me.Id), FieldType.Numero))
            head.Add(New CLS_FieldValues("assemblyname", Me.AssemblyName, FieldType.Texto))
            head.Add(New CLS_FieldValues("assemblybookname", Me.AssemblyBookName, FieldType.Texto))
            head.Add(New CLS_FieldValues("assemblybookdesc", Me.AssemblyBookDescription, FieldType.Texto))
            head.Add(New CLS_FieldValues("assemblybookid", CStr(Me.AssemblyBookId), FieldType.Numero))

            If head IsNot Nothing Then
                detail = New List(Of List(Of CLS_FieldValues))
                For Each book As CLS_AppExtAssemblyBookField In AssemblyBookFields
                    Dim values As New List(Of CLS_FieldValues)
                    values.Add(New CLS_FieldValues("assemblyfield", book.AssemblyField, FieldType.Texto))
                    values.Add(New CLS_FieldValues("bookfield", book.BookField, FieldType.Texto))
                    values.Add(New CLS_FieldValues("sectiontype", CStr(CInt(book.SectionType)), FieldType.Numero))
                    values.Add(New CLS_FieldValues("documentation", book.FieldDocumentation, FieldType.Texto))

                    detail.Add(values)
                Next
            End If

            Return UpdateinBook(BookName, head, detail, CLng(Me.Id))
        Catch ex As Exception
            Dim msg As String = "CLS_AppExtAssemblyBookConfig.Insert: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Obtiene el nombre del campo de eBook correspondiente al nombre del campo en la aplicación externa.
    ''' </summary>
    Public Function GetFieldName(ByVal AssemblyFieldName As String) As String
        ' Both sides are trimmed and upper-cased, so " abc " matches "ABC"; the first matching
        ' mapping wins, and an empty string is returned when the list is Nothing, empty or has no
        ' match. A Nothing argument, or a mapping whose AssemblyField is Nothing, makes Trim fail,
        ' and the error is rethrown with a method-name prefix.
        Try
            If Me.AssemblyBookFields IsNot Nothing AndAlso Me.AssemblyBookFields.Count > 0 Then
                For Each bookField As CLS_AppExtAssemblyBookField In Me.AssemblyBookFields
                    If bookField IsNot Nothing AndAlso bookField.AssemblyField.Trim.ToUpper = AssemblyFieldName.Trim.ToUpper Then Return bookField.BookField
                Next
            End If
            Return ""
        Catch ex As Exception
            Dim msg As String = "CLS_AppExtAssemblyBookConfig.GetFieldName: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Elimina toda la información relacionada con el proyecto cuyo ProgramCode se pasa como parámetro.
    ''' Solo retira los registros en la base de datos, los archivos en el disco duro permanecen intactos.
    ''' </summary>
    Public Function DeleteAssemblyInformation(ByVal ProgramCode As String) As Boolean
        ' Soft delete: every active header of that application has its num_doc negated, e.g. 15
        ' becomes -15, which hides it from the num_doc > 0 filters; detail rows are not touched,
        ' and True is returned whenever the statement does not throw.
        Dim headTable As String = GetHeaderTableName(eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig.BookName)

        Dim sql As String = String.Format("update {0} set num_doc = num_doc * (-1) where AssemblyName = '{1}' and num_doc > 0;", headTable, Replace(ProgramCode, "'", "''"))
        ' The whole statement, the quoted program code included, is upper-cased before it is
        ' executed.
        PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(sql.ToUpper, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

        Return True
    End Function
#End Region

#Region "{Shared}"
    ''' <summary>
    ''' Query by example: each property of AssemblyCfg that differs from a freshly built instance
    ''' becomes an equality condition, and the conditions are joined with "and". Numbers are
    ''' compared with 0; text is compared with "" after trimming and upper-casing, so
    ''' whitespace-only text counts as unset. With AssemblyBookId 5 and AssemblyName X, the filter
    ''' is " where (assemblybookid = 5 and assemblyname = 'X') and num_doc &gt; 0;".
    ''' </summary>
    Public Shared Function FindBy(ByVal AssemblyCfg As CLS_AppExtAssemblyBookConfig) As List(Of CLS_AppExtAssemblyBookConfig)
        Dim strWhere = ""
        Dim Lista As List(Of CLS_AppExtAssemblyBookConfig) = Nothing

        Try

            Dim headTableName = Functions.GetHeaderTableName(CLS_AppExtAssemblyBookConfig.BookName)

            If AssemblyCfg IsNot Nothing Then
                If headTableName IsNot Nothing AndAlso headTableName.Trim <> "" Then
                    ' strTmp only supplies the default values to compare against; a Nothing text
                    ' property on AssemblyCfg makes its Trim call fail.
                    Dim strTmp As CLS_AppExtAssemblyBookConfig = New CLS_AppExtAssemblyBookConfig
                    With AssemblyCfg
                        If .AssemblyBookId <> strTmp.AssemblyBookId Then
                            If strWhere.Trim = "" Then
                                strWhere &= "assemblybookid = " & .AssemblyBookId
                            Else
                                strWhere &= " and assemblybookid = " & .AssemblyBookId
                            End If
                        End If
                        If Not (.AssemblyBookName.Trim.ToUpper = strTmp.AssemblyBookName.Trim.ToUpper) Then
                            If strWhere.Trim = "" Then
                                strWhere &= "assemblybookname = '" & Replace(.AssemblyBookName, "'", "''") & "'"
                            Else
                                strWhere &= " and assemblybookname = '" & Replace(.AssemblyBookName, "'", "''") & "'"
                            End If
                        End If
                        If Not (.AssemblyBookDescription.Trim.ToUpper = strTmp.AssemblyBookDescription.Trim.ToUpper) Then
                            If strWhere.Trim = "" Then
                                strWhere &= "assemblybookdesc = '" & Replace(.AssemblyBookDescription, "'", "''") & "'"
                            Else
                                strWhere &= " and assemblybookdesc = '" & Replace(.AssemblyBookDescription, "'", "''") & "'"
                            End If
                        End If
                        If Not (.AssemblyName.Trim.ToUpper = strTmp.AssemblyName.Trim.ToUpper) Then
                            If strWhere.Trim = "" Then
                                strWhere &= "assemblyname = '" & Replace(.AssemblyName, "'", "''") & "'"
                            Else
                                strWhere &= " and assemblyname = '" & Replace(.AssemblyName, "'", "''") & "'"
                            End If
                        End If
                        If .Id <> strTmp.Id Then
                            If strWhere.Trim = "" Then
                                strWhere &= "num_doc = " & .Id
                            Else
                                strWhere &= " and num_doc = " & .Id
                            End If
                        End If

                    End With
                    ' User conditions are wrapped in parentheses before the active-row filter is
                    ' appended; when no condition is set, every active row matches.
                    If strWhere.Trim <> "" Then
                        strWhere = String.Format(" where ({0}) and num_doc > 0;", strWhere)
                    Else
                        strWhere = " where num_doc > 0"
                    End If

                    'Cargo los resultados...
                    Dim sSQL As String = String.Format("select num_doc from {0}{1}", headTableName, strWhere)
                    Dim Data As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sSQL, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    If Data IsNot Nothing AndAlso Data.Rows.Count > 0 Then
                        Lista = New List(Of CLS_AppExtAssemblyBookConfig)
                        For Each Row As DataRow In Data.Rows
                            ' Each match is reloaded in full through the Id constructor, which
                            ' costs two more queries per row; rows whose num_doc is DBNull are
                            ' skipped.
                            If Not IsDBNull(Row("num_doc")) Then Lista.Add(New CLS_AppExtAssemblyBookConfig(CInt(Row("num_doc"))))
                        Next
                        Return Lista
                    End If
                Else
                    Throw New Exception("CLS_AppExtAssemblyBookConfig.FindBy: No pude encontrar la tabla de encabezado.")
                End If
            Else
                Throw New Exception("CLS_AppExtAssemblyBookConfig.FindBy: No recibí los parámetros completos")
            End If


        Catch ex As Exception
            Console.WriteLine("CLS_AppExtAssemblyBookConfig.FindBy: " & ex.Message)
            Throw ex
        End Try
        ' Reached only when no row matched, so the caller gets Nothing rather than an empty list.
        Return Lista
    End Function

    ''' <summary>
    ''' Returns, trimmed, the application names that still have an active configuration, or Nothing
    ''' when there are none; errors are rethrown with a method-name prefix.
    ''' </summary>
    Public Shared Function GetInstalledAssemblies() As List(Of String)
        Try
            Dim sql As String = "select distinct assemblyname from " & Functions.GetHeaderTableName(eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig.BookName) & " where num_doc > 0;"
            Dim data As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                Dim lista As New List(Of String)
                For Each Row As DataRow In data.Rows
                    lista.Add(Row.Item("assemblyname").ToString.Trim)
                Next
                Return lista
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_AppExtAssemblyBookConfig.GetInstalledAssemblies: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return Nothing
    End Function
#End Region

End Class

''' <summary>
''' One mapping row of a configuration: the external application's field name, the eBook field it
''' maps to, its section type and a documentation text. Insert and Update write these fields as the
''' detail columns assemblyfield, bookfield, sectiontype and documentation.
''' </summary>
Public Class CLS_AppExtAssemblyBookField
    Private m_AssemblyField As String = ""
    Private m_BookField As String = ""
    ''' <summary>
    ''' Not initialised, so it starts at the enum's zero value, which is also what
    ''' LoadDetailFromRows leaves for a DBNull sectiontype.
    ''' </summary>
    Private m_SectionType As eSectionType
    Private m_FieldDocumentation As String = ""

    Public Property AssemblyField As String
        Get
            Return Me.m_AssemblyField
        End Get
        Set(value As String)
            Me.m_AssemblyField = value
        End Set
    End Property
    Public Property BookField As String
        Get
            Return Me.m_BookField
        End Get
        Set(value As String)
            Me.m_BookField = value
        End Set
    End Property
    Public Property SectionType As eSectionType
        Get
            Return Me.m_SectionType
        End Get
        Set(value As eSectionType)
            Me.m_SectionType = value
        End Set
    End Property
    Public Property FieldDocumentation As String
        Get
            Return Me.m_FieldDocumentation
        End Get
        Set(value As String)
            Me.m_FieldDocumentation = value
        End Set
    End Property
End Class
End Namespace
