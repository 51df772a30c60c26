' A form that wraps CreateProjectXtraUserControl1 and feeds it the license, project, read-only and
' database-creation settings. It offers buttons to validate an existing project, validate the
' current configuration or create a project. Load copies LicenseInfo and ProjectInfo into the
' control, then either binds controls or clears server info. Every handler uses the shared
' bEnableEvents flag to ignore re-entrant events and shows a wait cursor while it works. Each one
' reports exceptions in a message box, and its Finally block clears the status message and
' restores the flag and cursor.
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects


Namespace Forms
Public Class xCNC190010
#Region "Properties"
    ''' <summary>
    ''' LicenseInfo reaches the control only during Load, so it must be set before the form loads.
    ''' SuggestDatabaseNames reads LicenseInfo.SerialKey directly, so calling it while this is
    ''' Nothing throws a NullReferenceException.
    ''' </summary>
    Private m_LicenseInfo As CLS_LicenseInfo
    Property LicenseInfo() As CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(ByVal value As CLS_LicenseInfo)
            m_LicenseInfo = value
        End Set
    End Property
    ''' <summary>
    ''' Whether this is Nothing decides, in Load, between BindControls and ClearServerInfo. It is
    ''' also the project passed to ValidateExistingProject.
    ''' </summary>
    Private m_ProjectInfo As CLS_ProjectInfo
    Property ProjectInfo() As CLS_ProjectInfo
        Get
            Return m_ProjectInfo
        End Get
        Set(ByVal value As CLS_ProjectInfo)
            m_ProjectInfo = value
        End Set
    End Property
    Private m_ReadOnly As Boolean
    ''' <summary>
    ''' The setter pushes the flag into the control and swaps layout items. With True, only the
    ''' validate-existing button shows. With False, the validate-configuration and create-project
    ''' items show and validate-existing is hidden.
    ''' </summary>
    Property [ReadOnly]() As Boolean
        Get
            Return m_ReadOnly
        End Get
        Set(ByVal value As Boolean)
            m_ReadOnly = value
            CreateProjectXtraUserControl1.ReadOnly = value
            ValidateExistingButtonLayoutControlItem.Visibility = IIf(value = False, DevExpress.XtraLayout.Utils.LayoutVisibility.Never, DevExpress.XtraLayout.Utils.LayoutVisibility.Always)
            ValidateConfigurationLayoutControlItem.Visibility = IIf(value = True, DevExpress.XtraLayout.Utils.LayoutVisibility.Never, DevExpress.XtraLayout.Utils.LayoutVisibility.Always)
            CreateProjectLayoutControlItem.Visibility = IIf(value = True, DevExpress.XtraLayout.Utils.LayoutVisibility.Never, DevExpress.XtraLayout.Utils.LayoutVisibility.Always)
        End Set
    End Property
    Private m_CreateDatabases As Boolean
    ''' <summary>
    ''' Unlike LicenseInfo and ProjectInfo, this is forwarded to the control at once rather than at
    ''' Load.
    ''' </summary>
    Property CreateDatabases() As Boolean
        Get
            Return m_CreateDatabases
        End Get
        Set(ByVal value As Boolean)
            m_CreateDatabases = value
            CreateProjectXtraUserControl1.CreateDatabases = value
        End Set
    End Property
    ''' <summary>
    ''' No backing field: it reads and writes the control's proxy directly, so it only works once
    ''' the control exists.
    ''' </summary>
    Property LicenseServiceProxy() As CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
        Get
            Return CreateProjectXtraUserControl1.LicenseServiceProxy
        End Get
        Set(ByVal value As CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy)
            CreateProjectXtraUserControl1.LicenseServiceProxy = value
        End Set
    End Property
#End Region
    Private Sub xCNC190010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clearing bStart first makes the setup run once. If bEnableEvents happens to be False
        ' here, the setup is skipped and is not retried on a later Load.
        If bStart = True Then
            bStart = False
            If bEnableEvents = True Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name
                UserNameBarStaticItem.Caption = ""
                Try
                    ' When LicenseInfo is Nothing, the control keeps whatever license it already
                    ' had.
                    If Not LicenseInfo Is Nothing Then
                        CreateProjectXtraUserControl1.LicenseInfo = LicenseInfo
                    End If
                    ' A supplied project fills the controls from its data. Without one, the server
                    ' fields are cleared so a new project starts empty.
                    If Not ProjectInfo Is Nothing Then
                        CreateProjectXtraUserControl1.ProjectInfo = ProjectInfo
                        CreateProjectXtraUserControl1.BindControls()
                    Else
                        CreateProjectXtraUserControl1.ClearServerInfo()
                    End If
                Catch ex As Exception
                    MessageBox.Show($"xCNC190010_Load: {ex.Message}")
                Finally
                    SetProgramMessage("") 'LOS MENSAJES EN EL STATUS BAR VAN AQUI (SetProgramMessage)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

#Region "Forms Events"
    Private Sub ValidateSimpleButton_Click(sender As Object, e As EventArgs) Handles ValidateSimpleButton.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Validando proyecto existente...")
                ' Only a True result gives feedback here. A False result closes silently, and an
                ' exception shows the server's message.
                If CreateProjectXtraUserControl1.ValidateExistingProject(ProjectInfo) Then
                    MessageBox.Show("Conexion OK", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            Catch ex As Exception
                MessageBox.Show($"Existe un problema por lo cual no es posible realizar la conexion. El servidor regresa el siguiente mensaje: {ex.Message}")
            Finally
                SetProgramMessage("") 'LOS MENSAJES EN EL STATUS BAR VAN AQUI (SetProgramMessage)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ValidateConfigurationSimpleButton_Click(sender As Object, e As EventArgs) Handles ValidateConfigurationSimpleButton.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' As with the other buttons, a False result shows nothing from this form.
                If CreateProjectXtraUserControl1.ValidateActualConfiguration() Then
                    MessageBox.Show("Configuracion OK", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            Catch ex As Exception
                MessageBox.Show($"ValidateConfigurationSimpleButton_Click: {ex.Message}")
            Finally
                SetProgramMessage("") 'LOS MENSAJES EN EL STATUS BAR VAN AQUI (SetProgramMessage)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub CreateProjectSimpleButton_Click(sender As Object, e As EventArgs) Handles CreateProjectSimpleButton.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' On success the form returns DialogResult.OK and closes, so a caller using
                ' ShowDialog can tell the databases were created. On False the form stays open for
                ' corrections. The Finally block still runs after Close.
                If CreateProjectXtraUserControl1.CreateProject() Then
                    MessageBox.Show("Bases de datos creadas correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show($"CreateProjectSimpleButton_Click: {ex.Message}")
            Finally
                SetProgramMessage("") 'LOS MENSAJES EN EL STATUS BAR VAN AQUI (SetProgramMessage)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Always returns True whatever the control does, so callers cannot learn from it whether names
    ''' were suggested.
    ''' </summary>
    Public Function SuggestDatabaseNames() As Boolean
        CreateProjectXtraUserControl1.SuggestDatabaseNames(LicenseInfo.SerialKey)
        Return True
    End Function

    ''' <summary>
    ''' Passes the control's result straight through.
    ''' </summary>
    Public Function GetNewProjectDefaultDatabase() As Boolean
        Return CreateProjectXtraUserControl1.GetNewProjectDefaultDatabase()
    End Function
End Class
End Namespace
