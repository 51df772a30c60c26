' Makes sure the SINF system and its two permissions exist in the permission store, and reads the
' current user's permissions over that system. VerifySinfPermissions registers whatever is
' missing. GetUserPermissionsOverSinf returns Nothing until the system is registered, so the
' verify call is expected to run first. Both methods log failures to the console and rethrow them
' as a plain Exception with a prefixed message.
Imports LORVAVEX.MINETRA.CORE.Foundation.ABCP.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes

Namespace eBook.BusinessLayer.Sinf
Public Class CLS_PermissionBAL

    Public Sub New()

    End Sub

    Public Function VerifySinfPermissions() As Boolean
        Try
            Dim BAL As New LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer.CLS_System
            Dim eoSinf As LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_SystemInfo = BAL.GetEntityObject("SINF")
            Dim nIdSinf As Integer = 0
            ' A missing record and a non-positive Id both count as unregistered. In that case the
            ' id returned by Save decides whether the permissions are checked.
            If eoSinf Is Nothing OrElse eoSinf.Id <= 0 Then
                eoSinf = New LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_SystemInfo
                With eoSinf
                    .Code = "SINF"
                    .Description = "SINF"
                End With
                nIdSinf = BAL.Save(eoSinf)
            Else
                nIdSinf = eoSinf.Id
            End If

            If nIdSinf > 0 Then
                Dim P_BAL As New LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer.CLS_Permission
                Dim eoPermision As LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_PermissionInfo

                ' Each permission, numbered 0 and 1, is created only when the lookup finds none,
                ' so repeated calls do not add duplicates.
                eoPermision = P_BAL.GetEntityObject(eoSinf.Id, 0)
                If eoPermision Is Nothing Then
                    P_BAL.CreateSystemPermission(nIdSinf, 0, "Modificar Póliza", True)
                End If

                eoPermision = P_BAL.GetEntityObject(eoSinf.Id, 1)
                If eoPermision Is Nothing Then
                    P_BAL.CreateSystemPermission(nIdSinf, 1, "Borrar Grupo de Póliza", True)
                End If
            End If
            Return True
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PermisionBAL.VerifySinfPermissions: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    Public Function GetUserPermissionsOverSinf() As CLS_PERMISOS
        Try
            Dim BAL As New LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer.CLS_System
            Dim eoSinf As LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_SystemInfo = BAL.GetEntityObject("SINF")
            If eoSinf IsNot Nothing AndAlso eoSinf.Id > 0 Then
                ' Permissions are resolved for the user held in the EVRERA global, combining the
                ' user id, Puesto and GroupId.
                Return CLS_PERMISOS.GetAllPerms_(eoSinf.Id, LORVAVEX.EVRERA.[GLOBAL].gUsuario.ID, LORVAVEX.EVRERA.[GLOBAL].gUsuario.Puesto, LORVAVEX.EVRERA.[GLOBAL].gUsuario.GroupId)
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PermissionBAL.GetUserPermissionsOverSinf: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return Nothing
    End Function

End Class
End Namespace
