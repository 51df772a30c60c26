' Form that shows the current project's downloadable products through
' DownloadSatellitesXtraUserControl1 and refreshes their data on a background thread. The first
' activation creates CallBack and LoadingSplash and starts a silent update; the Update button
' starts an update that shows the loading splash. UpdateProducts reports its progress by firing
' CallBack events tagged with a StepCustom string, and CallBack_GralCallBack turns each tag into a
' UI action. The shared bEnableEvents flag blocks other handlers while work is in progress.
#Region " Importaciones "
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Controls
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Controls
#End Region


Namespace Forms
Public Class xCNC100014

#Region " Variables "
    Dim GridCheckSelection As GridCheckMarksSelection
    ''' <summary>
    ''' Created once, on the first activation. It carries progress messages from UpdateProducts to
    ''' CallBack_GralCallBack.
    ''' </summary>
    Dim CallBack As CLS_BackgroundCallBack
    Dim LoadingSplash As CTRL_LoadingSplash
    Private m_Project As CLS_ProjectInfo
#End Region

#Region " Propiedades "
    ''' <summary>
    ''' The setter also pushes the project into the products control, so the form and the control
    ''' stay in step. The getter reads only the local field.
    ''' </summary>
    Public Property Project() As CLS_ProjectInfo
        Get
            Return m_Project
        End Get
        Set(ByVal value As CLS_ProjectInfo)
            m_Project = value
            DownloadSatellitesXtraUserControl1.Project = value
        End Set
    End Property

    ''' <summary>
    ''' Not stored on the form. Both accessors go straight to the products control.
    ''' </summary>
    Public Property LicenseServiceProxy() As CLS_LicenseServiceProxy
        Get
            Return DownloadSatellitesXtraUserControl1.LicenseServiceProxy
        End Get
        Set(ByVal value As CLS_LicenseServiceProxy)
            DownloadSatellitesXtraUserControl1.LicenseServiceProxy = value
        End Set
    End Property
#End Region

#Region " Eventos "
    ''' <summary>
    ''' Activated fires each time the form gains focus. bStart limits this body to the first
    ''' activation, and bEnableEvents skips it while another handler is running.
    ''' </summary>
    Private Sub xCNC100014_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bStart = True Then
            bStart = False
            If bEnableEvents = True Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Me.Text = My.Resources.AssemblyName
                    FormNameBarStaticItem.Caption = Me.Name
                    UserNameBarStaticItem.Caption = ""

                    ' The handler is attached before RunMethod starts the thread, so no progress
                    ' event fired by UpdateProducts is missed.
                    CallBack = New CLS_BackgroundCallBack
                    AddHandler CallBack.GralCallBack, AddressOf CallBack_GralCallBack

                    LoadingSplash = New CTRL_LoadingSplash(Me, CTRL_LoadingSplash.eLoadingType.ShowInScreen,
                                                           DevExpress.Utils.HorzAlignment.Default)
                    ' UpdateByUser False gives a silent run: no SHOWLOADING step, and only
                    ' UpdateVersionsTableProducts is called. The lambda reads the Project property
                    ' when the thread runs it.
                    CallBack.RunMethod(New System.Threading.Thread(Sub() UpdateProducts(Project, False)))

                    If Project IsNot Nothing Then
                        Me.Text &= String.Format(" - Proyecto Actual: {0}", Project.ConfigurationName)
                    End If
                Catch ex As Exception
                    Dim Message As String = String.Format("CC100011_Activated: {0}", ex.Message)
                    CLS_EventLog.WriteToEventLog(Message, "ChkNet", EventLogEntryType.Error, "Application")
                    MessageBox.Show(Message)
                Finally
                    ' bEnableEvents is restored as soon as the thread has been started, not when
                    ' the update finishes.
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub ProductsBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ProductsBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The products dialog is modal and is disposed when Using ends, after the user
                ' closes it.
                Using ProductsForm As New xProducts
                    ProductsForm.WelraviaMainForm = Me.FindForm
                    ProductsForm.ShowDialog(Me.FindForm)
                    ' The parent is typed as Object, so SetConfiguracionMenu is bound late. Any
                    ' exception from that call is swallowed by the empty Catch.
                    Dim xParent As Object = Me.FindForm
                    Try
                        xParent.SetConfiguracionMenu()
                    Catch ex As Exception

                    End Try

                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("ProductsBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This handler does not clear bEnableEvents itself. The SHOWLOADING step fired by the thread
    ''' clears it, and FINISHED restores it and the cursor.
    ''' </summary>
    Private Sub UpdateBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles UpdateBarButtonItem.ItemClick
        If bEnableEvents = True Then
            Me.Cursor = Cursors.WaitCursor
            Try
                CallBack.RunMethod(New System.Threading.Thread(Sub() UpdateProducts(Project, True)))
            Catch ex As Exception
                MessageBox.Show(String.Format("UpdateBarButtonItem_ItemClick: {0}", ex.Message))
            End Try
        End If
    End Sub
#End Region

#Region " Metodos "
    ''' <summary>
    ''' Runs on a worker thread and talks to the UI only through CallBack.FireEvent. The sequence is
    ''' an optional SHOWLOADING, then UPDATEPRODUCTS or ERROR, and always FINISHED.
    ''' </summary>
    Private Sub UpdateProducts(ByVal Project As CLS_ProjectInfo, ByVal UpdateByUser As Boolean)
        Try
            If UpdateByUser Then CallBack.FireEvent(New CLS_BackgroundResponseInfo With {
                        .StepCustom = "SHOWLOADING", .MssgGral = "Espere un momento",
                        .MssgDet = "Buscando actualizaciones de los productos"})
            'actualizar toda la la informacion
            If CLS_ProductsProcess.IsConectedToInternet Then
                ' A usable project needs a non-empty LicenseSerial and an Id above zero. For
                ' example, Id = 0 falls through to the "Error al obtener datos de licencia."
                ' message.
                If Project IsNot Nothing AndAlso Not String.IsNullOrEmpty(Project.LicenseSerial) AndAlso Project.Id > 0 Then
                    If UpdateByUser Then
                        ' The products control is reloaded only when the update call returns True.
                        ' A False result produces neither UPDATEPRODUCTS nor ERROR.
                        If CLS_ProductsProcess.UpdateTableProducts(Project) Then CallBack.FireEvent(New CLS_BackgroundResponseInfo With {
                                    .StepCustom = "UPDATEPRODUCTS"})
                    Else
                        If CLS_ProductsProcess.UpdateVersionsTableProducts(Project) Then CallBack.FireEvent(New CLS_BackgroundResponseInfo With {
                                    .StepCustom = "UPDATEPRODUCTS"})
                    End If
                Else
                    CallBack.FireEvent(New CLS_BackgroundResponseInfo With {
                                    .StepCustom = "ERROR", .MssgGral = "Error al obtener datos de licencia."})
                End If
            Else
                CallBack.FireEvent(New CLS_BackgroundResponseInfo With {
                                   .StepCustom = "ERROR", .MssgGral = "No se tiene conexion a internet. No se pudieron buscar actualizaciones."})
            End If
        Catch ex As Exception
            ' A user-started run shows the exception text. The silent run shows a message asking
            ' the user to press the Update button instead.
            If UpdateByUser Then
                CallBack.FireEvent(New CLS_BackgroundResponseInfo With {
                                   .StepCustom = "ERROR", .MssgGral = String.Format("UpdateProducts: {0}", ex.Message)})
            Else
                CallBack.FireEvent(New CLS_BackgroundResponseInfo With {
                                   .StepCustom = "ERROR", .MssgGral = "No se pudo buscar actualizaciones. Favor de correr el proceso, presionando el botón Actualizar"})
            End If
        Finally
            ' Because FINISHED is fired in Finally, the splash is hidden and events are re-enabled
            ' on every path, including after an ERROR.
            CallBack.FireEvent(New CLS_BackgroundResponseInfo With {
                               .StepCustom = "FINISHED"})
        End Try
    End Sub
#End Region

#Region " Eventos "
    ''' <summary>
    ''' Dispatches on StepCustom. Any tag not listed here is ignored.
    ''' </summary>
    Private Sub CallBack_GralCallBack(ByVal Sender As Object, ByVal e As CLS_BackgroundResponse)
        Try
            Select Case e.Response.StepCustom
                Case "SHOWLOADING"
                    ' Events stay blocked while the splash is visible, until ERROR or FINISHED
                    ' arrives.
                    bEnableEvents = False
                    LoadingSplash.Show(e.Response.MssgGral, e.Response.MssgDet)
                Case "UPDATEPRODUCTS"
                    DownloadSatellitesXtraUserControl1.LoadData()
                Case "ERROR"
                    ' An ERROR is always followed by FINISHED from UpdateProducts, so the splash
                    ' is hidden a second time there.
                    bEnableEvents = True
                    LoadingSplash.Hide()
                    MessageBox.Show(e.Response.MssgGral, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "FINISHED"
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                    LoadingSplash.Hide()

            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("Callback_GralCallBack:{0}", ex.Message))
        End Try
    End Sub
#End Region

End Class
End Namespace
