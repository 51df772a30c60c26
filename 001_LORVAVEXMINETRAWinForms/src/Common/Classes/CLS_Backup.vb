Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace Common.Classes

''' <summary>
''' Backs up and restores the project databases through CLS_Project. Failures are shown in a message
''' box and also written to the Application event log under the source "Welravia".
''' </summary>
Public Class CLS_Backup


#Region "Attributes"

#End Region

#Region "Constructors"

    Public Sub New()

    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' Ejecuta el bakcup del proyecto
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Function ExecuteBackUp() As Boolean

        Try
            ' Se pregunta y hace el Respaldo del la Base de Datos
            Dim MINETRA_SERVER As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.Server
            Dim MINETRA_USERNAME As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.Username
            Dim MINETRA_PASSWORD As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.Password
            Dim DB_PASSWORD As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.DbPass
            Dim DB_WELRAVIA As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.DbWelravia
            Dim DB_MINETRA As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.DbSystem
            Dim oClsProj As New CLS_Project
            ' The argument order here is server, username, password, system database, database
            ' password, Welravia database, which differs from the declaration order above.
            ' BackupProject takes them in the same order. When the check fails, the method ends
            ' without any message.
            If oClsProj.BackupCanBeDone(MINETRA_SERVER, _
                                      MINETRA_USERNAME, _
                                      MINETRA_PASSWORD, _
                                      DB_MINETRA, _
                                      DB_PASSWORD, _
                                      DB_WELRAVIA) Then

                ' This overload always asks before backing up.
                If MessageBox.Show("¿Desea ejecutar el respaldo de las bases de datos de este proyecto?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    oClsProj.BackupProject(MINETRA_SERVER, _
                                           MINETRA_USERNAME, _
                                           MINETRA_PASSWORD, _
                                           DB_MINETRA, _
                                           DB_PASSWORD, _
                                           DB_WELRAVIA)
                    ' Reached only if BackupProject returned without throwing, so the success
                    ' message is never shown after a failed backup. The folder named is on the
                    ' database server, not on this machine.
                    Dim bs As New CLS_ClientConfiguration
                    Dim clientConfig As CLS_WelraviaConfigurationInfo = bs.GetConfig()
                    MessageBox.Show(String.Format("Proyecto respaldado correctamente. Verifique en la carpeta {0} en el servidor de Base de Datos.", clientConfig.BackupDirectory), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                End If

            End If

        Catch ex As Exception
            ' Exceptions from BackupCanBeDone, BackupProject and GetConfig all end here and are
            ' not propagated.
            Dim errMsg As String = String.Format("BackupToolStripButton_Click: {0}", ex.Message)
            CLS_EventLog.WriteToEventLog(errMsg, "Welravia", EventLogEntryType.Error, "Application")
            MessageBox.Show(errMsg)
        End Try

    End Function
    ''' <summary>
    ''' Backup para el servicio de windows de Welravia
    ''' </summary>
    ''' <param name="Ask"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ExecuteBackUp(ByVal Ask As Boolean) As Boolean

        Try
            ' Se pregunta y hace el Respaldo del la Base de Datos
            Dim MINETRA_SERVER As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.Server
            Dim MINETRA_USERNAME As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.Username
            Dim MINETRA_PASSWORD As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.Password
            Dim DB_PASSWORD As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.DbPass
            Dim DB_WELRAVIA As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.DbWelravia
            Dim DB_MINETRA As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.DbSystem
            Dim oClsProj As New CLS_Project


            If oClsProj.BackupCanBeDone(MINETRA_SERVER, _
                                      MINETRA_USERNAME, _
                                      MINETRA_PASSWORD, _
                                      DB_MINETRA, _
                                      DB_PASSWORD, _
                                      DB_WELRAVIA) Then

                ' When Ask is False, no dialog comes before the backup, and success is recorded in
                ' the event log instead of a message box. A failure still reaches the catch block
                ' below, which shows a message box.
                If Ask Then
                    If MessageBox.Show("¿Desea ejecutar el respaldo de las bases de datos de este proyecto?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        oClsProj.BackupProject(MINETRA_SERVER, _
                                                   MINETRA_USERNAME, _
                                                   MINETRA_PASSWORD, _
                                                   DB_MINETRA, _
                                                   DB_PASSWORD, _
                                                   DB_WELRAVIA)
                        Dim bs As New CLS_ClientConfiguration
                        Dim clientConfig As CLS_WelraviaConfigurationInfo = bs.GetConfig()
                        MessageBox.Show(String.Format("Proyecto respaldado correctamente. Verifique en la carpeta {0} en el servidor de Base de Datos.", clientConfig.BackupDirectory), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return True
                    End If
                Else
                    oClsProj.BackupProject(MINETRA_SERVER, _
                                               MINETRA_USERNAME, _
                                               MINETRA_PASSWORD, _
                                               DB_MINETRA, _
                                               DB_PASSWORD, _
                                               DB_WELRAVIA)
                    CLS_EventLog.WriteToEventLog("Respaldo Minetra : " & DB_MINETRA & ", " & DB_PASSWORD & ", " & DB_WELRAVIA, "Welravia", EventLogEntryType.Information, "Application")
                    Return True

                End If

            End If

        Catch ex As Exception
            Dim errMsg As String = String.Format("BackupToolStripButton_Click: {0}", ex.Message)
            CLS_EventLog.WriteToEventLog(errMsg, "Welravia", EventLogEntryType.Error, "Application")
            MessageBox.Show(errMsg)
        End Try

    End Function

    ''' <summary>
    ''' Ejecuta el Restore de las Bases de Datos
    ''' </summary>
    ''' <param name="nombreBase">Nombre de la Base a ser restaurada</param>
    ''' <param name="archivoBAK">Ruta del archivo de backup</param>
    ''' <returns></returns>
    Public Function ExecuteRestore(ByVal nombreBase As String, ByVal archivoBAK As String, ByVal directRestauro As String) As Boolean

        Try

            Dim cls_proyecto As New LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
            cls_proyecto.RestoreBDD_SQL(nombreBase, archivoBAK, directRestauro)
            ' True only when RestoreBDD_SQL completes without throwing. After a caught exception
            ' the function falls through and returns the default False.
            Return True
        Catch ex As Exception
            Dim errMsg As String = String.Format("RestoreToolStripButton_Click: {0}", ex.Message)
            CLS_EventLog.WriteToEventLog(errMsg, "Welravia", EventLogEntryType.Error, "Application")
            MessageBox.Show(errMsg)
        End Try

    End Function
#End Region

End Class
End Namespace
