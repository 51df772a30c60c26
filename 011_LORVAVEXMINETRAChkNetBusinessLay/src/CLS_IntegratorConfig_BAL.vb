Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Namespace Global.LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Business layer of the integrator configuration (CLS_IntegratorConfig_Info). Holds what the
    ''' project verification and creation (CLS_Project) call.
    ''' </summary>
    Public Class CLS_IntegratorConfig_BAL

        ''' <summary>
        ''' Registers the INTEGRADOR system if it is missing, then creates its permissions, one for
        ''' each member of CLS_IntegratorConfig_Info.Permissions.ePermissions with its number and
        ''' description, on every call.
        ''' </summary>
        Public Function VerifyIntegratorPermits() As Boolean
            Try
                Dim _SystemBAL As New ABCP.BusinessLayer.CLS_System
                Dim ModulePermis As ABCP.EntityObjects.CLS_SystemInfo = _SystemBAL.GetEntityObject(CLS_IntegratorConfig_Info.Permissions.SystemCode)
                Dim iSystemId As Integer = 0

                If ModulePermis Is Nothing OrElse ModulePermis.Id <= 0 Then
                    ModulePermis = New ABCP.EntityObjects.CLS_SystemInfo
                    With ModulePermis
                        .Code = CLS_IntegratorConfig_Info.Permissions.SystemCode
                        .Description = CLS_IntegratorConfig_Info.Permissions.SystemName
                    End With
                    iSystemId = _SystemBAL.Save(ModulePermis)
                Else
                    iSystemId = ModulePermis.Id
                End If

                If iSystemId > 0 Then
                    Dim _Permission As New ABCP.BusinessLayer.CLS_Permission
                    Dim PermissionsType As Type = GetType(CLS_IntegratorConfig_Info.Permissions.ePermissions)
                    For Each Permission As CLS_IntegratorConfig_Info.Permissions.ePermissions In [Enum].GetValues(PermissionsType)
                        Dim Description As DescriptionAttribute = CType(Attribute.GetCustomAttribute(PermissionsType.GetField(Permission.ToString), GetType(DescriptionAttribute)), DescriptionAttribute)
                        _Permission.CreateSystemPermission(iSystemId, CInt(Permission), Description.Description, True)
                    Next
                    Return True
                End If
                Return False
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_IntegratorConfig_BAL.VerifyIntegratorPermits: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

    End Class

End Namespace
