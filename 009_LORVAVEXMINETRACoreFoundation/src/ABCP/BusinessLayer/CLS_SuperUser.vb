Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

Namespace ABCP.BusinessLayer

    Public Class CLS_SuperUser

#Region "Membros privados"

        Private m_UserDAO As DataLayer.CLS_SuperUser
#End Region

#Region "Construtores"

        Public Sub New()
            m_UserDAO = New DataLayer.CLS_SuperUser
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            m_UserDAO = New DataLayer.CLS_SuperUser(ConnectionString)
        End Sub

#End Region

#Region "Propriedades"

        Public Property ConnectionString() As String
            Get
                Return m_UserDAO.ConnectionString
            End Get
            Set(ByVal value As String)
                m_UserDAO.ConnectionString = value
            End Set
        End Property
#End Region

#Region "Métodos Públicos"

        ''' <summary>
        ''' Guarda un objeto con la informacion de los usuarios
        ''' </summary>
        ''' <param name="UserInfo">Referencia de objeto de usuario</param>
        ''' <param name="License">Licencia de instalacion del producto</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' </remarks>
        Public Function Save(ByVal UserInfo As EntityObjects.CLS_SuperUserInfo, ByVal License As String) As Integer
            If ConfigurationIsValid(UserInfo) Then
                If UserInfo.Id = 0 Then
                    Dim Result As Integer = 0
                    Result = m_UserDAO.Insert(UserInfo, License)
                    If UserInfo.MemberOf IsNot Nothing AndAlso UserInfo.MemberOf.Count > 0 Then
                        Dim GroupRelationshipDao As New DataLayer.CLS_RelGroupUser(Me.ConnectionString)
                        For Each Groups In UserInfo.MemberOf
                            Groups.UserId = Result
                            GroupRelationshipDao.Insert(Groups, License)
                        Next
                    End If
                    Return Result
                Else
                    Dim Result As Integer = m_UserDAO.Update(UserInfo)
                    Return UserInfo.Id
                End If
            Else
            End If
        End Function

        ''' <summary>
        ''' Valida los datos del usuario
        ''' </summary>
        ''' <param name="UserInfo">Referencia de opbjeto de usuario</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ConfigurationIsValid(ByVal UserInfo As EntityObjects.CLS_SuperUserInfo) As Boolean
            If UserInfo Is Nothing Then
                Throw New Exception("No he recibido una referencia de objeto UserInfo")
            Else
                If String.IsNullOrEmpty(UserInfo.Initials) Then Throw New Exception("Debe especificar las iniciales del usuario.")
                If String.IsNullOrEmpty(UserInfo.Login) Then Throw New Exception("Debe especificar el login del usuario")
            End If
            Return True
        End Function

        ''' <summary>
        ''' Crea un usuario del sistema
        ''' </summary>
        ''' <param name="Name">Nombre completo del usuario</param>
        ''' <param name="Initials">Iniciales de usuario</param>
        ''' <param name="Email">Correo electrónico de usuario</param>
        ''' <param name="Telefono">Telefono del usuario</param>
        ''' <param name="UserName">Login de windows del usuario</param>
        ''' <param name="Password">Password de windows de usuario</param>
        ''' <param name="License">Licencia guardada</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateSuperUser(ByVal Name As String, ByVal Initials As String, ByVal Email As String, ByVal Telefono As String, ByVal UserName As String, Password As String, ByVal License As String) As Integer
            Dim UserCnf As EntityObjects.CLS_SuperUserInfo = Nothing
            If UserCnf Is Nothing Then
                UserCnf = New EntityObjects.CLS_SuperUserInfo
                With UserCnf
                    .Id = 1
                    .ChiefId = 1
                    .Code = ""
                    .Days = "*******"
                    .Email = Email
                    .FinalDay = 31
                    .FinalHour = New Date(Now.Year, Now.Month, Now.Day, 23, 59, 0)
                    .InitialDay = 1
                    .InitialHour = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
                    .Initials = Initials
                    .Level = 1
                    .Login = UserName
                    .MemberOf = New List(Of EntityObjects.CLS_RelGroupUserInfo)
                    .MemberOf.Add(New EntityObjects.CLS_RelGroupUserInfo With {.CreateDate = Now, .CreateUser = 1, .ClaveGroup = "SIST", .Status = EntityObjects.CLS_RelGroupUserInfo.eStatus.Enabled})
                    .Name = Name
                    .Password = Password
                    .PositionId = 1
                    .Telefono = Telefono
                    .UseMail = True
                End With
            End If
            Dim UserId As Integer = 0
            UserId = Save(UserCnf, License)
            Return UserId
        End Function

        ''' <summary>
        ''' Regresa el usuario que coincida con las iniciales
        ''' </summary>
        ''' <param name="Initials"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUser(ByVal Initials As String) As EntityObjects.CLS_SuperUserInfo
            Dim UserCnf As EntityObjects.CLS_SuperUserInfo = Nothing
            Dim ListToFind As List(Of EntityObjects.CLS_SuperUserInfo) = FindBy(New EntityObjects.CLS_SuperUserInfo With {.Initials = Initials})
            If ListToFind IsNot Nothing AndAlso ListToFind.Count > 0 Then
                UserCnf = ListToFind.Item(0)
            Else

            End If
            Return UserCnf
        End Function

        ''' <summary>
        '''  Crea una lista de usuarios que coincidan con las propiedades del objeto enviado
        ''' </summary>
        ''' <param name="UserInfo">Referencia del objeto donde se deben buscar los registros</param>
        ''' <returns>Lista de objetos de usuario con los cuales coinciden con lo buscado</returns>
        ''' <remarks> 
        ''' </remarks>
        Public Function FindBy(ByVal UserInfo As EntityObjects.CLS_SuperUserInfo) As List(Of EntityObjects.CLS_SuperUserInfo)
            Return m_UserDAO.FindBy(UserInfo)
        End Function

#End Region



    End Class
End Namespace
