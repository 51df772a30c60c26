Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

Namespace ABCP.BusinessLayer

    Public Class CLS_User

#Region "Membros privados"

        Private m_UserDAO As DataLayer.CLS_User
#End Region

#Region "Construtores"

        Public Sub New()
            m_UserDAO = New DataLayer.CLS_User
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            m_UserDAO = New DataLayer.CLS_User(ConnectionString)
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
        ''' Obtiene un objeto con la informacion de usuario que coincida con el nombre de usuario
        ''' </summary>
        ''' <param name="UserName">Nombre de usuario</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEntityObject(ByVal UserName As String) As EntityObjects.CLS_UserInfo
            Return m_UserDAO.GetEntityObject(UserName)
        End Function

        ''' <summary>
        ''' Obtiene un objeto con el idenrificador en base de datos
        ''' </summary>
        ''' <param name="Id"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEntityObject(ByVal Id As Integer) As EntityObjects.CLS_UserInfo
            Return m_UserDAO.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Guarda un objeto con la informacion de los usuarios
        ''' </summary>
        ''' <param name="UserInfo">Referencia de objeto de usuario</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Save(ByVal UserInfo As EntityObjects.CLS_UserInfo) As Integer
            If ConfigurationIsValid(UserInfo) Then
                If UserInfo.Id = 0 Then
                    Dim Result As Integer = 0
                    Result = m_UserDAO.Insert(UserInfo)
                    If UserInfo.MemberOf IsNot Nothing AndAlso UserInfo.MemberOf.Count > 0 Then
                        Dim GroupRelationshipDao As New DataLayer.CLS_RelGroupUser(Me.ConnectionString)
                        For Each Groups In UserInfo.MemberOf
                            Groups.UserId = Result
                            GroupRelationshipDao.Insert(Groups)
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
        Public Function ConfigurationIsValid(ByVal UserInfo As EntityObjects.CLS_UserInfo) As Boolean
            If UserInfo Is Nothing Then
                Throw New Exception("No he recibido una referencia de objeto UserInfo")
            Else
                If String.IsNullOrEmpty(UserInfo.Initials) Then Throw New Exception("Debe especificar las iniciales del usuario.")
                If String.IsNullOrEmpty(UserInfo.Login) Then Throw New Exception("Debe especificar el login del usuario")
            End If
            Return True
        End Function

        ''' <summary>
        ''' Regresa una lista simplificada de usuarios
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSimpleHelpTable() As DataTable
            Return m_UserDAO.GetSimpleHelpTable
        End Function

        ''' <summary>
        ''' Obtener la relación de grupos activos para el usuario
        ''' </summary>
        ''' <param name="UserId"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetGroupsForUser(ByVal UserId As Integer) As List(Of EntityObjects.CLS_RelGroupUserInfo)

            Dim CondtionObjGroup As New EntityObjects.CLS_RelGroupUserInfo With {.UserId = UserId, .Status = EntityObjects.CLS_RelGroupUserInfo.eStatus.Enabled}
            Dim GroupUserBc As New DataLayer.CLS_RelGroupUser(Me.ConnectionString)
            Return GroupUserBc.FindBy(CondtionObjGroup)

        End Function

        ''' <summary>
        '''  Crea una lista de usuarios que coincidan con las propiedades del objeto enviado
        ''' </summary>
        ''' <param name="UserInfo">Referencia del objeto donde se deben buscar los registros</param>
        ''' <returns>Lista de objetos de usuario con los cuales coinciden con lo buscado</returns>
        ''' <remarks> 
        ''' </remarks>
        Public Function FindBy(ByVal UserInfo As EntityObjects.CLS_UserInfo) As List(Of EntityObjects.CLS_UserInfo)
            Return m_UserDAO.FindBy(UserInfo)
        End Function

        ''' <summary>
        ''' Crea un usuario del sistema
        ''' </summary>
        ''' <param name="Name">Nombre completo del usuario</param>
        ''' <param name="Initials">Iniciales de usuario</param>
        ''' <param name="Email">Correo electrónico de usuario</param>
        ''' <param name="UserName">Login de windows del usuario</param>
        ''' <param name="Password">Password de windows de usuario</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateAdminUser(ByVal Name As String, ByVal Initials As String, ByVal Email As String, ByVal UserName As String, Password As String) As Integer
            Dim UserCnf As EntityObjects.CLS_UserInfo = GetUser(Initials)
            If UserCnf Is Nothing Then
                UserCnf = New EntityObjects.CLS_UserInfo
                With UserCnf
                    .ChiefId = 1
                    .Code = ""
                    .Days = "*******"
                    .Email = Email
                    .FinalDay = 31
                    .FinalHour = New Date(Now.Year, Now.Month, Now.Day, 23, 59, 59)
                    .InitialDay = 1
                    .InitialHour = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
                    .Initials = Initials
                    .Level = 1
                    .Login = UserName
                    .MemberOf = New List(Of EntityObjects.CLS_RelGroupUserInfo)
                    .MemberOf.Add(New EntityObjects.CLS_RelGroupUserInfo With {.CreateDate = Now, .CreateUser = 1, .GroupId = 1, .Status = EntityObjects.CLS_RelGroupUserInfo.eStatus.Enabled})
                    .Name = Name
                    .Password = Password
                    .PositionId = 1
                    .UseMail = True
                End With
            End If
            Dim UserId As Integer = 0
            UserId = Save(UserCnf)
            Return UserId
        End Function

        ''' <summary>
        ''' Regresa el usuario que coincida con las iniciales
        ''' </summary>
        ''' <param name="Initials"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUser(ByVal Initials As String) As EntityObjects.CLS_UserInfo
            Dim UserCnf As EntityObjects.CLS_UserInfo = Nothing
            Dim ListToFind As List(Of EntityObjects.CLS_UserInfo) = FindBy(New EntityObjects.CLS_UserInfo With {.Initials = Initials})
            If ListToFind IsNot Nothing AndAlso ListToFind.Count > 0 Then
                UserCnf = ListToFind.Item(0)
            Else

            End If
            Return UserCnf
        End Function


#End Region


    End Class

End Namespace
