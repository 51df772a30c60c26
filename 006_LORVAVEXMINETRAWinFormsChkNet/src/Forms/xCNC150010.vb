' Wizard form that collects and saves a license security code through an embedded security-code
' control. Setting LicenseInfo forwards the license to that control. When the security page is
' validated or committed, the form first hands the current service proxy to the control and then
' asks it to check or save the data. Load and both page handlers share the bEnableEvents flag,
' which keeps one handler from re-entering while another is working.
Imports DevExpress.XtraWizard
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer

Namespace Forms
''' <summary>
''' Asistente para la configuración inicial del sistema
''' </summary>
Partial Public Class xCNC150010

    Private m_LicenseInfo As CLS_LicenseInfo
    Private m_LicenseServiceProxy As CLS_LicenseServiceProxy

    ''' <summary>
    ''' Define la proxy de acceso a los servicios del sistema.
    ''' </summary>
    Public Property LicenseServiceProxy() As CLS_LicenseServiceProxy
        Get
            Return m_LicenseServiceProxy
        End Get
        Set(ByVal value As CLS_LicenseServiceProxy)
            m_LicenseServiceProxy = value
        End Set
    End Property

    ''' <summary>
    ''' Define la información de la licencia que se ha seleccionado para editar.
    ''' </summary>
    Public Property LicenseInfo() As CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(ByVal value As CLS_LicenseInfo)
            m_LicenseInfo = value
            ' The control gets the same license object on each set. Writing m_LicenseInfo directly
            ' would skip this step.
            SecurityCodeXtraUserControl1.LicenseInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Inicializa el objeto.
    ''' </summary>
    Private Sub xCNC150010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' bStart is cleared on the first pass, so this setup runs only once even if Load fires
        ' again.
        If bStart = True Then
            bStart = False

            If bEnableEvents = True Then
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                Me.FormNameBarStaticItem.Caption = Me.Name

                Try

                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(String.Format("xCNC150010_Load: {0}", ex.Message))
                Finally
                    Me.SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    ' The flag is restored in Finally, so an exception does not leave events
                    ' disabled.
                    bEnableEvents = True
                End Try
            End If
        End If

    End Sub

    Private Sub SecurityCodeWizardPage_PageValidating(ByVal sender As System.Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles SecurityCodeWizardPage.PageValidating

        If bEnableEvents = True Then
            ' The flag is cleared while validating, so events raised by the control during the
            ' check are ignored.
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Me.SetProgramMessage("Validando la configuración...")

                ' The current edit is ended before validation, so the check sees the control's
                ' final values.
                SecurityCodeXtraUserControl1.EndCurrentEdit()
                ' The proxy is assigned at each validation, so a proxy set after loading is still
                ' used.
                SecurityCodeXtraUserControl1.LicenseServiceProxy = m_LicenseServiceProxy
                ' A false result keeps the wizard on this page.
                e.Valid = SecurityCodeXtraUserControl1.DataIsValid()

            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(String.Format("SecurityCodeWizardPage_PageValidating: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Confirma el código de seguridad ingresado.
    ''' </summary>
    Private Sub SecurityCodeWizardPage_PageCommit(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecurityCodeWizardPage.PageCommit

        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Me.SetProgramMessage("Guardando el código de seguridad...")
                ' The proxy is assigned again before saving, so the save uses the form's current
                ' proxy.
                SecurityCodeXtraUserControl1.LicenseServiceProxy = m_LicenseServiceProxy

                SecurityCodeXtraUserControl1.SaveSecurityInfo()
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(String.Format("SecurityCodeWizardPage_PageCommit: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If

    End Sub
End Class
End Namespace
