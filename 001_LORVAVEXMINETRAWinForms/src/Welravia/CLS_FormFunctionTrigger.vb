' Opens the application's general screens from the main window. Each Perform method either shows
' one dialog modally or launches a companion executable from the startup folder, and reports
' success as True. The main form is held as a late-bound Object, set through the constructor or
' the property. Some methods call back into it after their dialog, to reload its image, rebuild
' its menu configuration, switch projects or close it, and every such call is skipped when no main
' form was given. Every function except PerformScheduleForm catches any exception, shows its
' message with the method name, then ends without a Return, which in Visual Basic yields False.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia
Imports System.IO
Imports System.Windows.Forms
Imports xBook.NET
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.WinForms.Chk_Net
Imports System.Diagnostics
Namespace Welravia
''' <summary>
''' Clase que se encarga de mostrar las pantallas generales de la 
''' aplicación
''' </summary>
''' <history>
'''     <date>05/10/2014</date>
''' </history>
Public Class CLS_FormFunctionTrigger
    ''' <summary>
    ''' Main window reference, typed Object so that members such as LoadImageFromConfig,
    ''' SetConfiguracionMenu, ExecuteProjectSwitchForm and Close are bound at run time; a member it
    ''' lacks raises an exception that the calling method's Catch turns into a message box.
    ''' </summary>
    Private m_WelraviaMainForm As Object
    Public Property WelraviaMainForm As Object
        Set(value As Object)
            m_WelraviaMainForm = value
        End Set
        Get
            Return m_WelraviaMainForm
        End Get
    End Property

    ''' <summary>
    ''' Parameterless construction leaves WelraviaMainForm as Nothing, so every main-form callback
    ''' is skipped until the property is set.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(WelraviaForm As Object)
        Me.WelraviaMainForm = WelraviaForm
    End Sub
    ''' <summary>Realiza la funcion del backup de proyecto</summary>
    ''' <history>
    '''     <date>05/10/2014</date>
    ''' </history>
    Public Function PerformBackupProject() As Boolean
        Try

            ' Using disposes the backup dialog once ShowDialog returns; the result is True
            ' whichever button closed it.
            Using Form As New xESP130011
                Form.ShowDialog()
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformBackupProject: {0}", ex.Message))
        End Try
    End Function


    ''' <summary>Realiza la función de la configuración general de 
    ''' welravia</summary>
    ''' <history>
    '''     <date>07/10/2014</date>
    ''' </history>
    Public Function PerfomWelraviaGeneralConfiguration() As Boolean
        Try

            Using Form As New Forms.xESC320010
                ' The main form reloads its image only when this configuration dialog closes with
                ' OK; Cancel leaves the main form untouched.
                If Form.ShowDialog() = DialogResult.OK Then
                    If Not WelraviaMainForm Is Nothing Then
                        WelraviaMainForm.LoadImageFromConfig()
                    End If
                End If
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("PerfomWelraviaGeneralConfiguration: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>Ejecuta la función para mostrar la pantalla de documentación </summary>
    ''' <history>
    '''     <date>18/02/2015</date>
    ''' </history>
    Public Function PerfomWelraviaDocumentationForm() As Boolean
        Try

            Using pDocForm As New Forms.xESC310010
                pDocForm.ShowDialog()
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("PerfomWelraviaDocumentationForm: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>Realiza la función de selección de proyecto o licencia </summary>
    ''' <history>
    '''     <date>11/09/2016</date>
    ''' </history>
    Public Function PerformProjectOrLicenseSelection() As Boolean
        Try
            ' Users whose level is not 1 skip the choice dialog and go straight to the project
            ' switch; only level 1 users pick an action from xSPC120010.
            If Not gUsuario.Nivel = 1 Then

                If Not WelraviaMainForm Is Nothing Then
                    WelraviaMainForm.ExecuteProjectSwitchForm() 'Cambie de proyecto
                End If

            Else
                Using pProjectOrLicenseChange As New xSPC120010
                    With pProjectOrLicenseChange

                        ' Cancelling the choice dialog does nothing and still returns True.
                        If .ShowDialog() = DialogResult.OK Then
                            Select Case .SelectedOption
                                Case xSPC120010.eChkAction.SwithProject
                                    If Not WelraviaMainForm Is Nothing Then
                                        WelraviaMainForm.ExecuteProjectSwitchForm()  '"Cambiar de Proyecto"
                                    End If

                                Case xSPC120010.eChkAction.TrainingArea
                                    If Not WelraviaMainForm Is Nothing Then
                                        WelraviaMainForm.ExecuteTrainingForm()   '"Area de Capacitacion"
                                    End If

                                Case xSPC120010.eChkAction.LastProductionProject
                                    If Not WelraviaMainForm Is Nothing Then
                                        WelraviaMainForm.ExitFromTrainingProject()   '"Regresar al ultimo proyecto de produccion"
                                    End If
                                ' Any option other than the three above is treated as a license
                                ' change: ChkNet runs first, then the main form is closed so the
                                ' user can sign in again with the new configuration.
                                Case Else

                                    'SE OPTA POR LA OPCIÓN DE CAMBIAR DE LICENCIA DE TRABAJO  
                                    Dim pChknetControl As New CLS_ChkNet
                                    pChknetControl.ExecuteChkNet()

                                    If Not WelraviaMainForm Is Nothing Then
                                        ' Both flags are set before Close is called, so any
                                        ' closing logic on the main form already sees them.
                                        WelraviaMainForm.SetEnableEvents(True)
                                        WelraviaMainForm.ForceExitForm = True
                                        MessageBox.Show("Minetra se cerrará para que usted pueda ingresar nuevamente con la nueva configuración.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        WelraviaMainForm.Close()
                                    End If
                            End Select
                        End If
                    End With
                End Using

            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformProjectOrLicenseSelection: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>Realiza la función para la configuración de permisos</summary>
    ''' <history>
    '''     <date>08/10/2014</date>
    ''' </history>
    Public Function PerformMenuPermitionForm() As Boolean
        Try
            Using Form As New Forms.xESC120011

                Form.ShowDialog()
            End Using

            ' The main form rebuilds its menu configuration after the permissions dialog closes,
            ' whatever result the dialog returned.
            If Not WelraviaMainForm Is Nothing Then
                WelraviaMainForm.SetConfiguracionMenu()
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformMenuPermissionForm: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>Realiza la funcion de abrir el módulo para la configuración de permisos en libros</summary>
    ''' <history>
    '''     <date>07/11/2014</date>
    ''' </history>
    Public Function PerformABCPForm() As Boolean
        Try
            Dim StartupPath As String = Application.StartupPath
            Dim ABCPPath As String = Path.Combine(StartupPath, "ABCP.exe")
            ' When ABCP.exe is not in the startup folder, nothing is logged or launched and the
            ' function returns False.
            If File.Exists(ABCPPath) Then

                Dim startInfo As New ProcessStartInfo
                Dim Proc As New Process
                Dim Bitacora As New BusinessLayer.CLS_Bitacora
                ' The entry is pushed to the log before the process starts, so it is recorded even
                ' if Start then throws.
                Bitacora.PushBitacora(gUsuario.ID, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.ABCP, "<F8> CONFIGURACIÓN PERMISIVOS (ABCP)")
                startInfo.FileName = ABCPPath
                startInfo.WorkingDirectory = StartupPath
                ' Login and password are passed to the tool as two space-separated command-line
                ' arguments, in that order.
                startInfo.Arguments = String.Format("{0} {1}", gUsuario.Login, gUsuario.Password)

                Proc.StartInfo = startInfo
                ' Start returns without waiting, so the permissions tool runs alongside this
                ' application and True comes back at once.
                Proc.Start()
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformABCPForm: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>Ejecuta la pantalla del BOOK</summary>
    ''' <history>
    '''     <date>18/03/2019</date>
    ''' </history>
    Public Function PerformeBookForm() As Boolean
        Try
            Dim StartupPath As String = Application.StartupPath
            Dim eBookPath As String = Path.Combine(StartupPath, "eBOOK.exe")
            If File.Exists(eBookPath) Then

                Dim startInfo As New ProcessStartInfo
                Dim Proc As New Process
                Dim Bitacora As New BusinessLayer.CLS_Bitacora

                Bitacora.PushBitacora(gUsuario.ID, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.ABCP, "<F6> CONFIGURACION DE BOOKS.")
                startInfo.FileName = eBookPath
                startInfo.WorkingDirectory = StartupPath
                startInfo.Arguments = String.Format("{0} {1}", gUsuario.Login, gUsuario.Password)

                Proc.StartInfo = startInfo
                Proc.Start()
                ' Unlike the ABCP launch, this blocks the calling thread until eBOOK.exe exits, so
                ' True is returned only after the tool has closed.
                Proc.WaitForExit()
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformeBookForm: {0}", ex.Message))
        End Try
    End Function

    Public Function PerformScheduleForm() As Boolean
        ' No Try block here: any exception from the schedule propagates to the caller; otherwise
        ' the result is always True.
        Dim pSchedule As New eBook.CLS_Schedule

        pSchedule.ExecuteSchedule()

        Return True
    End Function

    ''' <summary>Ejecuta la pantalla de Acerca De</summary>
    ''' <history>
    '''     <date>07/03/2019</date>
    ''' </history>
    Public Function PerformAboutUs() As Boolean
        Try

            Dim pAcercade = New frm_AcercaDe

            If Not WelraviaMainForm Is Nothing Then
                ' The CType calls throw if the main form is not a Form, and that exception is
                ' caught below. Inside an MDI container the About window opens as a non-modal
                ' child and is not disposed here; otherwise it is shown modally and disposed once
                ' closed.
                If CType(WelraviaMainForm, Form).IsMdiContainer Then
                    pAcercade.MdiParent = CType(WelraviaMainForm, Form)
                    pAcercade.Show()
                    Return True
                End If
            End If
            pAcercade.ShowDialog()
            pAcercade.Dispose()
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformAcercaDe: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>Realiza la función para el ribbon general de welravia</summary>
    ''' <history>
    '''     <date>07/03/2019</date>
    ''' </history>
    Public Sub PerformRibbonConfigurationForm()
        Try

            Using frmConfig As New Forms.xESC300011

                frmConfig.ShowDialog()
                frmConfig.Dispose()

            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format("PerformRibbonConfigurationForm: {0}", ex.Message))
        End Try
    End Sub

    ''' <history>
    '''     <date>07/03/2019</date>
    ''' </history>
    Public Sub PerformDocumentationTreeForm()
        Try

            ' Opens the same documentation dialog as PerfomWelraviaDocumentationForm, but as a Sub
            ' with no result.
            Using Form As New Forms.xESC310010
                Form.ShowDialog()
            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format("PerformDocumentationTreeForm: {0}", ex.Message))
        End Try
    End Sub


End Class
End Namespace
