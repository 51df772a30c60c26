' Reads and writes dashboard records kept in the header table of the "eDashboard_Sist" book, and
' maps each row to a CLS_DashboardInfo. Every query runs on m_ConnectionString, which a
' constructor or the ConnectionString property must set before any other call. Reads turn rows
' into entities through GetEntityObject(DataRow), while Insert and Update hand field lists to the
' book helpers. Delete only negates num_doc, so FindBy, GetSimpleHelpTable, GetId and the insert
' name check keep to rows with num_doc > 0.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_DashboardDAL

  ''' <summary>
  ''' Book key for the header-table lookups and the insert and update helpers; IsValidForInsert also
  ''' uses this same text directly as a table name.
  ''' </summary>
  Public Const BookName As String = "eDashboard_Sist"

  ''' <summary>
  ''' Cadena de conexión a utilizar para ejecutar los querys.
  ''' </summary>
  Private m_ConnectionString As String
  Public Property ConnectionString() As String
    Get
      Return (m_ConnectionString)
    End Get
    Set(ByVal Value As String)
      m_ConnectionString = Value
    End Set
  End Property

  ''' <summary>
  ''' Takes the system connection string only when the global configuration exists and that string
  ''' is non-empty; otherwise the connection string stays Nothing until the property is set.
  ''' </summary>
  Public Sub New()
    If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
      m_ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
    End If
  End Sub

  Public Sub New(ByVal ConnectionString As String)
    m_ConnectionString = ConnectionString
  End Sub

  ''' <summary>
  ''' Loads one dashboard by num_doc and returns Nothing when the header table name is empty or no
  ''' row matches. Deleted rows are not filtered out, so after Delete(7) an Id of 7 finds nothing,
  ''' while an Id of -7 returns the deleted record.
  ''' </summary>
  Public Function GetEntityObject(ByVal Id As Long) As CLS_DashboardInfo

    Dim DashboardCfgInfo As CLS_DashboardInfo = Nothing
    Try
      Dim TableName As String = Functions.GetHeaderTableName(BookName, m_ConnectionString)
      If Not String.IsNullOrEmpty(TableName) Then
        Dim Query As String = String.Format("select * from {0} where {1} = {2};", _
                                            TableName, _
                                            "num_doc", _
                                            Id)
        Dim DtDashboard As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(Query, m_ConnectionString)
        ' Only the first row is mapped.
        If DtDashboard IsNot Nothing AndAlso DtDashboard.Rows.Count > 0 Then
          Dim DashboardRow As DataRow = DtDashboard.Rows(0)
          DashboardCfgInfo = GetEntityObject(DashboardRow)
        End If
      End If
    Catch ex As Exception
      Console.WriteLine(String.Format("CLS_DashboardDAL.GetEntityObject: {0}", ex.Message))
      Throw ex
    End Try
    Return DashboardCfgInfo

  End Function

  ''' <summary>
  ''' The row must carry num_doc, description, name, XMLContent, XMLName, UpdateByChk and
  ''' DashboardType; if a column is missing, the DataRow indexer throws.
  ''' </summary>
  Public Function GetEntityObject(ByVal Row As DataRow) As CLS_DashboardInfo
    Try
      Dim DashboardInfo As New CLS_DashboardInfo

      ' A Nothing row is rejected rather than mapped to a blank entity.
      If Row IsNot Nothing Then
        With DashboardInfo
          If Not IsDBNull(Row("num_doc")) Then
            ' On DBNull, Id keeps whatever value the CLS_DashboardInfo constructor gave it.
            .Id = CInt(Row("num_doc"))
          End If
          ' DBNull.ToString gives an empty string, so null text columns become "" rather than
          ' Nothing.
          .Description = Row("description").ToString.Trim
          .Name = Row("name").ToString.Trim
          .XMLContent = Row("XMLContent").ToString.Trim
          .XMLName = Row("XMLName").ToString.Trim
          ' Insert and Update store this as 1 or 0; CBool turns any nonzero value into True.
          If Not IsDBNull(Row("UpdateByChk")) Then
            .UpdateByChk = CBool(Row("UpdateByChk"))
          End If
          If Not IsDBNull(Row("DashboardType")) Then
            ' The stored integer is cast to the enum without checking that it names a defined
            ' member.
            .DashboardType = CType(CInt(Row("DashboardType")), CLS_DashboardInfo.eDashboardType)
          End If
        End With
      Else
        Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
      End If
      Return DashboardInfo
    Catch ex As Exception
      Console.WriteLine(String.Format("CLS_DashboardDAL.GetEntityObject: {0}", ex.Message))
      Throw ex
    End Try

  End Function

  ''' <summary>
  ''' Returns the value from Functions.InsertinBook. IsValidForInsert throws on a blank or taken
  ''' name instead of returning False, so a failed check reaches the caller as an exception.
  ''' </summary>
  Public Function Insert(ByVal DashboardCfgInfo As CLS_DashboardInfo) As Int32
    Try
      If IsValidForInsert(DashboardCfgInfo) Then
        Dim OrgFields As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
        With DashboardCfgInfo
          OrgFields.Add(New CLS_FieldValues("description", .Description, ModEnums.FieldType.Texto))
          OrgFields.Add(New CLS_FieldValues("name", .Name, ModEnums.FieldType.Texto))
          OrgFields.Add(New CLS_FieldValues("XMLContent", .XMLContent, ModEnums.FieldType.Texto))
          OrgFields.Add(New CLS_FieldValues("XMLName", .XMLName, ModEnums.FieldType.Texto))
          ' The Boolean is written as the text "1" or "0" with a numeric field type, which is how
          ' GetEntityObject reads it back.
          OrgFields.Add(New CLS_FieldValues("UpdateByChk", CStr(If(.UpdateByChk, 1, 0)), ModEnums.FieldType.Numero))
          OrgFields.Add(New CLS_FieldValues("DashboardType", CStr(CInt(.DashboardType)), ModEnums.FieldType.Numero))
        End With
        Return Functions.InsertinBook(BookName, OrgFields, Nothing, m_ConnectionString)
      End If
    Catch ex As Exception
      Console.WriteLine(String.Format("CLS_DashboardDAL.Insert: {0}", ex.Message))
      Throw ex
    End Try

  End Function

  ''' <summary>
  ''' Writes every field over the record with the given Id, num_doc included, and skips the
  ''' insert-time name checks. Unlike the other members, it logs any exception and returns -1
  ''' instead of rethrowing.
  ''' </summary>
  Public Function Update(ByVal DashboardCfgInfo As CLS_DashboardInfo) As Long
    Try
      Dim DashboardsFields As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
      With DashboardCfgInfo
        DashboardsFields.Add(New CLS_FieldValues("num_doc", CStr(.Id), ModEnums.FieldType.Numero))
        DashboardsFields.Add(New CLS_FieldValues("description", .Description, ModEnums.FieldType.Texto))
        DashboardsFields.Add(New CLS_FieldValues("name", .Name, ModEnums.FieldType.Texto))
        DashboardsFields.Add(New CLS_FieldValues("XMLContent", .XMLContent, ModEnums.FieldType.Texto))
        DashboardsFields.Add(New CLS_FieldValues("XMLName", .XMLName, ModEnums.FieldType.Texto))
        DashboardsFields.Add(New CLS_FieldValues("UpdateByChk", CStr(If(.UpdateByChk, 1, 0)), ModEnums.FieldType.Numero))
        DashboardsFields.Add(New CLS_FieldValues("DashboardType", CStr(CInt(.DashboardType)), ModEnums.FieldType.Numero))
      End With
      Return Functions.UpdateinBook(BookName, DashboardsFields, Nothing, DashboardCfgInfo.Id, m_ConnectionString)
    Catch ex As Exception
      Console.WriteLine(String.Format("CLS_DashboardDAL.Update: {0}", ex.Message))
      Return -1
    End Try

  End Function

  ''' <summary>
  ''' Marks a record deleted by negating its key: Delete(7) changes num_doc 7 to -7, and the num_doc
  ''' &gt; 0 filters then skip it. A second Delete(7) matches no row but still returns True. An
  ''' empty header table name throws.
  ''' </summary>
  Public Function Delete(ByVal Id As Int32) As Boolean
    Dim Maestra As New CLS_MAESTRA() With {.ConnectionString = ConnectionString}
    Dim TableName As String = Maestra.GetHeaderTableName(BookName)
    If Not String.IsNullOrEmpty(TableName) Then
      Dim Query As String = String.Format("update {0} set {1} = {1} * (-1) where {1} = {2};", _
                                          TableName, _
                                          "num_doc", _
                                          Id)
      SqlHelper.ExecuteNonQuery(Query, ConnectionString)
      Return True
    Else
      Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
    End If

  End Function

  ''' <summary>
  ''' Query by example: each text field or the Id that differs from a new CLS_DashboardInfo,
  ''' compared trimmed and case-insensitively, becomes an equality filter joined with "and".
  ''' UpdateByChk and DashboardType are never used as filters.
  ''' </summary>
  Public Function FindBy(ByVal DashboardCfgInfo As CLS_DashboardInfo) As List(Of CLS_DashboardInfo)

    Dim Result As List(Of CLS_DashboardInfo) = Nothing
    Try
      If Not DashboardCfgInfo Is Nothing Then
        Dim TableName As String = Functions.GetHeaderTableName(BookName, m_ConnectionString)
        If Not String.IsNullOrEmpty(TableName) Then
          ' Defaults come from a fresh instance, so the checks follow whatever the entity
          ' constructor assigns. The text properties must not be Nothing, because Trim is called
          ' on both sides.
          Dim OrgCfgInfoBlank As New CLS_DashboardInfo
          Dim Where As New System.Text.StringBuilder
          With DashboardCfgInfo
            If .Description.Trim.ToUpper <> OrgCfgInfoBlank.Description.Trim.ToUpper Then
              If Where.ToString.Trim <> "" Then
                Where.Append(" and ")
              End If
              ' The comparison above is trimmed and uppercased, but the filter uses the value
              ' exactly as given.
              Where.Append(String.Format("{0} = '{1}'", "description", FUNCIONES.sqlEscape(.Description)))
            End If

            If .Id <> OrgCfgInfoBlank.Id Then
              If Where.ToString.Trim <> "" Then
                Where.Append(" and ")
              End If
              Where.Append(String.Format("{0} = {1}", "num_doc", .Id))
            End If

            If .Name.Trim.ToUpper <> OrgCfgInfoBlank.Name.Trim.ToUpper Then
              If Where.ToString.Trim <> "" Then
                Where.Append(" and ")
              End If
              ' For example, a probe with only Name "Sales" set builds "name = 'Sales' and num_doc
              ' > 0".
              Where.Append(String.Format("{0} = '{1}'", "name", FUNCIONES.sqlEscape(.Name)))
            End If

            If .XMLContent.Trim.ToUpper <> OrgCfgInfoBlank.XMLContent.Trim.ToUpper Then
              If Where.ToString.Trim <> "" Then
                Where.Append(" and ")
              End If
              Where.Append(String.Format("{0} = '{1}'", "XMLContent", FUNCIONES.sqlEscape(.XMLContent)))
            End If

            If .XMLName.Trim.ToUpper <> OrgCfgInfoBlank.XMLName.Trim.ToUpper Then
              If Where.ToString.Trim <> "" Then
                Where.Append(" and ")
              End If
              Where.Append(String.Format("{0} = '{1}'", "XMLName", FUNCIONES.sqlEscape(.XMLName)))
            End If
          End With

          ' The num_doc > 0 term is always added, so the WHERE clause is never empty and an
          ' all-default probe returns every non-deleted dashboard.
          If Where.ToString.Trim <> "" Then
            Where.Append(" and ")
          End If
          Where.Append(String.Format("{0} > 0", "num_doc"))

          Dim Query As String = String.Format("select * from {0} where {1}", TableName, Where.ToString)
          Dim DtDashboards As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(Query, m_ConnectionString)
          ' When no rows match, Result stays Nothing rather than becoming an empty list.
          If DtDashboards IsNot Nothing AndAlso DtDashboards.Rows.Count > 0 Then
            Dim Dashboards As New List(Of CLS_DashboardInfo)
            For Each DashboardRow As DataRow In DtDashboards.Rows
              Dashboards.Add(GetEntityObject(DashboardRow))
            Next
            Result = Dashboards
          End If
        Else
          Throw New Exception(String.Format("No pude encontrar la tabla de encabezado del book {0}", BookName))
        End If
      Else
        Throw New Exception("No recibí una instacia de campos para organigrama.")
      End If
    Catch ex As Exception
      ' The original exception is replaced by a new one that carries only the prefixed message.
      Dim Msg As String = String.Format("CLS_DashboardDAL.FindBy: {0}", ex.Message)
      Console.WriteLine(Msg)
      Throw New Exception(Msg)
    End Try
    Return Result

  End Function

  ''' <summary>
  ''' Returns num_doc and name of every non-deleted dashboard. It runs through SqlHelper, not the
  ''' disconnected-schema helper the other reads use.
  ''' </summary>
  Public Function GetSimpleHelpTable() As DataTable
    Try
      Dim TableName As String = Functions.GetHeaderTableName(BookName, m_ConnectionString)
      If Not String.IsNullOrEmpty(TableName) Then
        Dim Query As String = String.Format("select {0}, {1} from {2} where {0} > 0;", _
                                            "num_doc", _
                                            "name", _
                                            TableName)
        Dim Dt As DataTable = SqlHelper.ExecuteDatatable(Query, m_ConnectionString)
        Return (Dt)
      Else
        Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
      End If
    Catch ex As Exception
      Dim Msg As String = String.Format("CLS_DashboardDAL.GetSimpleHelpTable: {0}", ex.Message)
      Console.WriteLine(Msg)
      Throw New Exception(Msg)
    End Try

  End Function

  ''' <summary>
  ''' Returns the num_doc of a non-deleted dashboard with the given name. If the scalar comes back
  ''' as Nothing, CInt yields 0. When the table name is empty, the function ends without a Return
  ''' and also yields 0.
  ''' </summary>
  Public Function GetId(ByVal DashboardName As String) As Integer
    Try
      Dim TableName As String = Functions.GetHeaderTableName(BookName, m_ConnectionString)
      If Not String.IsNullOrEmpty(TableName) Then
        Dim Query As New Text.StringBuilder
        Query.AppendLine(String.Format("select top 1 {0} ", "num_doc"))
        Query.AppendLine(String.Format("from {0} where {1} = '{2}' and num_doc>0;", _
                                        TableName, _
                                        "name", _
                                        FUNCIONES.sqlEscape(DashboardName)))
        ' If several non-deleted dashboards share the name, top 1 picks just one of them.
        Return CInt(SqlHelper.ExecuteScalar(Query.ToString, ConnectionString))
      End If
    Catch ex As Exception
      Dim Msg As String = String.Format("CLS_DashboardDAL.GetId: {0}", ex.Message)
      Console.WriteLine(Msg)
      Throw New Exception(Msg)
    End Try

  End Function

  ''' <summary>
  ''' Either returns True or throws, so callers never receive False.
  ''' </summary>
  Private Function IsValidForInsert(ByVal DashboardInfo As CLS_DashboardInfo) As Boolean
    If DashboardInfo.Name.Trim = "" Then
      Throw New Exception("Debe seleccionar un nombre para el dashboard.")
    End If
    Dim qSel As String
    ' If a non-deleted "Sales" exists, the query gives 1 and a new "Sales" is refused. A deleted
    ' one with a negative num_doc is ignored, so its name can be used again. This queries the
    ' table eDashboard_Sist by that literal name instead of resolving the header table.
    qSel = String.Format("if exists(select num_doc from eDashboard_Sist where [name] = '{0}' and num_doc>0) select 1; else select 0;", FUNCIONES.sqlEscape(DashboardInfo.Name))
    Dim eFil As Integer = CInt(SQL.SQLDisconectedSchema.ExecuteScalar(qSel, ConnectionString))
    If eFil = 1 Then
      Throw New Exception(String.Format("El nombre del dashboard [{0}] ya está en uso, favor de elegir otro nombre.", DashboardInfo.Name.Trim))
    End If
    Return True
  End Function

End Class
End Namespace
