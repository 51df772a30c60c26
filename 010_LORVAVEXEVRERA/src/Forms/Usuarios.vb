' Account dialogs built in code. xLogin checks a login and password, then copies the matching
' user's fields into the CLS_USUARIO the caller passed in. ChPass checks the current password
' against that same object, stores a new one through SqlHelper and updates the object. Preguntas
' lists questions from FALLAS__ and, depending on userLevel, either answers the selected one or
' adds a new one, reloading the grid after each write. Changes are seen by the caller through the
' objects and properties it handed in, not through return values.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess

Namespace Forms
''' <summary>
''' Login with the user's login and password; on success the user given is filled with the one
''' found. bSalir tells that the user gave up.
''' </summary>
Public Class xLogin
    Inherits Form

    ''' <summary>
    ''' The login is upper-cased as typed, so it reaches the lookups in upper case; both boxes take
    ''' at most 10 characters.
    ''' </summary>
    Private ReadOnly txtLogin As New TextBox With {.CharacterCasing = CharacterCasing.Upper, .MaxLength = 10, .Dock = DockStyle.Top}
    Private ReadOnly txtPass As New TextBox With {.UseSystemPasswordChar = True, .MaxLength = 10, .Dock = DockStyle.Top}
    Private ReadOnly btnAceptar As New Button With {.Text = "&Aceptar", .Dock = DockStyle.Bottom}
    Private ReadOnly btnSalir As New Button With {.Text = "&Salir", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
    Private ReadOnly m_Usuario As CLS_USUARIO

    Public Property bSalir As Boolean = True

    Public Sub New(ByVal Usuario As CLS_USUARIO)
        m_Usuario = Usuario
        Text = "Acceso al sistema"
        Size = New Size(300, 170)
        StartPosition = FormStartPosition.CenterScreen
        ' Top-docked controls stack with the last one added at the top, so the controls appear as
        ' Usuario label, login box, Contraseña label, password box; at the bottom Salir sits below
        ' Aceptar.
        Controls.Add(txtPass)
        Controls.Add(New Label With {.Text = "Contraseña", .Dock = DockStyle.Top})
        Controls.Add(txtLogin)
        Controls.Add(New Label With {.Text = "Usuario", .Dock = DockStyle.Top})
        Controls.Add(btnAceptar)
        Controls.Add(btnSalir)
        AcceptButton = btnAceptar
        CancelButton = btnSalir
        ' Aceptar has no DialogResult of its own, so a failed check keeps the dialog open; only
        ' Entrar sets OK.
        AddHandler btnAceptar.Click, Sub() Entrar()
    End Sub

    Private Sub Entrar()
        If Not CLS_USUARIO.ExistUsuario_(txtLogin.Text, txtPass.Text) Then
            MessageBox.Show("Usuario no registrado", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Only the password is cleared, so the login stays for the next try.
            txtPass.Text = ""
            Return
        End If
        Dim found As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByLogin_(txtLogin.Text)
        If m_Usuario IsNot Nothing AndAlso found IsNot Nothing Then
            ' Fields are copied into the caller's own instance so that every reference it already
            ' holds sees the signed-in user.
            With m_Usuario
                .ID = found.ID
                .Iniciales = found.Iniciales
                .Nombre = found.Nombre
                .Login = found.Login
                .Password = found.Password
                .Nivel = found.Nivel
                .Puesto = found.Puesto
                .Correo = found.Correo
                .GroupId = found.GroupId
                .GroupCode = found.GroupCode
                .PositionCode = found.PositionCode
                .Permisos = found.Permisos
                .Existe = True
            End With
        End If
        ' Setting DialogResult closes the modal dialog; bSalir False marks success, while Salir or
        ' closing the window leaves it True.
        bSalir = False
        DialogResult = DialogResult.OK
    End Sub
End Class

''' <summary>
''' Change of the user's password: the current one, then the new one twice.
''' </summary>
Public Class ChPass
    Inherits Form

    ''' <summary>
    ''' The current password has no length limit, while the new one and its confirmation are capped
    ''' at 10 like the login box.
    ''' </summary>
    Private ReadOnly txtActual As New TextBox With {.UseSystemPasswordChar = True, .Dock = DockStyle.Top}
    Private ReadOnly txtNueva As New TextBox With {.UseSystemPasswordChar = True, .MaxLength = 10, .Dock = DockStyle.Top}
    Private ReadOnly txtConfirma As New TextBox With {.UseSystemPasswordChar = True, .MaxLength = 10, .Dock = DockStyle.Top}
    Private ReadOnly btnAceptar As New Button With {.Text = "&Aceptar", .Dock = DockStyle.Bottom}
    Private ReadOnly m_Usuario As CLS_USUARIO

    Public Sub New(ByVal Usuario As CLS_USUARIO)
        m_Usuario = Usuario
        Text = "Cambio de contraseña"
        Size = New Size(300, 220)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(txtConfirma)
        Controls.Add(New Label With {.Text = "Confirme la nueva contraseña", .Dock = DockStyle.Top})
        Controls.Add(txtNueva)
        Controls.Add(New Label With {.Text = "Nueva contraseña", .Dock = DockStyle.Top})
        Controls.Add(txtActual)
        Controls.Add(New Label With {.Text = "Contraseña actual", .Dock = DockStyle.Top})
        Controls.Add(btnAceptar)
        AcceptButton = btnAceptar
        AddHandler btnAceptar.Click, Sub() Cambiar()
    End Sub
    ''' <param name="formPermisivos">The screen of the user's permissions, opened by the Permisos button.</param>
    Public Sub New(ByVal Usuario As CLS_USUARIO, ByVal formPermisivos As Object)
        Me.New(Usuario)
        Dim btnPermisos As New Button With {.Text = "&Permisos", .Dock = DockStyle.Bottom}
        Controls.Add(btnPermisos)
        ' The object is cast to Form only when clicked, then opened modally with this dialog as
        ' owner.
        AddHandler btnPermisos.Click, Sub() CType(formPermisivos, Form).ShowDialog(Me)
    End Sub

    Private Sub Cambiar()
        ' The check is against the in-memory Password that xLogin copied in, not against the
        ' database.
        If txtActual.Text <> m_Usuario.Password Then
            MessageBox.Show("La contraseña actual no es correcta.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf txtNueva.Text.Trim = "" OrElse txtNueva.Text <> txtConfirma.Text Then
            MessageBox.Show("La nueva contraseña y su confirmación no coinciden.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' PASET receives what Funciones.Codifica_ returns for the typed text, in the row with
            ' the user's ID.
            SqlHelper.ExecuteNonQuery("UPDATE dbTABPASS SET PASET = @Paset WHERE ID = @Id",
                                      New Hashtable From {{"@Paset", Funciones.Codifica_(txtNueva.Text)}, {"@Id", m_Usuario.ID}}, [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
            ' The in-memory copy keeps the typed text, so a second change in the same session
            ' compares against it.
            m_Usuario.Password = txtNueva.Text
            DialogResult = DialogResult.OK
        End If
    End Sub
End Class

''' <summary>
''' Questions of the users to the administrators (table FALLAS__, numbered by FOLFAL__): a user sees
''' and asks their own; a user of level 1 sees all of them and answers.
''' </summary>
Public Class Preguntas
    Inherits Form

    Private ReadOnly grdPreguntas As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
                                                           .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Private ReadOnly txtTexto As New TextBox With {.Dock = DockStyle.Bottom, .Height = 60, .Multiline = True, .MaxLength = 250}
    Private ReadOnly btnEnviar As New Button With {.Dock = DockStyle.Bottom, .Text = "&Enviar"}

    ''' <summary>
    ''' userInitials, userName and userLevel must be set before showing; OnLoad and each query read
    ''' them.
    ''' </summary>
    Public Property userInitials As String
    Public Property userName As String
    Public Property userLevel As Integer

    Public Sub New()
        Text = "Preguntas"
        Size = New Size(640, 420)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(grdPreguntas)
        Controls.Add(txtTexto)
        Controls.Add(btnEnviar)
        AddHandler btnEnviar.Click, Sub() Enviar()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Level 1 is the only level that answers; every other value asks.
        btnEnviar.Text = If(userLevel = 1, "&Responder", "&Preguntar")
        Cargar()
        MyBase.OnLoad(e)
    End Sub

    Private Sub Cargar()
        grdPreguntas.DataSource = SqlHelper.ExecuteDatatable("SELECT FOLIO___ AS Folio, FECHA___ AS Fecha, NOMBRE__ AS Usuario, DESCR1__ AS Pregunta, RESP1___ AS Respuesta " &
                                                             "FROM FALLAS__ WHERE @Todos = 1 OR INICIA__ = @Iniciales ORDER BY FOLIO___ DESC",
                                                             New Hashtable From {{"@Todos", If(userLevel = 1, 1, 0)}, {"@Iniciales", userInitials}},
                                                             [GLOBAL].CONFIG.PassConnectionString, 30)
    End Sub

    ''' <summary>
    ''' An administrator answers the question selected; anyone else asks a new one with the next folio.
    ''' </summary>
    Private Sub Enviar()
        ' Blank text sends nothing.
        If txtTexto.Text.Trim = "" Then Return
        Dim cs As String = [GLOBAL].CONFIG.PassConnectionString
        If userLevel = 1 Then
            ' An answer needs a selected row; its folio comes from the Folio alias of the grid.
            If grdPreguntas.CurrentRow Is Nothing Then Return
            ' Answering records the responder and the server time and sets STATUS__ to 1; new
            ' questions start at 0.
            SqlHelper.ExecuteNonQuery("UPDATE FALLAS__ SET RESP1___ = @Texto, INIRES__ = @Iniciales, NOMRES__ = @Nombre, FHARES__ = GETDATE(), STATUS__ = 1 WHERE FOLIO___ = @Folio",
                                      New Hashtable From {{"@Texto", txtTexto.Text.Trim}, {"@Iniciales", userInitials}, {"@Nombre", userName},
                                                          {"@Folio", grdPreguntas.CurrentRow.Cells("Folio").Value}}, cs, 30)
        Else
            ' The counter is incremented first and the insert reads it back in the same batch, so
            ' a counter at 41 gives the new question folio 42. The hour is client time as HH:mm:ss
            ' text, while FECHA___ uses the server's GETDATE().
            SqlHelper.ExecuteNonQuery("UPDATE FOLFAL__ SET NUMFOL__ = NUMFOL__ + 1; " &
                                      "INSERT INTO FALLAS__ (FOLIO___, INICIA__, NOMBRE__, DESCR1__, FECHA___, HORA____, STATUS__) " &
                                      "SELECT NUMFOL__, @Iniciales, @Nombre, @Texto, GETDATE(), @Hora, 0 FROM FOLFAL__;",
                                      New Hashtable From {{"@Iniciales", userInitials}, {"@Nombre", userName}, {"@Texto", txtTexto.Text.Trim},
                                                          {"@Hora", Date.Now.ToString("HH:mm:ss")}}, cs, 30)
        End If
        txtTexto.Text = ""
        ' Reloading right after the write shows the new question or answer in the grid.
        Cargar()
    End Sub
End Class
End Namespace
