' Business rules for agenda appointments sit on top of one data-layer object that the constructor
' creates. Every property and query forwards to that object, so the connection string and schedule
' configuration live there, not here. Save validates an appointment and inserts it when its Id is
' zero. Otherwise it reloads the stored copy and either updates it or splits a reschedule into a
' canceled history row plus the updated record. NotifyActivity turns an appointment into an
' internal notification message, reusing an earlier message for the same activity and schedule
' code, and SendActivityByEmail mails an HTML summary to the assigned user. GetTemplateFieldStruct
' returns the fixed list of fields that describe this book's table.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA

Namespace eBook.BusinessLayer.InternalBooks
''' <summary>
'''  Purpose     : Representa la logica de negocio del Libro Interno Citas de la Agenda
''' </summary>
Public Class CLS_ScheduleAppointment
    Inherits CLS_InternalBook
    Implements IInternalBook
    '
    Public Const m_BookName As String = "Agenda_Sistema"
    ''' <summary>
    ''' Returned unchanged by BookDescription, just as the name constant above is returned by
    ''' BookName.
    ''' </summary>
    Public Const m_BookDescription As String = "Citas de la Agenda"
    '
    Public m_ScheduleAppointmentDAL As DataLayer.InternalBooks.CLS_ScheduleAppointment
    ''' <summary>
    ''' Version text exposed through the Version property.
    ''' </summary>
    Private Const m_Version As String = "3.6.6.9"
    '
    Public Const m_FixedTableName As Boolean = True
    
#Region "CONSTRUCTORES"
    ''' <summary>
    ''' Implements the interface member by returning the constant; Overloads keeps it distinct from
    ''' any same-named member of the base class.
    ''' </summary>
    Public Overloads ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return m_BookName
        End Get
    End Property

    Public Overloads ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property

    ''' <summary>
    ''' Nothing is stored in this class: reads and writes go straight to the data-layer object. The
    ''' property therefore works only after the constructor has created that object.
    ''' </summary>
    Public Overloads Property ConnectionString() As String
        Get
            Return m_ScheduleAppointmentDAL.ConnectionString
        End Get
        Set(ByVal Value As String)
            m_ScheduleAppointmentDAL.ConnectionString = Value
        End Set
    End Property

    ''' <summary>
    ''' Purpose     : Representa la información de configuración de la agenda
    ''' Elaboration Date     : 04/2007
    ''' </summary>
    Public Overloads Property ScheduleConfigInfo() As CLS_ScheduleConfigInfo
        Get
            ' Returns whatever the data layer currently holds. GetSimpleReport reads ViewName from
            ' this object and may save it before building the report.
            Return m_ScheduleAppointmentDAL.ScheduleConfigInfo
        End Get
        Set(ByVal value As CLS_ScheduleConfigInfo)
            m_ScheduleAppointmentDAL.ScheduleConfigInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Creating the data-layer object here is what makes ConnectionString, ScheduleConfigInfo and
    ''' every query method usable. None of them checks the field for Nothing.
    ''' </summary>
    Public Sub New()
        m_ScheduleAppointmentDAL = New DataLayer.InternalBooks.CLS_ScheduleAppointment()
    End Sub
#End Region

#Region "METODOS PENDIENTES"

    ''' <summary>
    ''' Plain pass-through. Save also uses it to load the stored version of a record before deciding
    ''' how to apply an edit.
    ''' </summary>
    Public Function GetEntityObject(ByVal Id As Int32) As CLS_ScheduleAppointmentInfo
        Return m_ScheduleAppointmentDAL.GetEntityObject(Id)
    End Function

    ''' <summary>
    ''' Purpose     : Guarda la información de una cita de la agenda especificado. Este metodo solo debe usarse cuando se edita la informacion de una actividad
    ''' </summary>
    Public Function Save(ByVal ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo) As Int32
        ' The stored copy of the record, loaded only for updates. In the reschedule branch it is
        ' reshaped and inserted as the canceled history row.
        Dim io_ScheduleAppointmentInfo_original As CLS_ScheduleAppointmentInfo
        Try
            ' A Nothing argument skips everything. The function then ends without a Return, so the
            ' caller gets 0.
            If Not ScheduleAppointmentInfo Is Nothing Then
                With ScheduleAppointmentInfo
                    ' ConfigurationIsValid either returns True or throws, so this test never
                    ' quietly skips the save. A failed check lands in the Catch below with both
                    ' prefixes, e.g. "CLS_ScheduleAppointment.Save:
                    ' CLS_ScheduleAppointment.ConfigurationIsValid: Debe especificar la hora de
                    ' inicio de la cita."
                    If ConfigurationIsValid(ScheduleAppointmentInfo) Then
                        If .Id = 0 Then
                            ' Id 0 marks a new appointment and takes the plain insert, with no
                            ' status rule or reschedule logic. The key the insert returns is
                            ' written back to the argument, so both the caller's object and the
                            ' return value carry it.
                            ScheduleAppointmentInfo.Id = m_ScheduleAppointmentDAL.Insert(ScheduleAppointmentInfo)
                        Else
                            ' Reloads the record as it is stored, so the status test and the date
                            ' and user comparison below see the saved values rather than the
                            ' edited ones.
                            io_ScheduleAppointmentInfo_original = GetEntityObject(.Id)
                            ' Only a stored status of Registered or Notice allows changes. The
                            ' incoming status does not decide this, so a record already saved as
                            ' Completed or Canceled cannot be reopened through Save.
                            Select Case io_ScheduleAppointmentInfo_original.StatusId
                                Case CLS_ScheduleAppointmentInfo.eStatus.Registered, CLS_ScheduleAppointmentInfo.eStatus.Notice
                                    ' These timestamps go onto the incoming object before either
                                    ' branch saves it, so both a plain update and a reschedule
                                    ' carry them.
                                    .ModificationDate = Now
                                    If .StatusId = CLS_ScheduleAppointmentInfo.eStatus.Completed Then
                                        ' A Completed status gets its end date here. In the
                                        ' reschedule branch this value is later replaced by the
                                        ' old start date.
                                        .EndDate = Now
                                    End If
                                    If .StatusId = CLS_ScheduleAppointmentInfo.eStatus.Canceled Then
                                        .CancelationDate = Now
                                    End If
                                    ' The dates are compared through their short-date text, so
                                    ' only the calendar day counts. Moving 10:00 to 15:30 on the
                                    ' same day for the same user is a plain update. Moving the
                                    ' appointment to another day, or assigning another user, takes
                                    ' the reschedule branch.
                                    If io_ScheduleAppointmentInfo_original.StartDate.ToShortDateString = .StartDate.ToShortDateString AndAlso io_ScheduleAppointmentInfo_original.AssignedUser = .AssignedUser Then
                                        'Tienen la misma fecha y Usuario responsable // Solo Modifiquemos la Actividad
                                        m_ScheduleAppointmentDAL.Update(ScheduleAppointmentInfo)
                                    Else
                                        '1) Cancelas la fecha anterior y pones la nueva fecha. El Estatus queda "Canceled"
                                        'Cambiamos un poco el contenido
                                        With io_ScheduleAppointmentInfo_original
                                            ' With a zero Id, the Insert below adds a new row
                                            ' rather than writing over the record being edited,
                                            ' whose Id stays on the incoming object.
                                            .Id = 0 'Eliminamos el Id del Original para insertar un nuevo registro
                                            .CancelationDate = Now 'La fecha en la que esta cancelando inmediatamente el original
                                            ' Adds a line to the old comment naming the new day.
                                            ' The date is converted to text and Mid keeps its
                                            ' first ten characters, so the wording depends on the
                                            ' current culture's date format.
                                            .Comment = String.Format("{0}{1}Actividad reprogramada para el día: {2}", .Comment, vbNewLine, Mid(ScheduleAppointmentInfo.StartDate.Date, 1, 10))
                                            .ModificationDate = Now 'Fecha de Modificación
                                            .ReprogDate = Now 'Fecha cuando fué reprogramada
                                            ' Whatever stored status it had, Registered or Notice,
                                            ' the history row is saved as Canceled.
                                            .StatusId = CLS_ScheduleAppointmentInfo.eStatus.Canceled 'Cancelar la actividad
                                        End With
                                        'Reprogramamos la Actividad (modificamos el registro).
                                        'Agregamos las corrimos de la fecha
                                        With ScheduleAppointmentInfo
                                            ' The edited record is stamped with the modification
                                            ' and reprogramming times; these match the history
                                            ' row's stamps only to within the time between the Now
                                            ' calls.
                                            .ModificationDate = Now
                                            .ReprogDate = Now 'La fecha en que fué reprogramada
                                            ' The edited record's end date becomes its old start
                                            ' date, so the stored row shows when it was moved away
                                            ' from.
                                            .EndDate = io_ScheduleAppointmentInfo_original.StartDate 'Termina cuando se reprogramó
                                            ' The estimated date follows the new start date.
                                            .EstimatedDate = .StartDate
                                        End With
                                        'Guardamos los dos movimientos, uno durante el proceso, Insertamos el movimiento original como Reprogramado y damos de alta el nuevo registro 
                                        m_ScheduleAppointmentDAL.Insert(io_ScheduleAppointmentInfo_original)
                                        ' The history row is inserted first from the old values.
                                        ' Then the edited record is updated under its existing Id,
                                        ' which is the value Save returns.
                                        m_ScheduleAppointmentDAL.Update(ScheduleAppointmentInfo)
                                    End If
                                Case Else
                                    ' Thrown inside the Try, so the caller sees it wrapped with
                                    ' the Save prefix.
                                    Throw New Exception("El estatus original de la actividad ya no permite realizar cambios sobre ella.")
                            End Select
                        End If
                    End If
                    ' For a new record this is the key assigned above; for an update it is the
                    ' unchanged Id.
                    Return .Id
                End With
            End If
        Catch ex As Exception
            ' Every error is logged to the console and rethrown as a plain Exception carrying only
            ' the prefixed message. The original exception type and its inner exception are not
            ' passed on.
            Dim io_errorString As String = String.Format("CLS_ScheduleAppointment.Save: {0}", ex.Message)
            Console.WriteLine(io_errorString)
            Throw New Exception(io_errorString)
        End Try
    End Function

    ''' <summary>
    ''' Purpose     : Guarda la información de una cita de la agenda especificado a través del formulario de agenda de actividades.
    ''' </summary>
    Public Function SaveAppointment(ByVal ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo) As Int32
        ' Unlike Save, this applies no validation, no status rule and no reschedule split. It
        ' calls the data layer's appointment-specific insert and update directly.
        Try
            If Not ScheduleAppointmentInfo Is Nothing Then
                With ScheduleAppointmentInfo
                    If .Id = 0 Then
                        ' The new key is written back to the argument and returned. A Nothing
                        ' argument falls through and returns 0.
                        ScheduleAppointmentInfo.Id = m_ScheduleAppointmentDAL.InsertAppointment(ScheduleAppointmentInfo)
                    Else
                        ' Updates keep the caller's Id, which is returned unchanged.
                        m_ScheduleAppointmentDAL.UpdateAppointment(ScheduleAppointmentInfo)
                    End If
                    Return .Id
                End With
            End If
        Catch ex As Exception
            ' Errors are logged and rethrown with a prefixed message, in the same way as Save.
            Dim io_errorString As String = String.Format("CLS_ScheduleAppointment.Save: {0}", ex.Message)
            Console.WriteLine(io_errorString)
            Throw New Exception(io_errorString)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the appointment's Notify flag is set and the user has a positive Id.
    ''' In every other case the function ends without a Return and yields False.
    ''' </summary>
    Public Function NotifyActivity(ByVal ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo, ByVal UserInfo As CLS_UserInfo, ByVal WelraviaCfg As CLS_WelraviaConfigurationInfo) As Boolean
        '' Creamos un mensaje para notificarle al usuario asignado
        'Verificamos si no existe un mensaje generado por la agenda, entonces lo creamos
        If ScheduleAppointmentInfo Is Nothing Then
            ' All three arguments are required even when Notify is off, so a missing argument
            ' fails before the flag is examined.
            Throw New Exception("No recibí la información de la actividad que desea notificar.")
        End If
        If UserInfo Is Nothing Then
            Throw New Exception("No ha especificado el usuario a quien se le desea notificar sobre la actividad.")
        End If
        If WelraviaCfg Is Nothing Then
            Throw New Exception("No ha especificado la configuración general para enviar el aviso de notificacion por correo.")
        End If
        With ScheduleAppointmentInfo
            If .Notify Then
                'Validamos el usuario al que se le debe de enviar la notificacion
                If Not UserInfo Is Nothing AndAlso UserInfo.Id > 0 Then
                    ' The message business object is used to search for, save and email the
                    ' notification.
                    Dim lo_Message As New ABCP.BusinessLayer.CLS_Message
                    Dim lo_MessageInfo As CLS_MessageInfo
                    Dim lo_MessageInfoColl As List(Of CLS_MessageInfo)
                    'Buscamos los mensajes enviados a este usuario, cuyo origen hubiese sido por la agenda de citas, y que solo
                    'le hubieramos enviado el mensaje de notificacion
                    lo_MessageInfo = New CLS_MessageInfo With {.ActivityId = ScheduleAppointmentInfo.Id, .ScheduleCode = ScheduleAppointmentInfo.ScheduleConfigCode}
                    lo_MessageInfoColl = lo_Message.FindBy(lo_MessageInfo)
                    ' When a match exists, the first one is reused and its fields are overwritten
                    ' below, so a repeated notification edits that message. With no match, the
                    ' search sample itself becomes the new message.
                    If Not lo_MessageInfoColl Is Nothing AndAlso lo_MessageInfoColl.Count > 0 Then
                        'Tomamos el primer registro
                        lo_MessageInfo = lo_MessageInfoColl(0)
                    End If
                    With lo_MessageInfo
                        ' The activity Id is set again because a reused message already has it,
                        ' while a fresh sample already has it too; either way the link to the
                        ' appointment is kept.
                        .ActivityId = ScheduleAppointmentInfo.Id 'Le asignamos el Id de la actividad
                        ' Subject and body are both the first 500 characters of the appointment
                        ' comment.
                        .Asunto = Mid(ScheduleAppointmentInfo.Comment, 1, 500)
                        .CreationDate = Now
                        ' The hour text follows the current culture's short-time format.
                        .CreationHour = ScheduleAppointmentInfo.StartDate.ToShortTimeString()
                        ' The message goes to the user passed in, not to the appointment's
                        ' assigned user field.
                        .DestinationId = UserInfo.Id
                        ' The message window runs from the start time to 30 minutes later, e.g. a
                        ' start at 09:00 gives 09:00 to 09:30.
                        .FinalDate = ScheduleAppointmentInfo.StartDate.AddMinutes(30)
                        .InitialDate = ScheduleAppointmentInfo.StartDate
                        .Message = Mid(ScheduleAppointmentInfo.Comment, 1, 500)
                        ' Every message built here is a Notification and starts as Recorded; the
                        ' status check further down may change it.
                        .MessageType = ABCP.EntityObjects.CLS_MessageInfo.eMessageType.Notification
                        .ScheduleCode = ScheduleAppointmentInfo.ScheduleConfigCode
                        .Status = ABCP.EntityObjects.CLS_MessageInfo.eStatus.Recorded
                        ' The sender comes from the global session user when one exists. Otherwise
                        ' the fixed Id 1 and the fixed sender name are used.
                        If Not gUsuario Is Nothing Then
                            .SenderId = gUsuario.ID
                            .SenderName = gUsuario.Nombre
                        Else
                            .SenderId = 1
                            .SenderName = "LORVAVEX"
                        End If
                        ' A canceled or completed appointment produces a message already marked
                        ' Read instead of Recorded.
                        If ScheduleAppointmentInfo.StatusId = CLS_ScheduleAppointmentInfo.eStatus.Canceled OrElse ScheduleAppointmentInfo.StatusId = CLS_ScheduleAppointmentInfo.eStatus.Completed Then
                            .Status = ABCP.EntityObjects.CLS_MessageInfo.eStatus.Read 'Leido
                        End If
                    End With
                    'Creando el mensaje
                    lo_Message.Save(lo_MessageInfo)
                    ' The email is sent only when, after saving, the message still has Id 0 and
                    ' status Recorded. A message marked Read above never triggers it. And
                    ' evaluates both sides.
                    If lo_MessageInfo.Id = 0 And lo_MessageInfo.Status = CLS_MessageInfo.eStatus.Recorded Then
                        lo_Message.SendNotificationEmail(lo_MessageInfo, WelraviaCfg)
                    End If
                    ' Reached whether or not an email went out.
                    Return True
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Purpose 	: Envia un correo electrónico al usuario seleccionado notificando una nueva actividad
    ''' </summary>
    Public Function SendActivityByEmail(ByVal ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo, ByVal AssignedUser As ABCP.EntityObjects.CLS_UserInfo, ByVal WelraviaCfg As CLS_WelraviaConfigurationInfo) As Boolean
        '
        If ScheduleAppointmentInfo Is Nothing Then
            ' Throws when the activity or the user is Nothing. No email is attempted unless the
            ' user has an address and UseMail set. It returns True once a message was sent.
            Throw New Exception("No recibí la información de la actividad a calendarizar.")
        End If
        If AssignedUser Is Nothing Then
            Throw New Exception("No ha especificado el usuario a quien desea enviarle el correo con la información de la actividad.")
        End If
        With ScheduleAppointmentInfo
            ' The mail is built only when the user has an address and has mail use enabled.
            ' Otherwise nothing is sent.
            If Not String.IsNullOrEmpty(AssignedUser.Email) AndAlso AssignedUser.UseMail Then
                Dim li_MessageBody As New StringBuilder
                ' The body is HTML. Each line ends with a br tag, and the labels are bold.
                li_MessageBody.AppendLine(String.Format("<b>Nueva actividad asignada:</b> {0}<br>", .ActivityTypeName))
                ' Date and time use the current culture's short formats.
                li_MessageBody.AppendLine(String.Format("<b>Fecha: </b>{0} - <b>Hora:</b> {1}<br>", .StartDate.ToShortDateString, .StartDate.ToShortTimeString))
                ' The company line appears only when HelpId1 is positive.
                If .HelpId1 > 0 Then
                    li_MessageBody.AppendLine(String.Format("<b>Empresa: </b> {0}<br>", .Help1))
                End If
                ' The whole comment goes into the body, with no length cut, unlike the
                ' 500-character cut in NotifyActivity.
                li_MessageBody.AppendLine(String.Format("<b>Comentario:</b> {0}<br>", .Comment))
                li_MessageBody.AppendLine("<br><br>")
                li_MessageBody.AppendLine("<b>Favor de verificar detalles en módulo Agenda de Actividades.</b>")
                '           
                Dim v_aDestinatario As String() = Split(AssignedUser.Email, " ")
                With WelraviaCfg
                    ' Sending needs both a server name and a password. If either is missing,
                    ' nothing is sent and the function returns False.
                    If Not String.IsNullOrEmpty(.SmtpServer) AndAlso Not String.IsNullOrEmpty(.SmtpPass) Then
                        ' SmtpLogin serves as both the login and the sender address. Without a
                        ' session user, the sender name is left empty.
                        CLS_Email.SendEmailMessage(.SmtpServer, .SmtpPort, .SmtpLogin, .SmtpPass, .SmtpLogin, If(gUsuario Is Nothing, String.Empty, gUsuario.Nombre), v_aDestinatario, "Nueva Actividad Asignada", li_MessageBody.ToString, False, True, Nothing, WelraviaCfg.SmtpSSL)
                        ' True means the send call returned without throwing.
                        Return True
                    End If
                End With
            End If
        End With
    End Function

    ''' <summary>
    ''' Purpose     : Checa si la configuracion hecha en la agenda es valida
    ''' </summary>
    Private Function ConfigurationIsValid(ByVal ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo) As Boolean
        Dim ls_errorMessage As String
        Try
            ' A Nothing argument is reported as valid.
            If Not ScheduleAppointmentInfo Is Nothing Then
                With ScheduleAppointmentInfo
                    ' The checks run in this order and the first failure throws. Zero is accepted
                    ' for the hour and the minutes; only negative values are rejected.
                    If .StartHour < 0 Then
                        Throw New Exception("Debe especificar la hora de inicio de la cita.")
                    ElseIf .StartMinute < 0 Then
                        Throw New Exception("Debe especificar los minutos de inicio de la cita.")
                    ElseIf String.IsNullOrEmpty(.ActivityTypeName) Then
                        Throw New Exception("Debe especificar el tipo de actividad de esta cita.")
                    ElseIf String.IsNullOrEmpty(.AssignedUser) Then
                        Throw New Exception("Debe especificar el usuario especificado.")
                    ' The status, likewise, only has to be non-negative.
                    ElseIf .StatusId < 0 Then
                        Throw New Exception("Debe especificar el estatus de la cita.")
                    End If
                End With
            End If
            ' The function never returns False: it returns True or throws.
            Return True
        Catch ex As Exception
            ' The message is prefixed, logged and rethrown. Save catches it and adds its own
            ' prefix on top.
            ls_errorMessage = String.Format("CLS_ScheduleAppointment.ConfigurationIsValid: {0}", ex.Message)
            Console.WriteLine(ls_errorMessage)
            Throw New Exception(ls_errorMessage)
        End Try
    End Function

    Public Function FindBy(ByVal ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo) As List(Of CLS_ScheduleAppointmentInfo)
        ' Plain pass-through to the data layer's search.
        Return m_ScheduleAppointmentDAL.FindBy(ScheduleAppointmentInfo)
    End Function

    ''' <summary>
    ''' Purpose     : Funcion publica que retorna un datatable con la informacion 
    '''               de las Citas de la agenda de un usuario en Especifico.
    ''' </summary>
    Public Function GetSimpleReport(ByVal PredefinedFilter As String) As DataTable
        Dim lo_ScheduleConfigDAL As CLS_ScheduleConfigBAL
        'Garantizamos que la Vista se encuentre creada antes de intentar cargar los datos
        If String.IsNullOrEmpty(ScheduleConfigInfo.ViewName) Then
            ' The configuration is saved only when its ViewName is null or empty. The object saved
            ' is the one held by the data layer, which then builds the report.
            lo_ScheduleConfigDAL = New CLS_ScheduleConfigBAL
            lo_ScheduleConfigDAL.Save(ScheduleConfigInfo)
        End If
        '
        Return m_ScheduleAppointmentDAL.GetSimpleReport(PredefinedFilter)
    End Function

    ''' <summary>
    ''' Purpose     : Hace una copia de los datos de la Cita de la agenda especificada
    ''' </summary>
    Public Function Copy(ByVal ScheduleAppointment As CLS_ScheduleAppointmentInfo) As CLS_ScheduleAppointmentInfo
        ' Stays Nothing when the argument is Nothing, so Nothing in gives Nothing out.
        Dim lo_ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo = Nothing
        Try
            If Not ScheduleAppointment Is Nothing Then
                ' The copy is made by the reflection helper from the argument's property values.
                lo_ScheduleAppointmentInfo = CLS_Reflection.CopyPropertyValues(ScheduleAppointment)
            End If
        Catch ex As Exception
            ' The message is prefixed, logged and rethrown.
            Dim ls_errorString As String = String.Format("CLS_ScheduleAppointment.Copy: {0}", ex.Message)
            Console.WriteLine(ls_errorString)
            Throw New Exception(ls_errorString)
        End Try
        Return lo_ScheduleAppointmentInfo
    End Function

    Public Function GetExpiredActivitiesNumber(ByVal ScheduleConfigInfo As CLS_ScheduleConfigInfo, ByVal UserLogin As String, ByVal ReferenceDate As Date) As Integer
        ' Pass-through. The configuration is passed explicitly here rather than read from the
        ' ScheduleConfigInfo property.
        Return m_ScheduleAppointmentDAL.GetExpiredActivitiesNumber(ScheduleConfigInfo, UserLogin, ReferenceDate)
    End Function

    ''' <summary>
    ''' Errors are not rethrown. They are logged and reported as -1, so callers must check the
    ''' return value instead of catching.
    ''' </summary>
    Public Function DeleteAppointment(Id As Int32) As Int64
        Try
            Return m_ScheduleAppointmentDAL.DeleteAppointment(Id)
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.DeleteAppointment: {0}", ex.Message))
            Return -1
        End Try
    End Function

    Public Function GetAppointments(ByVal UserLogin As String, ByVal SchedulesConfig As List(Of CLS_ScheduleConfigInfo)) As DataTable
        Try
            ' Pass-through to the data layer with the user login and the list of schedule
            ' configurations.
            Return m_ScheduleAppointmentDAL.GetAppointments(UserLogin, SchedulesConfig)
        Catch ex As Exception
            ' Errors are rethrown as a plain Exception whose message is prefixed with the method
            ' name.
            Throw New Exception(String.Format("GetAppointments: {0}", ex.Message))
        End Try
    End Function
#End Region

#Region "PROPIEDADES GENERALES"
    ''' <summary>
    ''' Implements the interface member by returning the version constant.
    ''' </summary>
    Public Overloads ReadOnly Property Version() As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    ''' <summary>
    ''' Implements the interface member by returning the fixed-table constant.
    ''' </summary>
    Public Overloads ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return m_FixedTableName
        End Get
    End Property

#End Region

#Region "METODOS HEREDADOS"
    ''' <summary>
    ''' Builds the description of this book's fields, one entry per field, always in the same order.
    ''' </summary>
    Public Overloads Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        '
        Dim lo_Template_Field_Collection As CLS_Template_Field_Collection = Nothing
        '
        Try
            ' The collection is filled locally and assigned to the result only after every field
            ' has been added.
            Dim lo_Template_Fields_Col As New CLS_Template_Field_Collection
            Dim lo_Temp_Field As CLS_Template_Fields

            ' Every field sits at X 5, with Y growing by 20 from 5 (5, 25, 45 and so on up to
            ' 905). The list order is therefore also the vertical order.
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Fecha Cambio"
                .FieldName = "FechaCambio"
                .FieldType = "FECHA"
                .isMandatory = True
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                ' TabIndex grows by 4 per field up to 132, then steps to 134, 136 and 140. The
                ' fields after Notify set no TabIndex.
                .TabIndex = 0
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "NoUsado1"
                .FieldName = "NoUsado1"
                .FieldType = "TEXTO"
                .isMandatory = True
                ' Text fields mostly take length 1000, while date and number fields take 0.
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 4
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Tipo Actividad"
                .FieldName = "TipoActividad"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 8
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Comentario"
                .FieldName = "Comentario"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 12
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Fecha Inicio"
                .FieldName = "FechaInicio"
                .FieldType = "FECHA"
                .isMandatory = True
                .Length = 0
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 16
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "NoUsado2"
                .FieldName = "NoUsado2"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 20
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Hora Inicio"
                .FieldName = "HoraInicio"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                ' Numeric fields receive letters in sequence, A for HoraInicio through R for
                ' Notify. The later numeric fields, PercentComplete and Type, leave the letter
                ' empty.
                .Letter = "A"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 24
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Minutos Inicio"
                .FieldName = "MinutosInicio"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "B"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 28
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "IdDet2"
                .FieldName = "IdDet2"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "C"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 32
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "Usuario Asignado"
                .FieldName = "UsuarioAsignado"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 36
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 205
                .Description = "Estatus"
                .FieldName = "Estatus"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "D"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 40
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 225
                .Description = "NoUsado3"
                .FieldName = "NoUsado3"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "E"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 44
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 245
                .Description = "NoUsado4"
                .FieldName = "NoUsado4"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "F"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 48
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 265
                .Description = "NoUsado5"
                .FieldName = "NoUsado5"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "G"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 52
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 285
                .Description = "NoUsado6"
                .FieldName = "NoUsado6"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "H"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 56
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 305
                .Description = "NoUsado7"
                .FieldName = "NoUsado7"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "I"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 60
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 325
                .Description = "NoUsado8"
                .FieldName = "NoUsado8"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "J"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 64
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 345
                .Description = "FechaReprog"
                .FieldName = "FechaReprog"
                .FieldType = "FECHA"
                .isMandatory = True
                .Length = 0
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 68
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 365
                .Description = "Fecha Estimada"
                .FieldName = "FechaEstimada"
                .FieldType = "FECHA"
                .isMandatory = True
                .Length = 0
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 72
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 385
                .Description = "Fecha Original"
                .FieldName = "FechaOriginal"
                .FieldType = "FECHA"
                .isMandatory = True
                .Length = 0
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 76
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 405
                .Description = "Fecha Terminación"
                .FieldName = "FechaTerminacion"
                .FieldType = "FECHA"
                .isMandatory = True
                .Length = 0
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 80
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 425
                .Description = "Fecha Cancelación"
                .FieldName = "FechaCancelacion"
                .FieldType = "FECHA"
                .isMandatory = True
                .Length = 0
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 84
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 445
                .Description = "Supervisor"
                .FieldName = "Supervisor"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 88
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 465
                .Description = "Ayuda1"
                .FieldName = "Ayuda1"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 92
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 485
                .Description = "Ayuda2"
                .FieldName = "Ayuda2"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 96
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 505
                .Description = "SubTipoAct"
                .FieldName = "SubTipoAct"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 100
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 525
                .Description = "NoseUsa1"
                .FieldName = "NoseUsa1"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "K"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 104
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 545
                .Description = "NoseUsa2"
                .FieldName = "NoseUsa2"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "L"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 108
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 565
                .Description = "NoseUsa3"
                .FieldName = "NoseUsa3"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "M"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 112
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 585
                .Description = "AltaPrioridad"
                .FieldName = "AltaPrioridad"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 116
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 605
                .Description = "NoseUsa5"
                .FieldName = "NoseUsa5"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "N"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 120
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 625
                .Description = "Id Ayuda 1"
                .FieldName = "IdHelp1"
                .FieldType = "NUMERO"
                ' The three IdHelp fields are optional, unlike every field before them, which are
                ' all mandatory.
                .isMandatory = False
                .Length = 0
                .Letter = "O"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 124
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 645
                .Description = "Id Ayuda 2"
                .FieldName = "IdHelp2"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 0
                .Letter = "P"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 128
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 665
                ' This is the only field given a default value and the only one of type CLAVE,
                ' with length 50.
                .DefaultValue = "iAgendaSistema"
                .Description = "Clave de Configuracion"
                .FieldName = "ScheduleConfigCode"
                .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 132
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 685
                .Description = "Ayuda3"
                .FieldName = "Ayuda3"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 134
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 705
                .Description = "Id Ayuda 3"
                .FieldName = "IdHelp3"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 0
                .Letter = "Q"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 136
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 725
                .Description = "Notificar"
                .FieldName = "Notify"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 0
                .Letter = "R"
                ' Notify is the first field that is not read-only. Of the fields after it, Meta,
                ' Supervisor2, AsignadoPor and Enterado stay read-only, while AllDay, Location,
                ' PercentComplete, ReminderInfo and Type are editable.
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 140
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '   MEtas
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 745
                .Description = "Meta"
                .FieldName = "Meta"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '   Supervisor2
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 765
                .Description = "Supervisor2"
                .FieldName = "Supervisor2"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '   Usuario Asigado Por
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 785
                .Description = "AsignadoPor"
                .FieldName = "AsignadoPor"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 1000
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            '   Usuario Enterado
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 805
                .Description = "Enterado"
                .FieldName = "Enterado"
                .FieldType = "TEXTO"
                .isMandatory = True
                ' Enterado is a mandatory text field one character long.
                .Length = 1
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            ' Marcas All Day
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 825
                .Description = "AllDay"
                .FieldName = "AllDay"
                ' AllDay uses the SINO type with length 1 and is optional.
                .FieldType = "SINO"
                .isMandatory = False
                .Length = 1
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            ' Location
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 845
                .Description = "Location"
                .FieldName = "Location"
                .FieldType = "TEXTO"
                .isMandatory = False
                ' Location and ReminderInfo are the only text fields limited to 200 characters.
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            ' PercentComplete
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 865
                .Description = "PercentComplete"
                .FieldName = "PercentComplete"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 0
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            ' ReminderInfo
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 885
                .Description = "ReminderInfo"
                .FieldName = "ReminderInfo"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            ' Type
            lo_Temp_Field = New CLS_Template_Fields
            With lo_Temp_Field
                .Coord_X = 5
                .Coord_Y = 905
                .Description = "Type"
                .FieldName = "Type"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 0
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
            End With
            lo_Template_Fields_Col.Add(lo_Temp_Field)
            ' Assigned only here, so a failure part-way through never hands back a partial list.
            lo_Template_Field_Collection = lo_Template_Fields_Col
        Catch ex As Exception
            ' The error is logged to the console and the same exception object is thrown again.
            Console.WriteLine("CLS_SCHEDULE.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
        ' Always the full collection, because any failure has already thrown.
        Return lo_Template_Field_Collection
    End Function

#End Region

End Class
End Namespace
