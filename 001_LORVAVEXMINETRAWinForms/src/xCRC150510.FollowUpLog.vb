' Keeps the client's internal id and logs a completed follow-up for that client as an e-mail
' activity, stamped with the current user and the trade name typed in the form.
Imports LORVAVEX.EVRERA.[GLOBAL]

Partial Public Class xCRC150510

    'Identificador interno de la entidad comercial
    Public Property ClientId() As Integer
        Get
            Return m_ClientId
        End Get
        Set(ByVal Value As Integer)
            m_ClientId = Value
        End Set
    End Property

    Private Sub RegistraSeguimiento(ByVal Tipo As String)

        '[Registro de Eventos]
        Dim r As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo
        ' Now is read once so the date, hour and minute below all come from the same instant.
        Dim daFecha As DateTime = Now()

        With r
            .ActivityTypeName = "E-mail"
            .AssignedUser = gUsuario.Login
            .Comment = Tipo
            .Help1 = NombreComercialTextEdit.Text
            .HelpId1 = Me.ClientId
            .HighPriority = "0"
            ' Seconds are dropped, so 14:37:52 becomes 14:37:00, matching StartHour 14 and
            ' StartMinute 37.
            .StartDate = New DateTime(daFecha.Year, daFecha.Month, daFecha.Day, daFecha.Hour, daFecha.Minute, 0)
            .StartHour = daFecha.Hour
            .StartMinute = daFecha.Minute
            .StatusId = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo.eStatus.Realizado
            .Supervisor = gUsuario.Login
        End With
        Try
            Dim oBL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleAppointment
            oBL.Save(r)
        Catch ex As Exception
            ' A failed save is only shown to the user, and the caller carries on.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
