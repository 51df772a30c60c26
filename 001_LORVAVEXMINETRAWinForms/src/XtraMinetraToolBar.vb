' A toolbar user control whose bar buttons each open a helper window, an external program or a
' data form. Most handlers create a form, show it modally and then dispose it, either explicitly
' or through a Using block, so each form's lifetime ends with its button click. Two parallel
' string arrays of key names and descriptions are exposed through read/write properties for
' callers to replace. The exit button closes either the active MDI child or the active form. The
' news button raises ProductsFormClosed once its call returns.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones

Public Class XtraMinetraToolBar
    ''' <summary>
    ''' MEthod for controlling the message form closing event
    ''' </summary>
    ''' <remarks></remarks>
    Public Shadows Event MessageFormClosed()
    ''' <summary>
    ''' Method for contrloling tha products form closing event
    ''' </summary>
    ''' <remarks></remarks>
    Public Shadows Event ProductsFormClosed()

    ''' <summary>
    ''' Array que contiene los keynames
    ''' </summary>
    ''' <remarks></remarks>
    Private keys As String() = New String() {
        "F2", "F5", "F6", "F8", "F9", "F10", "F12", "Ctrl>+<B"
    }
    ''' <summary>
    ''' Array que contiene las descripciones al lado de la tecla.
    ''' </summary>
    ''' <remarks></remarks>
    Private desc As String() = New String() {
    "Configuración de Permisos", "Configuración General", "Configuración books", "Usuarios y contraseñas",
    "Licencia y proyectos", "Configuración de ejecutables", "Configuración de menus", "___ Consulta bitacora"
    }

    ''' <summary>
    ''' Propiedad con acceso de lectura y escritura que contiene los keynames del usario
    ''' por defecto es un array con los nombres de las teclas
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Property keyNames As String()
        Get
            Return keys
        End Get
        Set(value As String())
            ' The new array is stored as given, with no check against the length of desc, so
            ' callers must replace both arrays together to keep them in step.
            keys = value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad con acceso de lectura y escritura que contiene las descripciones del usuario
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Property keyDescriptions As String()
        Get
            Return desc
        End Get
        Set(value As String())
            desc = value
        End Set
    End Property


    Private Sub XtraMinetraToolBar_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub bbtnAyuda_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbtnAyuda.ItemClick
        Try
            Dim frmTeclas As New xfrm_Teclas
            ' FindForm returns the form that hosts this control, so the key help window receives
            ' the toolbar's parent form rather than the control itself.
            frmTeclas.WelraviaMainForm = Me.FindForm
            frmTeclas.WindowState = FormWindowState.Normal
            frmTeclas.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' once the dialog returns.
            frmTeclas.Dispose()
        Catch ex As Exception
            MessageBox.Show(String.Format("bbtnAyuda_ItemClick: {0}", ex.Message))
        End Try
    End Sub

    Private Sub bbtnCalculadora_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbtnCalculadora.ItemClick
        ' calc.exe is started as a separate process with empty arguments, and the handler returns
        ' without waiting for it to exit.
        Dim myProcess As New System.Diagnostics.Process
        myProcess.StartInfo.FileName = "calc.exe"
        myProcess.StartInfo.Arguments = ""
        myProcess.Start()
    End Sub

    Private Sub bbtnCalendario_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbtnCalendario.ItemClick

        ' Has no Try block, so any exception from creating or showing the calendar propagates to
        ' the caller of the click event.
        Dim frmCalendario As New Forms.Calendario
        frmCalendario.WindowState = FormWindowState.Normal
        frmCalendario.ShowDialog()
        frmCalendario.Dispose()


    End Sub
 
    Private Sub bbtnCorreo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbtnCorreo.ItemClick
        Dim xPWC230011 As New LORVAVEX.MINETRA.WinForms.ABCP.Forms.xPWC230011
        ' The form opens maximized, unlike the other dialogs, which use Normal or their default
        ' state.
        xPWC230011.WindowState = FormWindowState.Maximized
        xPWC230011.ShowDialog()
        xPWC230011.Dispose()
    End Sub

    Private Sub bbtnContactos_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbtnContactos.ItemClick
        Dim directory As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ContactDirectoryConfigInfo
        Dim dirBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ContactDirectoryConfigBAL
        'Get the directory info
        directory = dirBAL.GetDefaultDirectoryConfig

        Using xEBC950010 As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC950010
            With xEBC950010
                ' The directory is assigned before ShowDialog so that the form already has it when
                ' it loads.
                .ContactDirectoryInfo = directory
                .ShowDialog()
            End With
        End Using
    End Sub

    Private Sub bbtnSoporte_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbtnSoporte.ItemClick
        Try
            ' Using disposes the dialog even if ShowDialog throws, and the surrounding Try then
            ' shows the error.
            Using xEBC960011 As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC960011
                xEBC960011.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("bbtnSoporte_ItemClick: {0}", ex.Message))
        End Try
    End Sub

    Private Sub bbtnAgenda_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbtnAgenda.ItemClick
        Try
            Me.StartNewAgenda()
        Catch ex As Exception
            ' The message includes the stack trace but is labelled tsbOrganizer_Click, not the
            ' name of this handler.
            MessageBox.Show(String.Format("tsbOrganizer_Click: {0} {1}", ex.Message, ex.StackTrace))
        End Try
    End Sub

    Private Sub bbtnPassword_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbtnPassword.ItemClick
        Dim xPWC180011 As New ABCP.Forms.xPWC180011
        ' The current user's initials are set on the form before it and gUsuario are passed to
        ' ChPass_.
        xPWC180011.userInitials = gUsuario.Iniciales
        ChPass_(gUsuario, xPWC180011)
    End Sub

    ''' <summary>
    ''' Public so code outside the toolbar can open the schedule form the same way; Nothing is
    ''' passed to OpenDefaultScheduleForm.
    ''' </summary>
    Public Sub StartNewAgenda()
        Dim clsSchedule As New Schedule.Classes.CLS_Schedule
        clsSchedule.OpenDefaultScheduleForm(Nothing)
    End Sub

    Private Sub ExitBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarLargeButtonItem.ItemClick
        ' With an MDI host that has an active child, for example child B of two open children,
        ' only B closes; otherwise Form.ActiveForm, the application's active form, closes instead.
        If Me.FindForm.IsMdiContainer AndAlso Not Me.FindForm.ActiveMdiChild Is Nothing Then
            Me.FindForm.ActiveMdiChild.Close()

        Else
            Form.ActiveForm.Close()
        End If

    End Sub

    Private Sub NewsBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewsBarLargeButtonItem.ItemClick
        Dim frm As New Chk_Net.CLS_ChkNet
        frm.ExecuteSatelliteManagmentForm()
        ' Subscribers to ProductsFormClosed are notified only after ExecuteSatelliteManagmentForm
        ' has returned.
        RaiseEvent ProductsFormClosed()
    End Sub
End Class
