Namespace ABCP.BusinessLayer

    Public Class CLS_Permission

#Region "Membros privados"
        Private PermissionDAL As DataLayer.CLS_Permission
#End Region

#Region "Construtor"
        Public Sub New()
            PermissionDAL = New DataLayer.CLS_Permission
        End Sub
#End Region


#Region "Propiedades"
        Public Property ConnectionString() As String
            Get
                Return PermissionDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                PermissionDAL.ConnectionString = value
            End Set
        End Property
#End Region


#Region "Métodos"
        ''' <summary>
        ''' Obtener un objeto con la información de la Base de Datos
        ''' </summary>
        ''' <param name="Id">Identificador del objeto</param>
        ''' <returns>Devuelve un objeto con la información de la Base de Datos</returns>
        ''' <remarks></remarks>
        Public Function GetEntityObject(ByVal Id As Integer) As EntityObjects.CLS_PermissionInfo
            Return PermissionDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Obtener un objeto con la información de la Base de Datos
        ''' </summary>
        ''' <param name="SystemId">Identificador del Sistema al que pertenece el permiso</param>
        ''' <param name="Index">Identificador del permiso, necesario para el sistema al que pertenece</param>
        ''' <returns>Devuelve un objeto con la información de la Base de Datos</returns>
        ''' <remarks></remarks>
        Public Function GetEntityObject(ByVal SystemId As Integer, ByVal Index As Integer) As EntityObjects.CLS_PermissionInfo
            Return PermissionDAL.GetEntityObject(SystemId, Index)
        End Function

        ''' <summary>
        ''' Guarda en Base de Datos un registro de Pérmisos
        ''' </summary>
        ''' <param name="PermissionInfo">Referencia del Objeto a guardar</param>
        ''' <returns>Devuelve un valor numérico para saber si se guardó correctametne el objeto
        ''' cero = error, mayor a cero = éxito</returns>
        ''' <remarks></remarks>
        Public Function Save(ByVal PermissionInfo As EntityObjects.CLS_PermissionInfo) As Integer
            Try
                If PermissionInfo IsNot Nothing Then
                    If PermissionInfo.Id = 0 Then
                        Return PermissionDAL.Insert(PermissionInfo)
                    Else
                        Return PermissionDAL.Update(PermissionInfo)
                    End If
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim UserMessage As String = String.Format("CLS_System.Save: {0}", ex.Message)
                Console.WriteLine(UserMessage)
                Throw New Exception(UserMessage)
            End Try
        End Function

        ''' <summary>
        ''' Ingresa un permiso dentro del sistema, con el número de permiso que se necesite
        ''' </summary>
        ''' <param name="SystemId"></param>
        ''' <param name="Index"></param>
        ''' <param name="Description"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateSystemPermission(ByVal SystemId As Integer, ByVal Index As Integer, ByVal Description As String, ByVal UserDefault As Boolean) As Integer
            Return PermissionDAL.CreateSystemPermission(SystemId, Index, Description, UserDefault)
        End Function
#End Region

    End Class
End Namespace
