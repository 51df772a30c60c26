Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
''' <summary>
''' The catalogue of systems (dbCONSIS99 in the users database): ID and key CVESIS99.
''' </summary>
Public Class CLS_SISTEMA

    Public Shared Function GetAllSistemas_() As DataTable
        Return SqlHelper.ExecuteDatatable("SELECT * FROM dbCONSIS99 ORDER BY CVESIS99", [GLOBAL].CONFIG.CONN_STRING_PASS)
    End Function

    ''' <summary>
    ''' Id of the system with this key; 0 when there is none.
    ''' </summary>
    Public Shared Function GetSistemaId(ByVal Clave As String) As Integer
        Return GetSistemaId(Clave, [GLOBAL].CONFIG.CONN_STRING_PASS)
    End Function
    Public Shared Function GetSistemaId(ByVal Clave As String, ByVal PassConnectionString As String) As Integer
        If String.IsNullOrWhiteSpace(Clave) Then Return 0
        Dim id As Object = SqlHelper.ExecuteScalar("SELECT ID FROM dbCONSIS99 WHERE CVESIS99 = @Clave", New Hashtable From {{"@Clave", Clave}}, PassConnectionString, 30)
        If id Is Nothing OrElse IsDBNull(id) Then Return 0
        Return CInt(id)
    End Function

    ''' <summary>
    ''' Key of the system with this id; "" when there is none.
    ''' </summary>
    Public Shared Function GetClaveSistema(ByVal Id As Integer) As String
        Dim clave As Object = SqlHelper.ExecuteScalar("SELECT CVESIS99 FROM dbCONSIS99 WHERE ID = @Id", New Hashtable From {{"@Id", Id}}, [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        If clave Is Nothing OrElse IsDBNull(clave) Then Return ""
        Return clave.ToString.Trim
    End Function

End Class
End Namespace
