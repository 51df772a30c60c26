' Opens the activity schedule in two ways, reading the current user from the shared global user
' object in both. The parameterless overload runs an external executable that sits beside the
' application and waits for it to exit. The other overloads show a modal schedule form. The
' Integer and String overloads look up a configuration and pass it to the overload that takes a
' configuration object.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.WinForms.Schedule.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Namespace eBook
Public Class CLS_Schedule

#Region "Methods"

    Public Sub ExecuteSchedule()
        Dim path As String
        Dim LoadInterface As Boolean = True

        path = Application.StartupPath
        LoadInterface = True

        ' If the executable is missing, only a notice is shown and no log entry is written.
        If System.IO.File.Exists(Funciones.mod_path_(path) & "AgendaActividades.exe") Then
            Dim myProcessStartInfo As New ProcessStartInfo()
            Dim myProcess As New Process()
            Dim cls_bita As New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora

            'BITACORA: GLOBAL.gUsuario.ID, entrar al modulo
            cls_bita.PushBitacora([GLOBAL].gUsuario.ID, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.abrir, "Entra" & " Agenda de Actividades")

            myProcessStartInfo.FileName = Funciones.mod_path_(path) & "AgendaActividades.exe"
            myProcessStartInfo.WorkingDirectory = path
            ' The child process receives the user ID and then the login, separated by one space.
            myProcessStartInfo.Arguments = [GLOBAL].gUsuario.ID & " " & [GLOBAL].gUsuario.Login

            myProcess.StartInfo = myProcessStartInfo
            myProcess.Start()
            ' This call blocks the calling thread, so the host stays unresponsive until the
            ' schedule program closes.
            myProcess.WaitForExit()
            myProcess.Dispose()
        Else
            MessageBox.Show("No puedo ejecutar la agenda", "Aviso")
        End If
    End Sub

    Public Sub ExecuteSchedule(ByVal ScheduleConfigurationId As Integer)
        Dim ScheduleConfigBAL As New CLS_ScheduleConfigBAL
        Dim ScheduleConfigInfo As CLS_ScheduleConfigInfo = ScheduleConfigBAL.GetScheduleConfig(ScheduleConfigurationId)
        ExecuteSchedule(ScheduleConfigInfo)
    End Sub

    Public Sub ExecuteSchedule(ByVal ScheduleConfigurationCode As String)
        Dim ScheduleConfigBAL As New CLS_ScheduleConfigBAL
        Dim ScheduleConfigInfo As CLS_ScheduleConfigInfo = ScheduleConfigBAL.GetScheduleConfig(ScheduleConfigurationCode)
        ExecuteSchedule(ScheduleConfigInfo)
    End Sub

    Public Sub ExecuteSchedule(ByVal ScheduleConfigurationInfo As CLS_ScheduleConfigInfo)
        Dim ScheduleConfigInfoList As New List(Of CLS_ScheduleConfigInfo)
        ScheduleConfigInfoList.Add(ScheduleConfigurationInfo)
        ' The configuration is wrapped in a one-item list, unchecked even if the lookup returned
        ' Nothing, and Using disposes the form once the dialog returns.
        Using AgendaEvento As New xSCC130011 With {.ScheduleConfigurationList = ScheduleConfigInfoList, .UserId = [GLOBAL].gUsuario.ID}
            AgendaEvento.ShowDialog()
        End Using
    End Sub

#End Region

End Class
End Namespace
