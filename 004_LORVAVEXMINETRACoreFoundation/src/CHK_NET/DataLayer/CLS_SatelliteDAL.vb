' Reads and writes rows of the dbSatellites table and maps each row to a CLS_SatelliteInfo. Both
' GetSatellites lists and the lookup by code go through the row-mapping GetSatellite overload.
' Each register method sends one T-SQL batch that inserts a row when ProgramCode is absent and
' updates the row otherwise. SerialKey and ExpirationDate are written after CLS_Encryption.Encrypt
' and read back through CLS_Encryption.Decrypt. The date is stored as yyyy-MM-dd text so that the
' mapper's IsDate check can parse it.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports System.Text

Namespace CHK_NET.DataLayer
Public Class CLS_SatelliteDAL
    ''' <summary>
    ''' Stays Nothing when the global configuration is missing or its system connection string is
    ''' empty; methods that read it then pass Nothing to SqlHelper.
    ''' </summary>
    Property ConnectionString As String

    Sub New()
        If ([GLOBAL].CONFIG IsNot Nothing) AndAlso (Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString)) Then
            Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing for a Nothing row. ProgramCode, SerialKey and ExpirationDate are read
    ''' without a DBNull check, since ToString on DBNull gives an empty string. A null CreationDate
    ''' or IsActive leaves that property unset, and Version is read only when the column exists.
    ''' </summary>
    Function GetSatellite(ByVal Row As DataRow) As CLS_SatelliteInfo
        Dim ReturnValue As CLS_SatelliteInfo = Nothing
        If (Row IsNot Nothing) Then
            Dim NewSatellite As CLS_SatelliteInfo = New CLS_SatelliteInfo
            With NewSatellite
                .ProgramCode = Row("ProgramCode").ToString.Trim
                .SerialKey = CLS_Encryption.Decrypt(Row("SerialKey").ToString.Trim)
                If Not IsDBNull(Row("CreationDate")) Then
                    .CreationDate = CDate(Row("CreationDate"))
                End If
                If Not IsDBNull(Row("IsActive")) Then
                    .IsActive = CBool(Row("IsActive"))
                End If
                Dim tmpExpDate As String = CLS_Encryption.Decrypt(Row("ExpirationDate").ToString.Trim)
                ' Empty or non-date text falls back to one month after CreationDate. AddMonths
                ' clamps to the month's last day, so a row created on a 31st just before a 30-day
                ' month expires on the 30th.
                If Not String.IsNullOrEmpty(tmpExpDate) AndAlso IsDate(tmpExpDate) Then
                    .ExpirationDate = CDate(tmpExpDate)
                Else
                    .ExpirationDate = .CreationDate.AddMonths(1)
                End If
                If (Row.Table.Columns.Contains("Version")) AndAlso (Not IsDBNull(Row("Version"))) Then
                    .Version = Row("Version").ToString
                End If
            End With
            ReturnValue = NewSatellite
        Else
        End If
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Doubles single quotes inside the literal, so ab'c is sent as ab''c. Only the first row is
    ''' mapped, inactive rows included, and Nothing comes back when no row matches.
    ''' </summary>
    Function GetSatellite(ByVal ProgramCode As String) As CLS_SatelliteInfo
        Dim ReturnValue As CLS_SatelliteInfo = Nothing
        Dim Query As String = String.Format("select * from dbSatellites where ProgramCode = '{0}'", Replace(ProgramCode, "'", "''"))
        Dim Datos As DataTable = SqlHelper.ExecuteDatatable(Query, Me.ConnectionString)
        If (Datos IsNot Nothing) AndAlso (Datos.Rows.Count > 0) Then
            ReturnValue = Me.GetSatellite(Datos.Rows(0))
        Else
        End If
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Lists active rows only and returns an empty list, never Nothing, when none match.
    ''' </summary>
    Function GetSatellites() As List(Of CLS_SatelliteInfo)
        Dim Query As String = "select * from dbSatellites where IsActive = 1"
        ' Uses the global system connection string read at call time, not the ConnectionString
        ' property.
        Dim Datos As DataTable = SqlHelper.ExecuteDatatable(Query, [GLOBAL].CONFIG.SystemConnectionString)

        Dim ReturnValue As New List(Of CLS_SatelliteInfo)
        If (Datos IsNot Nothing) AndAlso (Datos.Rows.Count > 0) Then
            For Each Row As DataRow In Datos.Rows
                ReturnValue.Add(Me.GetSatellite(Row))
            Next
        Else
        End If
        Return ReturnValue
    End Function

    Function GetSatellites(ByVal ConnectionString As String) As List(Of CLS_SatelliteInfo)
        Dim Query As String = "select * from dbSatellites where IsActive = 1"
        Dim Datos As DataTable = SqlHelper.ExecuteDatatable(Query, ConnectionString)
        Dim ReturnValue As New List(Of CLS_SatelliteInfo)
        If (Datos IsNot Nothing) AndAlso (Datos.Rows.Count > 0) Then
            For Each Row As DataRow In Datos.Rows
                ReturnValue.Add(Me.GetSatellite(Row))
            Next
        Else
        End If
        Return ReturnValue
    End Function

    ''' <summary>
    ''' A new row gets the server's getdate(), IsActive 1 and an expiration one month from the local
    ''' clock. An existing row only gets IsActive 1 and the new Version, so its serial key and
    ''' expiration are kept. An empty code throws before any SQL runs, and True is returned whenever
    ''' ExecuteNonQuery returns.
    ''' </summary>
    Function RegisterSatellite(ByVal ProgramCode As String, ByVal Version As String) As Boolean
        If String.IsNullOrEmpty(ProgramCode) Then
            Throw New Exception("No recibi el codigo del producto a registrar.")
        End If
        Dim Reg As New StringBuilder

        Reg.AppendLine(String.Format("if not exists(select programcode from dbSatellites where programcode = '{0}')", Funciones.sqlEscape(ProgramCode)))
        Reg.AppendLine("begin")
        Reg.AppendLine("Insert into dbSatellites (ProgramCode, CreationDate, IsActive, ExpirationDate, [Version])")
        Reg.AppendLine(String.Format("values('{0}', getdate(), 1, '{1}', '{2}')", Funciones.sqlEscape(ProgramCode),
                CLS_Encryption.Encrypt(Now.AddMonths(1).ToString("yyyy-MM-dd")),
                Replace(Version, "'", "''")))
        Reg.AppendLine("end")
        Reg.AppendLine("else")
        Reg.AppendLine(String.Format("update dbSatellites set IsActive = 1, [Version]= '{1}' where ProgramCode = '{0}'", Funciones.sqlEscape(ProgramCode), Replace(Version, "'", "''")))

        SqlHelper.ExecuteNonQuery(Reg.ToString, Me.ConnectionString)
        Return True
    End Function

    ''' <summary>
    ''' Works like the three-argument overload but writes a fixed expiration date instead of one
    ''' from the caller. Both arguments must be non-empty. An update replaces the key and expiration
    ''' and reactivates the row, leaving CreationDate and Version untouched. An insert does not
    ''' write Version.
    ''' </summary>
    Function RegisterSatelliteSerialKey(ByVal ProgramCode As String, ByVal SerialKey As String) As Boolean
        If String.IsNullOrEmpty(ProgramCode) Then
            Throw New Exception("No recibi el codigo del producto a registrar.")
        End If
        If String.IsNullOrEmpty(SerialKey) Then
            Throw New Exception("No recibi el serial key que desea registrar.")
        End If
        Dim ExpirationDate As Date = New Date(2999, 12, 12)
        Dim Reg As New StringBuilder

        Reg.AppendLine(String.Format("if not exists(select programcode from dbSatellites where programcode = '{0}')", Funciones.sqlEscape(ProgramCode)))
        Reg.AppendLine("begin")
        Reg.AppendLine("Insert into dbSatellites (ProgramCode, SerialKey, CreationDate, IsActive, ExpirationDate)")
        Reg.AppendLine(String.Format("values('{0}', '{1}', getdate(), 1, '{2}')", Funciones.sqlEscape(ProgramCode),
                Funciones.sqlEscape(CLS_Encryption.Encrypt(SerialKey)), CLS_Encryption.Encrypt(ExpirationDate.ToString("yyyy-MM-dd"))))
        Reg.AppendLine("end")
        Reg.AppendLine("else")
        Reg.AppendLine(String.Format("update dbSatellites set SerialKey = '{0}', IsActive = 1, ExpirationDate = '{1}' where ProgramCode = '{2}'", Funciones.sqlEscape(CLS_Encryption.Encrypt(SerialKey)), CLS_Encryption.Encrypt(ExpirationDate.ToString("yyyy-MM-dd")), Funciones.sqlEscape(ProgramCode)))

        SqlHelper.ExecuteNonQuery(Reg.ToString, Me.ConnectionString)
        Return True
    End Function


    ''' <summary>
    ''' The given date is written on insert and on update alike; the yyyy-MM-dd format drops any
    ''' time part.
    ''' </summary>
    Function RegisterSatelliteSerialKey(ByVal ProgramCode As String, ByVal SerialKey As String, ByVal ExpirationDate As Date) As Boolean
        If String.IsNullOrEmpty(ProgramCode) Then
            Throw New Exception("No recibi el codigo del producto a registrar.")
        End If
        If String.IsNullOrEmpty(SerialKey) Then
            Throw New Exception("No recibi el serial key que desea registrar.")
        End If
        Dim Reg As New StringBuilder

        Reg.AppendLine(String.Format("if not exists(select programcode from dbSatellites where programcode = '{0}')", Funciones.sqlEscape(ProgramCode)))
        Reg.AppendLine("begin")
        Reg.AppendLine("Insert into dbSatellites (ProgramCode, SerialKey, CreationDate, IsActive, ExpirationDate)")
        Reg.AppendLine(String.Format("values('{0}', '{1}', getdate(), 1, '{2}')", Funciones.sqlEscape(ProgramCode),
                Funciones.sqlEscape(CLS_Encryption.Encrypt(SerialKey)), CLS_Encryption.Encrypt(ExpirationDate.ToString("yyyy-MM-dd"))))
        Reg.AppendLine("end")
        Reg.AppendLine("else")
        Reg.AppendLine(String.Format("update dbSatellites set SerialKey = '{0}', IsActive = 1, ExpirationDate = '{1}' where ProgramCode = '{2}'", Funciones.sqlEscape(CLS_Encryption.Encrypt(SerialKey)), CLS_Encryption.Encrypt(ExpirationDate.ToString("yyyy-MM-dd")), Funciones.sqlEscape(ProgramCode)))

        SqlHelper.ExecuteNonQuery(Reg.ToString, Me.ConnectionString)
        Return True
    End Function

    ''' <summary>
    ''' Deactivates rather than deletes: GetSatellites stops listing the row, while GetSatellite by
    ''' code still returns it with IsActive False. The register methods set IsActive back to 1.
    ''' NameOf yields the text ProgramCode, so the column name must match the property name. An
    ''' unknown code changes nothing and still returns True.
    ''' </summary>
    Function UnRegisterSatellite(ByVal ProgramCode As String) As Boolean
        Dim Query As String = String.Format(
                  "update dbSatellites set IsActive = 0 where {0} = '{1}';", _
                  NameOf(CLS_SatelliteInfo.ProgramCode), Replace(ProgramCode, "'", "''")
                  )
        SqlHelper.ExecuteNonQuery(Query, Me.ConnectionString)
        Return True
    End Function

End Class
End Namespace
