Namespace ABCP.BusinessLayer

    Public Class CLS_ProjectPermit
        Private m_ProjectPermitDAL As DataLayer.CLS_ProjectPermit

#Region "Propiedades"
        Public Property ConnectionString As String
            Get
                Return m_ProjectPermitDAL.ConnectionString
            End Get
            Set(value As String)
                m_ProjectPermitDAL.ConnectionString = value
            End Set
        End Property
#End Region

#Region "Constructores"
        Public Sub New()
            m_ProjectPermitDAL = New DataLayer.CLS_ProjectPermit
        End Sub
#End Region

#Region "Métodos"

        ''' <summary>
        ''' Obtiene los permisos que tiene el usuario sobre los proyectos registrados
        ''' </summary>
        ''' <param name="Iniciales">Iniciales del usuario registrado</param>
        ''' <returns>Tabla con los permisos del usuario sobre cada proyecto</returns>
        Public Function GetProjectPermitions(ByVal Iniciales As String) As Hashtable
            Return m_ProjectPermitDAL.GetProjectPermitions(Iniciales)
        End Function

        ''' <summary>
        ''' Guardar la lista de proyectos a los que tiene acceso al usuario
        ''' </summary>
        ''' <param name="Iniciales">Iniciales del usuario</param>
        ''' <param name="ProjectPermitions">Coleccion de permisos del usuario por proyecto</param>
        ''' <returns></returns>
        Public Function SaveProjectPermitions(ByVal Iniciales As String, ByVal ProjectPermitions As Hashtable) As Boolean
            Return m_ProjectPermitDAL.SaveProjectPermitions(Iniciales, ProjectPermitions)
        End Function

        Public Function GetProjectPermitionsDbMinetra(ByVal Iniciales As String) As List(Of (String, Boolean, Integer))
            Return m_ProjectPermitDAL.GetProjectPermitionsDbMinetra(Iniciales)
        End Function

        ''' <summary>
        ''' Verifica si el usuario tiene permisos sobre el proyecto ingresado
        ''' </summary>
        ''' <param name="Iniciales">Las iniciales del usuario actual</param>
        ''' <param name="ProjectId">Llave del proyecto a verificar</param>
        ''' <returns></returns>
        Public Function UserHasPermitionToProject(ByVal Iniciales As String, ByVal ProjectId As Integer) As Boolean
            If Not String.IsNullOrEmpty(Iniciales) AndAlso ProjectId > 0 Then
                Dim UserPermitions As Hashtable = GetProjectPermitions(Iniciales)
                If UserPermitions IsNot Nothing AndAlso UserPermitions.Keys.Count > 0 Then

                    If Not UserPermitions.Item(ProjectId) Then Return False
                End If
            End If
            Return True
        End Function
#End Region


    End Class
End Namespace
