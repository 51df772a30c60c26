' Reads and writes OLAP cube configuration records kept in the header table of the book named by
' BookName. Each method looks up that table's name at call time through the connection string.
' GetEntityObject(Row) turns a DataRow into a CLS_OLAPCubeInfo, and GetEntityObject(Id) and FindBy
' both reuse it. Insert and Update pass field/value lists to shared book routines. Delete negates
' num_doc instead of removing the row, and FindBy, GetSimpleHelpTable and GetId add num_doc > 0 so
' such rows drop out. The connection string must be set by a constructor or the property before
' any call.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.ModEnums
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Text
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_OLAPCube

#Region "Atributos"

    ''' <summary>
    ''' Key passed to the header-table lookups; it selects which book's table every query in this
    ''' class targets.
    ''' </summary>
    Public Const BookName As String = "eOLAPCube_Sist"
    ''' <summary>
    ''' Stays Nothing when the parameterless constructor finds no usable CONFIG value, so queries
    ''' would run without a connection string.
    ''' </summary>
    Private m_ConnectionString As String

    Public Property ConnectionString As String
        Set(value As String)
            m_ConnectionString = value
        End Set
        Get
            Return m_ConnectionString
        End Get
    End Property

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Copies CONFIG.SystemConnectionString only when CONFIG exists and the string is non-empty;
    ''' otherwise the ConnectionString property must be set before use.
    ''' </summary>
    Public Sub New()
        If CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
                m_ConnectionString = CONFIG.SystemConnectionString
            End If
        End If
    End Sub

    Public Sub New(ConnectionString As String)
        m_ConnectionString = ConnectionString
    End Sub

#End Region

#Region "Funciones Generadas"

    ''' <summary>
    ''' This function returns an entity object.
    ''' </summary>
    Public Function GetEntityObject(Id As Long) As CLS_OLAPCubeInfo
        Dim Row As DataRow = Nothing
        Dim OlapCube As CLS_OLAPCubeInfo = Nothing

        Try

            'Lectura de data
            Dim OLAPCfgTableName As String
            ' When the lookup gives an empty name, the query is skipped and the function returns
            ' Nothing.
            OLAPCfgTableName = Functions.GetHeaderTableName(BookName, m_ConnectionString)
            If Not String.IsNullOrEmpty(OLAPCfgTableName) Then
                Dim sel As String = ""
                ' The Id is formatted straight into the SQL: Id 42 gives "select * from T where
                ' num_doc = 42;". A record soft-deleted by Delete is stored as -42, so looking up
                ' 42 no longer finds it.
                sel = String.Format("select * from {0} where {1} = {2};", OLAPCfgTableName, "num_doc", Id)
                Dim dt As DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sel, m_ConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' Only the first matching row is mapped; any further rows are ignored.
                        Row = dt.Rows(0)
                        OlapCube = GetEntityObject(Row)
                    End If
                End If
            End If

        Catch err As Exception
            System.Console.WriteLine(String.Format("CLS_OLAPCube.GetEntityObject: {0}", err.Message))
            Throw err
        End Try

        Return OlapCube
    End Function

    ''' <summary>
    ''' This function returns an entity object.
    ''' </summary>
    Public Function GetEntityObject(Row As DataRow) As CLS_OLAPCubeInfo

        Try
            ' Starts from a fresh entity, so null columns leave that property at the
            ' CLS_OLAPCubeInfo default.
            Dim Rval As CLS_OLAPCubeInfo = New CLS_OLAPCubeInfo
            If Row IsNot Nothing Then
                With Rval
                    If Not IsDBNull(Row("num_doc")) Then .Id = CInt(Row("num_doc"))
                    ' Description and name have no DBNull check; a null becomes an empty string
                    ' through DBNull's ToString.
                    .Description = Row("description").ToString.Trim
                    .Name = Row("name").ToString.Trim
                    If Not IsDBNull(Row("reportsourceid")) Then .ReportSourceId = CInt(Row("reportsourceid"))
                    If Not IsDBNull(Row("AllowExportExcel")) Then
                        ' Only a stored value of 1 sets the flag to True; 0, other numbers, or
                        ' null leave the default.
                        If Row("AllowExportExcel") = 1 Then
                            .AllowExportExcel = True
                        End If
                    End If
                    If Not IsDBNull(Row("AllowPrintPreview")) Then
                        If Row("AllowPrintPreview") = 1 Then
                            .AllowPrintPreview = True
                        End If
                    End If
                End With
            Else
                ' A missing row is raised here, then logged and rethrown by the Catch below.
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
            Return Rval
        Catch err As Exception
            System.Console.WriteLine(String.Format("CLS_OLAPCube.GetEntityObject: {0}", err.Message))
            Throw err
        End Try
    End Function

    ''' <summary>
    ''' This function inserts a new item in database.
    ''' </summary>
    Public Function Insert(OLAPCfgInfo As CLS_OLAPCubeInfo) As Integer

        Try
            Dim enc As List(Of CLS_FieldValues)
            enc = New List(Of CLS_FieldValues)
            With OLAPCfgInfo
                ' Insert sends no num_doc; whatever Functions.InsertinBook returns becomes this
                ' function's result.
                enc.Add(New CLS_FieldValues("description", .Description, FieldType.Texto))
                enc.Add(New CLS_FieldValues("name", .Name, FieldType.Texto))
                enc.Add(New CLS_FieldValues("reportsourceid", CStr(.ReportSourceId), FieldType.Numero))
                ' Booleans are stored as 1 or 0, matching GetEntityObject, which reads only 1 as
                ' True.
                enc.Add(New CLS_FieldValues("AllowExportExcel", CStr(IIf(.AllowExportExcel, 1, 0)), ModEnums.FieldType.Numero))
                enc.Add(New CLS_FieldValues("AllowPrintPreview", CStr(IIf(.AllowPrintPreview, 1, 0)), ModEnums.FieldType.Numero))
            End With

            Insert = Functions.InsertinBook(BookName, enc, Nothing, m_ConnectionString)

        Catch err As Exception
            System.Console.WriteLine(String.Format("CLS_OLAPCube.Insert: {0}", err.Message))
            Throw err
        End Try

    End Function

    ''' <summary>
    ''' This function updates an existing row in database.
    ''' </summary>
    Public Function Update(OLAPCfgInfo As CLS_OLAPCubeInfo) As Long

        Try
            Dim enc As List(Of CLS_FieldValues)
            enc = New List(Of CLS_FieldValues)
            With OLAPCfgInfo
                enc.Add(New CLS_FieldValues("description", .Description, FieldType.Texto))
                enc.Add(New CLS_FieldValues("name", .Name, FieldType.Texto))
                enc.Add(New CLS_FieldValues("reportsourceid", CStr(.ReportSourceId), FieldType.Numero))
                ' Unlike Insert, num_doc is part of the field list, and Id is also passed
                ' separately as the row key.
                enc.Add(New CLS_FieldValues("num_doc", CStr(.Id), FieldType.Numero))
                enc.Add(New CLS_FieldValues("AllowExportExcel", CStr(IIf(.AllowExportExcel, 1, 0)), ModEnums.FieldType.Numero))
                enc.Add(New CLS_FieldValues("AllowPrintPreview", CStr(IIf(.AllowPrintPreview, 1, 0)), ModEnums.FieldType.Numero))
                Update = Functions.UpdateinBook(BookName, enc, Nothing, CLng(.Id), m_ConnectionString)
            End With

        Catch err As Exception
            System.Console.WriteLine(String.Format("CLS_BookTreeStructCfg.Update: {0}", err.Message))
            ' Any failure turns into a -1 result instead of an exception, so callers must check
            ' the return value.
            Update = -1
        End Try

    End Function

    ''' <summary>
    ''' This function deletes a defined row from database.
    ''' </summary>
    Public Function Delete(Id As Integer) As Boolean
        ' Resolves the table through CLS_MAESTRA and the ConnectionString property. There is no
        ' Try block, so errors reach the caller unwrapped.
        Dim DB As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
        Dim OLAPCfgTable As String = DB.GetHeaderTableName(BookName)
        If Not String.IsNullOrEmpty(OLAPCfgTable) Then
            ' Soft delete: num_doc 42 becomes -42, which every num_doc > 0 filter hides. Calling
            ' with -42 turns it back into 42. True is returned whether or not a row matched.
            Dim sentencia As String = String.Format("update {0} set num_doc = num_doc * (-1) where num_doc = {1};", OLAPCfgTable, Id)
            SqlHelper.ExecuteNonQuery(sentencia, ConnectionString)
            Return True
        Else
            Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
        End If
    End Function

    ''' <summary>
    ''' This function returns a collection of objects.
    ''' </summary>
    Public Function FindBy(OLAPCfgInfo As CLS_OLAPCubeInfo) As List(Of CLS_OLAPCubeInfo)
        Dim sentencia As String

        Try
            If OLAPCfgInfo IsNot Nothing Then
                Dim Cfgtable As String = Functions.GetHeaderTableName(BookName, m_ConnectionString)
                If Not String.IsNullOrEmpty(Cfgtable) Then
                    ' A default instance serves as the baseline: only properties that differ from
                    ' their defaults become filters. A search for a default value therefore adds
                    ' no condition.
                    Dim Included As New CLS_OLAPCubeInfo
                    Dim CondicionStr As New Text.StringBuilder
                    With OLAPCfgInfo
                        ' Text fields are compared with the default after trimming and
                        ' upper-casing, but the filter uses the value as given, escaped by
                        ' sqlEscape.
                        If .Description.Trim.ToUpper <> Included.Description.Trim.ToUpper Then
                            ' Adds " and " only when a condition already exists, so the first
                            ' condition has no leading connector.
                            If CondicionStr.ToString.Trim <> "" Then CondicionStr.Append(" and ")
                            CondicionStr.Append(String.Format("{0} = '{1}'", "description", Funciones.sqlEscape(.Description)))
                        End If
                        If .Id <> Included.Id Then
                            If CondicionStr.ToString.Trim <> "" Then CondicionStr.Append(" and ")
                            CondicionStr.Append(String.Format("{0} = {1}", "num_doc", .Id))
                        End If
                        If .Name.Trim.ToUpper <> Included.Name.Trim.ToUpper Then
                            If CondicionStr.ToString.Trim <> "" Then CondicionStr.Append(" and ")
                            CondicionStr.Append(String.Format("{0} = '{1}'", "name", Funciones.sqlEscape(.Name)))
                        End If
                        If .ReportSourceId <> Included.ReportSourceId Then
                            If CondicionStr.ToString.Trim <> "" Then CondicionStr.Append(" and ")
                            CondicionStr.Append(String.Format("{0} = {1}", "reportsourceid", .ReportSourceId))
                        End If
                    End With
                    If CondicionStr.ToString.Trim <> "" Then CondicionStr.Append(" and ")
                    ' Always appended, so soft-deleted rows never match. Name "Ventas" with
                    ' everything else at default yields "select * from T where name = 'Ventas' and
                    ' num_doc > 0". With no filters at all, it returns every active row.
                    CondicionStr.Append(String.Format("{0} > 0", "num_doc"))
                    sentencia = String.Format("select * from {0} where {1}", Cfgtable, CondicionStr.ToString)
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(sentencia, m_ConnectionString)
                    If dt IsNot Nothing Then
                        ' With no rows, the function ends without a Return and yields Nothing
                        ' rather than an empty list.
                        If dt.Rows.Count > 0 Then
                            Dim lst As New List(Of CLS_OLAPCubeInfo)
                            For Each dr As DataRow In dt.Rows
                                lst.Add(GetEntityObject(dr))
                            Next
                            Return lst
                        End If
                    End If
                Else
                    Throw New Exception(String.Format("No pude encontrar la tabla de encabezado del book {0}", BookName))
                End If
            Else
                Throw New Exception("No recibí una instacia de campos para organigrama.")
            End If

        Catch err As Exception
            Dim newerror As String = String.Format("CLS_OLAPCube.FindBy: {0}", err.Message)
            System.Console.WriteLine(newerror)
            ' Rethrows as a new Exception that carries only the prefixed message text.
            Throw New Exception(newerror)
        End Try

    End Function

#End Region

#Region "Funciones Agregadas"

    ''' <summary>
    ''' Returns num_doc and name for active rows only, in whatever order the database gives.
    ''' </summary>
    Public Function GetSimpleHelpTable() As System.Data.DataTable
        Try
            Dim CfgTable As String = Functions.GetHeaderTableName(BookName, m_ConnectionString)
            If Not String.IsNullOrEmpty(CfgTable) Then
                ' Placeholder {0} appears twice, so num_doc is both selected and filtered on.
                Dim sentencia As String = String.Format("select {0}, {1} from {2} where {0} > 0;", "num_doc", "name", CfgTable)
                Return SqlHelper.ExecuteDatatable(sentencia, m_ConnectionString)
            Else
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_OLAPCube.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Looks up the id of an active cube by its exact name. A Nothing name is searched as an empty
    ''' string.
    ''' </summary>
    Public Function GetId(OLAPCubeName As String) As Integer

        Try
            Dim CfgTable As String = Functions.GetHeaderTableName(BookName, m_ConnectionString)
            If Not String.IsNullOrEmpty(CfgTable) Then
                Dim str As New Text.StringBuilder
                str.AppendLine(String.Format("select {0} ", "num_doc"))
                str.AppendLine(String.Format("from {0} where {1} = '{2}' and {3} > 0;", CfgTable, "name", Funciones.sqlEscape(If(OLAPCubeName, "")), "num_doc"))
                ' When the header table name is empty, this Return is never reached and the
                ' function yields Integer's default, 0.
                Return CInt(SqlHelper.ExecuteScalar(str.ToString, ConnectionString))
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_OLAPCube.GetId: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

#End Region

End Class
End Namespace
