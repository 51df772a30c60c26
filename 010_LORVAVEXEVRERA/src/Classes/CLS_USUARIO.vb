Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
''' <summary>
''' A user of table dbTABPASS (users database). The password is kept in column PASET as
''' Funciones.Codifica_ writes it. A loaded user carries the permissions it holds in the running
''' system (CONFIG.CLAVE_SISTEMA) through itself, its position and its groups.
''' </summary>
<Serializable()> Public Class CLS_USUARIO
    Inherits CLS_ELEMENTO

    Protected m_INICIALES As String = ""
    Protected m_NOMBRE As String = ""
    Protected m_LOGIN As String = ""
    Protected m_PASS As String = ""
    Protected m_PUESTO As Integer
    Protected m_CODIGO As String = ""
    Protected m_IdJefe As Integer
    Protected m_UseEmail As Integer
    Protected m_GroupId As Integer
    Protected m_GroupCode As String = ""
    Protected m_PositionCode As String = ""

    ''' <summary>
    ''' Permission numbers of the eBOOK system that decide which documents a user sees.
    ''' </summary>
    Public Enum eOpciones
        Aprobar = 1
        Supervisar = 2
    End Enum

    Public Sub New()
    End Sub

#Region "Propiedades"
    Public Property Iniciales As String
        Get
            Return m_INICIALES
        End Get
        Set(value As String)
            m_INICIALES = value
        End Set
    End Property
    Public Property Nombre As String
        Get
            Return m_NOMBRE
        End Get
        Set(value As String)
            m_NOMBRE = value
        End Set
    End Property
    Public Property Login As String
        Get
            Return m_LOGIN
        End Get
        Set(value As String)
            m_LOGIN = value
        End Set
    End Property
    Public Property Password As String
        Get
            Return m_PASS
        End Get
        Set(value As String)
            m_PASS = value
        End Set
    End Property
    ''' <summary>
    ''' Id of the user's position (dbTABPUESS).
    ''' </summary>
    Public Property Puesto As Integer
        Get
            Return m_PUESTO
        End Get
        Set(value As Integer)
            m_PUESTO = value
        End Set
    End Property
    Public Property Codigo As String
        Get
            Return m_CODIGO
        End Get
        Set(value As String)
            m_CODIGO = value
        End Set
    End Property
    ''' <summary>
    ''' Id of the user's boss; 0 when there is none.
    ''' </summary>
    Public Property IdJefe As Integer
        Get
            Return m_IdJefe
        End Get
        Set(value As Integer)
            m_IdJefe = value
        End Set
    End Property
    Public Property UseEmail As Integer
        Get
            Return m_UseEmail
        End Get
        Set(value As Integer)
            m_UseEmail = value
        End Set
    End Property
    Public Property GroupId As Integer
        Get
            Return m_GroupId
        End Get
        Set(value As Integer)
            m_GroupId = value
        End Set
    End Property
    Public Property GroupCode As String
        Get
            Return m_GroupCode
        End Get
        Set(value As String)
            m_GroupCode = value
        End Set
    End Property
    Public Property PositionCode As String
        Get
            Return m_PositionCode
        End Get
        Set(value As String)
            m_PositionCode = value
        End Set
    End Property
    ''' <summary>
    ''' Ids of every group the user belongs to.
    ''' </summary>
    Public Property GroupsIds As New List(Of Integer)
    ''' <summary>The groups the user belongs to (GroupsIds).</summary>
    Public ReadOnly Property GroupsInfo As List(Of CLS_GROUP)
        Get
            Return GroupsIds.Select(Function(id) CLS_GROUP.GetGroupById_(id)).Where(Function(g) g IsNot Nothing).ToList()
        End Get
    End Property
    Public Property Existe As Boolean
    Public Property ADUserGUID As String
    Public Property IsSuperUser As Boolean
    ''' <summary>
    ''' Key of the session the user opened (dbTABCHECA).
    ''' </summary>
    Public Property IniSesion As String
#End Region

#Region "Lectura"
    Private Const SelectUser As String = "SELECT a.*, b.GROUP_ID, c.CVEPUESS, d.GROUP_NAME FROM dbTABPASS a " &
                                         "LEFT OUTER JOIN dbREL_GROUP_USER b ON a.ID = b.USER_ID " &
                                         "LEFT OUTER JOIN dbTABPUESS c ON a.PUESTO = c.ID " &
                                         "LEFT OUTER JOIN dbGROUPS d ON b.GROUP_ID = d.ID "

    ''' <summary>
    ''' True when a user with this login exists and its stored password decodes to the one given.
    ''' A user with no stored password (the system user of a new project) never signs in this way.
    ''' </summary>
    Public Shared Function ExistUsuario_(ByVal Login As String, ByVal Password As String) As Boolean
        Return ExistUsuario_(Login, Password, [GLOBAL].CONFIG.CONN_STRING_PASS)
    End Function
    Public Shared Function ExistUsuario_(ByVal Login As String, ByVal Password As String, ByVal PassConnectionString As String) As Boolean
        Dim pars As New Hashtable From {{"@Login", Login}}
        Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT PASET FROM dbTABPASS WHERE LOGIN = @Login AND PASET IS NOT NULL", pars, PassConnectionString, 30)
        For Each row As DataRow In dt.Rows
            If Funciones.Decodifica_(row("PASET").ToString.Trim) = Password Then Return True
        Next
        Return False
    End Function

    Public Shared Function GetUsuaurioByLogin_(ByVal Login As String) As CLS_USUARIO
        Return GetUsuario_(SelectUser & "WHERE a.LOGIN = @Value", Login)
    End Function
    Public Shared Function GetUsuaurioByIniciales_(ByVal Iniciales As String) As CLS_USUARIO
        Return GetUsuario_(SelectUser & "WHERE a.INICPW = @Value", Iniciales)
    End Function
    Public Shared Function GetUserById_(ByVal Id As Integer) As CLS_USUARIO
        Return GetUsuario_(SelectUser & "WHERE a.ID = @Value", Id)
    End Function
    Public Shared Function GetUserByName_(ByVal Nombre As String) As CLS_USUARIO
        Return GetUsuario_(SelectUser & "WHERE a.NOMBREPW = @Value", Nombre)
    End Function
    Public Shared Function GetUsuarioByActiveDirectoryGUID_(ByVal Guid As String) As CLS_USUARIO
        Return GetUsuario_(SelectUser & "WHERE a.ADUSERGUID = @Value", Guid)
    End Function
    ''' <summary>
    ''' The user with the lowest id, for tasks that need someone to run as.
    ''' </summary>
    Public Shared Function GetFirstUser() As CLS_USUARIO
        Dim first As Object = SqlHelper.ExecuteScalar("SELECT MIN(ID) FROM dbTABPASS", [GLOBAL].CONFIG.CONN_STRING_PASS)
        If first Is Nothing OrElse IsDBNull(first) Then Return Nothing
        Return GetUserById_(CInt(first))
    End Function

    Public Shared Function GetAllUsuario_() As DataTable
        Return GetAllUsuario_([GLOBAL].CONFIG.CONN_STRING_PASS)
    End Function
    Public Shared Function GetAllUsuario_(ByVal PassConnectionString As String) As DataTable
        Return SqlHelper.ExecuteDatatable("SELECT * FROM dbTABPASS ORDER BY INICPW", PassConnectionString)
    End Function

    ''' <summary>
    ''' Reads the first user of the query (its value bound to @Value), with its groups and permissions;
    ''' Nothing when no user matches.
    ''' </summary>
    Private Shared Function GetUsuario_(ByVal Sql As String, ByVal Value As Object) As CLS_USUARIO
        Dim pars As New Hashtable From {{"@Value", Value}}
        Dim dt As DataTable = SqlHelper.ExecuteDatatable(Sql, pars, [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        Dim user As CLS_USUARIO = GetEntityObject(dt.Rows(0))
        user.Existe = True
        For Each row As DataRow In dt.Rows
            If Not IsDBNull(row("GROUP_ID")) AndAlso Not user.GroupsIds.Contains(CInt(row("GROUP_ID"))) Then user.GroupsIds.Add(CInt(row("GROUP_ID")))
        Next
        Dim sistema As Integer = CLS_SISTEMA.GetSistemaId([GLOBAL].CONFIG.CLAVE_SISTEMA, [GLOBAL].CONFIG.CONN_STRING_PASS)
        If sistema > 0 Then user.m_PERMISOS = CLS_PERMISOS.GetAllPerms_(sistema, user.ID, user.Puesto, user.GroupId)
        Return user
    End Function

    ''' <summary>
    ''' A user from a row of dbTABPASS; the columns GROUP_ID, GROUP_NAME and CVEPUESS are read when
    ''' the row has them.
    ''' </summary>
    Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_USUARIO
        Dim user As New CLS_USUARIO
        With user
            .m_ID = CInt(Row("ID"))
            .m_INICIALES = Field(Row, "INICPW").ToString.Trim
            .m_NOMBRE = Field(Row, "NOMBREPW").ToString.Trim
            .m_LOGIN = Field(Row, "LOGIN").ToString.Trim
            .m_PASS = Funciones.Decodifica_(Field(Row, "PASET").ToString.Trim)
            .m_EMAIL = Field(Row, "EMAIL").ToString.Trim
            .m_CODIGO = Field(Row, "CODIGO").ToString.Trim
            .m_PUESTO = If(IsDBNull(Field(Row, "PUESTO")), 0, CInt(Field(Row, "PUESTO")))
            .m_IdJefe = If(IsDBNull(Field(Row, "IDJEFE")), 0, CInt(Field(Row, "IDJEFE")))
            .m_UseEmail = If(IsNumeric(Field(Row, "USAR_EMAIL")), CInt(Field(Row, "USAR_EMAIL")), 0)
            .ReadSchedule(Row)
            If Not IsDBNull(Field(Row, "GROUP_ID")) Then .m_GroupId = CInt(Field(Row, "GROUP_ID"))
            .m_GroupCode = Field(Row, "GROUP_NAME").ToString.Trim
            .m_PositionCode = Field(Row, "CVEPUESS").ToString.Trim
        End With
        Return user
    End Function

    ''' <summary>
    ''' Initials of the user and of everyone under them at any depth, quoted and separated by
    ''' commas for an SQL IN list: 'AB','CD'.
    ''' </summary>
    Public Function GetInicialesYSusSubordinados(ByVal Usuario As CLS_USUARIO) As String
        Return String.Join(",", Subordinados(Usuario).Select(Function(r) "'" & r("INICPW").ToString.Trim.Replace("'", "''") & "'"))
    End Function
    ''' <summary>
    ''' Logins of the user and of everyone under them, in the same form.
    ''' </summary>
    Public Function GetLoginYSusSubordinados(ByVal Usuario As CLS_USUARIO) As String
        Return String.Join(",", Subordinados(Usuario).Select(Function(r) "'" & r("LOGIN").ToString.Trim.Replace("'", "''") & "'"))
    End Function

    Private Shared Function Subordinados(ByVal Usuario As CLS_USUARIO) As List(Of DataRow)
        Dim all As DataTable = SqlHelper.ExecuteDatatable("SELECT ID, INICPW, LOGIN, IDJEFE FROM dbTABPASS", [GLOBAL].CONFIG.CONN_STRING_PASS)
        Dim result As New List(Of DataRow)
        Dim pending As New Queue(Of Integer)
        pending.Enqueue(Usuario.ID)
        Dim seen As New HashSet(Of Integer)
        While pending.Count > 0
            Dim id As Integer = pending.Dequeue
            If Not seen.Add(id) Then Continue While
            For Each row As DataRow In all.Rows
                If CInt(row("ID")) = id Then result.Add(row)
                If Not IsDBNull(row("IDJEFE")) AndAlso CInt(row("IDJEFE")) = id Then pending.Enqueue(CInt(row("ID")))
            Next
        End While
        Return result
    End Function
#End Region

#Region "Corporativo (dbMINETRA)"
    ''' <summary>
    ''' Reads a user from the corporate database with the given query, which joins the position
    ''' (CVEPUESS) to the user row.
    ''' </summary>
    Public Shared Function GetUsuarioDbMinetra_(ByVal Sql As String) As CLS_USUARIO
        Dim dt As DataTable = SqlHelper.ExecuteDatatable(Sql, [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        Return GetEntityObject(dt.Rows(0))
    End Function
    Public Shared Function GetAllUsuarioDbMinetra(ByVal ConnectionString As String) As DataTable
        Return SqlHelper.ExecuteDatatable("SELECT * FROM dbTABPASS", ConnectionString)
    End Function
#End Region

#Region "Escritura"
    Private Function Fields() As Hashtable
        Return New Hashtable From {{"@INICPW", m_INICIALES}, {"@NOMBREPW", m_NOMBRE}, {"@LOGIN", m_LOGIN},
                                   {"@PASET", Funciones.Codifica_(If(m_PASS, ""))}, {"@EMAIL", m_EMAIL}, {"@PUESTO", m_PUESTO},
                                   {"@NIVEL", m_NIVEL}, {"@DIAINI", m_DIAINI}, {"@DIAFIN", m_DIAFIN}, {"@DIAS", m_DIAS},
                                   {"@HORAINI", Format(m_HORAINI, "HH:mm:ss")}, {"@HORAFIN", Format(m_HORAFIN, "HH:mm:ss")},
                                   {"@CODIGO", m_CODIGO}, {"@IDJEFE", m_IdJefe}, {"@USAR_EMAIL", m_UseEmail}, {"@ID", m_ID},
                                   {"@GROUP_ID", m_GroupId}}
    End Function

    ''' <summary>
    ''' Adds the user, links it to its group and saves its permissions; returns the new id (0 when
    ''' nothing was inserted).
    ''' </summary>
    Public Overridable Function Insert() As Integer
        Dim id As Object = SqlHelper.ExecuteScalar(
            "INSERT INTO dbTABPASS (INICPW,NOMBREPW,LOGIN,PASET,EMAIL,PUESTO,NIVEL,DIAINI,DIAFIN,DIAS,HORAINI,HORAFIN,CODIGO,IDJEFE,USAR_EMAIL) " &
            "VALUES (@INICPW,@NOMBREPW,@LOGIN,@PASET,@EMAIL,@PUESTO,@NIVEL,@DIAINI,@DIAFIN,@DIAS,@HORAINI,@HORAFIN,@CODIGO,@IDJEFE,@USAR_EMAIL); " &
            "SELECT SCOPE_IDENTITY();", Fields(), [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        If id Is Nothing OrElse IsDBNull(id) Then Return 0
        m_ID = CInt(id)
        SaveGroup()
        m_PERMISOS.Save(m_ID)
        Return m_ID
    End Function

    ''' <summary>
    ''' Saves the user found by its initials, its group and its permissions; returns the number of
    ''' user rows changed.
    ''' </summary>
    Public Overridable Function Update() As Integer
        Dim rows As Integer = SqlHelper.ExecuteNonQuery(
            "UPDATE dbTABPASS SET NOMBREPW=@NOMBREPW, LOGIN=@LOGIN, PASET=@PASET, EMAIL=@EMAIL, PUESTO=@PUESTO, NIVEL=@NIVEL, " &
            "DIAINI=@DIAINI, DIAFIN=@DIAFIN, DIAS=@DIAS, HORAINI=@HORAINI, HORAFIN=@HORAFIN, CODIGO=@CODIGO, IDJEFE=@IDJEFE, " &
            "USAR_EMAIL=@USAR_EMAIL WHERE INICPW=@INICPW", Fields(), [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        If rows > 0 Then
            SaveGroup()
            m_PERMISOS.Save(m_ID)
        End If
        Return rows
    End Function

    ''' <summary>
    ''' Removes the user, its group links and its permissions; returns the number of user rows removed.
    ''' </summary>
    Public Overridable Function Delete() As Integer
        Dim rows As Integer = SqlHelper.ExecuteNonQuery("DELETE FROM dbREL_GROUP_USER WHERE USER_ID = @ID; DELETE FROM dbTABPASS WHERE ID = @ID;",
                                                        New Hashtable From {{"@ID", m_ID}}, [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        m_PERMISOS.DeleteByUser(m_ID)
        Return rows
    End Function

    Private Sub SaveGroup()
        If m_GroupId <= 0 Then Return
        Dim pars As Hashtable = Fields()
        pars.Add("@CREATE_USER", If([GLOBAL].gUsuario Is Nothing, 0, [GLOBAL].gUsuario.ID))
        SqlHelper.ExecuteNonQuery("DELETE FROM dbREL_GROUP_USER WHERE USER_ID = @ID; " &
                                  "INSERT INTO dbREL_GROUP_USER (GROUP_ID, USER_ID, STATUS, CREATE_DATE, CREATE_USER) VALUES (@GROUP_ID, @ID, 0, GETDATE(), @CREATE_USER);",
                                  pars, [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
    End Sub
#End Region

End Class
End Namespace
