Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA

Namespace ABCP_NET
''' <summary>
''' Representa un Grupo de usuarios y controla las instrucciones necesarias para su almacenamiento en la base de datos
''' </summary>
<Serializable()> Public Class CLS_GROUP
    Inherits LORVAVEX.EVRERA.Classes.CLS_GROUP
    ''' <summary>
    ''' Name of the catalogue book that mirrors dbGROUPS. Insert, Update and UpdateAllGroupsToBook
    ''' all look the book up by this name.
    ''' </summary>
    Dim bookName As String = "Groups_Sistema"
    ''' <summary>
    ''' Genera las instrucciones necesarias para agregar los valores contenidos dentro de la clase CLS_GROUP a la base de datos
    ''' </summary>
    ''' <returns>El ID del grupo insertado en la tabla dbGROUPS, en el caso de que la inserción sea exitosa, de lo contrario un 0</returns>
    Public Overrides Function Insert() As Integer
        Dim sql As String
        Dim actualID As Integer
        Dim dt As DataTable = New DataTable
        Dim sqlTmp As String
        Dim data As CLS_DATA = New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
        Try
            ' Single quotes in text values are doubled so they stay inside the SQL literal. STATUS
            ' and CREATE_USER are written as 0, and CREATE_DATE comes from the server clock. Hours
            ' are sent in 24-hour "HH:mm:ss" form, so 7:05 PM becomes '19:05:00'.
            sql = "INSERT INTO dbGROUPS (GROUP_NAME,GROUP_DESCRIPTION,STATUS,NIVEL,DIAINI,DIAFIN,DIAS,HORAINI,HORAFIN,CREATE_DATE,CREATE_USER) VALUES ('" & Replace(Clave, "'", "''") & "','" & Replace(Descripcion, "'", "''") & "',0," & _
                    m_NIVEL.ToString & "," & _
                    m_DIAINI.ToString & "," & _
                    m_DIAFIN.ToString & "," & _
                    "'" & Replace(m_DIAS, "'", "''") & "'," & _
                    "'" & Format(m_HORAINI, "HH:mm:ss") & "'," & _
                    "'" & Format(m_HORAFIN, "HH:mm:ss") & "',getDate(),0);" & _
                    "SELECT @@IDENTITY As 'Identity'"
            ' The batch ends with SELECT @@IDENTITY, so the scalar it returns is the ID of the new
            ' row.
            actualID = SqlHelper.ExecuteScalar(sql, CONFIG.CONN_STRING_PASS)

            Try
                Dim book As CoreFoundation.eBOOK.BusinessLayer.CLS_Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                Dim idBook As Integer = book.GetId(bookName)

                ' The book copy is written only when the book exists and the insert returned an ID.
                ' Otherwise the group is saved with no catalogue entry.
                If idBook > 0 And actualID > 0 Then
                    sqlTmp = "select * from dbGroups where id=" & actualID & ";"
                    data.SetDataAdapter_(sqlTmp)
                    data.DataAdapter.Fill(dt)
                    ' Here the header table name is built as "dbENC" plus the book id. Update instead
                    ' takes it from the book info.
                    CoreFoundation.eBook.ModFunciones.insertGroupsBook(dt, "dbENC" & idBook, idBook)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en CLS_GROUP.Insert: " & ex.Message)
            End Try

            m_PERMISOS.SetPermGroup_(actualID)
            Return actualID
        Catch ex As Exception
            ' Errors are shown to the user, and the caller only sees a return value of 0.
            MessageBox.Show("Error en CLS_GROUP.Insert: " & ex.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Genera las instrucciones necesarias para actualizar los valores contenidos dentro de la clase CLS_GROUP a la base de datos
    ''' </summary>
    ''' <returns>El número de registros actualizados en la tabla dbGROUPS, en el caso de que la actualización sea exitosa, de lo contrario 0</returns>
    Public Overrides Function Update() As Integer
        Dim sql As String
        Dim rowCount As Integer
        Dim dt As DataTable = New DataTable
        Dim sqlTmp As String
        Dim data As CLS_DATA = New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
        Try
            ' The group name (Clave) is the key of the update and is never changed by it.
            sql = "UPDATE dbGROUPS " & _
                    "SET GROUP_DESCRIPTION='" & Replace(Descripcion, "'", "''") & "'," & _
                    "NIVEL=" & m_NIVEL.ToString & "," & _
                    "DIAINI=" & m_DIAINI.ToString & "," & _
                    "DIAFIN=" & m_DIAFIN.ToString & "," & _
                    "DIAS='" & Replace(m_DIAS, "'", "''") & "'," & _
                    "HORAINI='" & Format(m_HORAINI, "HH:mm:ss") & "'," & _
                    "HORAFIN='" & Format(m_HORAFIN, "HH:mm:ss") & "' " & _
                    " WHERE GROUP_NAME='" & Replace(Clave, "'", "''") & "';"
            ' ExecuteNonQuery gives the number of rows matched by GROUP_NAME, which is what is
            ' returned.
            rowCount = SqlHelper.ExecuteNonQuery(sql, CONFIG.CONN_STRING_PASS)

            Dim book As CoreFoundation.eBOOK.BusinessLayer.CLS_Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim bookdata As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = book.GetBook(bookName)

            If bookdata IsNot Nothing AndAlso bookdata.Id > 0 Then
                ' The row is read back by name so the book receives the values as stored.
                sqlTmp = "select * from dbGroups where group_name='" & Replace(Clave, "'", "''") & "';"
                data.SetDataAdapter_(sqlTmp)
                data.DataAdapter.Fill(dt)
                CoreFoundation.eBook.ModFunciones.updateGroupsBook(dt, bookdata.HeaderTableName, bookdata.Id)
            End If

            Using Query As New SqlClient.SqlCommand("SELECT ID FROM dbGROUPS WHERE GROUP_NAME = @GROUP_NAME")
                Query.Parameters.AddWithValue("@GROUP_NAME", Clave)
                m_PERMISOS.SetPermGroup_(SqlHelper.ExecuteScalar(Query, CONFIG.CONN_STRING_PASS))
            End Using
            Return rowCount
        Catch ex As Exception
            MessageBox.Show("Error en CLS_GROUP.Update: " & ex.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Genera las instrucciones necesarias para remover un grupo de la base de datos
    ''' </summary>
    ''' <param name="Code">La clave del grupo a borrar</param>
    ''' <returns>El ID del grupo borrado de la tabla dbGROUPS</returns>
    Overrides Function Delete(ByVal Code As String) As Integer
        Dim sql As String
        Dim actualID As Integer

        sql = String.Format("DELETE FROM dbGroups OUTPUT DELETED.ID WHERE GROUP_NAME = '{0}'", Replace(Code, "'", "''"))
        actualID = SqlHelper.ExecuteScalar(sql, CONFIG.CONN_STRING_PASS)

        Return actualID
    End Function
    ''' <summary>
    ''' Regresa un objeto de tipo CLS_GROUP a través de su clave
    ''' </summary>
    ''' <param name="cCLAVE">La clave del grupo a buscar en la base de datos</param>
    ''' <returns>El objeto de tipo CLS_GROUP</returns>
    Shared Function GetGroupByCode(ByVal cCLAVE As String) As CLS_GROUP
        Dim sql As String
        sql = "SELECT * FROM dbGROUPS WHERE GROUP_NAME='" & Replace(cCLAVE, "'", "''") & "';"


        Return GetGroup_(sql)
    End Function
    ''' <summary>
    ''' Crea un objeto CLS_GROUP con la información contenida en la base de datos
    ''' </summary>
    ''' <param name="sql">La instrucción SQL necesaria para recuperar la información de la base de datos</param>
    ''' <returns>Un objeto de tipo CLS_GROUP</returns>
    Private Shared Function GetGroup_(ByVal sql As String) As CLS_GROUP
        Dim g As CLS_GROUP
        Dim dt As DataTable
        Dim row As DataRow
        g = New CLS_GROUP
        ' The function returns Nothing when no table comes back, no row matches, or the query
        ' throws.
        GetGroup_ = Nothing
        Try
            dt = SqlHelper.ExecuteDatatable(sql, CONFIG.CONN_STRING_PASS)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    row = dt.Rows(0)
                    g.ID = row("ID")
                    g.Clave = row("GROUP_NAME")
                    g.Descripcion = row("GROUP_DESCRIPTION")

                    ' Null columns get defaults: level 99, days 1 to 31, hours 00:00:00, and seven
                    ' blanks for DIAS, which means no weekday is allowed.
                    g.m_NIVEL = IIf(IsDBNull(row("NIVEL")), 99, row("NIVEL"))
                    g.m_DIAINI = IIf(IsDBNull(row("DIAINI")), 1, row("DIAINI"))
                    g.m_DIAFIN = IIf(IsDBNull(row("DIAFIN")), 31, row("DIAFIN"))
                    g.m_HORAINI = IIf(IsDBNull(row("HORAINI")), "00:00:00", row("HORAINI"))
                    g.m_HORAFIN = IIf(IsDBNull(row("HORAFIN")), "00:00:00", row("HORAFIN"))
                    g.m_DIAS = IIf(IsDBNull(row("DIAS")), "       ", row("DIAS"))
                    ' DIAS holds one character per weekday, Monday first, and any non-blank
                    ' character marks that day as allowed. For example, "X X X  " enables Monday,
                    ' Wednesday and Friday. If DIAS is shorter than seven characters, Mid returns
                    ' "" for the missing days, so they stay off.
                    g.m_LUNES = IIf(Trim(Mid(g.m_DIAS, 1, 1)) = "", False, True)
                    g.m_MARTES = IIf(Trim(Mid(g.m_DIAS, 2, 1)) = "", False, True)
                    g.m_MIERCOLES = IIf(Trim(Mid(g.m_DIAS, 3, 1)) = "", False, True)
                    g.m_JUEVES = IIf(Trim(Mid(g.m_DIAS, 4, 1)) = "", False, True)
                    g.m_VIERNES = IIf(Trim(Mid(g.m_DIAS, 5, 1)) = "", False, True)
                    g.m_SABADO = IIf(Trim(Mid(g.m_DIAS, 6, 1)) = "", False, True)
                    g.m_DOMINGO = IIf(Trim(Mid(g.m_DIAS, 7, 1)) = "", False, True)
                    Return g

                Else
                    Return Nothing
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error en CLS_GROUP.GetGroup_: " & ex.Message)
        Finally

        End Try
    End Function

    Public Sub UpdateAllGroupsToBook()
        Dim sqlTmp As String
        Dim dt As DataTable = New DataTable
        Dim data As CLS_DATA = New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)

        Try
            Dim book As CoreFoundation.eBOOK.BusinessLayer.CLS_Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim bookdata As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = book.GetBook(bookName)

            ' The whole table is sent in one call to refresh the book. Nothing happens if the book
            ' is not found.
            If bookdata IsNot Nothing AndAlso bookdata.Id > 0 Then
                sqlTmp = "select * from dbGroups;"
                data.SetDataAdapter_(sqlTmp)
                data.DataAdapter.Fill(dt)
                CoreFoundation.eBook.ModFunciones.updateGroupsBook(dt, bookdata.HeaderTableName, bookdata.Id)
            End If

        Catch ex As Exception
            MessageBox.Show("Error en UpdateAllGroupsToBook: " & ex.Message)
        End Try
    End Sub
End Class
End Namespace
