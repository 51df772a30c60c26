' Reads and writes the header records of the iIntegradorConfig book as CLS_IntegradorConfigInfo
' objects. Each read first asks CLS_MAESTRA for a header table name, then runs literal SQL through
' SqlHelper on ConnectionString, which the constructor fills from the global configuration when
' available. The Id and Code lookups both pass the first returned row to the DataRow overload of
' GetEntityObject. Insert and Update send the same column list to InsertinBook and UpdateinBook.
' Every method except GetId and the constructor catches any exception, prints it to the console
' and throws a new one prefixed with the class and method name.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.InternalBooks
    Public Class CLS_IntegradorConfigDAL
        ''' <summary>
        ''' Used as the key for CLS_MAESTRA's header table lookup and as the target book for
        ''' InsertinBook and UpdateinBook.
        ''' </summary>
        Public Const BookName As String = "iIntegradorConfig"

        Private m_ConnectionString As String
        ''' <summary>
        ''' Left as Nothing when the global configuration is missing or empty, and then the caller
        ''' has to set it before any query.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Looks up one record by num_doc and returns Nothing when no row matches. Unlike the other
        ''' reads, this filter does not exclude num_doc values of zero or below, so passing 0
        ''' returns such a row if one exists.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_IntegradorConfigInfo
            Dim Additional As CLS_IntegradorConfigInfo = Nothing

            Try
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = ConnectionString

                Dim HeaderTableName As String = Maestra.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    ' Id is an Integer, so formatting it into the SQL text yields only digits.
                    ' Only the first row of the result is mapped.
                    Dim strSQL As String = String.Format("select * from {0} where num_doc = {1}", HeaderTableName, Id)
                    Dim DT As DataTable = SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
                    ' An empty or missing result leaves Additional as Nothing, and that is what
                    ' the caller gets.
                    If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                        Additional = GetEntityObject(DT.Rows(0))
                    End If
                Else
                    ' This throw is caught just below, so the caller sees the message with the
                    ' method prefix added.
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_IntegradorConfigDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                ' The new exception carries only the message text, not the caught exception as
                ' inner exception. When the DataRow overload fails inside this call, for example
                ' on a missing column, the text begins with the
                ' CLS_IntegradorConfigDAL.GetEntityObject prefix twice.
                Throw New Exception(Message)
            End Try

            Return Additional
        End Function

        ''' <summary>
        ''' Finds the first record whose Clave equals Code among rows with positive num_doc, and
        ''' returns Nothing when there is no match.
        ''' </summary>
        Public Function GetEntityObject(ByVal Code As String) As CLS_IntegradorConfigInfo
            Dim Additional As CLS_IntegradorConfigInfo = Nothing

            Try
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = ConnectionString

                Dim HeaderTableName As String = Maestra.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    ' A Nothing code is treated as empty text, and each single quote is doubled so
                    ' the value stays inside the SQL string literal. For example, a'b is sent as
                    ' 'a''b'.
                    Dim strSQL As String = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0", HeaderTableName, "Clave", If(Code, String.Empty).Replace("'", "''"))

                    Dim DT As DataTable = SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
                    If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                        Additional = GetEntityObject(DT.Rows(0))
                    End If
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_IntegradorConfigDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return Additional
        End Function


        ''' <summary>
        ''' Maps one header row field by field. A Row of Nothing throws, and a column missing from
        ''' the row raises an error that gets wrapped like the others.
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_IntegradorConfigInfo
            Try
                If Row IsNot Nothing Then
                    Dim Additional As New CLS_IntegradorConfigInfo

                    With Additional
                        ' Nullable numeric columns are assigned only when not DBNull, so a null
                        ' column leaves the property at whatever a new CLS_IntegradorConfigInfo
                        ' holds.
                        If Not IsDBNull(Row("num_doc")) Then
                            .Id = CInt(Row("num_doc"))
                        End If

                        ' DBNull.ToString gives an empty string, so null text columns become empty
                        ' text rather than Nothing. Values are trimmed, so 'ABC  ' comes back as
                        ' 'ABC'.
                        .Clave = Row("Clave").ToString.Trim
                        .Nombre = Row("Nombre").ToString.Trim
                        .Descripcion = Row("Descripcion").ToString.Trim
                        If Not IsDBNull(Row("UsarAgenda")) Then
                            ' UsarAgenda is stored as a number. Exactly 1 maps to True, and any
                            ' other value, such as 0 or 2, maps to False. Insert and Update write
                            ' it back as 1 or 0.
                            .UsarAgenda = CBool(IIf(Row("UsarAgenda") = 1, True, False))
                        End If
                        If Not IsDBNull(Row("BookId")) Then
                            .BookId = CInt(Row("BookId"))
                        End If
                        If Not IsDBNull(Row("ViewId")) Then
                            .ViewId = CInt(Row("ViewId"))
                        End If
                        If Not IsDBNull(Row("ScheduleId")) Then
                            .ScheduleId = CInt(Row("ScheduleId"))
                        End If
                        If Not IsDBNull(Row("ShowEmailButton")) Then
                            ' ShowEmailButton and AutoSummaryTypeNum go through CBool, which turns
                            ' any nonzero number into True. They are written back with
                            ' FieldType.SiNo.
                            .ShowEmailButton = CBool(Row("ShowEmailButton"))
                        End If
                        If Not IsDBNull(Row("SysAdd")) Then
                            .SysAdd = CInt(Row("SysAdd"))
                        End If
                        If Not IsDBNull(Row("NoAdd")) Then
                            .NoAdd = CInt(Row("NoAdd"))
                        End If
                        If Not IsDBNull(Row("SysEdit")) Then
                            .SysEdit = CInt(Row("SysEdit"))
                        End If
                        If Not IsDBNull(Row("NoEdit")) Then
                            .NoEdit = CInt(Row("NoEdit"))
                        End If
                        If Not IsDBNull(Row("SysDelete")) Then
                            .SysDelete = CInt(Row("SysDelete"))
                        End If
                        If Not IsDBNull(Row("NoDelete")) Then
                            .NoDelete = CInt(Row("NoDelete"))
                        End If
                        If Not IsDBNull(Row("SysTracing")) Then
                            .SysTracing = CInt(Row("SysTracing"))
                        End If
                        If Not IsDBNull(Row("NoTracing")) Then
                            .NoTracing = CInt(Row("NoTracing"))
                        End If
                        If Not IsDBNull(Row("SysTools")) Then
                            .SysTools = CInt(Row("SysTools"))
                        End If
                        If Not IsDBNull(Row("NoTools")) Then
                            .NoTools = CInt(Row("NoTools"))
                        End If
                        If Not IsDBNull(Row("AutoSummaryTypeNum")) Then
                            .AutoSummaryTypeNum = CBool(Row("AutoSummaryTypeNum"))
                        End If

                    End With

                    Return Additional
                Else
                    ' A Nothing row is rejected with an error, unlike the lookups above, which
                    ' return Nothing when no row matches.
                    Throw New Exception("No recibí el parámetro correctamente.")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_IntegradorConfigDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Returns the num_doc of the record whose Clave matches Code, or 0 when none does. Errors
        ''' here are not caught or prefixed.
        ''' </summary>
        Public Function GetId(ByVal Code As String) As Integer
            Dim Maestra As New CLS_MAESTRA
            Maestra.ConnectionString = ConnectionString
            Dim HeaderTableName As String = Maestra.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(HeaderTableName) Then
                ' The batch checks for a match first and selects the literal 0 otherwise, so a
                ' missing code yields 0 rather than no row. Code is quoted the same way as in the
                ' Code lookup.
                Dim SqlStr As String = String.Format("if exists(select num_doc from {0} where {1} = '{2}' and num_doc > 0) select num_doc from {0} where {1} = '{2}' and num_doc > 0; else select 0; ", HeaderTableName, "Clave", If(Code, String.Empty).Replace("'", "''"))

                Return SqlHelper.ExecuteScalar(SqlStr, ConnectionString)
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If
        End Function

        ''' <summary>
        ''' Writes a new record through InsertinBook and returns whatever InsertinBook returns.
        ''' num_doc is not part of the field list sent.
        ''' </summary>
        Public Function Insert(ByVal Additional As CLS_IntegradorConfigInfo) As Integer
            Try
                If Additional IsNot Nothing Then
                    With Additional
                        Dim FieldValList As New List(Of CLS_FieldValues)

                        FieldValList.Add(New CLS_FieldValues("Clave", .Clave, FieldType.Texto))
                        FieldValList.Add(New CLS_FieldValues("Nombre", .Nombre, FieldType.Texto))
                        FieldValList.Add(New CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                        FieldValList.Add(New CLS_FieldValues("BookId", .BookId, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("ViewId", .ViewId, FieldType.Numero))
                        ' Sent as 1 or 0, which matches the read side's comparison with 1.
                        FieldValList.Add(New CLS_FieldValues("UsarAgenda", IIf(.UsarAgenda, 1, 0), FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("ScheduleId", .ScheduleId, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("ShowEmailButton", .ShowEmailButton, FieldType.SiNo))
                        FieldValList.Add(New CLS_FieldValues("SysAdd", .SysAdd, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("NoAdd", .NoAdd, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("SysEdit", .SysEdit, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("NoEdit", .NoEdit, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("SysDelete", .SysDelete, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("NoDelete", .NoDelete, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("SysTracing", .SysTracing, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("NoTracing", .NoTracing, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("SysTools", .SysTools, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("NoTools", .NoTools, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("AutoSummaryTypeNum", .AutoSummaryTypeNum, FieldType.SiNo))

                        Return InsertinBook(BookName, FieldValList, Nothing, ConnectionString)
                    End With

                Else
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_IntegradorConfigDAL.Insert: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Sends the same columns as Insert plus num_doc, and passes .Id to UpdateinBook to pick
        ''' the record. A column added to one list needs adding to the other and to the DataRow
        ''' mapping as well.
        ''' </summary>
        Public Function Update(ByVal Additional As CLS_IntegradorConfigInfo) As Integer
            Try
                If Additional IsNot Nothing Then
                    With Additional
                        Dim FieldValList As New List(Of CLS_FieldValues)

                        FieldValList.Add(New CLS_FieldValues("num_doc", .Id, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("Clave", .Clave, FieldType.Texto))
                        FieldValList.Add(New CLS_FieldValues("Nombre", .Nombre, FieldType.Texto))
                        FieldValList.Add(New CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                        FieldValList.Add(New CLS_FieldValues("BookId", .BookId, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("ViewId", .ViewId, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("UsarAgenda", IIf(.UsarAgenda, 1, 0), FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("ScheduleId", .ScheduleId, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("ShowEmailButton", .ShowEmailButton, FieldType.SiNo))
                        FieldValList.Add(New CLS_FieldValues("SysAdd", .SysAdd, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("NoAdd", .NoAdd, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("SysEdit", .SysEdit, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("NoEdit", .NoEdit, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("SysDelete", .SysDelete, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("NoDelete", .NoDelete, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("SysTracing", .SysTracing, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("NoTracing", .NoTracing, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("SysTools", .SysTools, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("NoTools", .NoTools, FieldType.Numero))
                        FieldValList.Add(New CLS_FieldValues("AutoSummaryTypeNum", .AutoSummaryTypeNum, FieldType.SiNo))

                        ' The same Id appears both as a field value and as the record key
                        ' argument.
                        Return UpdateinBook(BookName, FieldValList, Nothing, .Id, ConnectionString)
                    End With

                Else
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_IntegradorConfigDAL.Update: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Lists num_doc, Clave, Nombre and Descripcion for every row with positive num_doc, with
        ''' the header table aliased as Additional.
        ''' </summary>
        Public Function GetSimpleReport() As DataTable
            Try
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = ConnectionString
                Dim HeaderTableName As String = Maestra.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    Dim sSelect As New StringBuilder
                    With sSelect
                        .AppendLine(String.Format("SELECT Additional.{0}, ", "num_doc"))
                        .AppendLine(String.Format("Additional.{0}, Additional.{1}, Additional.{2}", "Clave", "Nombre", "Descripcion"))
                        ' AppendLine ends each part with a line break, which keeps the SELECT
                        ' list, FROM and WHERE clauses apart without relying on trailing spaces.
                        .AppendLine(String.Format("FROM {0} Additional ", HeaderTableName))
                        .AppendLine(String.Format("WHERE Additional.{0} > 0;", "num_doc"))
                    End With

                    Return SqlHelper.ExecuteDatatable(sSelect.ToString, ConnectionString)
                Else
                    Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_IntegradorConfigDAL.GetSimpleReport: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Reads a different book, chosen by IntegradorBookId through the Integer overload of
        ''' GetHeaderTableName. It returns all columns of rows with positive num_doc, and num_doc
        ''' appears twice, once as Id and once through the star.
        ''' </summary>
        Public Function GetViewTableIntegradorBook(ByVal IntegradorBookId As Integer) As DataTable
            Dim Tabla As DataTable = Nothing
            Try
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = ConnectionString
                Dim HeaderTableName As String = Maestra.GetHeaderTableName(IntegradorBookId)
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    Dim Sqlstr As String = String.Format("SELECT num_doc as Id, * FROM {0} WHERE num_doc > 0", HeaderTableName)
                    Tabla = SqlHelper.ExecuteDatatable(Sqlstr, ConnectionString)
                Else
                    Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_IntegradorConfigDAL.GetViewTableIntegradorBook: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            ' Every failure path throws, so reaching here means the query ran.
            Return Tabla
        End Function


        ''' <summary>
        ''' The same query as GetSimpleReport with BookId added to the selected columns.
        ''' </summary>
        Public Function GetSimpleIntegradorActualizarProyectobyBiblioteca() As DataTable
            Try
                Dim Maestra As New CLS_MAESTRA
                Maestra.ConnectionString = ConnectionString
                Dim HeaderTableName As String = Maestra.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    Dim sSelect As New StringBuilder
                    With sSelect
                        .AppendLine(String.Format("SELECT Additional.{0}, ", "num_doc"))
                        .AppendLine(String.Format("Additional.{0}, Additional.{1}, Additional.{2}, Additional.{3}", "Clave", "Nombre", "Descripcion", "BookId"))
                        .AppendLine(String.Format("FROM {0} Additional ", HeaderTableName))
                        .AppendLine(String.Format("WHERE Additional.{0} > 0;", "num_doc"))
                    End With

                    Return SqlHelper.ExecuteDatatable(sSelect.ToString, ConnectionString)
                Else
                    Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_IntegradorConfigDAL.GetSimpleIntegradorActualizarProyectobyBiblioteca: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

    End Class
End Namespace
