' Business-layer wrapper that forwards project permission lookups and the connection string to a
' DataLayer.CLS_ProjectPermitGroup it creates itself. Each query returns the data layer's
' Hashtable unchanged.
Namespace ABCP.BusinessLayer
    Public Class CLS_ProjectPermitGroup
#Region "Membros privados"
        ''' <summary>
        ''' Created in the constructor, so ConnectionString and both queries can use it right away.
        ''' </summary>
        Private Dal As DataLayer.CLS_ProjectPermitGroup
#End Region

#Region "Propiedades"
        Public Property ConnectionString() As String
            Get
                Return Dal.ConnectionString
            End Get
            Set(ByVal value As String)
                Dal.ConnectionString = value
            End Set
        End Property
#End Region

#Region "Construtor"
        Public Sub New()
            Dal = New DataLayer.CLS_ProjectPermitGroup
        End Sub
#End Region

#Region "Métodos públicos"
        ''' <summary>
        ''' Obtiene los permisos de proyectos del grupo especificado contra la base de datos minetra
        ''' </summary>
        ''' <param name="GroupCode"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetProjectPermissions(ByVal GroupCode As String) As Hashtable
            Return Dal.GetProjectPermissions(GroupCode)
        End Function

        ''' <summary>
        ''' Same pass-through as GetProjectPermissions, but keyed by project rather than by group
        ''' code.
        ''' </summary>
        Public Function GetPermissionsByProject(ByVal ProjectKey As String) As Hashtable
            Return Dal.GetPermissionsByProject(ProjectKey)
        End Function
#End Region


    End Class
End Namespace
