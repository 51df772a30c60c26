' Login dialog that matches the typed login and password against the user store, copies the
' matched user's data into the form's user object, and closes with OK only after day, weekday,
' time-of-day and Active Directory checks pass. A project connection switch can run before the
' credential check: the project picker button fills newConn, or a caller sets ConnF9 with
' ChangeProyectF9. ValidChangeProject then tries the user against that connection and either
' adopts it as the global CONFIG and gUsuario or puts back the earlier system connection string.
' State is shared through the globals CONFIG, CONFIG_CORP and gUsuario and the form's switch
' flags. Callers read Usuario, DialogResult and bSalir once the form closes.
Imports System.IO

Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.BusinessLayer
Imports System.Linq
Imports System.IO.File
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.Classes.CONSTANTES
Imports LORVAVEX.EVRERA.Classes.CLS_FRM
Imports DevExpress.XtraTab
Namespace ABCP.Forms
Partial Public Class xLogin
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaraciones locales"

    ''' <summary>
    ''' User object filled on accept; with the parameterized constructor it is the caller's own
    ''' instance, so the field copies made on accept reach the caller.
    ''' </summary>
    Private _USUARIO As CLS_USUARIO
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Read after the dialog closes; Existe tells whether the credentials matched, and a failed
    ''' attempt leaves Nivel at 99.
    ''' </summary>
    Public ReadOnly Property Usuario() As CLS_USUARIO
        Get
            Return _USUARIO
        End Get
    End Property
    ''' <summary>
    ''' When True, an unknown login shows a warning and keeps the dialog open; when False the dialog
    ''' closes and the failed attempt stays in Usuario. Both constructors set it True.
    ''' </summary>
    Dim _obligatorio As Boolean
    ''' <summary>
    ''' Set only by Cancel, so the caller can tell an explicit exit apart from other closes.
    ''' </summary>
    Public bSalir As Boolean = False
    Public Property Obligatorio() As Boolean
        Get
            Return _obligatorio
        End Get
        Set(ByVal value As Boolean)
            _obligatorio = value
        End Set
    End Property

    ''' <summary>
    ''' Connection supplied by the caller; it is validated on accept only while _ChangeProjectF9 is
    ''' also True.
    ''' </summary>
    Public _ConnF9 As CLS_Config99
    Public _ChangeProjectF9 As Boolean
    Public Property ConnF9() As CLS_Config99
        Get
            Return _ConnF9
        End Get
        Set(ByVal value As CLS_Config99)
            _ConnF9 = value
        End Set
    End Property
    Public Property ChangeProyectF9() As Boolean
        Get
            Return _ChangeProjectF9
        End Get
        Set(ByVal value As Boolean)
            _ChangeProjectF9 = value
        End Set
    End Property

#End Region

#Region "Constructores"

    ''' <summary>
    ''' Starts with a new user object and leaves ConnF9 Nothing and both switch flags False.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _USUARIO = New CLS_USUARIO
        _obligatorio = True
    End Sub

    Public Sub New(ByVal usr As CLS_USUARIO)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _USUARIO = usr
        _obligatorio = True
        _ConnF9 = Nothing
        _ChangeProjectF9 = False
        _ChangeProject = False
    End Sub

#End Region

#Region "Eventos"
    ''' <summary>
    ''' Becomes True after the picker yields a connection and is cleared after a successful switch,
    ''' so a later accept does not switch again.
    ''' </summary>
    Public _ChangeProject As Boolean
    ''' <summary>
    ''' Connection built from the picker's selection; set to Nothing when the project databases
    ''' cannot be reached.
    ''' </summary>
    Public newConn As CLS_Config99
    Public newConnTMP As CLS_Config99
    ''' <summary>
    ''' Pending project switches run before the credential check and each returns early on failure,
    ''' so the final check runs against whichever CONFIG the switch left in place.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If _ChangeProject Then
            newConnTMP = CONFIG
            If Not ValidChangeProject(newConn) Then
                Return
            End If
            _ChangeProject = False
        End If
        ' Switch requested by the caller through ConnF9; it is validated the same way as a picker
        ' switch.
        If _ChangeProjectF9 AndAlso _ConnF9 IsNot Nothing Then
            If Not ValidChangeProject(_ConnF9) Then
                Return
            End If
            _ChangeProjectF9 = False
        End If
        If CLS_USUARIO.ExistUsuario_(txtLogin.Text, txtPass.Text) Then
            Dim otroU As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByLogin_(txtLogin.Text)
            ' Non-super users are refused only when a corporate server is set and the system key
            ' equals MinetraCorp, ignoring case.
            If Not String.IsNullOrWhiteSpace(CONFIG_CORP.DbMinetraServer) AndAlso Not String.IsNullOrWhiteSpace(CONFIG_CORP.CLAVE_SISTEMA) AndAlso CONFIG_CORP.CLAVE_SISTEMA.Equals("MinetraCorp", StringComparison.OrdinalIgnoreCase) Then
                If Not otroU.IsSuperUser Then
                    MessageBox.Show(String.Format("El Usuario {0} no tiene acceso a MinetraCorp ", otroU.Login), "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtLogin.Focus()
                    Return
                End If
            End If
            ' Fields are copied one by one instead of replacing the reference, so a user object
            ' passed into the constructor receives the data.
            _USUARIO.ID = otroU.ID
            _USUARIO.Nombre = otroU.Nombre
            _USUARIO.Iniciales = otroU.Iniciales
            _USUARIO.Login = otroU.Login
            _USUARIO.Password = otroU.Password
            _USUARIO.Nivel = otroU.Nivel
            _USUARIO.Puesto = otroU.Puesto
            _USUARIO.Correo = otroU.Correo
            _USUARIO.DiaInicio = otroU.DiaInicio
            _USUARIO.DiaFin = otroU.DiaFin
            _USUARIO.HoraInicial = otroU.HoraInicial
            _USUARIO.HoraFinal = otroU.HoraFinal
            _USUARIO.MinutoInicial = otroU.MinutoInicial
            _USUARIO.MinutoFinal = otroU.MinutoFinal
            _USUARIO.Domingo = otroU.Domingo
            _USUARIO.Lunes = otroU.Lunes
            _USUARIO.Martes = otroU.Martes
            _USUARIO.Miercoles = otroU.Miercoles
            _USUARIO.Jueves = otroU.Jueves
            _USUARIO.Viernes = otroU.Viernes
            _USUARIO.Sabado = otroU.Sabado
            _USUARIO.Existe = True
            _USUARIO.Permisos = otroU.Permisos
            _USUARIO.GroupId = otroU.GroupId
            _USUARIO.GroupCode = otroU.GroupCode
            _USUARIO.PositionCode = otroU.PositionCode
            _USUARIO.ADUserGUID = otroU.ADUserGUID
            _USUARIO.IsSuperUser = otroU.IsSuperUser

            ' The dialog closes with OK only when the schedule checks pass; otherwise
            ' validaUsuario_ has already shown the reason and the dialog stays open.
            If validaUsuario_(_USUARIO) Then
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        Else
            ' The failed attempt is recorded with Nivel 99 and Existe False for a caller that
            ' reads Usuario.
            _USUARIO.Login = txtLogin.Text
            _USUARIO.Password = txtPass.Text
            _USUARIO.Nivel = 99
            _USUARIO.Existe = False
            If _obligatorio Then
                MessageBox.Show("Usuario no registrado", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPass.Focus()
            Else
                ' Closes without setting DialogResult to OK, so the caller sees a non-OK result
                ' and can check Usuario.Existe.
                Me.Close()
            End If

        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        bSalir = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves both text boxes; SelectAll is late-bound on sender.
    ''' </summary>
    Private Sub txtLogin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPass.GotFocus, txtLogin.GotFocus
        sender.SelectAll()
    End Sub

    Private Sub txtLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLogin.KeyDown
        Dim objF As New CLS_USUARIO
        objF.Nivel = 1
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(Me.txtLogin, objF)
        End If
    End Sub

    ''' <summary>
    ''' Enter acts like Tab on both boxes, so Enter in the password box moves focus onward instead
    ''' of submitting directly.
    ''' </summary>
    Private Sub txtLogin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLogin.KeyPress, txtPass.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            Me.ProcessTabKey(True)
        End If
    End Sub

    Private Sub txtPass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPass.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(Me.txtPass, "Contraseña de usuario para acceder al sistema.")
        End If
    End Sub
#End Region

#Region "Shared"
    ''' <summary>
    ''' Runs its checks in order: day of month, weekday flag, time window, Active Directory link.
    ''' Each failure shows its own message and returns False. Example: DiaInicio 1 and DiaFin 15
    ''' refuse any login on the 20th.
    ''' </summary>
    Private Function validaUsuario_(ByVal mUSER As CLS_USUARIO) As Boolean
        Try
            validaUsuario_ = True
            'primero usuario
            If Date.Now.Day < mUSER.DiaInicio Or Date.Now.Day > mUSER.DiaFin Then
                MessageBox.Show("Usted no tiene acceso este día  del mes", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' Maps the current weekday to the user's matching weekday flag; a False flag refuses
            ' the login.
            Select Case Date.Now.DayOfWeek
                Case DayOfWeek.Sunday
                    If mUSER.Domingo = False Then
                        MessageBox.Show("Usted no tiene acceso este día  de la semana", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Monday
                    If mUSER.Lunes = False Then
                        MessageBox.Show("Usted no tiene acceso este día  de la semana", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Tuesday
                    If mUSER.Martes = False Then
                        MessageBox.Show("Usted no tiene acceso este día  de la semana", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Wednesday
                    If mUSER.Miercoles = False Then
                        MessageBox.Show("Usted no tiene acceso este día  de la semana", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Thursday
                    If mUSER.Jueves = False Then
                        MessageBox.Show("Usted no tiene acceso este día  de la semana", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Friday
                    If mUSER.Viernes = False Then
                        MessageBox.Show("Usted no tiene acceso este día  de la semana", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Case DayOfWeek.Saturday
                    If mUSER.Sabado = False Then
                        MessageBox.Show("Usted no tiene acceso este día  de la semana", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
            End Select
            Dim mHAac As String
            Dim mHIni As String
            Dim mHFin As String
            ' Times become zero-padded "HH:mm" strings, so string comparison orders them like
            ' clock times. Example: 8:0 to 17:30 gives "08:00" and "17:30"; at 17:31, "17:31" >
            ' "17:30" refuses. The window cannot cross midnight: 22:00 to 06:00 refuses every
            ' time.
            mHAac = Format(Now, "HH:mm")
            mHIni = Format(mUSER.HoraInicial, "0#") & ":" & Format(mUSER.MinutoInicial, "0#")
            mHFin = Format(mUSER.HoraFinal, "0#") & ":" & Format(mUSER.MinutoFinal, "0#")
            If mHAac < mHIni Or mHAac > mHFin Then
                MessageBox.Show("Usted no tiene acceso a esta hora del día", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' Users linked to an Active Directory account are refused in this password dialog.
            If Not String.IsNullOrWhiteSpace(mUSER.ADUserGUID) Then
                MessageBox.Show("Acceso denegado. El usuario está configurado para acceder por Active Directory.", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            validaUsuario_ = True
        Catch ex As Exception
            MessageBox.Show("validaUsuario_: " & ex.Message)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Binds the label to CONFIG.ProjectName, lets an explicit ProjectName override it, and hides
    ''' the switch button whenever a corporate server is configured.
    ''' </summary>
    Private Sub xLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ProjectNameLabelControl.DataBindings.Add("Text", CONFIG, "ProjectName")

        ' The label is hidden when the license serial equals this exact literal.
        If (CONFIG.LicenseSerial = "ALGG-ROUP-0000-0000") Then ProjectNameLabelControl.Visible = False
        If Not String.IsNullOrEmpty(ProjectName) Then

            ProjectNameLabelControl.Text = ProjectName

        End If

        If Not String.IsNullOrWhiteSpace(CONFIG_CORP.DbMinetraServer) Then
            btnChangeProject.Visible = False
        End If

    End Sub

#Region "ProjectName"
    ''' <summary>
    ''' When non-empty, this overrides the project label on load, after a picker switch and after a
    ''' failed switch.
    ''' </summary>
    Public _ProjectName As String = ""
    Public Property ProjectName As String
        Get
            Return _ProjectName
        End Get
        Set(value As String)
            _ProjectName = value
        End Set
    End Property
    ''' <summary>
    ''' Clearing gUsuario.Login here keeps the config file rename in ValidChangeProject from running
    ''' on the picker path. newConn is not cleared when the picker is cancelled, so an earlier
    ''' choice still counts. If newConn is Nothing and ProjectName is empty, reading
    ''' newConn.ProjectName throws and the catch clears the flag.
    ''' </summary>
    Private Sub btnChangeProject_Click(sender As Object, e As EventArgs) Handles btnChangeProject.Click
        Try
            gUsuario.Login = ""
            gUsuario.Password = ""
            gUsuario.Iniciales = ""

            _ChangeProject = True
            ExecuteProjectSwitchForm()
            _ChangeProject = newConn IsNot Nothing

            If String.IsNullOrEmpty(ProjectName) Then
                ProjectNameLabelControl.Text = newConn.ProjectName
            Else
                ProjectNameLabelControl.Text = ProjectName
            End If
        Catch ex As Exception
            _ChangeProject = False
        End Try
    End Sub
    ''' <summary>
    ''' Loads the saved project list and ignores any load failure, then shows the picker. On OK with
    ''' a selection it builds the connection object and checks that the project databases can be
    ''' reached. On success it reads the product record from the Welravia database; newConn is kept
    ''' whatever the answer to the version prompt.
    ''' </summary>
    Public Sub ExecuteProjectSwitchForm()
        Try
            Using frm As New LORVAVEX.MINETRA.WinForms.Welravia.Forms.xESP110011
                With frm

                    Try
                        Dim prjBL As New LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project()
                        .Projects = prjBL.DeserializeProjects()
                    Catch ex As Exception
                    End Try

                    If .ShowDialog() = DialogResult.OK AndAlso .SelectedProject IsNot Nothing Then

                        Dim prjBL As New LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project()
                        newConn = prjBL.GetConnectionStringsObject(.SelectedProject)
                        If prjBL.VerifyConnectionToProjectDatabases(.SelectedProject) Then

                            Dim prodInfoBL As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo
                            prodInfoBL.ConnectionString = newConn.WelraviaConnectionString
                            Dim prodInfoEO As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_ProductInfo = prodInfoBL.GetEntityObject()

                            Dim VersionBD As Version = Nothing
                            If Not Version.TryParse(prodInfoEO.WelraviaVersion, VersionBD) OrElse VersionBD < New Version(Me.ProductVersion) Then
                                If MessageBox.Show(String.Format("Su versión [{0}] difiere de la versión de la base de datos [{1}]. Es importante que se actualice su base de datos para poder garantizar el correcto funcionamiento del sistema. {2}{2} ¿Confirma que desea actualizar la base de datos del proyecto?.",
                                                                 Me.ProductVersion, prodInfoEO.WelraviaVersion, vbCrLf),
                                                  "Pregunta",
                                                  MessageBoxButtons.YesNo,
                                                  MessageBoxIcon.Question) = DialogResult.Yes Then

                                End If
                            End If

                        Else
                            newConn = Nothing
                        End If

                    End If

                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("ExecuteProjectSwitchForm: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Points CONFIG at the candidate's connection strings before the lookup, then either adopts
    ''' the candidate as CONFIG and gUsuario (True) or restores the previous system string, clears
    ''' both boxes and warns (False).
    ''' </summary>
    Private Function ValidChangeProject(ConnP As CLS_Config99) As Boolean
        ' Only on the caller-supplied path, the previous login in the file name is replaced by the
        ' typed login. Example: "cfg_admin.xml" with previous login "admin" and typed "ops"
        ' becomes "cfg_ops.xml".
        If Not String.IsNullOrEmpty(gUsuario.Login) AndAlso ConnP.ConfigFileName.Contains(gUsuario.Login) AndAlso _ChangeProjectF9 AndAlso _ConnF9 IsNot Nothing Then
            ConnP.ConfigFileName = ConnP.ConfigFileName.Replace(gUsuario.Login, txtLogin.Text)
        End If

        ' Kept so the failure branch can restore it; the other two strings are rebuilt from
        ' CONFIG's own properties instead.
        Dim prevSystemConnectionString As String = CONFIG.SystemConnectionString
        CONFIG.SystemConnectionString = ConnP.SystemConnectionString
        CONFIG.CONN_STRING_PASS = ConnP.PassConnectionString
        CONFIG.CONN_STRING_SIST = ConnP.WelraviaConnectionString

        Dim usu As CLS_USUARIO
        ' Credentials are checked against the candidate's password database; usu stays Nothing
        ' when there is no match.
        If CLS_USUARIO.ExistUsuario_(txtLogin.Text, txtPass.Text, ConnP.PassConnectionString) Then
            usu = CLS_USUARIO.GetUsuaurioByLogin_(txtLogin.Text)
        End If

        If usu IsNot Nothing Then
            ConnP.LoadXMLSchema()
            ' CONFIG now refers to the candidate object. It is saved and reread before the
            ' CONN_STRING values are taken from the reread properties.
            CONFIG = ConnP
            CONFIG.Save()
            CONFIG.Read()

            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString

            gUsuario = usu
            Return True
        Else
            CONFIG.SystemConnectionString = prevSystemConnectionString
            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            txtPass.Text = ""
            txtLogin.Text = ""
            MessageBox.Show("Usuario no registrado", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPass.Focus()
            ' Restores the label the same way the picker handler sets it.
            If String.IsNullOrEmpty(ProjectName) Then
                ProjectNameLabelControl.Text = newConn.ProjectName
            Else
                ProjectNameLabelControl.Text = ProjectName
            End If
            Return False
        End If
    End Function
#End Region

End Class

End Namespace
