' Stores a user in dbTABPASS and keeps three related stores in step: the group link in
' dbREL_GROUP_USER, a copy in an eBook header table found by book name, and the m_PERMISOS object.
' Insert, Update and Delete build SQL text from the inherited m_ fields and run it through
' SqlHelper on the CONN_STRING_PASS connection. They then update the group link, the book and the
' permissions, in that order. The three GetUsuarioBy methods each build one joined query and pass
' it to GetUsuario_, which fills a new instance from the first row and loads its permissions.
' Errors are shown in a message box and become 0 or Nothing rather than being thrown.
Imports System.data
Namespace ABCP_NET
<Serializable()> _
Public Class CLS_USUARIO

    Inherits PROCNASA.Classes.CLS_USUARIO
    ''' <summary>
    ''' This is the key passed to GetBook; every method that syncs the book looks up this same book.
    ''' </summary>
    Private bookName As String = "TabPass_Sistema"

    Public Sub New()
        ' Starts at 0, so Insert writes 0 to IDJEFE when nothing else sets it, and GetUsuario_
        ' leaves it at 0 when IDJEFE is NULL.
        m_IdJefe = 0

    End Sub

    ''' <summary>
    ''' Doubles each single quote so that a value placed between quotes in the SQL text keeps its
    ''' quotes; for example a'b becomes a''b.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Public Overrides Function Insert() As Integer
        Dim tmp As Integer
        Dim Sql As String
        Dim tmpdt As New DataTable
        Dim QueryString As String
        Dim datax As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.[GLOBAL].CONFIG.CONN_STRING_PASS)

        Try
            ' The insert and SELECT @@IDENTITY run as one batch inside a transaction; the INSERT
            ' returns no result set, so ExecuteScalar returns the new row's identity. Numbers go
            ' in unquoted, and times are written as HH:mm:ss text.
            Sql = "BEGIN TRAN;" & vbCrLf & _
            "INSERT INTO dbTABPASS " & _
            "(INICPW,NOMBREPW,LOGIN,PASET,EMAIL,PUESTO,NIVEL,DIAINI,DIAFIN,DIAS,HORAINI,HORAFIN,CODIGO,IDJEFE,USAR_EMAIL) VALUES " & _
            "('" & SqlText(m_INICIALES) & "','" & SqlText(m_NOMBRE) & "','" & _
            SqlText(m_LOGIN) & "','" & _
            SqlText(PROCNASA.Funciones.Codifica_(m_PASS)) & "','" & _
            SqlText(m_EMAIL) & "'," & _
            m_PUESTO.ToString & "," & _
            m_NIVEL.ToString & "," & _
            m_DIAINI.ToString & "," & _
            m_DIAFIN.ToString & ",'" & _
            SqlText(m_DIAS) & "','" & _
            Format(m_HORAINI, "HH:mm:ss") & "','" & _
            Format(m_HORAFIN, "HH:mm:ss") & "','" & _
            SqlText(m_CODIGO) & "'," & _
            m_IdJefe & "," & _
            m_UseEmail & ");" & _
            "SELECT @@IDENTITY As 'Identity';" & _
            "COMMIT TRAN;"

            ' tmp holds the new ID; a value of 0 or less skips the group, book and permissions
            ' steps below.
            tmp = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(Sql, PROCNASA.[GLOBAL].CONFIG.CONN_STRING_PASS)

            If tmp > 0 Then
                ' Deleting any existing link before inserting leaves the user with exactly one
                ' group row: GroupId, STATUS 0, and the current user's ID as creator.
                Sql = "BEGIN TRAN;" & _
                "DELETE dbREL_GROUP_USER where USER_ID=" & tmp & ";" & _
                "INSERT INTO dbRel_GROUP_USER (GROUP_ID,USER_ID,STATUS,CREATE_DATE,CREATE_USER) VALUES (" & GroupId & _
                "," & tmp & ",0,getDate(),'" & PROCNASA.[GLOBAL].gUsuario.ID & "');COMMIT TRAN;"

                Dim tmpResp As Integer = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(Sql, PROCNASA.[GLOBAL].CONFIG.CONN_STRING_PASS)

            End If

            ' The book sync has its own Try, so a failure there is reported but Insert still saves
            ' permissions and returns the new ID.
            Try
                Dim bookType = New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                Dim book As MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = bookType.GetBook(bookName)

                If book IsNot Nothing AndAlso book.Id > 0 And tmp > 0 Then
                    ' Rereads the inserted row by ID so the book gets the columns as stored, not
                    ' the in-memory fields.
                    QueryString = String.Format("select * from dbTabPass where id={0};", tmp)

                    datax.SetDataAdapter_(QueryString)
                    datax.DataAdapter.Fill(tmpdt)
                    MINETRA.CoreFoundation.eBook.ModFunciones.insertTabPassBook(tmpdt, book.HeaderTableName, book.Id)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error 102:{0}", ex.Message))
            End Try

            If tmp > 0 Then
                ' Permissions are saved under the new ID, so this step needs the insert to have
                ' succeeded first.
                m_PERMISOS.Save(tmp)
            End If

            Return tmp

        Catch ex As Exception
            MessageBox.Show(String.Format("Error 102:{0}", ex.Message))
            ' 0 signals failure to callers, matching the tmp > 0 checks above.
            Return 0
        End Try
    End Function

    Public Overrides Function Update() As Integer
        Dim tmp As Integer
        Dim Sql As String
        Dim tmpdt As New DataTable
        Dim QueryString As String
        Dim datax As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.[GLOBAL].CONFIG.CONN_STRING_PASS)

        Try
            ' The row is matched by INICPW, so Update cannot change the initials; every other
            ' column is overwritten, including PASET, which is re-encoded from m_PASS.
            Sql = "UPDATE dbTABPASS " & _
            "SET NOMBREPW='" & SqlText(m_NOMBRE) & "'," & _
            "LOGIN='" & SqlText(m_LOGIN) & "'," & _
            "PASET='" & SqlText(PROCNASA.Funciones.Codifica_(m_PASS)) & "'," & _
            "EMAIL='" & SqlText(m_EMAIL) & "'," & _
            "PUESTO=" & m_PUESTO.ToString & "," & _
            "NIVEL=" & m_NIVEL.ToString & "," & _
            "DIAINI=" & m_DIAINI.ToString & "," & _
            "DIAFIN=" & m_DIAFIN.ToString & "," & _
            "DIAS='" & SqlText(m_DIAS) & "'," & _
            "HORAINI='" & Format(m_HORAINI, "HH:mm:ss") & "'," & _
            "HORAFIN='" & Format(m_HORAFIN, "HH:mm:ss") & "'," & _
            "CODIGO='" & SqlText(m_CODIGO) & "'," & _
            "IDJEFE=" & m_IdJefe & ", USAR_EMAIL=" & m_UseEmail & " " & _
             " WHERE INICPW='" & SqlText(m_INICIALES) & "';"

            ' tmp is first the affected-row count; a value above 0 means a row with these initials
            ' exists.
            tmp = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(Sql, PROCNASA.[GLOBAL].CONFIG.CONN_STRING_PASS)

            If tmp > 0 Then
                ' The group link is keyed by user ID, so tmp changes from a row count to the ID
                ' before the link is rewritten.
                tmp = ID
                Sql = "BEGIN TRAN;" & _
                "DELETE dbREL_GROUP_USER where USER_ID=" & tmp & ";" & _
                "INSERT INTO dbRel_GROUP_USER (GROUP_ID,USER_ID,STATUS,CREATE_DATE,CREATE_USER) VALUES (" & GroupId & _
                "," & tmp & ",0,getDate(),'" & PROCNASA.[GLOBAL].gUsuario.ID & "');COMMIT TRAN;"

                Dim tmpResp As Integer = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(Sql, PROCNASA.[GLOBAL].CONFIG.CONN_STRING_PASS)

            End If

            Dim bookType = New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim book As MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = bookType.GetBook(bookName)

            ' Unlike Insert, this book sync has no inner Try; a failure here jumps to the outer
            ' Catch, skips the permissions step and returns 0.
            If book IsNot Nothing AndAlso book.Id > 0 Then
                QueryString = String.Format("select * from dbTabPass where INICPW='{0}';", SqlText(m_INICIALES))
                datax.SetDataAdapter_(QueryString)
                datax.DataAdapter.Fill(tmpdt)
                MINETRA.CoreFoundation.eBook.ModFunciones.updateTabPassBook(tmpdt, book.HeaderTableName, book.Id)
            End If

            ' Update returns what m_PERMISOS.Save returns, not the row count or the ID.
            tmp = m_PERMISOS.Save(m_ID)

            Return tmp

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en CLS_USUARIO.Update:{0}", ex.Message))
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Expects a query that returns the dbTABPASS columns plus GROUP_ID, CVEPUESS and GROUP_NAME.
    ''' It returns Nothing when the table is Nothing, has no rows, or an error occurs, because the
    ''' function value was set to Nothing at the start.
    ''' </summary>
    Private Shared Function GetUsuario_(ByVal sql As String) As CLS_USUARIO
        Dim Usuario As New CLS_USUARIO
        GetUsuario_ = Nothing

        Dim dr As DataRow

        Try
            Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql, PROCNASA.[GLOBAL].CONFIG.CONN_STRING_PASS)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    dr = dt.Rows(0)
                    Usuario.ID = dr.Item("ID")
                    Usuario.m_INICIALES = dr.Item("INICPW")
                    Usuario.m_NOMBRE = dr.Item("NOMBREPW")
                    Usuario.m_LOGIN = dr.Item("LOGIN")
                    ' The password is stored as the Codifica_ result by Insert and Update and
                    ' passed through Decodifica_ here on reading.
                    Usuario.m_PASS = PROCNASA.Funciones.Decodifica_(dr.Item("PASET"))
                    Usuario.m_EMAIL = IIf(IsDBNull(dr.Item("EMAIL")), "", dr.Item("EMAIL"))
                    Usuario.m_CODIGO = IIf(IsDBNull(dr.Item("CODIGO")), "", dr.Item("CODIGO"))
                    Usuario.m_PUESTO = dr.Item("PUESTO")
                    If Not IsDBNull(dr.Item("IDJEFE")) Then
                        Usuario.m_IdJefe = dr.Item("IDJEFE")
                    End If
                    Usuario.m_NIVEL = dr.Item("NIVEL")
                    Usuario.m_DIAINI = dr.Item("DIAINI")
                    Usuario.m_DIAFIN = dr.Item("DIAFIN")
                    Usuario.m_HORAINI = dr.Item("HORAINI")
                    Usuario.m_HORAFIN = dr.Item("HORAFIN")
                    Usuario.m_DIAS = dr.Item("DIAS")
                    ' ToString turns DBNull into an empty string, so both NULL and blank
                    ' USAR_EMAIL become 0; any other trimmed text is assigned as it is.
                    Usuario.m_UseEmail = IIf(dr.Item("USAR_EMAIL").ToString.Trim.Length = 0, 0, dr.Item("USAR_EMAIL").ToString.Trim)
                    ' A user with no group link gets GroupId 1.
                    Usuario.m_GroupId = IIf(IsDBNull(dr.Item("GROUP_ID")), 1, dr.Item("GROUP_ID"))
                    Usuario.m_GroupCode = dr.Item("GROUP_NAME").ToString.Trim
                    Usuario.m_PositionCode = dr.Item("CVEPUESS").ToString.Trim

                    ' Each of the first seven characters of m_DIAS sets one flag, m_LUNES through
                    ' m_DOMINGO. A blank or missing character gives False; for example "X X" sets
                    ' only the first and third flags. Mid returns an empty string past the end, so
                    ' a short string leaves the later flags False.
                    Usuario.m_LUNES = IIf(Trim(Mid(Usuario.m_DIAS, 1, 1)) = "", False, True)
                    Usuario.m_MARTES = IIf(Trim(Mid(Usuario.m_DIAS, 2, 1)) = "", False, True)
                    Usuario.m_MIERCOLES = IIf(Trim(Mid(Usuario.m_DIAS, 3, 1)) = "", False, True)
                    Usuario.m_JUEVES = IIf(Trim(Mid(Usuario.m_DIAS, 4, 1)) = "", False, True)
                    Usuario.m_VIERNES = IIf(Trim(Mid(Usuario.m_DIAS, 5, 1)) = "", False, True)
                    Usuario.m_SABADO = IIf(Trim(Mid(Usuario.m_DIAS, 6, 1)) = "", False, True)
                    Usuario.m_DOMINGO = IIf(Trim(Mid(Usuario.m_DIAS, 7, 1)) = "", False, True)


                    ' Finds the system whose CVESIS99 equals CLAVE_SISTEMA and loads that system's
                    ' permissions for this user; if no system matches, m_PERMISOS is not assigned
                    ' here.
                    dt = PROCNASA.Classes.CLS_SISTEMA.GetAllSistemas_
                    If dt IsNot Nothing Then
                        For Each Sistema As DataRow In dt.Rows
                            If Sistema.Item("CVESIS99") = PROCNASA.[GLOBAL].CONFIG.CLAVE_SISTEMA Then
                                Usuario.m_PERMISOS = PROCNASA.Classes.CLS_PERMISOS.GetPermisosByUserAndSystem_(Sistema.Item("ID"), Usuario.ID)
                                Exit For
                            End If
                        Next
                    End If

                    Return Usuario
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("GetUsuario_: " & ex.Message & vbCrLf & ex.StackTrace)
        Finally
        End Try

    End Function


    Public Shared Function GetUsuarioByIniciales_(ByVal cINICIALES As String) As CLS_USUARIO
        Dim USURIO As CLS_USUARIO = Nothing
        Try
            ' The WHERE on a.INICPW keeps only this user's rows. A user with several group links
            ' returns several rows, and GetUsuario_ uses only the first. Because of the INNER
            ' JOIN, a user whose PUESTO has no dbTABPUESS row is not found.
            Dim sql As String = "SELECT a.*,b.GROUP_ID,c.CVEPUESS,d.GROUP_NAME " & _
                    "FROM dbTABPASS a " & _
                    "FULL OUTER JOIN dbREL_GROUP_USER b ON a.id=b.user_id " & _
                    "INNER JOIN dbTABPUESS c ON a.puesto=c.id " & _
                    "LEFT JOIN dbGROUPS d ON b.GROUP_ID=d.id " & _
                    "WHERE  a.INICPW='" & SqlText(cINICIALES) & "';"

            USURIO = GetUsuario_(sql)

        Catch ex As Exception
            MessageBox.Show("Error en CLS_USUARIO.GetUsuarioByIniciales_: " & ex.Message)
        Finally
        End Try

        Return USURIO
    End Function

    Public Shared Function GetUsuarioByLogin_(ByVal cLOGIN As String) As CLS_USUARIO
        Dim USURIO As CLS_USUARIO = Nothing
        Try
            ' Same joined query as the lookup by initials, filtered on LOGIN; the same join rules
            ' apply.
            Dim sql As String = "SELECT a.*,b.GROUP_ID,c.CVEPUESS,d.GROUP_NAME " & _
                "FROM dbTABPASS a " & _
                    "FULL OUTER JOIN dbREL_GROUP_USER b ON a.id=b.user_id " & _
                    "INNER JOIN dbTABPUESS c ON a.puesto=c.id " & _
                    "LEFT JOIN dbGROUPS d ON b.GROUP_ID=d.id " & _
               "WHERE a.LOGIN='" & SqlText(cLOGIN) & "';"

            USURIO = GetUsuario_(sql)

        Catch ex As Exception
            MessageBox.Show("Error en CLS_USUARIO.GetUsuarioByLogin_: " & ex.Message)
        Finally
        End Try

        Return USURIO
    End Function


    Public Shared Function GetUsuarioById_(ByVal Id As Integer) As CLS_USUARIO
        Dim USURIO As CLS_USUARIO = Nothing
        Try
            ' Same joined query, filtered on the numeric ID; Id is an Integer, so it goes into the
            ' SQL unquoted.
            Dim sql As String = "SELECT a.*,b.GROUP_ID,c.CVEPUESS,d.GROUP_NAME " &
                "FROM dbTABPASS a " &
                    "FULL OUTER JOIN dbREL_GROUP_USER b ON a.id=b.user_id " &
                    "INNER JOIN dbTABPUESS c ON a.puesto=c.id " &
                    "LEFT JOIN dbGROUPS d ON b.GROUP_ID=d.id " &
               "WHERE a.id=" & Id & ";"

            USURIO = GetUsuario_(sql)

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en CLS_USUARIO.GetUsuarioById_: {0}", ex.Message))
        Finally
        End Try

        Return USURIO
    End Function


    Public Overrides Function Delete() As Integer
        Dim tmp As Integer
        Dim Sql As String
        Dim datax As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.[GLOBAL].CONFIG.CONN_STRING_PASS)
        Dim tmpdt As New DataTable
        Dim QueryString As String

        ' Removes the user row and its group links in one transaction.
        Sql = "BEGIN TRAN;" & _
        "DELETE FROM dbTABPASS WHERE ID=" & m_ID.ToString & ";" & _
        "DELETE FROM dbREL_GROUP_USER where USER_ID=" & m_ID.ToString & ";" & _
        "COMMIT TRAN;"

        Try

            Dim bookType = New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim book As MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = bookType.GetBook(bookName)

            ' The row is read before the delete because it no longer exists afterward;
            ' DeleteTabPassBook receives this snapshot.
            If book IsNot Nothing AndAlso book.Id > 0 Then
                QueryString = "select * from dbTabPass where id=" & m_ID.ToString & ";"
                datax.SetDataAdapter_(QueryString)
                datax.DataAdapter.Fill(tmpdt)
            End If

            tmp = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(Sql, PROCNASA.[GLOBAL].CONFIG.CONN_STRING_PASS)
            If book IsNot Nothing AndAlso book.Id > 0 Then
                MINETRA.CoreFoundation.eBook.ModFunciones.DeleteTabPassBook(tmpdt, book.HeaderTableName)
            End If
            ' Permissions are removed last, after the database rows and the book entry.
            m_PERMISOS.DeleteByUser(m_ID)

            Return tmp

        Catch ex As Exception
            ' After the message, Delete returns the Integer default of 0.
            MessageBox.Show(String.Format("Error en CLS_USUARIO.Delete: {0}", ex.Message), "Aviso")
        End Try

    End Function

    ''' <summary>
    ''' Sends every dbTabPass row to the book in one updateTabPassBook call, the same routine Update
    ''' uses for a single row.
    ''' </summary>
    Public Sub UpdateAllUsersToBook()
        Dim tmpdt As New DataTable
        Dim QueryString As String
        Dim datax As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.[GLOBAL].CONFIG.CONN_STRING_PASS)

        Try
            Dim bookType = New MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim book As MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = bookType.GetBook(bookName)

            If book IsNot Nothing AndAlso book.Id > 0 Then
                QueryString = "select * from dbTabPass;"

                datax.SetDataAdapter_(QueryString)
                datax.DataAdapter.Fill(tmpdt)
                MINETRA.CoreFoundation.eBook.ModFunciones.updateTabPassBook(tmpdt, book.HeaderTableName, book.Id)
            End If

        Catch ex As Exception
            MessageBox.Show("Error en UpdateAllUsersToBook: " & ex.Message)
        End Try
    End Sub

End Class
End Namespace
