' Reads and writes a license record kept encrypted in table dbCAT_OBJ, where each generic column
' FIELD01–FIELD14 holds one property of LocalLicenseInfo. The public GetEntityObject fetches a row
' and hands it to the private overload, which decrypts each column and parses the two date columns
' through StringToDateConv. The write paths encrypt each property and turn dates into text through
' DateToStringConv, so reads and writes must agree on the 14-digit timestamp layout and on the
' column-to-property map. Save replaces the table contents with one row by running a truncate
' before the script from GetInsertScript, while Insert appends a row and Update rewrites in place.
' SaveDbMinetraLocal writes a separate plain-text license row to another database, and each method
' logs failures to the console and rethrows with its own name in the message.
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess
Imports BusinessLayer = LORVAVEX.EVRERA.BusinessLayer
Imports [GLOBAL] = LORVAVEX.EVRERA.GLOBAL

Imports ClientInfo = LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ClientInfo
Imports LicenseInfo = LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_LicenseInfo
Imports LocalLicenseInfo = LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_LocalLicenseInfo


Namespace CHK_NET.DataLayer

  Public Class CLS_LocalLicense


    ''' <summary>
    ''' Returns Nothing when the query yields no table or no rows; otherwise only the first row is
    ''' mapped, which is the stored license when writes go through Save, since Save truncates before
    ''' inserting a single row.
    ''' </summary>
    Public Function GetEntityObject() As LocalLicenseInfo

      Dim Result As LocalLicenseInfo = Nothing

      Try
        ' TOP 1 has no ORDER BY, so if the table holds several rows (for example after repeated
        ' Insert calls) which one is read is not defined.
        Dim sql As String = "SELECT top 1 * FROM dbCAT_OBJ"
        Dim DT = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.SystemConnectionString)
        If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
          Result = GetEntityObject(DT.Rows(0))
        End If

      Catch ex As Exception
        ' Only the message text is carried into the new exception; the caught exception is not
        ' attached as its inner exception, so its type and stack do not reach callers.
        Dim msg As String = String.Format("CLS_LocalLicense.GetEntityObject: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try

      Return Result

    End Function


    ''' <summary>
    ''' Column map: FIELD01 LicenseId, 02 ClientId, 03 ClientType, 04 ProjectId, 05 ProjectName, 06
    ''' ExpirationDate, 07 MaxProjects, 08 MaxUsers, 09 LicenseStatus, 10 LastVerification, 11
    ''' LicenseType, 12 LicenseCode, 13 IsLibrary, 14 ProductVersion. A missing column makes
    ''' Row(...) throw and aborts the whole mapping, except FIELD13, whose read is guarded.
    ''' </summary>
    Private Function GetEntityObject(ByVal Row As DataRow) As LocalLicenseInfo

      Dim Result As LocalLicenseInfo = Nothing

      Try
        If Row IsNot Nothing Then
          Dim LicObj As LocalLicenseInfo = New LocalLicenseInfo()
          With LicObj

            .ClientId = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD02").ToString())
            ' The decrypted text goes through CInt, so text that is not numeric throws and the
            ' whole row fails to map.
            .ClientType = CInt(LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD03").ToString()))

            ' Both date columns hold encrypted text written by DateToStringConv; the decrypted
            ' text must match that layout exactly or ParseExact throws.
            .ExpirationDate = StringToDateConv(LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD06").ToString()))
            .LastVerification = StringToDateConv(LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD10").ToString()))

            ' Any failure here, such as a missing FIELD13 column or text that does not convert, is
            ' swallowed, so IsLibrary keeps the value a new LocalLicenseInfo starts with; the
            ' write paths store 1 or 0 in this column.
            Try
              .IsLibrary = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD13").ToString())
            Catch ex As Exception
            End Try

            .LicenseCode = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD12").ToString())
            .LicenseId = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD01").ToString())
            .LicenseStatus = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD09").ToString())
            .LicenseType = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD11").ToString())
            .MaxProjects = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD07").ToString())
            .MaxUsers = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD08").ToString())
            .ProductVersion = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD14").ToString())

            .ProjectId = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD04").ToString())
            .ProjectName = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(Row("FIELD05").ToString())

          End With

          Result = LicObj

        End If

      Catch ex As Exception
        Dim msg As String = String.Format("CLS_LocalLicense.GetEntityObject: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try

      Return Result

    End Function


    ''' <summary>
    ''' Yields 14 digits with no separators: four-digit year, then two-digit month, day, 24-hour
    ''' hour, minute and second; anything finer than a second is dropped, so a round trip loses
    ''' milliseconds.
    ''' </summary>
    Private Function DateToStringConv(ByVal d As Date) As String
      Dim Result As String = Format(d, "yyyyMMddHHmmss")
      Return Result
    End Function

    Private Function StringToDateConv(ByVal s As String) As Date
      ' Exact inverse of DateToStringConv; input of any other length or with non-digit characters
      ' throws a FormatException, which the calling mapper rewraps.
      Dim Result As Date = Date.ParseExact(s, "yyyyMMddHHmmss", Globalization.CultureInfo.CurrentCulture)
      Return Result
    End Function


    ''' <summary>
    ''' Builds the same INSERT text as Insert without running it, so Save can put a truncate ahead
    ''' of it; a Nothing argument gives an empty string. Column names are listed as FIELD02, 03, 06,
    ''' 13, 10, 12, 01, 09, 11, 07, 08, 14, 04, 05 and matched by position to the VALUES list, so
    ''' moving or adding a column must be done in both lists here and in Insert.
    ''' </summary>
    Private Function GetInsertScript(ByVal LocalLicenseInfo As LocalLicenseInfo) As String

      Dim Result As String = ""
      Try

        If LocalLicenseInfo IsNot Nothing Then
          Dim Sql As StringBuilder = New StringBuilder()

          With LocalLicenseInfo

            Sql.AppendLine(String.Format("INSERT INTO dbCAT_OBJ([{0}], [{1}], [{2}]", "FIELD02", "FIELD03", "FIELD06"))
            Sql.AppendLine(String.Format(",[{0}], [{1}], [{2}]", "FIELD13", "FIELD10", "FIELD12"))
            Sql.AppendLine(String.Format(",[{0}], [{1}], [{2}]", "FIELD01", "FIELD09", "FIELD11"))
            Sql.AppendLine(String.Format(",[{0}], [{1}], [{2}]", "FIELD07", "FIELD08", "FIELD14"))
            Sql.AppendLine(String.Format(",[{0}], [{1}]) ", "FIELD04", "FIELD05"))

            Sql.AppendLine(String.Format("VALUES('{0}', '{1}', '{2}'", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientId),
                                        LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientType), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(DateToStringConv(.ExpirationDate))))

            ' IIf turns the Boolean into 1 or 0 before encryption, which is the digit text the
            ' reader later decrypts from FIELD13.
            Sql.AppendLine(String.Format(",'{0}', '{1}', '{2}'", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(IIf(.IsLibrary, 1, 0)),
                                        LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(DateToStringConv(.LastVerification)), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseCode)))

            Sql.AppendLine(String.Format(",'{0}', '{1}', '{2}'", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseId),
                                        LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseStatus), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseType)))

            Sql.AppendLine(String.Format(",'{0}', '{1}', '{2}'", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxProjects),
                                        LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxUsers), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProductVersion)))

            Sql.AppendLine(String.Format(",'{0}', '{1}');", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectId),
                                        LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectName)))

            ' Selects the last identity value at the end of the batch; Save discards whatever it
            ' returns.
            Sql.AppendLine("Select @@Identity as Id;")

          End With

          Result = Sql.ToString()

        End If

      Catch ex As Exception
        Dim msg As String = String.Format("CLS_TAB_EST.Delete: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try

      Return Result
    End Function

    ''' <summary>
    ''' Returns 1 once the statement runs and 0, the Integer default, when the argument is Nothing;
    ''' the identity selected at the end is fetched by ExecuteScalar but not used. Unlike Save it
    ''' does not clear the table first, so each call adds a row.
    ''' </summary>
    Public Function Insert(ByVal LocalLicenseInfo As LocalLicenseInfo) As Integer

      Dim Result As Integer
      Try
        If LocalLicenseInfo IsNot Nothing Then
          Dim Sql As StringBuilder = New StringBuilder()

          With LocalLicenseInfo

            Sql.AppendLine(String.Format("INSERT INTO dbCAT_OBJ([{0}], [{1}], [{2}]", "FIELD02", "FIELD03", "FIELD06"))
            Sql.AppendLine(String.Format(",[{0}], [{1}], [{2}]", "FIELD13", "FIELD10", "FIELD12"))
            Sql.AppendLine(String.Format(",[{0}], [{1}], [{2}]", "FIELD01", "FIELD09", "FIELD11"))
            Sql.AppendLine(String.Format(",[{0}], [{1}], [{2}]", "FIELD07", "FIELD08", "FIELD14"))
            Sql.AppendLine(String.Format(",[{0}], [{1}]) ", "FIELD04", "FIELD05"))

            Sql.AppendLine(String.Format("VALUES('{0}', '{1}', '{2}'", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientId),
                                        LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientType), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(DateToStringConv(.ExpirationDate))))

            Sql.AppendLine(String.Format(",'{0}', '{1}', '{2}'", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(IIf(.IsLibrary, 1, 0)),
                                        LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(DateToStringConv(.LastVerification)), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseCode)))

            Sql.AppendLine(String.Format(",'{0}', '{1}', '{2}'", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseId),
                                        LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseStatus), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseType)))

            Sql.AppendLine(String.Format(",'{0}', '{1}', '{2}'", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxProjects),
                                        LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxUsers), LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProductVersion)))

            Sql.AppendLine(String.Format(",'{0}', '{1}');", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectId),
                                        LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectName)))

            Sql.AppendLine("Select scope_identity() as Id;")

          End With

          SqlHelper.ExecuteScalar(Sql.ToString(), [GLOBAL].CONFIG.SystemConnectionString)

          Result = 1

        End If

      Catch ex As Exception
        Dim msg As String = String.Format("CLS_LocalLicense.Insert: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try

      Return Result

    End Function

    Public Function Update(ByVal LocalLicenseInfo As LocalLicenseInfo) As Integer

      Dim Result As Integer
      Try
        If LocalLicenseInfo IsNot Nothing Then
          Dim Sql As StringBuilder = New StringBuilder()

          With LocalLicenseInfo
            ' The statement has no WHERE clause, so every row in dbCAT_OBJ gets these values;
            ' under the single-row layout that Save keeps, that is the one license row.
            Sql.AppendLine(String.Format("UPDATE dbCAT_OBJ SET [{0}] = '{1}', ", "FIELD02", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientId)))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD03", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ClientType)))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD06", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(DateToStringConv(.ExpirationDate))))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD13", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(IIf(.IsLibrary, 1, 0))))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD10", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(DateToStringConv(.LastVerification))))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD12", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseCode)))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD01", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseId)))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD09", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseStatus)))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD11", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.LicenseType)))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD07", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxProjects)))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD08", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.MaxUsers)))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD14", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProductVersion)))
            Sql.AppendLine(String.Format("[{0}] = '{1}', ", "FIELD04", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectId)))
            Sql.AppendLine(String.Format("[{0}] = '{1}' ", "FIELD05", LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Encrypt(.ProjectName)))
            ' @@rowcount read right after the UPDATE is the number of rows changed, returned
            ' through ExecuteScalar as the result; 0 means the table was empty, and no row is
            ' inserted in that case.
            Sql.AppendLine("Select @@rowcount as Updated;")
          End With

          Result = SqlHelper.ExecuteScalar(Sql.ToString(), [GLOBAL].CONFIG.SystemConnectionString)

        End If

      Catch ex As Exception
        Dim msg As String = String.Format("CLS_LocalLicense.Update: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try

      Return Result

    End Function

    ''' <summary>
    ''' The truncate and the insert go to the server as one batch in one call, so the table is
    ''' emptied and refilled with the given license. The return value is ProjectId converted to
    ''' Integer, not a row count or identity.
    ''' </summary>
    Public Function Save(ByVal LocalLicenseInfo As LocalLicenseInfo) As Integer
      Try
        Dim Sql As StringBuilder = New StringBuilder()

        Sql.AppendLine("truncate table dbCAT_OBJ;")
        Sql.AppendLine(Me.GetInsertScript(LocalLicenseInfo))

        SqlHelper.ExecuteScalar(Sql.ToString(), [GLOBAL].CONFIG.SystemConnectionString)

        Return LocalLicenseInfo.ProjectId

      Catch ex As Exception
        Dim msg As String = String.Format("CLS_LocalLicense.Save: {0}", ex.Message)
        Console.WriteLine(msg)
        Throw New Exception(msg)
      End Try

    End Function

    ''' <summary>
    ''' Writes to dbLICENSEINFO through CONFIG_CORP.DbMinetraConnectionString, not to dbCAT_OBJ, and
    ''' stores the values unencrypted. Deleting any row with the same serial key before inserting
    ''' means two calls with one key leave a single row.
    ''' </summary>
    Public Function SaveDbMinetraLocal(LicenseInfo As LicenseInfo) As Integer
      Try

        Dim Sql As New StringBuilder
        ' Doubling single quotes keeps a key such as ab'c inside one SQL literal as 'ab''c'; the
        ' same escaping is repeated for the inserted value below.
        Sql.AppendFormat("DELETE FROM dbLICENSEINFO WHERE LICENSE = '{0}';", Replace(LicenseInfo.SerialKey, "'", "''"))
        Sql.Append("INSERT INTO dbLICENSEINFO (")
        Sql.Append("LICENSE, MAX_PROJECTS, MAX_USERS, EXPIRATION_DATE ")
        Sql.Append(") VALUES ( ")
        Sql.AppendFormat("'{0}',", Replace(LicenseInfo.SerialKey, "'", "''"))
        Sql.AppendFormat("'{0}',", LicenseInfo.MaximumProjects)
        Sql.AppendFormat("'{0}',", LicenseInfo.MaximumUsers)
        ' In a .NET custom format "/" and ":" are replaced by the current culture's date and time
        ' separators, so the stored text follows the culture of the running process.
        Sql.AppendFormat("'{0}'", LicenseInfo.ExpirationDate.ToString("MM/dd/yyyy HH:mm:ss"))
        Sql.Append(");")

        Dim id As Integer = SqlHelper.ExecuteScalar(Sql.ToString(), [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
        Return id

      Catch ex As Exception
        ' Unlike the other methods, this one writes nothing to the console before rethrowing.
        Throw New Exception(String.Format("SaveDbMinetraLocal: {0}", ex.Message))
      End Try
    End Function

  End Class

End Namespace
