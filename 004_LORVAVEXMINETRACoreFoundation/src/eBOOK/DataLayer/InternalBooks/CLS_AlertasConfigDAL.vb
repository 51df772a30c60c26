' Reads and writes alert configuration records kept in the header table of the book named by
' BookName, and maps each row to a CLS_AlertasConfigInfo. Every query first asks CLS_MAESTRA for
' the physical header table name using the instance ConnectionString, then builds SQL text with
' that name and runs it through SqlHelper. Inserts and updates instead go through the shared
' InsertinBook and UpdateinBook functions as lists of field values. Deletion negates num_doc, so
' the read queries that filter on num_doc > 0 skip deleted records. ConnectionString must be set,
' by the constructor or the caller, before any method runs.
Imports System
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports System.Collections.Generic
Imports System.Linq
Imports System.Data
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks


    Public Class CLS_AlertasConfigDAL


#Region "Constantes"

        ''' <summary>
        ''' Book name passed to CLS_MAESTRA and to the shared book functions to find this data's
        ''' header table; every method in the class resolves its table through it.
        ''' </summary>
        Public Const BookName As String = "eAviso"

#End Region

#Region "Variables"

        Private m_ConnectionString As String

#End Region

#Region "Propiedades"

        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property

#End Region

#Region "Constructores"

        ''' <summary>
        ''' Copies the system connection string from the global configuration only when that
        ''' configuration exists and its string is non-empty; otherwise ConnectionString stays
        ''' Nothing and must be assigned before any query runs.
        ''' </summary>
        Public Sub New()
            If Not PROCNASA.GLOBAL.CONFIG Is Nothing Then
                If Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
                    Me.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
                End If
            End If
        End Sub

#End Region

#Region "Public Methods"

#Region "Get Items"


        Public Function GetEntityObject(Id As Integer) As CLS_AlertasConfigInfo
            Dim _entidad As CLS_AlertasConfigInfo = Nothing
            Try

                Dim oMaestra As New CLS_MAESTRA
                oMaestra.ConnectionString = Me.ConnectionString

                Dim tablename As String = oMaestra.GetHeaderTableName(BookName)

                ' An empty name means the book's header table was not found; the method throws
                ' instead of querying, and the catch below wraps that message too.
                If Not String.IsNullOrEmpty(tablename) Then

                    ' Matches on num_doc alone, without the num_doc > 0 filter used elsewhere, so
                    ' a soft-deleted record is found only by its negated number, e.g. after
                    ' Delete(7) it is reachable as GetEntityObject(-7).
                    Dim strSQL As String = String.Format("select * from {0} where num_doc = {1}", tablename, Id)
                    Dim tbl As DataTable = SqlHelper.ExecuteDatatable(strSQL, Me.ConnectionString)

                    If Not tbl Is Nothing Then
                        ' Only the first row is mapped; with no rows the method returns Nothing
                        ' rather than throwing.
                        If tbl.Rows.Count > 0 Then
                            _entidad = GetEntityObject(tbl.Rows(0))
                        End If
                    End If
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                ' Failures are logged to the console and rethrown as a plain Exception whose
                ' message carries this prefix; an error from the DataRow overload arrives already
                ' prefixed, so the text can show the prefix twice.
                Dim mensaje As String = String.Format("CLS_AvisosDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(mensaje)
                Throw New Exception(mensaje)
            End Try

            Return _entidad

        End Function
        Public Function GetEntityObject(Titulo As String) As CLS_AlertasConfigInfo
            Dim _entidad As CLS_AlertasConfigInfo = Nothing
            Try

                Dim oMaestra As New CLS_MAESTRA
                oMaestra.ConnectionString = Me.ConnectionString

                Dim tablename As String = oMaestra.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(tablename) Then

                    ' Single quotes in the title are doubled before it goes into the literal, e.g.
                    ' it's becomes it''s, and only live records (num_doc > 0) are searched; when
                    ' several match, the first row returned wins.
                    Dim strSQL As String = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0", tablename, EnumAlertaConfig.Titulo.ToString, Replace(Titulo, "'", "''"))
                    Dim tbl As DataTable = SqlHelper.ExecuteDatatable(strSQL, Me.ConnectionString)

                    If Not tbl Is Nothing Then
                        If tbl.Rows.Count > 0 Then
                            _entidad = GetEntityObject(tbl.Rows(0))
                        End If
                    End If
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                Dim mensaje As String = String.Format("CLS_AvisosDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(mensaje)
                Throw New Exception(mensaje)
            End Try

            Return _entidad

        End Function


        ''' <summary>
        ''' Maps one row by column names taken from the EnumAlertaConfig member names, so those
        ''' names must match the table's columns; a DBNull column leaves the matching property at
        ''' its default, and a Nothing row raises an error.
        ''' </summary>
        Public Function GetEntityObject(Row As DataRow) As CLS_AlertasConfigInfo
            Try
                If Not Row Is Nothing Then
                    Dim _entidad As New CLS_AlertasConfigInfo

                    With _entidad

                        If Not IsDBNull(Row(EnumAlertaConfig.Num_Doc.ToString)) Then .Id = Row(EnumAlertaConfig.Num_Doc.ToString)
                        ' Activo and IdProceso are converted explicitly to Integer; a value that
                        ' cannot convert throws and is wrapped by the catch below.
                        If Not IsDBNull(Row(EnumAlertaConfig.Activo.ToString)) Then .Activo = CType(Row(EnumAlertaConfig.Activo.ToString), Integer)
                        If Not IsDBNull(Row(EnumAlertaConfig.IdProceso.ToString)) Then .IdProceso = CType(Row(EnumAlertaConfig.IdProceso.ToString), Integer)
                        If Not IsDBNull(Row(EnumAlertaConfig.Instrucciones.ToString)) Then .Instrucciones = Row(EnumAlertaConfig.Instrucciones.ToString)
                        If Not IsDBNull(Row(EnumAlertaConfig.Titulo.ToString)) Then .Titulo = Row(EnumAlertaConfig.Titulo.ToString)
                        If Not IsDBNull(Row(EnumAlertaConfig.Valor.ToString)) Then .Valor = Row(EnumAlertaConfig.Valor.ToString)

                    End With


                    Return _entidad
                Else
                    Throw New Exception("No recibí el parametro correcto..")
                End If
            Catch ex As Exception
                Dim mensaje As String = String.Format("CLS_AvisosDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(mensaje)
                Throw New Exception(mensaje)

            End Try

        End Function

        ''' <summary>
        ''' Returns the num_doc of a live record with this title, or 0 when none exists (the SQL's
        ''' else branch supplies that 0), so callers can test for existence without catching errors.
        ''' It has no Try block, so database errors reach the caller unwrapped.
        ''' </summary>
        Public Function GetId(titulo As String) As Integer
            Dim oMaestra As New CLS_MAESTRA
            oMaestra.ConnectionString = Me.ConnectionString

            Dim tablename As String = oMaestra.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(tablename) Then

                Dim strSQL As String = String.Format("if exists(select num_doc from {0} where {1} = '{2}' and num_doc > 0) select num_doc from {0} where {1} = '{2}' and num_doc > 0; else select 0; ", tablename, EnumAlertaConfig.Titulo.ToString, Replace(titulo, "'", "''"))
                Return (SqlHelper.ExecuteScalar(strSQL, Me.ConnectionString))
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If
        End Function

#End Region

#Region "Insert"

        ''' <summary>
        ''' Writes every field except Num_Doc and returns whatever InsertinBook returns; Activo is
        ''' stored as the text 1 or 0, so for example Activo = 5 is stored as 1, the value
        ''' GetActiveAlerts and VerifyNewAlerts filter on.
        ''' </summary>
        Public Function Insert(AvisoConfig As CLS_AlertasConfigInfo) As Integer
            Try

                If Not AvisoConfig Is Nothing Then

                    With AvisoConfig

                        Dim ListofValues As New List(Of CLS_FieldValues)
                        ListofValues.Add(New CLS_FieldValues(EnumAlertaConfig.Activo.ToString, CStr(IIf(.Activo <> 0, 1, 0)), FieldType.Texto))
                        ListofValues.Add(New CLS_FieldValues(EnumAlertaConfig.IdProceso.ToString, .IdProceso, FieldType.Numero))
                        ListofValues.Add(New CLS_FieldValues(EnumAlertaConfig.Instrucciones.ToString, .Instrucciones, FieldType.Texto))
                        ListofValues.Add(New CLS_FieldValues(EnumAlertaConfig.Titulo.ToString, .Titulo, FieldType.Texto))
                        ListofValues.Add(New CLS_FieldValues(EnumAlertaConfig.Valor.ToString, .Valor, FieldType.Texto))

                        Return CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(BookName, ListofValues, Nothing, ConnectionString)

                    End With
                Else
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If

            Catch ex As Exception
                Dim mensaje As String = String.Format("CLS_AvisosDAL.Insert: {0}", ex.Message)
                Console.WriteLine(mensaje)
                Throw New Exception(mensaje)

            End Try


        End Function

#End Region

#Region "UPDATE"

        ''' <summary>
        ''' Sends the same fields as Insert plus Num_Doc, and also passes Id separately to
        ''' UpdateinBook to identify the record; Activo is turned into 1 or 0 the same way as in
        ''' Insert, so both paths store matching values.
        ''' </summary>
        Public Function Update(AvisoConfig As CLS_AlertasConfigInfo) As Integer
            Try

                If Not AvisoConfig Is Nothing Then

                    With AvisoConfig

                        Dim ListofValues As New List(Of CLS_FieldValues)
                        ListofValues.Add(New CLS_FieldValues(EnumAlertaConfig.Activo.ToString, CStr(IIf(.Activo <> 0, 1, 0)), FieldType.Texto))
                        ListofValues.Add(New CLS_FieldValues(EnumAlertaConfig.Num_Doc.ToString, .Id, FieldType.Numero))
                        ListofValues.Add(New CLS_FieldValues(EnumAlertaConfig.IdProceso.ToString, .IdProceso, FieldType.Numero))
                        ListofValues.Add(New CLS_FieldValues(EnumAlertaConfig.Instrucciones.ToString, .Instrucciones, FieldType.Texto))
                        ListofValues.Add(New CLS_FieldValues(EnumAlertaConfig.Titulo.ToString, .Titulo, FieldType.Texto))
                        ListofValues.Add(New CLS_FieldValues(EnumAlertaConfig.Valor.ToString, .Valor, FieldType.Texto))

                        Return CoreFoundation.eBOOK.DataLayer.Functions.UpdateinBook(BookName, ListofValues, Nothing, .Id, ConnectionString)
                    End With
                Else
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If

            Catch ex As Exception
                Dim mensaje As String = String.Format("CLS_SemaphoreConfigDAL.Update: {0}", ex.Message)
                Console.WriteLine(mensaje)
                Throw New Exception(mensaje)
            End Try
        End Function

#End Region

#Region "DELETE"

        Public Function Delete(AvisoId As Integer) As Integer

            Dim oMaestra As New CLS_MAESTRA
            oMaestra.ConnectionString = Me.ConnectionString
            Dim tablename As String = oMaestra.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(tablename) Then
                Dim strSQL As String = String.Format("update {0} set num_doc = num_Doc * (-1) where {1} = {2}; select @@RowCount;", tablename, EnumAlertaConfig.Num_Doc.ToString, AvisoId)
                Return SqlHelper.ExecuteScalar(strSQL, Me.ConnectionString)

            End If

        End Function

#End Region


        ''' <summary>
        ''' Lists all live records with the enum-named columns aliased to the fixed names Id, Titulo
        ''' and Valor for consumers of the table.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim oMaestra As New CLS_MAESTRA
            oMaestra.ConnectionString = Me.ConnectionString
            Dim tablename As String = oMaestra.GetHeaderTableName(BookName)

            Dim strSQL As String = String.Format("select {0} as Id, {1} as Titulo, {2} as Valor from {3} where num_doc > 0 ;",
                                                 EnumAlertaConfig.Num_Doc.ToString, EnumAlertaConfig.Titulo.ToString, EnumAlertaConfig.Valor.ToString, tablename)

            Return SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
        End Function

        ''' <summary>
        ''' Same shape as GetSimpleHelpTable, but limited to records whose Activo column equals 1.
        ''' </summary>
        Public Function GetActiveAlerts() As DataTable
            Dim oMaestra As New CLS_MAESTRA
            oMaestra.ConnectionString = Me.ConnectionString
            Dim tablename As String = oMaestra.GetHeaderTableName(BookName)

            Dim strSQL As String = String.Format("select {0} as Id, {1} as Titulo, {2} as Valor from {3} where num_doc > 0 and Activo = 1 ;",
                                                 EnumAlertaConfig.Num_Doc.ToString, EnumAlertaConfig.Titulo.ToString, EnumAlertaConfig.Valor.ToString, tablename)

            Return SqlHelper.ExecuteDatatable(strSQL, ConnectionString)

        End Function

        ''' <summary>
        ''' Builds a CLS_AlertasConfigInfo for each live, active row by reusing the DataRow
        ''' overload; errors are rethrown with only the original message, without the class prefix
        ''' used elsewhere.
        ''' </summary>
        Public Function VerifyNewAlerts() As List(Of CLS_AlertasConfigInfo)
            Try
                Dim _list As New List(Of CLS_AlertasConfigInfo)
                Dim _entidad As New CLS_AlertasConfigInfo

                Dim oMaestra As New CLS_MAESTRA
                oMaestra.ConnectionString = Me.ConnectionString

                Dim tablename As String = oMaestra.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(tablename) Then

                    Dim strSQL As String = String.Format("select * from {0} where num_doc > 0 and activo = 1", tablename)
                    Dim tbl As DataTable = SqlHelper.ExecuteDatatable(strSQL, Me.ConnectionString)

                    If Not tbl Is Nothing Then
                        If tbl.Rows.Count > 0 Then

                            For Each Row As DataRow In tbl.Rows
                                _entidad = GetEntityObject(Row)

                                _list.Add(_entidad)

                            Next

                            Return _list
                        End If
                    End If
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try

        End Function

#End Region

    End Class

End Namespace
