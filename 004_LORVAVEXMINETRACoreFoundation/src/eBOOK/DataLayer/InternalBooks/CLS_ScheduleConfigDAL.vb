' Reads and writes schedule configuration records kept in the header table of the
' "iScheduleConfig" book, and builds a per-configuration SQL view over a task book. Each method
' resolves the physical table name through CLS_MAESTRA.GetHeaderTableName, builds SQL text and
' runs it through SqlHelper on the ConnectionString property. The exception is GetSchedulesConfig,
' which uses CONFIG.SystemConnectionString. Records are never physically removed: Delete negates
' num_doc, and every read filters on num_doc > 0, so deleted rows vanish from lookups, lists and
' code-uniqueness checks. Every row-to-object mapping goes through GetScheduleConfig(DataRow), and
' Insert calls GetId first to reject a duplicate Code.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook.DataLayer.InternalBooks
Public Class CLS_ScheduleConfigDAL

#Region "Constantes"

    ''' <summary>
    ''' Book key handed to GetHeaderTableName to find the physical header table; CreateView is the
    ''' one place that resolves a different book, the configuration's own BookId.
    ''' </summary>
    Public Const BookName As String = "iScheduleConfig"

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Read at call time by every method except GetSchedulesConfig, so setting the property after
    ''' construction redirects all later queries.
    ''' </summary>
    Private m_ConnectionString As String = ""

    Public Property ConnectionString As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property

#End Region

#Region "Constructores"

    Public Sub New()
        ' Defaults to the system connection when the global configuration exists and has one;
        ' otherwise the string stays empty until a caller sets ConnectionString.
        If CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
            m_ConnectionString = CONFIG.SystemConnectionString
        End If
    End Sub

#End Region

#Region "Metodos de la clase"

    ''' <summary>
    ''' Maps one header-table row to an entity. Every listed column must exist in the row, or
    ''' Row.Item throws. Nullable columns are assigned only when not DBNull, so a NULL leaves the
    ''' entity's default value. Code, Description and Name go through ToString.Trim, so a NULL
    ''' becomes an empty string and padding is removed.
    ''' </summary>
    Public Function GetScheduleConfig(Row As DataRow) As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo
        If (Row IsNot Nothing) Then
            Dim ScheduleConfigInfo As New eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo
            With ScheduleConfigInfo
                If (Not IsDBNull(Row.Item("BookId"))) Then .BookId = CInt(Row.Item("BookId"))
                .Code = Row.Item("Code").ToString.Trim
                .Description = Row.Item("Description").ToString.Trim
                If (Not IsDBNull(Row.Item("Help1Id"))) Then .Help1Id = CInt(Row.Item("Help1Id"))
                If (Not IsDBNull(Row.Item("Help2Id"))) Then .Help2Id = CInt(Row.Item("Help2Id"))
                If (Not IsDBNull(Row.Item("Help3Id"))) Then .Help3Id = CInt(Row.Item("Help3Id"))
                ' The entity Id is the NUM_DOC column, the same key that Delete negates and Update
                ' targets.
                If (Not IsDBNull(Row.Item("NUM_DOC"))) Then .Id = CInt(Row.Item("NUM_DOC"))
                .Name = Row.Item("Name").ToString.Trim
                ' Only a stored value equal to 1 sets IsPublic; 0, NULL or any other number leaves
                ' the entity's default.
                If (Not IsDBNull(Row.Item("IsPublic"))) AndAlso Row.Item("IsPublic") = 1 Then .IsPublic = True
                If (Not IsDBNull(Row.Item("ViewName"))) Then .ViewName = CStr(Row.Item("ViewName"))
                If (Not IsDBNull(Row.Item("SeguimientoAlTerminar"))) Then .SeguimientoAlTerminar = CBool(Row.Item("SeguimientoAlTerminar"))
                If (Not IsDBNull(Row.Item("Notificar"))) Then .Notificar = CBool(Row.Item("Notificar"))
                If (Not IsDBNull(Row.Item("CampoFiltroHelp2"))) Then .CampoFiltroHelp2 = CStr(Row.Item("CampoFiltroHelp2"))
                If (Not IsDBNull(Row.Item("ValorFiltroHelp2"))) Then .ValorFiltroHelp2 = CStr(Row.Item("ValorFiltroHelp2"))
                If (Not IsDBNull(Row.Item("FiltroCadenaHelp2"))) Then .FiltroCadenaHelp2 = CStr(Row.Item("FiltroCadenaHelp2"))
                If (Not IsDBNull(Row.Item("ReportId1"))) Then .ReportId1 = CInt(Row.Item("ReportId1"))
                If (Not IsDBNull(Row.Item("ReportId2"))) Then .ReportId2 = CInt(Row.Item("ReportId2"))
                If (Not IsDBNull(Row.Item("ReportId3"))) Then .ReportId3 = CInt(Row.Item("ReportId3"))
                If (Not IsDBNull(Row.Item("MailTemplateId1"))) Then .MailTemplateId1 = CInt(Row.Item("MailTemplateId1"))
                If (Not IsDBNull(Row.Item("MailTemplateId2"))) Then .MailTemplateId2 = CInt(Row.Item("MailTemplateId2"))
                If (Not IsDBNull(Row.Item("MailTemplateId3"))) Then .MailTemplateId3 = CInt(Row.Item("MailTemplateId3"))
                If (Not IsDBNull(Row.Item("EsAvanzada"))) Then .EsAvanzada = CStr(Row.Item("EsAvanzada"))
            End With
            Return ScheduleConfigInfo
        Else
            Throw New Exception("No recibí el registro de datos para obtener la información de la configuracion de la agenda.")
        End If
    End Function

    ''' <summary>
    ''' Looks up one live or deleted record by NUM_DOC and returns Nothing when no row matches. This
    ''' overload has no num_doc &gt; 0 filter, but a deleted row holds a negated id, so a positive
    ''' Id never reaches it.
    ''' </summary>
    Public Function GetScheduleConfig(Id As Integer) As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo
        Dim scheduleConfig As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo = Nothing
        Dim fun As CLS_MAESTRA = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
        Dim tableName As String = fun.GetHeaderTableName(BookName)
        ' Id is an Integer, so it is formatted straight into the SQL without quotes or escaping.
        Dim sql As String = String.Format("select * from {0} where {1} = {2}", tableName, "NUM_DOC", Id)
        Dim dtSchedulesConfig As DataTable = SqlHelper.ExecuteDatatable(sql, ConnectionString)
        ' Only the first row is mapped; any further matches are ignored.
        If (dtSchedulesConfig IsNot Nothing AndAlso dtSchedulesConfig.Rows.Count > 0) Then
            scheduleConfig = GetScheduleConfig(dtSchedulesConfig.Rows(0))
        Else

        End If
        Return scheduleConfig
    End Function

    ''' <summary>
    ''' Looks up a record by Code among live rows only, and returns Nothing when none match. The
    ''' code is escaped with sqlEscape and quoted as a string literal.
    ''' </summary>
    Public Function GetScheduleConfig(Code As String) As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo
        Dim scheduleConfig As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo = Nothing
        Dim fun As CLS_MAESTRA = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
        Dim sTableName = fun.GetHeaderTableName(BookName)
        Dim sSelect As String = String.Format("select * from {0} where {1} = '{2}' and num_Doc > 0", sTableName, "Code", PROCNASA.Funciones.sqlEscape(Code))
        Dim dtConfig As DataTable = SqlHelper.ExecuteDatatable(sSelect, ConnectionString)
        If (dtConfig IsNot Nothing AndAlso dtConfig.Rows.Count > 0) Then
            scheduleConfig = GetScheduleConfig(dtConfig.Rows(0))
        Else

        End If
        Return scheduleConfig
    End Function

    ''' <summary>
    ''' Checks that each required field is non-empty. Every failure raises an exception that the
    ''' Catch below turns into a message box, so the function then returns its default False instead
    ''' of throwing. True is returned only when every check passes.
    ''' </summary>
    Public Function ConfigurationIsValid(ConfigurationInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo) As Boolean
        Try
            If ConfigurationInfo Is Nothing Then
                Throw New Exception("No recibi un objeto ConfigurationInfo")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.BookId) Then
                Throw New Exception("No recibimos el BookId.")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.Code) Then
                Throw New Exception("No recibimos el Codigo.")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.Description) Then
                Throw New Exception("No recibimos la descripcion.")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.Help1Id) Then
                Throw New Exception("No recibimos Help1Id.")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.Help2Id) Then
                Throw New Exception("No recibimos Help2Id.")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.Help3Id) Then
                Throw New Exception("No recibimos Help3Id.")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.Id) Then
                Throw New Exception("No recibimos el Id.")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.Name) Then
                Throw New Exception("No recibimos el Nombre.")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.ViewName) Then
                Throw New Exception("No recibimos el nombre de la vista.")
            End If
            ' Assigning the function name sets the return value; execution reaching here means all
            ' checks passed.
            ConfigurationIsValid = True
        Catch ex As Exception
            ' The user sees which field was missing. The caller only receives False.
            MessageBox.Show("Error en ConfigurationIsValid: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

    ''' <summary>
    ''' Soft delete: the matching row's num_doc is multiplied by -1. For example, id 12 becomes -12,
    ''' which every num_doc &gt; 0 filter then excludes. Calling again with 12 matches nothing,
    ''' because the row now holds -12.
    ''' </summary>
    Public Function Delete(ConfigurationID As Integer) As Integer
        Dim fun As CLS_MAESTRA = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
        Dim sTableCabecero = fun.GetHeaderTableName(BookName)
        If Not String.IsNullOrEmpty(sTableCabecero) Then
            Dim sUpdateCab As String
            sUpdateCab = String.Format("update {0} set num_doc = num_Doc * (-1) where {1} = {2}; select @@RowCount;", sTableCabecero,
                                        "NUM_DOC", ConfigurationID)
            ' Returns @@RowCount, which is 1 when a live row had this id and 0 otherwise. This
            ' runs on the ConnectionString property.
            Return SqlHelper.ExecuteScalar(sUpdateCab, ConnectionString)
        Else

        End If
    End Function

    ''' <summary>
    ''' Writes all twenty columns of an existing record identified by ScheduleConfigInfo.Id. The
    ''' column list must be kept identical to the one in Insert, or the two paths will store
    ''' different data.
    ''' </summary>
    Public Function Update(ScheduleConfigInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo) As Integer
        Dim ColValues As New List(Of CLS_FieldValues)
        With ScheduleConfigInfo
            ColValues.Add(New CLS_FieldValues("BookId", .BookId, ModEnums.FieldType.Numero)) 'Libro
            ColValues.Add(New CLS_FieldValues("Code", .Code, ModEnums.FieldType.Clave)) 'Clave de la configuracion
            ColValues.Add(New CLS_FieldValues("Description", .Description, ModEnums.FieldType.Texto)) 'Descripcion de la configuracion
            ColValues.Add(New CLS_FieldValues("Help1Id", .Help1Id, ModEnums.FieldType.Numero)) 'Fuente de informacion1
            ColValues.Add(New CLS_FieldValues("Help2Id", .Help2Id, ModEnums.FieldType.Numero)) 'Fuente de informacion2
            ColValues.Add(New CLS_FieldValues("Help3Id", .Help3Id, ModEnums.FieldType.Numero)) 'Fuente de informacion3
            ColValues.Add(New CLS_FieldValues("Name", .Name, ModEnums.FieldType.Texto)) 'Nombre de la configuracion
            ' Booleans are stored as 1 and 0. GetScheduleConfig(DataRow) reads IsPublic back as
            ' True only for 1.
            ColValues.Add(New CLS_FieldValues("IsPublic", IIf(.IsPublic, 1, 0), ModEnums.FieldType.Numero)) 'Publica
            ColValues.Add(New CLS_FieldValues("ViewName", .ViewName, ModEnums.FieldType.Texto)) 'Nombre de la configuracion
            ColValues.Add(New CLS_FieldValues("SeguimientoAlTerminar", IIf(.SeguimientoAlTerminar, 1, 0), ModEnums.FieldType.SiNo))
            ColValues.Add(New CLS_FieldValues("Notificar", IIf(.Notificar, 1, 0), ModEnums.FieldType.SiNo))
            ColValues.Add(New CLS_FieldValues("CampoFiltroHelp2", .CampoFiltroHelp2, ModEnums.FieldType.Texto)) 'Campo utilizado para filtrar registros de Help2
            ColValues.Add(New CLS_FieldValues("ValorFiltroHelp2", .ValorFiltroHelp2, ModEnums.FieldType.Texto)) 'Valor normal a utilizar para filtrar el help 2
            ColValues.Add(New CLS_FieldValues("FiltroCadenaHelp2", .FiltroCadenaHelp2, ModEnums.FieldType.Texto)) 'Subselect con el codigo SQL a utilizar para filtrar el help2
            ColValues.Add(New CLS_FieldValues("ReportId1", .ReportId1, ModEnums.FieldType.Numero))
            ColValues.Add(New CLS_FieldValues("ReportId2", .ReportId2, ModEnums.FieldType.Numero))
            ColValues.Add(New CLS_FieldValues("ReportId3", .ReportId3, ModEnums.FieldType.Numero))
            ColValues.Add(New CLS_FieldValues("MailTemplateId1", .MailTemplateId1, ModEnums.FieldType.Numero))
            ColValues.Add(New CLS_FieldValues("MailTemplateId2", .MailTemplateId2, ModEnums.FieldType.Numero))
            ColValues.Add(New CLS_FieldValues("MailTemplateId3", .MailTemplateId3, ModEnums.FieldType.Numero))
            ColValues.Add(New CLS_FieldValues("EsAvanzada", .EsAvanzada, ModEnums.FieldType.Texto)) 'Si la agenda es avanzada
        End With
        ' The target record is located by the entity Id, which is the NUM_DOC value.
        Return Functions.UpdateinBook(BookName, ColValues, Nothing, ScheduleConfigInfo.Id, m_ConnectionString)
    End Function

    ''' <summary>
    ''' Adds a new record after checking that no live row already uses the same Code. Because GetId
    ''' ignores soft-deleted rows, a deleted configuration's code can be reused.
    ''' </summary>
    Public Function Insert(ScheduleConfigInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo) As Integer
        Try
            ' GetId returns 0 when no live row has this code, so any positive id means a
            ' duplicate.
            If GetId(ScheduleConfigInfo.Code) > 0 Then
                Throw New Exception("La clave de la configuracion de la agenda ya existe.")
            Else
                Dim colValues As New List(Of CLS_FieldValues)
                With ScheduleConfigInfo
                    colValues.Add(New CLS_FieldValues("BookId", .BookId, ModEnums.FieldType.Numero)) 'Libro
                    colValues.Add(New CLS_FieldValues("Code", .Code, ModEnums.FieldType.Clave)) 'Clave de la configuracion
                    colValues.Add(New CLS_FieldValues("Description", .Description, ModEnums.FieldType.Texto)) 'Descripcion de la configuracion
                    colValues.Add(New CLS_FieldValues("Help1Id", .Help1Id, ModEnums.FieldType.Numero)) 'Fuente de informacion1
                    colValues.Add(New CLS_FieldValues("Help2Id", .Help2Id, ModEnums.FieldType.Numero)) 'Fuente de informacion2
                    colValues.Add(New CLS_FieldValues("Help3Id", .Help3Id, ModEnums.FieldType.Numero)) 'Fuente de informacion3
                    colValues.Add(New CLS_FieldValues("Name", .Name, ModEnums.FieldType.Texto)) 'Nombre de la configuracion
                    colValues.Add(New CLS_FieldValues("IsPublic", IIf(.IsPublic, 1, 0), ModEnums.FieldType.Numero)) 'Publica
                    colValues.Add(New CLS_FieldValues("ViewName", .ViewName, ModEnums.FieldType.Texto)) 'Nombre de la configuracion
                    colValues.Add(New CLS_FieldValues("SeguimientoAlTerminar", IIf(.SeguimientoAlTerminar, 1, 0), ModEnums.FieldType.SiNo))
                    colValues.Add(New CLS_FieldValues("Notificar", IIf(.Notificar, 1, 0), ModEnums.FieldType.SiNo))
                    colValues.Add(New CLS_FieldValues("CampoFiltroHelp2", .CampoFiltroHelp2, ModEnums.FieldType.Texto)) 'Campo utilizado para filtrar registros de Help2
                    colValues.Add(New CLS_FieldValues("ValorFiltroHelp2", .ValorFiltroHelp2, ModEnums.FieldType.Texto)) 'Valor normal a utilizar para filtrar el help 2
                    colValues.Add(New CLS_FieldValues("FiltroCadenaHelp2", .FiltroCadenaHelp2, ModEnums.FieldType.Texto)) 'Subselect con el codigo SQL a utilizar para filtrar el help2
                    colValues.Add(New CLS_FieldValues("ReportId1", .ReportId1, ModEnums.FieldType.Numero))
                    colValues.Add(New CLS_FieldValues("ReportId2", .ReportId2, ModEnums.FieldType.Numero))
                    colValues.Add(New CLS_FieldValues("ReportId3", .ReportId3, ModEnums.FieldType.Numero))
                    colValues.Add(New CLS_FieldValues("MailTemplateId1", .MailTemplateId1, ModEnums.FieldType.Numero))
                    colValues.Add(New CLS_FieldValues("MailTemplateId2", .MailTemplateId2, ModEnums.FieldType.Numero))
                    colValues.Add(New CLS_FieldValues("MailTemplateId3", .MailTemplateId3, ModEnums.FieldType.Numero))
                    colValues.Add(New CLS_FieldValues("EsAvanzada", .EsAvanzada, ModEnums.FieldType.Texto)) 'Si la agenda es avanzada
                End With
                ' The return value is whatever Functions.InsertinBook returns for the new record.
                Insert = Functions.InsertinBook(BookName, colValues, Nothing, m_ConnectionString)
            End If
        Catch ex As Exception
            ' Logs the message to the console before rethrowing, so the caller still receives the
            ' failure.
            Console.WriteLine(String.Format("CLS_ScheduleConfigDAL.Insert: {0}", ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Query-by-example: only fields whose value differs from a freshly constructed
    ''' CLS_ScheduleConfigInfo become filters. A field therefore cannot be used to search for its
    ''' default value. String fields are compared case-insensitively against the default before
    ''' being added. Returns an empty list, never Nothing, when nothing matches, and the result is
    ''' sorted by Code.
    ''' </summary>
    Public Function FindBy(ScheduleConfigInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo) As List(Of eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo)
        Dim SchedulesConfig As List(Of eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo) = Nothing
        If (ScheduleConfigInfo Is Nothing) Then
            Throw New Exception("No recibí el objeto de configuracion de agenda que se utilizara para filtrar la informacion.")
        End If
        ' Every added condition is appended after this live-row filter, so deleted records are
        ' never returned.
        Dim sWhere As String = " where (num_doc > 0)"
        Dim cAdefault = New CLS_ScheduleConfigInfo
        With ScheduleConfigInfo
            If (.BookId <> cAdefault.BookId) Then sWhere &= String.Format("and {0} = {1}", "BookId", .BookId)
            If (String.Compare(.Code, cAdefault.Code, True) <> 0) Then sWhere &= String.Format("and {0} = '{1}'", "Code", PROCNASA.Funciones.sqlEscape(.Code))
            If (String.Compare(.Description, cAdefault.Description, True) <> 0) Then sWhere &= String.Format("and {0} = '{1}'", "Description", PROCNASA.Funciones.sqlEscape(.Description))
            If (.Help1Id <> cAdefault.Help1Id) Then sWhere &= String.Format("and {0} = {1}", "Help1Id", .Help1Id)
            If (.Help2Id <> cAdefault.Help2Id) Then sWhere &= String.Format("and {0} = {1}", "Help2Id", .Help2Id)
            If (.Help3Id <> cAdefault.Help3Id) Then sWhere &= String.Format("and {0} = {1}", "Help3Id", .Help3Id)
            ' Filtering by the entity Id targets the NUM_DOC column.
            If (.Id <> cAdefault.Id) Then sWhere &= String.Format("and {0} = {1}", "NUM_DOC", .Id)
            If (String.Compare(.Name, cAdefault.Name, True) <> 0) Then sWhere &= String.Format("and {0} = '{1}'", "Name", PROCNASA.Funciones.sqlEscape(.Name))
            If (String.Compare(.ViewName, cAdefault.ViewName, True) <> 0) Then sWhere &= String.Format("and {0} = '{1}'", "ViewName", PROCNASA.Funciones.sqlEscape(.ViewName))
            ' A NULL EsAvanzada is treated as 'N', so searching for 'N' also returns rows where
            ' the column was never set.
            If (String.Compare(.EsAvanzada, cAdefault.EsAvanzada, True) <> 0) Then sWhere &= String.Format("and ISNULL({0},'N') = '{1}'", "EsAvanzada", PROCNASA.Funciones.sqlEscape(.EsAvanzada))
        End With
        Dim fun As CLS_MAESTRA = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
        Dim sCabecera As String = fun.GetHeaderTableName(BookName)
        ' Unlike the lookups by id and code, a missing header table is reported here as an
        ' exception.
        If String.IsNullOrEmpty(sCabecera) Then
            Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
        End If
        Dim sSelect As String = String.Format("select * from {0} {1} order by {2}", sCabecera, sWhere, "Code")
        Dim dtConfigs As DataTable = SqlHelper.ExecuteDatatable(sSelect, ConnectionString)
        SchedulesConfig = New List(Of CLS_ScheduleConfigInfo)
        If (dtConfigs IsNot Nothing) AndAlso (dtConfigs.Rows.Count > 0) Then
            For Each dr As DataRow In dtConfigs.Rows
                SchedulesConfig.Add(GetScheduleConfig(dr))
            Next
        Else

        End If
        Return SchedulesConfig
    End Function

    ''' <summary>
    ''' Returns the live record id for a schedule code. A missing header table raises an exception.
    ''' When no live row matches, ExecuteScalar yields Nothing and the function falls through to its
    ''' default 0, the value Insert relies on.
    ''' </summary>
    Public Function GetId(ScheduleCode As String) As Integer
        Dim fun As CLS_MAESTRA = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
        Dim sTableCabecero As String = fun.GetHeaderTableName(BookName)
        If Not String.IsNullOrEmpty(sTableCabecero) Then
            Dim sSelect As String = String.Format("select isnull(num_doc, 0) from {0} where {1} = '{2}' and num_Doc > 0;", sTableCabecero, "Code", PROCNASA.Funciones.sqlEscape(ScheduleCode))
            Dim oId As Object = SqlHelper.ExecuteScalar(sSelect, ConnectionString)
            If oId IsNot Nothing Then
                Return CInt(oId)
            Else

            End If
        Else
            Throw New Exception(String.Format("No encontré la tabla de encabezado del book [{0}].", BookName))
        End If
    End Function

    ''' <summary>
    ''' Returns a lightweight lookup table of live configurations with columns Id, Clave, Nombre and
    ''' EsAvanzada. A NULL EsAvanzada is reported as 'N', and rows are ordered by Name.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Dim fun As CLS_MAESTRA = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
        Dim sTableCabecero = fun.GetHeaderTableName(BookName)
        Dim sSelect As String = String.Format("SELECT {0} as Id, {1} as Clave, {2} as Nombre, ISNULL(EsAvanzada,'N') as EsAvanzada FROM {3} WHERE num_doc > 0 order by {2};",
                                              "NUM_DOC", "Code", "Name", sTableCabecero)
        Return SqlHelper.ExecuteDatatable(sSelect, ConnectionString)
    End Function

    ''' <summary>
    ''' Creates or replaces a SQL view named Vw_ plus the configuration Code. The view selects up to
    ''' 50 live rows of the task book given by the configuration's BookId, limited to rows whose
    ''' ScheduleConfigCode equals this Code. On success the new view name is stored in
    ''' ScheduleConfigInfo.ViewName in memory; Update is what writes ViewName to the table.
    ''' </summary>
    Public Function CreateView(ScheduleConfigInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo) As Integer
        CreateView = 0
        Try
            Dim fun As CLS_MAESTRA = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            ' The header table is resolved from the configuration's BookId, not from the
            ' iScheduleConfig book, so the view reads the task book's rows.
            Dim sCabeceraLibroTareas As String = fun.GetHeaderTableName(ScheduleConfigInfo.BookId)
            Dim sSelect As StringBuilder = New StringBuilder
            Dim sHeader As StringBuilder = New StringBuilder
            ' The tiempoinicio column zero-pads hour and minute to two digits: horainicio 9 and
            ' minutosinicio 5 give "09:05". The estatus codes 1 to 4 are mapped to text, and any
            ' other value yields NULL, while StatusId keeps the raw code.
            sHeader.Append(String.Format("select top 50 Agenda.num_doc, Agenda.fha_alta, Agenda.fha_cambio, Agenda.usuario, " &
                                  "Agenda.ultimousr, Agenda.tipoactividad, Agenda.comentario, Agenda.usuarioasignado, " &
                                  "Agenda.supervisor, Agenda.ayuda1, Agenda.ayuda2, Agenda.subtipoact, Agenda.fechacambio, " &
                                  "Agenda.fechainicio, Agenda.fechareprog, Agenda.fechaestimada, Agenda.fechaoriginal, " &
                                  "Agenda.fechaterminacion, Agenda.fechacancelacion, Agenda.horainicio, Agenda.minutosinicio, " &
                                  "(replicate('0', 2 - len(convert(nvarchar, Agenda.horainicio))) + convert(nvarchar, Agenda.horainicio) + ':' + " &
                                  "replicate('0', 2 - len(convert(nvarchar, Agenda.minutosinicio))) + convert(nvarchar, Agenda.minutosinicio)) as tiempoinicio, " &
                                  "case Agenda.estatus when 1 then 'Programado' when 2 then 'En Proceso' when 3 then 'Terminado' when 4 then 'Cancelado' end as estatus, " &
                                  "Agenda.Estatus as StatusId, Agenda.AltaPrioridad " &
                                  "from {0} Agenda ", sCabeceraLibroTareas))
            sHeader.Append(String.Format("where Agenda.{0} = '{1}' and Agenda.num_doc > 0", "ScheduleConfigCode", PROCNASA.Funciones.sqlEscape(ScheduleConfigInfo.Code)))
            ' The view name is built from the raw Code, not from the escaped value, so it is
            ' checked as an identifier before any DDL runs.
            Dim sViewName As String = String.Format("Vw_{0}", ScheduleConfigInfo.Code)
            If Not IsRegularIdentifier(sViewName) Then
                Throw New Exception(String.Format("El nombre de la vista [{0}] no es un identificador valido.", sViewName))
            End If
            ' The old view is dropped before the new one is created, so a changed query replaces
            ' it. The returned strings are not inspected.
            Dim Droped As String = SqlHelper.DropView(sViewName)
            Dim Created As String = SqlHelper.CreateView(sViewName, sHeader.ToString)
            ScheduleConfigInfo.ViewName = sViewName
            CreateView = CreateView
        Catch ex As Exception
            ' Any failure is rethrown with a "CreateView:" prefix on the message only; the
            ' original exception object is not attached.
            Throw New Exception(String.Format("CreateView: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Accepts only letters, digits, underscore, @, # and $. Char.IsLetterOrDigit also admits
    ''' non-ASCII letters. For example, "Vw_AG01" passes and "Vw_AG-01" fails on the hyphen. The
    ''' first character is not checked separately, because callers always prefix "Vw_".
    ''' </summary>
    Private Shared Function IsRegularIdentifier(Name As String) As Boolean
        If String.IsNullOrEmpty(Name) Then Return False
        For Each c As Char In Name
            If Not (Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c OrElse c = "$"c) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns every live record as a raw DataTable in no specified order. It always uses the
    ''' global system connection string rather than the ConnectionString property, and its
    ''' CLS_MAESTRA is created without a connection string being set.
    ''' </summary>
    Public Function GetSchedulesConfig() As DataTable
        Try
            Dim ClsMaestra As CLS_MAESTRA = New CLS_MAESTRA
            Dim lsCabecero As String = ClsMaestra.GetHeaderTableName(BookName)
            Dim sSelect = String.Format("select * from {0} where NUM_DOC > 0", lsCabecero)
            Return PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sSelect, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            ' Errors are rethrown with the method name prefixed to the message.
            Throw New Exception(String.Format("GetSchedulesConfig: {0}", ex.Message))
        End Try
    End Function

#End Region

End Class
End Namespace
