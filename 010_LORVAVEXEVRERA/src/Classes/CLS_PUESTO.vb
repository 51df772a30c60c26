' Reads, adds, changes and removes job positions in the users database. Lookups go through
' GetPuesto_, which builds the object from the first matching row with GetEntityObject and then
' attaches the position's permissions for the running system. Insert and Update write the position
' row first and save permissions only after that succeeds. Delete removes the permission rows
' (dbROLPERMIT) before the position row.
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
''' <summary>
''' A job position (dbTABPUESS, key CVEPUESS). It carries the same access rules as a group.
''' </summary>
<Serializable()> Public Class CLS_PUESTO
    Inherits CLS_ELEMENTO

    Public Property Clave As String = ""
    Public Property Descripcion As String = ""

    Public Shared Function GetAllPuestos_() As DataTable
        Return GetAllPuestos([GLOBAL].CONFIG.CONN_STRING_PASS)
    End Function
    Public Shared Function GetAllPuestos(ByVal ConnectionString As String) As DataTable
        Return SqlHelper.ExecuteDatatable("SELECT * FROM dbTABPUESS ORDER BY CVEPUESS", ConnectionString)
    End Function

    Public Shared Function GetPuestoById_(ByVal Id As Integer) As CLS_PUESTO
        Return GetPuesto_("SELECT * FROM dbTABPUESS WHERE ID = @Value", Id)
    End Function
    Public Shared Function GetPuestoByClave_(ByVal Clave As String) As CLS_PUESTO
        Return GetPuesto_("SELECT * FROM dbTABPUESS WHERE CVEPUESS = @Value", Clave)
    End Function

    Private Shared Function GetPuesto_(ByVal Sql As String, ByVal Value As Object) As CLS_PUESTO
        Dim dt As DataTable = SqlHelper.ExecuteDatatable(Sql, New Hashtable From {{"@Value", Value}}, [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        ' No match gives Nothing, so callers must check before use; only the first row is read.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        Dim puesto As CLS_PUESTO = GetEntityObject(dt.Rows(0))
        ' GetSistemaId yields 0 when CONFIG.CLAVE_SISTEMA is blank or unknown, and the position is
        ' then returned without loading permissions.
        Dim sistema As Integer = CLS_SISTEMA.GetSistemaId([GLOBAL].CONFIG.CLAVE_SISTEMA, [GLOBAL].CONFIG.CONN_STRING_PASS)
        If sistema > 0 Then puesto.m_PERMISOS = CLS_PERMISOS.GetPermisosByPuestoAndSystem_(sistema, puesto.ID)
        Return puesto
    End Function

    Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_PUESTO
        Dim puesto As New CLS_PUESTO
        puesto.m_ID = CInt(Row("ID"))
        puesto.Clave = Field(Row, "CVEPUESS").ToString.Trim
        puesto.Descripcion = Field(Row, "DESPUESS").ToString.Trim
        puesto.ReadSchedule(Row)
        Return puesto
    End Function

    Private Function Fields() As Hashtable
        ' Times are sent as HH:mm:ss text, so 14:30 becomes "14:30:00"; @CVEPUESS is also the key
        ' that Update matches on.
        Return New Hashtable From {{"@CVEPUESS", Clave}, {"@DESPUESS", Descripcion}, {"@NIVEL", m_NIVEL},
                                   {"@DIAINI", m_DIAINI}, {"@DIAFIN", m_DIAFIN}, {"@DIAS", m_DIAS},
                                   {"@HORAINI", Format(m_HORAINI, "HH:mm:ss")}, {"@HORAFIN", Format(m_HORAFIN, "HH:mm:ss")}}
    End Function

    ''' <summary>
    ''' Adds the position and its permissions; returns the new id.
    ''' </summary>
    Public Overridable Function Insert() As Integer
        ' SCOPE_IDENTITY in the same batch returns the id of the row just inserted.
        Dim id As Object = SqlHelper.ExecuteScalar(
            "INSERT INTO dbTABPUESS (CVEPUESS,DESPUESS,NIVEL,DIAINI,DIAFIN,DIAS,HORAINI,HORAFIN) " &
            "VALUES (@CVEPUESS,@DESPUESS,@NIVEL,@DIAINI,@DIAFIN,@DIAS,@HORAINI,@HORAFIN); SELECT SCOPE_IDENTITY();",
            Fields(), [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        ' No id means no row was added, so 0 is returned and no permissions are written.
        If id Is Nothing OrElse IsDBNull(id) Then Return 0
        m_ID = CInt(id)
        ' Permissions are keyed on the new id, so they can be saved only after m_ID is set.
        m_PERMISOS.SetPermisosPuesto_(m_ID)
        Return m_ID
    End Function
    ''' <summary>
    ''' Saves the position found by its key and its permissions; returns the rows changed.
    ''' </summary>
    Public Overridable Function Update() As Integer
        ' The row is found by Clave (CVEPUESS), not by id, and the key itself is never changed
        ' here.
        Dim rows As Integer = SqlHelper.ExecuteNonQuery(
            "UPDATE dbTABPUESS SET DESPUESS=@DESPUESS, NIVEL=@NIVEL, DIAINI=@DIAINI, DIAFIN=@DIAFIN, DIAS=@DIAS, " &
            "HORAINI=@HORAINI, HORAFIN=@HORAFIN WHERE CVEPUESS=@CVEPUESS", Fields(), [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        ' Permissions are rewritten under m_ID only when a row matched, so m_ID must belong to the
        ' position named by Clave.
        If rows > 0 Then m_PERMISOS.SetPermisosPuesto_(m_ID)
        Return rows
    End Function
    ''' <summary>
    ''' Removes the position and its permissions; returns the number of position rows removed.
    ''' </summary>
    Public Overridable Function Delete() As Integer
        ' Permission rows go first, so no dbROLPERMIT row is left pointing at a removed position
        ' id.
        SqlHelper.ExecuteNonQuery("DELETE FROM dbROLPERMIT WHERE CVEPUES = @ID", New Hashtable From {{"@ID", m_ID}}, [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        Return SqlHelper.ExecuteNonQuery("DELETE FROM dbTABPUESS WHERE ID = @ID", New Hashtable From {{"@ID", m_ID}}, [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
    End Function

End Class
End Namespace
