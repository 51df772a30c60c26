' Reads and writes the accounting-system book records. Each record is a header row holding a key,
' a name, a description and numeric references to related books and reports. The constructor
' resolves the connection string and the physical header table, and every query here depends on
' both, so other members are only useful once it has filled them. Reads build SQL against that
' table and pass each DataRow through the private row mapper; inserts and updates go the other
' way, turning an entity into a CLS_FieldValues list for the shared book functions. Deletion is
' soft: it negates num_doc, and every read filters on num_doc > 0, so deleted rows drop out of all
' lookups, lists and key checks.
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports Procnasa = LORVAVEX.EVRERA


Imports LORVAVEX.EVRERA.Global
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
#Region "Clases Base"


#End Region


#Region "Primary Classes"

    ''' <summary>
    ''' Clase CLS_AccountingSystemDAL
    ''' </summary>
    ''' <remarks>
    ''' </remarks>

    Public Class CLS_AccountingSystemDAL
#Region "Constants"
        ''' <summary>
        ''' Book identifier used twice: to ask CLS_MAESTRA for the header table in the constructor,
        ''' and as the book passed to the shared insert and update functions.
        ''' </summary>
        Public Const BookName As String = "eAccountingSystem"
#End Region

#Region "Properties"
        Public Property ConnectionString() As String
        ''' <summary>
        ''' Starts empty and stays empty when the constructor finds no usable configuration. The
        ''' list, delete and help-table methods test for this and skip the query, returning Nothing
        ''' or 0.
        ''' </summary>
        Private HeaderTableName As String = ""
#End Region

#Region "Constructores"
        ''' <summary>
        ''' New
        ''' </summary>
        Public Sub New()
            ' Both the connection string and the table name are set only together inside this
            ' branch. A missing CONFIG or an empty system connection string leaves the instance
            ' with no connection and an empty table name.
            If CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
                Me.ConnectionString = CONFIG.SystemConnectionString
                Dim Maestra = New CLS_MAESTRA
                Me.HeaderTableName = Maestra.GetHeaderTableName(BookName)
            End If

        End Sub
#End Region

#Region "GetEntityObjects"
        ''' <summary>
        ''' Maps one header row onto a new entity. A DBNull column is skipped, so that property
        ''' keeps its default. Every column named here must exist in the result set; a missing one
        ''' throws, and that surfaces through the Catch. A Nothing row yields Nothing.
        ''' </summary>
        Private Function GetEntityObjects(Row As DataRow) As CLS_AccountingSystemInfo
            Try

                Dim EntityObjects = New CLS_AccountingSystemInfo

                If Row IsNot Nothing Then
                    With EntityObjects
                        If Not IsDBNull(Row("Num_Doc")) Then .Id = CInt(Row("Num_Doc"))
                        If Not IsDBNull(Row("Clave")) Then .Clave = CStr(Row("Clave"))
                        If Not IsDBNull(Row("Nombre")) Then .Nombre = CStr(Row("Nombre"))
                        If Not IsDBNull(Row("Descripcion")) Then .Descripcion = CStr(Row("Descripcion"))
                        If Not IsDBNull(Row("IdBookPolizas")) Then .IdBookPolizas = CInt(Row("IdBookPolizas"))
                        If Not IsDBNull(Row("IdBookSaldos")) Then .IdBookSaldos = CInt(Row("IdBookSaldos"))
                        If Not IsDBNull(Row("IdBookPresupuestos")) Then .IdBookPresupuestos = CInt(Row("IdBookPresupuestos"))
                        If Not IsDBNull(Row("IdCapturaContable")) Then .IdCapturaContable = CInt(Row("IdCapturaContable"))
                        If Not IsDBNull(Row("IdCatalogoCuentas")) Then .IdCatalogoCuentas = CInt(Row("IdCatalogoCuentas"))
                        If Not IsDBNull(Row("IdCatalogoDeptos")) Then .IdCatalogoDeptos = CInt(Row("IdCatalogoDeptos"))
                        If Not IsDBNull(Row("IdBalanzaComprobacion")) Then .IdBalanzaComprobacion = CInt(Row("IdBalanzaComprobacion"))
                        If Not IsDBNull(Row("IdPolizasPorFecha")) Then .IdPolizasPorFecha = CInt(Row("IdPolizasPorFecha"))
                        If Not IsDBNull(Row("IdPolizasXFechaResumen")) Then .IdPolizasXFechaResumen = CInt(Row("IdPolizasXFechaResumen"))
                        If Not IsDBNull(Row("IdAuxMensual")) Then .IdAuxMensual = CInt(Row("IdAuxMensual"))
                        If Not IsDBNull(Row("IdAuxAnual")) Then .IdAuxAnual = CInt(Row("IdAuxAnual"))
                        ' The column and the property are named differently here
                        ' (BookRelCuentaDepto to BookRelacionCuentaDepto). Insert and Update write
                        ' the same column, so a rename must touch all three places.
                        If Not IsDBNull(Row("BookRelCuentaDepto")) Then .BookRelacionCuentaDepto = CInt(Row("BookRelCuentaDepto"))
                        If Not IsDBNull(Row("IdBalanzaComprobacionAnual")) Then .IdBalanzaComprobacionAnual = CInt(Row("IdBalanzaComprobacionAnual"))
                        ' From here on the values are read with CStr into string properties, yet
                        ' Insert and Update send them back tagged FieldType.Numero.
                        If Not IsDBNull(Row("IdAuxiliarMensualDepto")) Then .IdAuxiliarMensualDepto = CStr(Row("IdAuxiliarMensualDepto"))
                        If Not IsDBNull(Row("IdAuxiliarMensualDeptoNivel")) Then .IdAuxiliarMensualDeptoNivel = CStr(Row("IdAuxiliarMensualDeptoNivel"))
                        If Not IsDBNull(Row("IdAuxiliarAnualDepto")) Then .IdAuxiliarAnualDepto = CStr(Row("IdAuxiliarAnualDepto"))
                        If Not IsDBNull(Row("IdAuxiliarAnualDeptoNivel")) Then .IdAuxiliarAnualDeptoNivel = CStr(Row("IdAuxiliarAnualDeptoNivel"))
                        If Not IsDBNull(Row("IdPolizasxFechaResumenDepto")) Then .IdPolizasXFechaResumenDepto = CStr(Row("IdPolizasxFechaResumenDepto"))
                        If Not IsDBNull(Row("IdEstadoResultados")) Then .IdEstadoResultados = CStr(Row("IdEstadoResultados"))
                        If Not IsDBNull(Row("IdEstadoResultadosxDepto")) Then .IdEstadoResultadosxDepto = CStr(Row("IdEstadoResultadosxDepto"))
                        If Not IsDBNull(Row("IdBalanceGeneral")) Then .IdBalanceGeneral = CStr(Row("IdBalanceGeneral"))
                        If Not IsDBNull(Row("EsEmpresaConsolidadora")) Then .EsEmpresaConsolidadora = CStr(Row("EsEmpresaConsolidadora"))
                        ' Column lEditarPolizas is loaded into the property
                        ' lBloquearEditarPolizas; Insert and Update write that property back to
                        ' the same column.
                        If Not IsDBNull(Row("lEditarPolizas")) Then .lBloquearEditarPolizas = CStr(Row("lEditarPolizas"))
                    End With

                    Return EntityObjects

                End If

            Catch ex As Exception
                ' This pattern recurs in every method with a Catch: log the message to the console
                ' and rethrow it as a plain Exception. Callers therefore receive only the message
                ' text, not the original exception type or stack trace.
                Dim Mensaje As String = ex.Message
                Console.WriteLine(Mensaje)
                Throw New Exception(Mensaje)
            End Try

            Return Nothing

        End Function

        ''' <summary>
        ''' Fetches one live record by its num_doc. An Id of zero or less returns Nothing without
        ''' touching the database, because live rows always have a positive num_doc and soft-deleted
        ''' ones have a negative one.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Id As Integer) As CLS_AccountingSystemInfo
            Dim AccountingSystemInfo As CLS_AccountingSystemInfo = Nothing
            Try

                If Id > 0 Then

                    ' The extra num_doc > 0 test makes a soft-deleted record invisible. For
                    ' example, after deleting record 15 its row holds -15, so neither Id 15 nor Id
                    ' -15 finds it.
                    Dim Sql As String = String.Format("Select * from {0} where num_Doc = {1} and num_doc >0", HeaderTableName, Id)
                    Dim Datos As DataTable

                    Datos = Procnasa.DataAccess.SqlHelper.ExecuteDatatable(Sql, Me.ConnectionString)
                    If Datos IsNot Nothing AndAlso Datos.Rows.Count > 0 Then

                        ' Only the first returned row is mapped.
                        AccountingSystemInfo = GetEntityObjects(Datos.Rows(0))
                        Return AccountingSystemInfo

                    End If

                End If

            Catch ex As Exception
                Dim Mensaje As String = ex.Message
                Console.WriteLine(Mensaje)
                Throw New Exception(Mensaje)
            End Try

            Return Nothing

        End Function

        ''' <summary>
        ''' Fetches one live record by its key. A null or empty key returns Nothing without a query.
        ''' If several live rows share the key, only the first one returned is used.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Clave As String) As CLS_AccountingSystemInfo
            Dim AccountingSystemInfo As CLS_AccountingSystemInfo = Nothing
            Try

                If Not String.IsNullOrEmpty(Clave) Then

                    ' Single quotes are doubled so the key stays inside the SQL string literal.
                    ' For example, O'Neil becomes 'O''Neil'.
                    Dim Sql As String = String.Format("Select * from {0} where Clave = '{1}' and num_doc >0", HeaderTableName, Clave.Replace("'", "''"))
                    Dim Datos As DataTable

                    Datos = Procnasa.DataAccess.SqlHelper.ExecuteDatatable(Sql, Me.ConnectionString)
                    If Datos IsNot Nothing AndAlso Datos.Rows.Count > 0 Then

                        AccountingSystemInfo = GetEntityObjects(Datos.Rows(0))
                        Return AccountingSystemInfo

                    End If

                End If

            Catch ex As Exception
                Dim Mensaje As String = ex.Message
                Console.WriteLine(Mensaje)
                Throw New Exception(Mensaje)
            End Try

            Return Nothing

        End Function

        ''' <summary>
        ''' Loads every live record. The list allocated below is returned only when at least one row
        ''' comes back. An empty table, or an empty table name, falls through to Return Nothing
        ''' instead, so callers must check for Nothing rather than for an empty list.
        ''' </summary>
        Public Function GetEntityObjects() As List(Of CLS_AccountingSystemInfo)
            Dim List As List(Of CLS_AccountingSystemInfo) = Nothing
            Try

                List = New List(Of CLS_AccountingSystemInfo)

                If Not String.IsNullOrEmpty(Me.HeaderTableName) Then
                    Dim Sql As String = String.Format("Select * from {0} where num_doc > 0", HeaderTableName)
                    Dim Datos As DataTable

                    Datos = Procnasa.DataAccess.SqlHelper.ExecuteDatatable(Sql, Me.ConnectionString)
                    If Datos IsNot Nothing AndAlso Datos.Rows.Count > 0 Then

                        For Each Row As DataRow In Datos.Rows
                            ' Each row goes through the private row mapper, so all the per-column
                            ' DBNull rules apply to every list item.
                            List.Add(GetEntityObjects(Row))
                        Next
                        Return List
                    End If

                End If


            Catch ex As Exception
                Dim Mensaje As String = ex.Message
                Console.WriteLine(Mensaje)
                Throw New Exception(Mensaje)
            End Try

            Return Nothing

        End Function
#End Region

#Region "SET"

#Region "Insert"

        ''' <summary>
        ''' Adds a record through the shared book insert and returns that function's Integer result.
        ''' The entity's Id is not sent. A Nothing entity returns 0 without any call.
        ''' </summary>
        Public Function Insert(ByVal AccountingSystemInfo As CLS_AccountingSystemInfo) As Integer


            Try

                If AccountingSystemInfo IsNot Nothing Then
                    With AccountingSystemInfo
                        ' Column names and field types must match what the row mapper reads.
                        ' Integer properties are converted with CStr, for example 7 becomes "7";
                        ' the string-typed reference properties are passed as they are.
                        Dim Fields As New List(Of CLS_FieldValues)

                        Fields.Add(New CLS_FieldValues("Clave", .Clave, FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("IdBookPolizas", CStr(.IdBookPolizas), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdBookSaldos", CStr(.IdBookSaldos), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdBookPresupuestos", CStr(.IdBookPresupuestos), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdCapturaContable", CStr(.IdCapturaContable), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdCatalogoCuentas", CStr(.IdCatalogoCuentas), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdCatalogoDeptos", CStr(.IdCatalogoDeptos), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("Nombre", .Nombre, FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("IdBalanzaComprobacion", CStr(.IdBalanzaComprobacion), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdPolizasPorFecha", CStr(.IdPolizasPorFecha), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdPolizasXFechaResumen", CStr(.IdPolizasXFechaResumen), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxAnual", CStr(.IdAuxAnual), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxMensual", CStr(.IdAuxMensual), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("BookRelCuentaDepto", CStr(.BookRelacionCuentaDepto), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdBalanzaComprobacionAnual", CStr(.IdBalanzaComprobacionAnual), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxiliarMensualDepto", .IdAuxiliarMensualDepto, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxiliarMensualDeptoNivel", .IdAuxiliarMensualDeptoNivel, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxiliarAnualDepto", .IdAuxiliarAnualDepto, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxiliarAnualDeptoNivel", .IdAuxiliarAnualDeptoNivel, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdPolizasxFechaResumenDepto", .IdPolizasXFechaResumenDepto, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdEstadoResultados", .IdEstadoResultados, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdEstadoResultadosxDepto", .IdEstadoResultadosxDepto, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdBalanceGeneral", .IdBalanceGeneral, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("EsEmpresaConsolidadora", .EsEmpresaConsolidadora, FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("lEditarPolizas", .lBloquearEditarPolizas, FieldType.Texto))

                        ' Nothing is passed as the third argument, and the connection string set
                        ' by the constructor is used.
                        Return Functions.InsertinBook(BookName, Fields, Nothing, Me.ConnectionString)

                    End With
                End If

            Catch ex As Exception
                Dim Mensaje As String = ex.Message
                Console.WriteLine(Mensaje)
                Throw New Exception(Mensaje)
            End Try

            Return 0
        End Function

#End Region

#Region "Update"

        ''' <summary>
        ''' Rewrites every mapped column of an existing record, identified by the entity's Id,
        ''' through the shared book update and returns its Integer result. The field list must stay
        ''' in step with Insert and with the row mapper. A Nothing entity returns 0.
        ''' </summary>
        Public Function Update(ByVal AccountingSystemInfo As CLS_AccountingSystemInfo) As Integer


            Try

                If AccountingSystemInfo IsNot Nothing Then
                    With AccountingSystemInfo
                        Dim Fields As New List(Of CLS_FieldValues)

                        Fields.Add(New CLS_FieldValues("Clave", .Clave, FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Descripcion", .Descripcion, FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("IdBookPolizas", CStr(.IdBookPolizas), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdBookSaldos", CStr(.IdBookSaldos), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdBookPresupuestos", CStr(.IdBookPresupuestos), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdCapturaContable", CStr(.IdCapturaContable), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdCatalogoCuentas", CStr(.IdCatalogoCuentas), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdCatalogoDeptos", CStr(.IdCatalogoDeptos), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("Nombre", .Nombre, FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("IdBalanzaComprobacion", CStr(.IdBalanzaComprobacion), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdPolizasPorFecha", CStr(.IdPolizasPorFecha), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdPolizasXFechaResumen", CStr(.IdPolizasXFechaResumen), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxAnual", CStr(.IdAuxAnual), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxMensual", CStr(.IdAuxMensual), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("BookRelCuentaDepto", CStr(.BookRelacionCuentaDepto), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdBalanzaComprobacionAnual", CStr(.IdBalanzaComprobacionAnual), FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxiliarMensualDepto", .IdAuxiliarMensualDepto, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxiliarMensualDeptoNivel", .IdAuxiliarMensualDeptoNivel, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxiliarAnualDepto", .IdAuxiliarAnualDepto, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdAuxiliarAnualDeptoNivel", .IdAuxiliarAnualDeptoNivel, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdPolizasxFechaResumenDepto", .IdPolizasXFechaResumenDepto, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdEstadoResultados", .IdEstadoResultados, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdEstadoResultadosxDepto", .IdEstadoResultadosxDepto, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("IdBalanceGeneral", .IdBalanceGeneral, FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("EsEmpresaConsolidadora", .EsEmpresaConsolidadora, FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("lEditarPolizas", .lBloquearEditarPolizas, FieldType.Texto))

                        ' The row being updated is selected only by .Id. That value must come from
                        ' an earlier read, since Insert never sets it here.
                        Return Functions.UpdateinBook(BookName, Fields, Nothing, .Id, Me.ConnectionString)

                    End With
                End If

            Catch ex As Exception
                Dim Mensaje As String = ex.Message
                Console.WriteLine(Mensaje)
                Throw New Exception(Mensaje)
            End Try

            Return 0
        End Function

#End Region

#Region "Delete"

        ''' <summary>
        ''' Soft-deletes one record and returns how many rows changed. It returns 0 when no table
        ''' name is configured.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer


            Try
                If Not String.IsNullOrEmpty(Me.HeaderTableName) Then
                    ' Negating num_doc hides the row from every read, which all filter num_doc >
                    ' 0, while the row itself stays in the table. @@RowCount reports the rows
                    ' touched by the update. Deleting Id 15 turns it into -15 and returns 1; a
                    ' second delete of 15 matches nothing and returns 0.
                    Dim Sql As String = String.Format("update {0} set num_doc = num_Doc * (-1) where Num_Doc = {1}; select @@RowCount;", Me.HeaderTableName, Id)

                    ' This runs against the ConnectionString property, the same database the
                    ' reads and writes above use.
                    Return CInt(Procnasa.DataAccess.SqlHelper.ExecuteScalar(Sql, Me.ConnectionString))
                End If
            Catch ex As Exception
                Dim Mensaje As String = ex.Message
                Console.WriteLine(Mensaje)
                Throw New Exception(Mensaje)
            End Try

            Return 0
        End Function

#End Region

#End Region

#Region "Get"

        ''' <summary>
        ''' Returns a lightweight id, key, name and description table of live records for selection
        ''' lists. The table is returned as received even when it has no rows. The result is Nothing
        ''' when no table name is configured.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Try
                ' Assigning the function name gives the implicit return value used when the If
                ' branch is skipped.
                GetSimpleHelpTable = Nothing
                If Not String.IsNullOrEmpty(Me.HeaderTableName) Then

                    ' Num_doc is aliased to id so consumers of this table read the identifier
                    ' under that name.
                    Dim Sql As String = String.Format("Select Num_doc as id, Clave, Nombre, Descripcion from {0} where num_doc >0", HeaderTableName)
                    Dim Datos As DataTable

                    Datos = Procnasa.DataAccess.SqlHelper.ExecuteDatatable(Sql, Me.ConnectionString)

                    Return Datos

                End If

            Catch ex As Exception
                Dim Mensaje As String = ex.Message
                Console.WriteLine(Mensaje)
                Throw New Exception(Mensaje)
            End Try

        End Function

#End Region
        ''' <summary>
        ''' Reports whether a live record already uses the given key. Unlike the other methods it
        ''' has no Catch, so database errors reach the caller unwrapped.
        ''' </summary>
        Public Function VerifyCodeField(ByVal Code As String) As Boolean
            Dim Sql As String
            ' If(Code, "") keeps Replace from failing on a null code, which makes the query look
            ' for an empty key.
            Sql = String.Format("Select clave from {0} where clave = '{1}' and num_doc > 0 ", HeaderTableName, If(Code, "").Replace("'", "''"))
            Dim Result As String

            ' ExecuteScalar yields only the first column of the first row. When nothing matches,
            ' the result is blank and the method returns False.
            Result = CStr(Procnasa.DataAccess.SqlHelper.ExecuteScalar(Sql, Me.ConnectionString))
            If Not String.IsNullOrWhiteSpace(Result) Then
                ' The final check is done in .NET, after uppercasing both sides. For example, code
                ' "abc" against stored "ABC" compares equal and returns True. SQL Server's =
                ' ignores trailing spaces, but this comparison does not, so "ABC " against "ABC"
                ' returns False.
                Dim V = String.Compare(Code.ToUpper, Result.ToUpper)
                If V = 0 Then
                    Return True
                Else
                    Return False
                End If
            Else

            End If

            Return False
        End Function
    End Class

#End Region
End Namespace
