Imports System.Reflection
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
''' <summary>
''' Import of a project's users, groups and positions into the corporate database (dbMINETRA,
''' CONFIG_CORP), where every row carries the licence it belongs to, and into the corporate web
''' service.
''' </summary>
Public Class CLS_DBMINETRA

    ''' <summary>
    ''' Records which corporate id (IdServer) and which local id (IdLocal) the project user got.
    ''' </summary>
    Public Shared Sub SaveRelationImport(ByVal Initials As String, ByVal UserId As Integer, ByVal IdServer As Integer, ByVal IdLocal As Integer,
                                         ByVal ProjectId As Integer, ByVal License As String)
        SqlHelper.ExecuteNonQuery("INSERT INTO dbRELATION_IMPORT (INICPW, USER_ID, ID_SERVER, ID_LOCAL, PROJECT_ID, LICENSE, CREATE_DATE) " &
                                  "VALUES (@Initials, @UserId, @IdServer, @IdLocal, @ProjectId, @License, GETDATE())",
                                  New Hashtable From {{"@Initials", Initials}, {"@UserId", UserId}, {"@IdServer", IdServer}, {"@IdLocal", IdLocal},
                                                      {"@ProjectId", ProjectId}, {"@License", License}},
                                  [GLOBAL].CONFIG_CORP.DbMinetraConnectionString, 30)
    End Sub

    ''' <summary>
    ''' Runs the insert on the corporate database and returns the id of the new row.
    ''' </summary>
    Friend Shared Function Insert(ByVal Sql As String, ByVal Pars As Hashtable) As Integer
        Dim id As Object = SqlHelper.ExecuteScalar(Sql & " SELECT SCOPE_IDENTITY();", Pars, [GLOBAL].CONFIG_CORP.DbMinetraConnectionString, 30)
        Return If(id Is Nothing OrElse IsDBNull(id), 0, CInt(id))
    End Function

    ''' <summary>
    ''' Copies the values of the entity into the same-named properties of the service's data object,
    ''' then calls the service method with the given arguments; returns its answer.
    ''' </summary>
    Friend Shared Function SendToService(ByVal Entity As Object, ByVal Info As Object, ByVal Service As Object, ByVal Method As String, ByVal Args As Object()) As Integer
        For Each target In Info.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance)
            Dim source = Entity.GetType().GetProperty(target.Name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If source IsNot Nothing AndAlso target.CanWrite AndAlso target.PropertyType.IsAssignableFrom(source.PropertyType) Then target.SetValue(Info, source.GetValue(Entity, Nothing), Nothing)
        Next
        Return CInt(Service.GetType().InvokeMember(Method, BindingFlags.InvokeMethod, Nothing, Service, Args))
    End Function

End Class

Partial Public Class CLS_GROUP
    ''' <summary>
    ''' Adds the group to the corporate database for the licence; returns its corporate id.
    ''' </summary>
    Public Function SaveInDbMinetra(ByVal ProjectId As Integer, ByVal License As String) As Integer
        Dim pars As Hashtable = Fields()
        pars.Add("@PROJECT_ID", ProjectId)
        pars.Add("@LICENSE", License)
        Return CLS_DBMINETRA.Insert("INSERT INTO dbGROUPS (GROUP_NAME,GROUP_DESCRIPTION,STATUS,NIVEL,DIAINI,DIAFIN,DIAS,HORAINI,HORAFIN,CREATE_DATE,CREATE_USER,PROJECT_ID,LICENSE) " &
                                    "VALUES (@GROUP_NAME,@GROUP_DESCRIPTION,0,@NIVEL,@DIAINI,@DIAFIN,@DIAS,@HORAINI,@HORAFIN,GETDATE(),@CREATE_USER,@PROJECT_ID,@LICENSE);", pars)
    End Function
    ''' <summary>
    ''' Sends the group to the corporate web service (SaveGroup).
    ''' </summary>
    Public Function SaveInDbMinetraWS(ByVal GroupInfo As Object, ByVal Service As Object, ByVal License As String) As Integer
        Return CLS_DBMINETRA.SendToService(Me, GroupInfo, Service, "SaveGroup", {GroupInfo, License})
    End Function
End Class

Partial Public Class CLS_PUESTO
    ''' <summary>
    ''' Adds the position to the corporate database for the licence; returns its corporate id.
    ''' </summary>
    Public Function SaveInDbMinetra(ByVal License As String) As Integer
        Dim pars As Hashtable = Fields()
        pars.Add("@LICENSE", License)
        Return CLS_DBMINETRA.Insert("INSERT INTO dbTABPUESS (CVEPUESS,DESPUESS,NIVEL,DIAINI,DIAFIN,DIAS,HORAINI,HORAFIN,LICENSE) " &
                                    "VALUES (@CVEPUESS,@DESPUESS,@NIVEL,@DIAINI,@DIAFIN,@DIAS,@HORAINI,@HORAFIN,@LICENSE);", pars)
    End Function
    ''' <summary>
    ''' Sends the position to the corporate web service (SavePuesto).
    ''' </summary>
    Public Function SaveInDbMinetraWS(ByVal PuestoInfo As Object, ByVal Service As Object, ByVal License As String) As Integer
        Return CLS_DBMINETRA.SendToService(Me, PuestoInfo, Service, "SavePuesto", {PuestoInfo, License})
    End Function
End Class

Partial Public Class CLS_USUARIO
    ''' <summary>
    ''' Adds the user, with its position key and its group link (from the project's relation row),
    ''' to the corporate database for the licence; returns the user's corporate id.
    ''' </summary>
    Public Function ImportToDbMinetra(ByVal Relation As DataRow, ByVal License As String) As Integer
        Dim pars As Hashtable = Fields()
        pars.Add("@CVEPUESS", m_PositionCode)
        pars.Add("@GROUP_NAME", m_GroupCode)
        pars.Add("@LICENSE", License)
        pars.Add("@CREATE_DATE", Relation("CREATE_DATE"))
        pars.Add("@CREATE_USER", Relation("CREATE_USER"))
        Return CLS_DBMINETRA.Insert(
            "INSERT INTO dbTABPASS (INICPW,NOMBREPW,LOGIN,PASET,EMAIL,PUESTO,CVEPUESS,NIVEL,DIAINI,DIAFIN,DIAS,HORAINI,HORAFIN,CODIGO,IDJEFE,USAR_EMAIL,LICENSE,FHA_ALTA) " &
            "VALUES (@INICPW,@NOMBREPW,@LOGIN,@PASET,@EMAIL,@PUESTO,@CVEPUESS,@NIVEL,@DIAINI,@DIAFIN,@DIAS,@HORAINI,@HORAFIN,@CODIGO,@IDJEFE,@USAR_EMAIL,@LICENSE,GETDATE()); " &
            "INSERT INTO dbREL_GROUP_USER (GROUP_NAME,INICPW,STATUS,CREATE_DATE,CREATE_USER,LICENSE) VALUES (@GROUP_NAME,@INICPW,0,@CREATE_DATE,@CREATE_USER,@LICENSE);", pars)
    End Function
    ''' <summary>
    ''' Sends the user with its group relation (GROUP_ID, CREATE_DATE, CREATE_USER) to the corporate
    ''' web service (SaveUser).
    ''' </summary>
    Public Function ImportToDbMinetraWS(ByVal Relation As String(), ByVal UserInfo As Object, ByVal Service As Object, ByVal License As String) As Integer
        Return CLS_DBMINETRA.SendToService(Me, UserInfo, Service, "SaveUser", {Relation, UserInfo, License})
    End Function
End Class
End Namespace
