Imports LORVAVEX.EVRERA.BusinessLayer

Namespace ABCP.BusinessLayer

    Public Class CLS_Message
        Dim m_MessageDAL As DataLayer.CLS_Message
#Region "Constructores"

        Public Sub New()
            m_MessageDAL = New DataLayer.CLS_Message
        End Sub
#End Region

#Region "Properties"

        Public Property ConnectionString() As String
            Get
                Return m_MessageDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                m_MessageDAL.ConnectionString = value
            End Set
        End Property

#End Region

#Region "Methods"
        ''' <summary>
        ''' Regresa el número total de mensajes
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetNewMessageCount(ByVal UserId As Integer) As Integer
            Return m_MessageDAL.GetNewMessageCount(UserId)
        End Function

        ''' <summary>
        ''' Regresa la cantidad de banderas vigentes por mostrar
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetNewFlagsCount(ByVal UserId As Integer) As Integer
            Return m_MessageDAL.GetNewFlagsCount(UserId)
        End Function
        ''' <summary>
        ''' Obtener las banderas activas login del usuario
        ''' </summary>
        ''' <param name="UserId"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetNewFlags(ByVal UserId As Integer) As List(Of EntityObjects.CLS_MessageInfo)
            Return m_MessageDAL.GetNewFlags(UserId)
        End Function

        ''' <summary>
        ''' Obtiene una referencia de objeto de la Bandera con el Id especificado
        ''' </summary>
        ''' <param name="Id"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetMessage(ByVal Id As Integer) As EntityObjects.CLS_MessageInfo
            Return m_MessageDAL.GetMessage(Id)
        End Function

        ''' <summary>
        ''' Obtiene todos los mensajes del usuario especificado
        ''' </summary>
        ''' <param name="UserId"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAllMessageByUser(ByVal UserId As Integer) As DataTable
            Return m_MessageDAL.GetAllMessageByUser(UserId)
        End Function

        ''' <summary>
        ''' Obtener las banderas activas login del usuario
        ''' </summary>
        ''' <param name="UserId"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAllFlagsByUser(ByVal UserId As Integer) As DataTable
            Return m_MessageDAL.GetAllFlagsByUser(UserId)
        End Function

        ''' <summary>
        ''' Guarda un registro de avisos en base de datos
        ''' </summary>
        ''' <param name="MessageInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Save(ByVal MessageInfo As EntityObjects.CLS_MessageInfo) As Integer
            If MessageInfo IsNot Nothing Then
                If ConfigurationIsValid(MessageInfo) Then
                    If MessageInfo.Id = 0 Then
                        Dim LastId As Integer = m_MessageDAL.Insert(MessageInfo)
                        If LastId > 0 Then
                            If MessageInfo.NeedReadConfirmation Then
                                MessageInfo.Id = LastId
                                MessageInfo.IdConfirmationMessage = LastId
                                m_MessageDAL.Update(MessageInfo)
                            End If
                            Return LastId
                        Else

                        End If
                    Else
                        m_MessageDAL.Update(MessageInfo)
                        Return MessageInfo.Id
                    End If
                Else

                End If
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función")
            End If
        End Function

        ''' <summary>
        ''' Enviar un minetra.mail con la información de la bandera
        ''' </summary>
        ''' <param name="FlagInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SendNotificationEmail(ByVal FlagInfo As EntityObjects.CLS_MessageInfo, ByVal WelraviaConfigurationInfo As Welravia.EntityObjects.CLS_WelraviaConfigurationInfo) As Boolean
            If FlagInfo Is Nothing Then Throw New ArgumentNullException("No recibí un objeto con la información del aviso.")
            If WelraviaConfigurationInfo Is Nothing Then Throw New Exception("No se recibió la configuración del welravia que se desea utilizar.")

            If FlagInfo.DestinationId > 0 Then
                Dim UserBc As New BusinessLayer.CLS_User With {.ConnectionString = Me.ConnectionString}
                Dim DestinationUser As EntityObjects.CLS_UserInfo = UserBc.GetEntityObject(FlagInfo.DestinationId)
                If DestinationUser IsNot Nothing Then
                    If CLS_Email.IsValidEmailAddress(DestinationUser.Email) AndAlso DestinationUser.UseMail Then
                        Dim subject As String = FlagInfo.Asunto
                        Dim StrMessage As String = FlagInfo.Message
                        CLS_Email.SendNotificationEmail(WelraviaConfigurationInfo.SmtpServer,
                        WelraviaConfigurationInfo.SmtpPort,
                        WelraviaConfigurationInfo.SmtpLogin,
                        WelraviaConfigurationInfo.SmtpPass,
                        WelraviaConfigurationInfo.SmtpSSL,
                        WelraviaConfigurationInfo.SmtpLogin,
                        DestinationUser.Email,
                        FlagInfo.ScheduleCode,
                        subject,
                        StrMessage,
                        FlagInfo.InitialDate,
                        FlagInfo.FinalDate,
                        FlagInfo.Ubicacion
                        )
                        Return True
                    End If
                End If
            End If
        End Function

        ''' <summary>
        ''' Obtener una o mas bandera con las especificaciones dadas
        ''' </summary>
        ''' <param name="MessageInfo"></param>
        ''' <returns>Lista de objetos de banderas con las especificaciones dadas</returns>
        ''' <remarks></remarks>
        Public Function FindBy(ByVal MessageInfo As EntityObjects.CLS_MessageInfo) As List(Of EntityObjects.CLS_MessageInfo)
            Return m_MessageDAL.FindBy(MessageInfo)
        End Function

        ''' <summary>
        ''' Valida la integridad de los datos de la referencia del objeto recibido
        ''' </summary>
        ''' <param name="MessageInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ConfigurationIsValid(ByVal MessageInfo As EntityObjects.CLS_MessageInfo) As Boolean
            Try
                If MessageInfo IsNot Nothing Then
                    With MessageInfo
                        If .DestinationId <= 0 Then Throw New Exception("Debe especificar el destinatario del mensaje")
                        If .MessageType = EntityObjects.CLS_MessageInfo.eMessageType.Mail Then
                            If String.IsNullOrEmpty(.HTMLField) Then Throw New Exception("Debe especificar el cuerpo del mensaje.")
                            If String.IsNullOrEmpty(.Asunto) Then Throw New Exception("No se puede enviar mensaje sin asunto, debe especificar el asunto del mensaje.")
                        Else
                            If String.IsNullOrEmpty(.Message) Then Throw New Exception("Debe especificar el cuerpo del mensaje")
                        End If
                        If .SenderId <= 0 Then Throw New Exception("Debe especificar el id del usuario que envía este mensaje")
                        If String.IsNullOrEmpty(.SenderName) Then Throw New Exception("Debe especificar el nombre del usuario que envía este mensaje")

                        If .MessageType = EntityObjects.CLS_MessageInfo.eMessageType.Flag Then
                            If .InitialDate < New Date(1950, 1, 1) Then Throw New Exception("Debe especificar la fecha de inicio de la bandera.")
                            If .FinalDate < New Date(1950, 1, 1) Then Throw New Exception("Debe especificar la fecha final de la bandera.")
                            If .InitialDate > .FinalDate Then .FinalDate = .InitialDate.AddMinutes(30)
                        End If

                    End With
                    Return True
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim UserMessage As String = String.Format("CLS_Message.ConfigurationIsValid: {0}", ex.Message)
                Console.WriteLine(UserMessage)
                Throw New Exception(UserMessage)
            End Try
        End Function

        ''' <summary>
        ''' Elimina una alerta de mensaje
        ''' </summary>
        ''' <param name="MessageId">Id generado para la bandera</param>
        ''' <returns>Un valor Integer con el resultado de la operación,
        ''' cero = error, uno = éxito</returns>
        ''' <remarks></remarks>
        Public Function Delete(ByVal MessageId As Integer) As Integer
            Return m_MessageDAL.Delete(MessageId)
        End Function

        ''' <summary>
        ''' Obtiene una lista de objetos de banderas del usuario
        ''' </summary>
        ''' <param name="UserId">Id de usuario de la bandera</param>
        ''' <returns>Lista de objetos de banderas del usuario</returns>
        ''' <remarks></remarks>
        Public Function GetFlagsByUser(ByVal UserId As Integer) As List(Of EntityObjects.CLS_MessageInfo)
            Return m_MessageDAL.GetFlagsByUser(UserId)
        End Function

        ''' <summary>
        ''' Obtiene todos los correos enviados por un usuario
        ''' </summary>
        ''' <param name="SenderId"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAllSendedMessageByUser(ByVal SenderId As Integer) As DataTable
            Return m_MessageDAL.GetAllSendedMessageByUser(SenderId)
        End Function
        Public Function SetNotReaded(ByVal Id As Integer) As Integer
            Return m_MessageDAL.SetNotReaded(Id)
        End Function
        Public Sub DeleteAllMessage()
            m_MessageDAL.DeleteAllMessage()
        End Sub

        Public Function DeleteSendedMail(ByVal Id As Integer) As Integer
            Return m_MessageDAL.DeleteSendedMail(Id)
        End Function


        ''' <summary>
        ''' Enviar correos electronicos
        ''' </summary>
        ''' <param name="SmtpServer"></param>
        ''' <param name="SmtpPort"></param>
        ''' <param name="SmtpLogin"></param>
        ''' <param name="SmtpPass"></param>
        ''' <param name="StrFrom"></param>
        ''' <param name="DisplayNameFrom"></param>
        ''' <param name="StrTo"></param>
        ''' <param name="StrSubject"></param>
        ''' <param name="StrMessage"></param>
        ''' <param name="HighPriority"></param>
        ''' <param name="UseHTML"></param>
        ''' <param name="AttachFileList"></param>
        ''' <param name="EnableSSL"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SendByMail(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpLogin As String, ByVal SmtpPass As String, ByVal StrFrom As String, ByVal DisplayNameFrom As String, ByVal StrTo As List(Of String), ByVal StrSubject As String, ByVal StrMessage As String, ByVal HighPriority As Boolean, ByVal UseHTML As Boolean, ByVal AttachFileList As List(Of String), ByVal EnableSSL As Boolean) As Boolean
            Try
                CLS_Email.SendEmailMessage(SmtpServer, CInt(SmtpPort), SmtpLogin, SmtpPass, StrFrom, DisplayNameFrom, StrTo, StrSubject, StrMessage, HighPriority, UseHTML, AttachFileList, EnableSSL)
                Return True
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Function


#End Region

    End Class
End Namespace
