' An About dialog that, on load, shows the current Windows user and machine name, queries the
' license service for the configured project and license serial, and passes both results to
' ProjectBAL.SaveLicenseToLocalServer. It then reads the expiration date and project and user
' limits from m_LicenseLocalBAL rather than from the service reply, so the save must run before
' GetEntityObject. Any exception from the service calls is not caught here.
Imports LORVAVEX.MINETRA.CoreFoundation.BusinessRules
Imports DevExpress
Imports DevExpress.XtraReports.UI
Imports LORVAVEX.MINETRA.CoreFoundation.DataAccessLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.DataAccessLayer
Public Class frm_AcercaDe

#Region "DECLARATIONS"
    Private bStart As Boolean = True
    Private bEnableEvents As Boolean = True
    Private LicenseInfo As CLS_LicenseInfo
    Public m_LicenseLocalInfo As New CLS_LocalLicenseInfo
    Public m_LicenseLocalBAL As New CLS_LocalLicense
    Public ProjectBAL As New CLS_Project
    Public LicenseBAL As New CLS_License
    Private m_LicenseServiceProxy As CLS_LicenseServiceProxy
#End Region
#Region "PROPIEDADES"
    Public Property LicenseServiceProxy() As BusinessLayer.CLS_LicenseServiceProxy
        Get
            Return m_LicenseServiceProxy
        End Get
        Set(ByVal value As BusinessLayer.CLS_LicenseServiceProxy)
            m_LicenseServiceProxy = value
        End Set
    End Property
    ''' <summary>
    ''' Set this before the form loads; Load copies it onto the service object only when it is not
    ''' Nothing, otherwise the service keeps its own proxy setting.
    ''' </summary>
    Public Property Proxy As Net.WebProxy
#End Region
    Private Sub SR100010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblVersion.Text = "5.2.0.7"
        Me.lblUsuario.Text = Environment.UserName
        Me.lblEmpresa.Text = Environment.MachineName

        Label5.Text = "Soporte Tecnico: http://www.soporte-tecnico.example" & vbCrLf & "Correo: soporte@soporte-tecnico.example" & vbCrLf & "Tel: 55-0100-0100, 55-0100-0101"
        Label6.Text = "Licencia: " & CONFIG.LicenseSerial
        Dim service As New CLS_LicenseServiceProxy
        If (service Is Nothing) Then
            service = New CLS_LicenseServiceProxy
        End If
        If Proxy IsNot Nothing Then
            service.Proxy = Proxy
        End If

        ' Both business objects are replaced on every load, discarding any instances assigned from
        ' outside before showing the form.
        LicenseBAL = New CLS_License
        ProjectBAL = New CLS_Project

        Dim ws As CLS_LicenseServiceProxy = service
        ws.LicenseServiceActive()
        Dim PI As CLS_ProjectInfo = ws.GetProject(CONFIG.ProjectCode)
        LicenseInfo = ws.GetLicense(CONFIG.LicenseSerial.ToString())
        ProjectBAL.SaveLicenseToLocalServer(PI, LicenseInfo)
        m_LicenseLocalInfo = m_LicenseLocalBAL.GetEntityObject

        ' The "d" specifier formats the date as a short date in the current culture.
        Me.FechaExpiracionLabelControl.Text = String.Format("Expira: {0:d}", m_LicenseLocalInfo.ExpirationDate)
        Me.ProyectosLabelControl.Text = String.Format("Máximo Proyectos: {0}", m_LicenseLocalInfo.MaxProjects)
        Me.UsuariosLabelControl.Text = String.Format("Máximo Usuarios: {0}", m_LicenseLocalInfo.MaxUsers)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Disposing the form also closes it.
        Me.Dispose(True)
    End Sub

End Class
