' Reads and writes super-user records in the dbtabpass table by building SQL text: two insert
' scripts, an update script that also rebuilds the user's group row, a search built from the
' filled-in fields of an example record, and a row-to-entity mapper. The connection string is set
' once by a constructor or the property and is shared by Insert, Update and FindBy, which hand
' their SQL to SqlHelper. Insert and Update compose their script from GetInsertScript or
' GetUpdateScript and append a trailing select, so one ExecuteScalar call both changes data and
' returns a number. FindBy turns each returned row into an entity through GetEntityObject. Every
' method catches any exception, writes a prefixed message to the console and throws a new plain
' Exception carrying only that message, so the original exception type and stack trace are not
' passed on.
Imports LORVAVEX.EVRERA

Namespace ABCP.DataLayer
    Public Class CLS_SuperUser
        ''' <summary>
        ''' Shared by every method that talks to the database; it stays Nothing when the
        ''' parameterless constructor finds no global configuration.
        ''' </summary>
        Private m_ConnectionString As String

        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get

            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Takes the connection string from the global corporate configuration. When CONFIG_CORP is
        ''' Nothing the field is left Nothing, and the caller must set ConnectionString before
        ''' calling Insert, Update or FindBy.
        ''' </summary>
        Public Sub New()
            If Not PROCNASA.[GLOBAL].CONFIG_CORP Is Nothing Then
                m_ConnectionString = PROCNASA.[GLOBAL].CONFIG_CORP.DbMinetraConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Stores the given string as is, with no check for Nothing or empty.
        ''' </summary>
        Public Sub New(ByVal ConnectionString As String)
            m_ConnectionString = ConnectionString
        End Sub

#Region "GetInsertScript"
        ''' <summary>
        ''' Builds one INSERT of 17 columns: 16 come from User and FHA_ALTA is set on the server by
        ''' GETDATE(). The column names and the values are appended in groups of three in the same
        ''' order, so a column added to one half must go in the same position in the other half.
        ''' Numeric fields are written unquoted and text fields inside single quotes.
        ''' </summary>
        Public Function GetInsertScript(ByVal User As EntityObjects.CLS_SuperUserInfo) As String
            Try
                If Not User Is Nothing Then
                    Dim Values As New Text.StringBuilder
                    Values.AppendFormat("insert into dbtabpass({0}, {1}, {2}, FHA_ALTA, ", _
                                            "IDJEFE", "CODIGO", "DIAS")
                    Values.AppendFormat("{0}, {1}, {2}, ", _
                                            "EMAIL", "DIAFIN", "HORAFIN")
                    Values.AppendFormat("{0}, {1}, {2}, ", _
                                            "DIAINI", "HORAINI", "INICPW")
                    Values.AppendFormat("{0}, {1}, {2}, ", _
                                            "NIVEL", "LOGIN", "NOMBREPW")
                    Values.AppendFormat("{0}, {1}, {2}, ", _
                                            "PASET", "PUESTO", "USAR_EMAIL")
                    Values.AppendFormat("{0}) ", _
                                            "TELEFONO")
                    ' ChiefId is written as a bare number, while Code and Days go through
                    ' sqlEscape and are quoted.
                    Values.AppendFormat("values({0}, '{1}', '{2}', GETDATE(),", _
                                        User.ChiefId, _
                                        Funciones.sqlEscape(User.Code), _
                                        Funciones.sqlEscape(User.Days))
                    ' Hours keep only the time of day; for example a FinalHour of 6:30 PM is
                    ' written as '18:30:00', and its date part is dropped.
                    Values.AppendFormat("'{0}', {1}, '{2}', ", _
                                        Funciones.sqlEscape(User.Email), _
                                        User.FinalDay, _
                                        Format(User.FinalHour, "HH:mm:ss"))
                    Values.AppendFormat("{0}, '{1}', '{2}', ", _
                                        User.InitialDay, _
                                        Format(User.InitialHour, "HH:mm:ss"), _
                                        Funciones.sqlEscape(User.Initials))
                    Values.AppendFormat("{0}, '{1}', '{2}', ", _
                                        User.Level, _
                                        Funciones.sqlEscape(User.Login), _
                                        Funciones.sqlEscape(User.Name))
                    ' The password goes through sqlEscape first and then CLS_AES.Encrypt, and the
                    ' result is quoted. UseMail becomes 1 or 0 through IIf.
                    Values.AppendFormat("'{0}', {1}, {2}, ", _
                                        PROCNASA.Components.CLS_AES.Encrypt(Funciones.sqlEscape(User.Password)), _
                                        User.PositionId, _
                                        IIf(User.UseMail, 1, 0))
                    ' Telefono has its single quotes doubled with Replace instead of going through
                    ' sqlEscape; for example O'Neil is written as 'O''Neil'.
                    Values.AppendFormat("'{0}') ", _
                                        Replace(User.Telefono, "'", "''"))
                    Return Values.ToString
                Else
                    ' This Throw is inside the Try, so the Catch below wraps it again. The caller
                    ' then sees "ABCP.GetInsertScript: " followed by this text.
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                ' The message goes to the console and then becomes a new Exception, so callers can
                ' tell the failing method only by this prefix.
                Dim Message As String = String.Format("ABCP.GetInsertScript: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Licensed variant of the insert. Compared with the overload above, it writes the literal
        ''' 'SIST' to CVEPUESS where that one writes PositionId to PUESTO, and it adds LICENSE and
        ''' IS_SUPER_USER, with IS_SUPER_USER fixed at 1. It also encodes the password differently.
        ''' </summary>
        Public Function GetInsertScript(ByVal User As EntityObjects.CLS_SuperUserInfo, ByVal License As String) As String
            Try
                If Not User Is Nothing Then
                    Dim Values As New Text.StringBuilder
                    Values.AppendFormat("insert into dbtabpass({0}, {1}, {2}, FHA_ALTA, ", _
                                            "IDJEFE", "CODIGO", "DIAS")
                    Values.AppendFormat("{0}, {1}, {2}, ", _
                                            "EMAIL", "DIAFIN", "HORAFIN")
                    Values.AppendFormat("{0}, {1}, {2}, ", _
                                            "DIAINI", "HORAINI", "INICPW")
                    Values.AppendFormat("{0}, {1}, {2}, ", _
                                            "NIVEL", "LOGIN", "NOMBREPW")
                    Values.AppendFormat("{0}, {1}, {2}, ", _
                                            "PASET", "CVEPUESS", "USAR_EMAIL")
                    Values.AppendFormat("{0}, LICENSE, IS_SUPER_USER) ", _
                                            "TELEFONO")
                    Values.AppendFormat("values({0}, '{1}', '{2}', GETDATE(),", _
                                        User.ChiefId, _
                                        Funciones.sqlEscape(User.Code), _
                                        Funciones.sqlEscape(User.Days))
                    Values.AppendFormat("'{0}', {1}, '{2}', ", _
                                        Funciones.sqlEscape(User.Email), _
                                        User.FinalDay, _
                                        Format(User.FinalHour, "HH:mm:ss"))
                    Values.AppendFormat("{0}, '{1}', '{2}', ", _
                                        User.InitialDay, _
                                        Format(User.InitialHour, "HH:mm:ss"), _
                                        Funciones.sqlEscape(User.Initials))
                    Values.AppendFormat("{0}, '{1}', '{2}', ", _
                                        User.Level, _
                                        Funciones.sqlEscape(User.Login), _
                                        Funciones.sqlEscape(User.Name))
                    ' The password is encoded with Codifica_ and then passed through sqlEscape,
                    ' which is the reverse order and a different call from the CLS_AES path in the
                    ' other overload. GetEntityObject reads PASET back through Decodifica_.
                    Values.AppendFormat("'{0}', '{1}', {2}, ", _
                                        Funciones.sqlEscape(Funciones.Codifica_(User.Password)), _
                                        "SIST", _
                                        IIf(User.UseMail, 1, 0))
                    ' License has its single quotes doubled in the same way as Telefono.
                    Values.AppendFormat("'{0}','{1}',1) ", _
                                        Replace(User.Telefono, "'", "''"), _
                                        Replace(License, "'", "''"))
                    Return Values.ToString
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("ABCP.GetInsertScript: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function
#End Region

#Region "GetUpdateScript"
        ''' <summary>
        ''' Returns three statements in one string: it deletes the group rows of INICPW 'ROOT',
        ''' updates the dbtabpass row whose CVE_ENC equals User.Id, and then inserts a 'Grupo
        ''' Default' group row for User.Initials. There is no Nothing check here, so a Nothing User
        ''' fails on the first property read and comes back wrapped with the "User.GetUpdateScript:"
        ''' prefix. When the initials are ROOT, the delete runs before the insert, so that user ends
        ''' with exactly one group row.
        ''' </summary>
        Public Function GetUpdateScript(ByVal User As EntityObjects.CLS_SuperUserInfo) As String
            Try
                Dim Responsible As New Text.StringBuilder

                Responsible.Append("DELETE dbREL_GROUP_USER WHERE INICPW = 'ROOT';")
                ' INICPW_JEFE is cleared to an empty string on every update, whatever the User
                ' holds.
                Responsible.AppendFormat("update dbtabpass set {0} = {1}, ", _
                                         "INICPW_JEFE", _
                                         "''")
                Responsible.AppendFormat("{0} = '{1}', ", _
                                         "CODIGO", _
                                         Funciones.sqlEscape(User.Code))
                Responsible.AppendFormat("{0} = '{1}', ", _
                                         "DIAS", _
                                         Funciones.sqlEscape(User.Days))
                Responsible.AppendFormat("{0} = '{1}', ", _
                                         "EMAIL", _
                                         Funciones.sqlEscape(User.Email))
                Responsible.AppendFormat("{0} = {1}, ", _
                                         "DIAFIN", _
                                         User.FinalDay)
                Responsible.AppendFormat("{0} = '{1}', ", _
                                         "HORAFIN", _
                                         Format(User.FinalHour, "HH:mm:ss"))
                Responsible.AppendFormat("{0} = {1}, ", _
                                         "DIAINI", _
                                         User.InitialDay)
                Responsible.AppendFormat("{0} = '{1}', ", _
                                         "HORAINI", _
                                         Format(User.InitialHour, "HH:mm:ss"))
                Responsible.AppendFormat("{0} = '{1}', ", _
                                         "INICPW", _
                                         Funciones.sqlEscape(User.Initials))
                Responsible.AppendFormat("{0} = {1}, ", _
                                         "NIVEL", _
                                         User.Level)
                Responsible.AppendFormat("{0} = '{1}', ", _
                                         "LOGIN", _
                                         Funciones.sqlEscape(User.Login))
                Responsible.AppendFormat("{0} = '{1}', ", _
                                         "NOMBREPW", _
                                         Funciones.sqlEscape(User.Name))
                ' The password takes the same Codifica_-then-sqlEscape path as the licensed
                ' insert.
                Responsible.AppendFormat("{0} = '{1}', ", _
                                         "PASET", _
                                         Funciones.sqlEscape(Funciones.Codifica_(User.Password)))
                ' CVEPUESS is always set to 'SIST', and PositionId is never written by an update.
                Responsible.AppendFormat("{0} = {1}, ", _
                                         "CVEPUESS", _
                                         "'SIST'")
                Responsible.AppendFormat("{0} = {1}, ", _
                                         "USAR_EMAIL", _
                                         IIf(User.UseMail, 1, 0))
                Responsible.AppendFormat("{0} = '{1}', ", _
                                         "TELEFONO", _
                                         Replace(User.Telefono, "'", "''"))
                ' The license serial is read from the global configuration and inserted unescaped.
                ' If CONFIG_CORP is Nothing, this line throws and the error comes back wrapped.
                Responsible.AppendFormat("LICENSE = '{0}',", _
                                         PROCNASA.[GLOBAL].CONFIG_CORP.LicenseSerial)
                Responsible.Append("FHA_CAMBIO = GETDATE() ")
                ' No semicolon follows the UPDATE. The leading space on the next Append keeps the
                ' INSERT a separate statement, which T-SQL accepts without a terminator.
                Responsible.AppendFormat("where {0} = {1}", _
                                         "CVE_ENC", User.Id)
                Responsible.Append(" Insert INTO dbRel_GROUP_USER (GROUP_NAME, INICPW, STATUS, CREATE_DATE, CREATE_USER, LICENSE) ")
                ' The new group row gets STATUS 0 and CREATE_USER 1, and it carries the same
                ' license serial written to dbtabpass above.
                Responsible.Append(String.Format("VALUES ('Grupo Default','{0}',0,GETDATE(),1,'{1}');", Funciones.sqlEscape(User.Initials), PROCNASA.[GLOBAL].CONFIG_CORP.LicenseSerial))
                Return Responsible.ToString
            Catch ex As Exception
                Dim Message As String = String.Format("User.GetUpdateScript: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function
#End Region

#Region "Insert"
        Public Function Insert(ByVal User As EntityObjects.CLS_SuperUserInfo) As Integer
            Try
                If Not User Is Nothing Then
                    Dim Query As String = String.Format("{0}; select @@identity as id;",
                                                        GetInsertScript(User))
                    Return CType(PROCNASA.DataAccess.SqlHelper.ExecuteScalar(Query, m_ConnectionString), Integer)
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("User.Insert: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Same as the overload above, but it uses the licensed script, so the row is stored with
        ''' IS_SUPER_USER = 1 and the given license.
        ''' </summary>
        Public Function Insert(ByVal User As EntityObjects.CLS_SuperUserInfo, ByVal License As String) As Integer
            Try
                If Not User Is Nothing Then
                    Dim Query As String = String.Format("{0}; select @@identity as id;",
                                                        GetInsertScript(User, License))
                    Return CType(PROCNASA.DataAccess.SqlHelper.ExecuteScalar(Query, m_ConnectionString), Integer)
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("User.Insert: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function
#End Region

#Region "Update"
        Public Function Update(ByVal User As EntityObjects.CLS_SuperUserInfo) As Integer
            Try
                If Not User Is Nothing Then
                    Dim Query As New SqlClient.SqlCommand(String.Format("{0}; select count(*) as modified from dbtabpass where CVE_ENC = @Id;",
                                                        GetUpdateScript(User)))
                    Query.Parameters.AddWithValue("@Id", User.Id)
                    Return CType(PROCNASA.DataAccess.SqlHelper.ExecuteScalar(Query, m_ConnectionString), Integer)
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("User.Update: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function
#End Region

#Region "FindBy(EntityObject)"
        ''' <summary>
        ''' Query by example: each field of User is compared with a freshly constructed entity, and
        ''' each field that differs becomes an equality condition, joined with " and ". For example,
        ''' a User whose only changed field is Login 'jdoe' gives "select * from dbtabpass where
        ''' LOGIN = 'jdoe'" after sqlEscape. FinalHour, InitialHour, Telefono and UseMail never add
        ''' a condition.
        ''' </summary>
        Public Function FindBy(ByVal User As EntityObjects.CLS_SuperUserInfo) As List(Of EntityObjects.CLS_SuperUserInfo)
            Try
                If Not User Is Nothing Then
                    Dim Empty As New EntityObjects.CLS_SuperUserInfo
                    Dim Where As New Text.StringBuilder
                    With User
                        ' The Where.ToString.Trim check before each condition adds " and " only
                        ' when an earlier condition is already present.
                        If .ChiefId <> Empty.ChiefId Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = {1}", "IDJEFE", .ChiefId))
                        End If
                        ' Text fields are compared after Trim and ToUpper. A value that equals the
                        ' default apart from case or padding therefore adds no condition, but when
                        ' a condition is added it uses the original value.
                        If .Code.ToString.Trim.ToUpper <> Empty.Code.Trim.ToUpper Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = '{1}'", "CODIGO", Funciones.sqlEscape(.Code)))
                        End If
                        If .Days.ToString.Trim.ToUpper <> Empty.Days.Trim.ToUpper Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = '{1}'", "DIAS", Funciones.sqlEscape(.Days)))
                        End If
                        If .Email.ToString.Trim.ToUpper <> Empty.Email.Trim.ToUpper Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = '{1}'", "EMAIL", Funciones.sqlEscape(.Email)))
                        End If
                        If .FinalDay <> Empty.FinalDay Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = {1}", "DIAFIN", .FinalDay))
                        End If
                        If .Id <> Empty.Id Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = {1}", "CVE_ENC", .Id))
                        End If
                        If .InitialDay <> Empty.InitialDay Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = {1}", "DIAINI", .InitialDay))
                        End If
                        If .Initials.Trim.ToUpper <> Empty.Initials.Trim.ToUpper Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = '{1}'", "INICPW", Funciones.sqlEscape(.Initials)))
                        End If
                        If .Level <> Empty.Level Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = {1}", "NIVEL", .Level))
                        End If
                        If .Login.Trim.ToUpper <> Empty.Login.Trim.ToUpper Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = '{1}'", "LOGIN", Funciones.sqlEscape(.Login)))
                        End If
                        If .Name.Trim.ToUpper <> Empty.Name.Trim.ToUpper Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = '{1}'", "NOMBREPW", Funciones.sqlEscape(.Name)))
                        End If
                        If .Password.Trim.ToUpper <> Empty.Password.Trim.ToUpper Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            ' A password condition matches rows whose PASET equals the output of
                            ' CLS_Encryption.Encrypt on the escaped text.
                            Where.Append(String.Format("{0} = '{1}'", "PASET", PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Funciones.sqlEscape(.Password))))
                        End If
                        If .PositionId <> Empty.PositionId Then
                            If Where.ToString.Trim <> "" Then Where.Append(" and ")
                            Where.Append(String.Format("{0} = {1}", "PUESTO", .PositionId))
                        End If
                    End With
                    ' With no conditions the WHERE is left out, so an all-default User returns
                    ' every row in the table.
                    Dim Query As String = String.Format("select * from dbtabpass{0}",
                                                        IIf(Where.Length > 0, " where " & Where.ToString, ""))
                    Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Query, m_ConnectionString)
                    ' When the table is Nothing or empty, the If is skipped and the function
                    ' reaches End Function, returning Nothing rather than an empty list. Callers
                    ' must check for Nothing.
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim list As New List(Of EntityObjects.CLS_SuperUserInfo)
                        For Each Row As DataRow In dt.Rows
                            list.Add(GetEntityObject(Row))
                        Next
                        Return list
                    End If
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("User.FindBy: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function
#End Region

        ''' <summary>
        ''' Copies one dbtabpass row into a new entity. Number and date columns are assigned only
        ''' when they are not DBNull, so a NULL leaves the entity's default. Text columns use
        ''' ToString.Trim, which turns DBNull into an empty string. The row must contain every
        ''' column named here; a missing column throws, and the error comes back wrapped.
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.CLS_SuperUserInfo
            Try
                If Not Row Is Nothing Then
                    Dim User As New EntityObjects.CLS_SuperUserInfo
                    With User
                        If Not IsDBNull(Row("IDJEFE")) Then .ChiefId = CType(Row("IDJEFE"), Integer)
                        .Code = Row("CODIGO").ToString.Trim
                        .Days = Row("DIAS").ToString.Trim
                        .Email = Row("EMAIL").ToString.Trim
                        If Not IsDBNull(Row("DIAFIN")) Then .FinalDay = CType(Row("DIAFIN"), Short)
                        ' The hour is taken only when it is not NULL and IsDate also accepts it;
                        ' otherwise FinalHour keeps its default.
                        If Not IsDBNull(Row("HORAFIN")) AndAlso IsDate(Row("HORAFIN")) Then .FinalHour = CType(Row("HORAFIN"), Date)
                        If Not IsDBNull(Row("CVE_ENC")) Then .Id = CType(Row("CVE_ENC"), Integer)
                        If Not IsDBNull(Row("DIAINI")) Then .InitialDay = CType(Row("DIAINI"), Short)
                        If Not IsDBNull(Row("HORAINI")) AndAlso IsDate(Row("HORAINI")) Then .InitialHour = CType(Row("HORAINI"), Date)
                        .Initials = Row("INICPW").ToString.Trim
                        If Not IsDBNull(Row("NIVEL")) Then .Level = CType(Row("NIVEL"), Integer)
                        .Login = Row("LOGIN").ToString.Trim
                        .Name = Row("NOMBREPW").ToString.Trim
                        ' Password holds the output of Decodifica_ on the stored PASET text, not
                        ' the raw column value.
                        .Password = Funciones.Decodifica_(Row("PASET").ToString.Trim)
                        If Not IsDBNull(Row("TELEFONO")) Then
                            .Telefono = Row("TELEFONO").ToString.Trim
                        End If
                        If Not IsDBNull(Row("PUESTO")) Then .PositionId = CType(Row("PUESTO"), Integer)
                        ' UseMail is only ever set to True. A NULL or any value other than 1
                        ' leaves the default of the new entity.
                        If Not IsDBNull(Row("USAR_EMAIL")) AndAlso Row("USAR_EMAIL") = 1 Then .UseMail = True

                    End With
                    Return User
                Else
                    ' The Nothing check raises the same shared message, and the Catch below then
                    ' prefixes it with "User.GetEntityObject:".
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("User.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

    End Class
End Namespace
