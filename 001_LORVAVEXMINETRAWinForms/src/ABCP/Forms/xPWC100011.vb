' Maintains user accounts in a single form. Entering or picking initials loads a stored user into
' the fields. Save either updates that user, or runs a license-count check and inserts a new one,
' and then writes the per-system permission entries collected in aPERMISOS. mUSUARIO is the shared
' state that chooses the path: VerifyChanges sets it from the initials and Limpia_campos_ resets
' it to Nothing. Handlers use the inherited bEnableEvents flag as a reentrancy guard, clearing it
' on entry and restoring it in Finally, so events raised while fields are being filled do no work.
' Up to twelve system buttons are filled from the system catalog at load, and each opens the
' permission dialog for one system.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports System.Text.RegularExpressions
Imports LORVAVEX.MINETRA.WinForms.Welravia.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer

Namespace ABCP.Forms
''' <summary>
''' One instance edits one user at a time; the fields below carry that user's state between the
''' load, save, delete and system-button handlers.
''' </summary>
Public Class xPWC100011
    ''' <summary>
    ''' Stored user loaded by VerifyChanges. Nothing means the initials are not on file, so Save
    ''' takes the insert path and the system buttons start from empty permission entries.
    ''' </summary>
    Dim mUSUARIO As CLS_USUARIO
    ''' <summary>
    ''' Object filled and inserted on the insert path. It is created once with the form. On the
    ''' update path only its ID is set, so the success check after both paths can read mUSER.ID.
    ''' </summary>
    Dim mUSER As New CLS_USUARIO
    ''' <summary>
    ''' Permission entries for the current user, one per system edited through the system buttons;
    ''' VerifyChanges empties it and Save writes every entry after the user row.
    ''' </summary>
    Dim aPERMISOS As New CLS_PERMISOS_COLLECTION
    ''' <summary>
    ''' Initials to preload: when non-empty at load, the form shows that user if the lookup finds
    ''' one.
    ''' </summary>
    Public UserInitialsParm As String = ""
    ''' <summary>
    ''' SMTP settings read just before the welcome mail is sent for a new user.
    ''' </summary>
    Dim WelraviaGeneralConfig As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo

    'eventos
    Private Sub xPWC100011_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' bStart is read and cleared here, so this setup runs once per form; the combos are filled
        ' by appending, so a second run would duplicate their items.
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name
                Try

                    '
                    ' LLENA COMBOBOX DE DIAS DE TRABAJO
                    '
                    Llena_combo_(cmbDiaIni, 1, 31)
                    ' Items are zero-padded text, so a combo's index equals the value minus its
                    ' start: day index 4 is "05", hour index 17 is "17". Save and VerifyChanges
                    ' depend on that mapping.
                    Llena_combo_(cmbDiaFin, 1, 31)
                    '
                    ' LLENA COMBOBOX DE HORAS DE TRABAJO
                    '
                    Llena_combo_(cmbHrIni, 0, 23)
                    Llena_combo_(cmbHrFin, 0, 23)
                    '
                    ' LLENA COMBOBOX DE MINUTOS DE TRABAJO
                    '
                    Llena_combo_(cmbMinIni, 0, 59)
                    Llena_combo_(cmbMinFin, 0, 59)
                    ' Defaults cover the widest window: day 01 to 31 and 00:00 to 23:59.
                    cmbDiaIni.SelectedIndex = 0
                    cmbDiaFin.SelectedIndex = cmbDiaFin.Items.Count - 1
                    cmbHrIni.SelectedIndex = 0
                    cmbMinIni.SelectedIndex = 0
                    cmbHrFin.SelectedIndex = cmbHrFin.Items.Count - 1
                    cmbMinFin.SelectedIndex = cmbMinFin.Items.Count - 1
                    '
                    ' LLENAR LOS PUESTOS DESDE CATALOGO ******************************
                    Dim myPuestos As DataTable = CLS_PUESTO.GetAllPuestos_()
                    ' Binding uses the catalog's ID as the value and sorts the view by
                    ' description; VerifyChanges later selects the entry by setting SelectedValue
                    ' to the user's stored Puesto.
                    If myPuestos IsNot Nothing Then
                        myPuestos.DefaultView.Sort = "DESPUESS"
                        cmbPuesto.DataSource = myPuestos
                        cmbPuesto.DisplayMember = "DESPUESS"
                        cmbPuesto.ValueMember = "ID"
                    End If
                    '
                    ' LLENAR LOS GROUPS DESDE CATALOGO ******************************
                    Dim myGroup As DataTable = CLS_GROUP.GetAllGroups_()
                    ' Same binding for groups, matched later against the user's GroupId.
                    If myGroup IsNot Nothing Then
                        myGroup.DefaultView.Sort = "GROUP_DESCRIPTION"
                        cmbGroup.DataSource = myGroup
                        cmbGroup.DisplayMember = "GROUP_DESCRIPTION"
                        cmbGroup.ValueMember = "ID"
                    End If
                    '
                    ' LLENAR LOS SISTEMAS DESDE CATALOGO ******************************
                    Show_sistemas_()
                    enableSistemas_(False)
                    ' The lookup here only decides whether to load; when no user matches, just the
                    ' initials are filled in.
                    If Me.UserInitialsParm.Length > 0 Then
                        Try
                            Me.InicialesTextEdit.Text = Me.UserInitialsParm
                            Dim MyUsuario As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(Me.InicialesTextEdit.Text)
                            If MyUsuario IsNot Nothing Then
                                ' bEnableEvents is still False here, so this handler returns
                                ' without doing anything; the VerifyChanges call below is what
                                ' fills the fields and empties aPERMISOS.
                                InicialesTextEdit_LostFocus(Me.InicialesTextEdit, Nothing)
                                VerifyChanges()
                            End If
                        Catch ex As Exception
                            MessageBox.Show( _
                               "xPWC100011_Load: " & ex.Message)
                        End Try
                    End If
                Catch ex As Exception
                    MessageBox.Show( _
                       "xPWC100011_Load: " & ex.Message)
                Finally
                    ' Finally restores the cursor and the guard flag even when a step above threw,
                    ' so later events run again.
                    SetProgramMessage("")
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Me.bEnableEvents = True
                End Try

            End If
        End If
    End Sub
    Private Sub xPWC100011_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves focus to the next control in tab order when the form receives the key, so
        ' the form can be filled using Enter alone.
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            Return
        End If
    End Sub
    ''' <summary>
    ''' Leaving the initials box reloads the form from the typed initials, under the guard flag, so
    ''' field changes made inside VerifyChanges don't run other guarded handlers.
    ''' </summary>
    Private Sub InicialesTextEdit_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles InicialesTextEdit.LostFocus
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                VerifyChanges()
            Catch ex As Exception
                MessageBox.Show( _
                   "InicialesTextEdit_LostFocus: " & ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Saves in order: validation, then an update of mUSUARIO when a user was loaded, or a license
    ''' check and insert otherwise. Permission entries follow the user row on both paths, and
    ''' success is judged by mUSER.ID.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                ' An early Return still goes through Finally, which resets the cursor and the
                ' guard flag.
                If Not validaCampos_() Then
                    Return
                End If
                If Me.InicialesTextEdit.Text.Trim <> String.Empty Then
                    Dim nResult As Integer
                    ' A loaded user means update; the initials are not copied back, so the stored
                    ' initials stay as loaded.
                    If mUSUARIO IsNot Nothing Then
                        '
                        ' ACTUALIZAR
                        '
                        mUSUARIO.Nombre = txtNombre.Text
                        mUSUARIO.Login = txtLogin.Text
                        mUSUARIO.Password = txtPassword.Text
                        mUSUARIO.Correo = txtMail.Text
                        mUSUARIO.Puesto = cmbPuesto.SelectedValue
                        mUSUARIO.GroupId = cmbGroup.SelectedValue
                        mUSUARIO.Codigo = txtCodigo.Text
                        ' Checked level is stored as 1 and unchecked as 99; VerifyChanges treats
                        ' any value other than 1 as unchecked.
                        If chkLevel.Checked = True Then
                            mUSUARIO.Nivel = 1
                        Else
                            mUSUARIO.Nivel = 99
                        End If
                        ' Combo indexes become stored values: days add 1 (index 0 is day 1), while
                        ' hours and minutes are the index itself, e.g. "08":"30" stores 8 and 30.
                        mUSUARIO.DiaInicio = cmbDiaIni.SelectedIndex + 1
                        mUSUARIO.DiaFin = cmbDiaFin.SelectedIndex + 1
                        mUSUARIO.HoraInicial = cmbHrIni.SelectedIndex
                        mUSUARIO.MinutoInicial = cmbMinIni.SelectedIndex
                        mUSUARIO.HoraFinal = cmbHrFin.SelectedIndex
                        mUSUARIO.MinutoFinal = cmbMinFin.SelectedIndex
                        ' The send-mail flag is stored as 1 or 0, and VerifyChanges reads 1 back
                        ' as checked.
                        mUSUARIO.UseEmail = IIf(chkSendMail.Checked = True, 1, 0)
                        ' chkDia0 to chkDia6 map to Lunes through Domingo in this order, the same
                        ' order VerifyChanges uses to fill them.
                        mUSUARIO.Lunes = chkDia0.Checked
                        mUSUARIO.Martes = chkDia1.Checked
                        mUSUARIO.Miercoles = chkDia2.Checked
                        mUSUARIO.Jueves = chkDia3.Checked
                        mUSUARIO.Viernes = chkDia4.Checked
                        mUSUARIO.Sabado = chkDia5.Checked
                        mUSUARIO.Domingo = chkDia6.Checked
                        ' Boss initials are looked up again to get the boss's ID; a blank box
                        ' leaves IdJefe as it was loaded.
                        If txtIniJefe.Text.Trim.Length > 0 Then
                            Dim MyUser As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(txtIniJefe.Text.Trim)
                            If MyUser Is Nothing Then
                                MessageBox.Show( _
                                      "Las iniciales del jefe no son validas", "Presione el botón para continuar", _
                                      MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                txtIniJefe.Focus()
                                Return
                            Else
                                mUSUARIO.IdJefe = MyUser.ID
                            End If
                        End If
                        nResult = mUSUARIO.Update()
                        '
                        ' PERMISOS
                        '
                        For Each MyPermiso As CLS_PERMISOS In aPERMISOS
                            ' Each collected entry is saved under the user's ID, including entries
                            ' read unchanged from the database by the system buttons.
                            nResult = MyPermiso.Save(mUSUARIO.ID)
                        Next
                        ' Copying the ID lets the shared check below treat an existing user as
                        ' saved whenever its ID is positive.
                        mUSER.ID = mUSUARIO.ID
                    Else
                        Dim nMaxAllowed As Integer
                        ' canCreateUser fills nMaxAllowed by reference with the license limit. It
                        ' refuses when the current count has reached that limit or could not be
                        ' read.
                        Dim nCanCreateUser As Boolean = canCreateUser(nMaxAllowed)
                        If (Not nCanCreateUser) Then
                            ' A negative limit suppresses the message, so the save ends silently.
                            If nMaxAllowed >= 0 Then
                                MessageBox.Show("Por la configuracion de su licencia no es posible generar usuarios adicionales" & vbNewLine & _
                                                "Maximo Permitido: " & nMaxAllowed, _
                                                "Informacion de Licencias", _
                                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            ' The refusal returns before anything is written.
                            Return
                        End If
                        '
                        ' INSERTAR
                        '
                        mUSER.Iniciales = Me.InicialesTextEdit.Text
                        ' The insert path copies the same fields as the update path, plus the
                        ' initials, which later lookups by initials use.
                        mUSER.Nombre = txtNombre.Text
                        mUSER.Login = txtLogin.Text
                        mUSER.Password = txtPassword.Text
                        mUSER.Correo = txtMail.Text
                        mUSER.Puesto = cmbPuesto.SelectedValue
                        mUSER.GroupId = cmbGroup.SelectedValue
                        mUSER.Codigo = txtCodigo.Text
                        If chkLevel.Checked = True Then
                            mUSER.Nivel = 1
                        Else
                            mUSER.Nivel = 99
                        End If
                        mUSER.DiaInicio = cmbDiaIni.SelectedIndex + 1
                        mUSER.DiaFin = cmbDiaFin.SelectedIndex + 1
                        mUSER.HoraInicial = cmbHrIni.SelectedIndex
                        mUSER.MinutoInicial = cmbMinIni.SelectedIndex
                        mUSER.HoraFinal = cmbHrFin.SelectedIndex
                        mUSER.MinutoFinal = cmbMinFin.SelectedIndex
                        mUSER.UseEmail = IIf(chkSendMail.Checked = True, 1, 0)
                        mUSER.Lunes = chkDia0.Checked
                        mUSER.Martes = chkDia1.Checked
                        mUSER.Miercoles = chkDia2.Checked
                        mUSER.Jueves = chkDia3.Checked
                        mUSER.Viernes = chkDia4.Checked
                        mUSER.Sabado = chkDia5.Checked
                        mUSER.Domingo = chkDia6.Checked
                        If txtIniJefe.Text.Trim.Length > 0 Then
                            Dim MyUser As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(txtIniJefe.Text.Trim)
                            If MyUser Is Nothing Then
                                MessageBox.Show( _
                                      "Las iniciales del jefe no son validas", "Presione el botón para continuar", _
                                      MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                txtIniJefe.Focus()
                                Return
                            Else
                                mUSER.IdJefe = MyUser.ID
                            End If
                        End If
                        ' Insert's return value is taken as the new ID; permissions and the
                        ' success message depend on it being positive.
                        mUSER.ID = mUSER.Insert()
                        '
                        ' PERMISOS
                        '
                        If mUSER.ID > 0 Then
                            For Each MyPermiso As CLS_PERMISOS In aPERMISOS
                                nResult = MyPermiso.Save(mUSER.ID)
                            Next
                        End If
                        'send email
                        Dim welraviaConfig As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
                        ' Reads the SMTP settings used for the welcome mail below.
                        WelraviaGeneralConfig = welraviaConfig.GetConfig()

                        Dim body_ As String = ""
                        ' The body lists the project name, the user's name, the login and the
                        ' password just entered, separated by blank lines.
                        body_ = "Su Usuario ha sido dado de alta." + vbCrLf
                        body_ = body_ + vbCrLf + _
                                "Para el Sistema de: " + LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectName + " " + vbCrLf
                        body_ = body_ + vbCrLf + _
                               "Se registró con el Nombre: " + mUSER.Nombre + " " + vbCrLf
                        body_ = body_ + vbCrLf + _
                                "El usuario para Login es: " + mUSER.Login + _
                                " y el password es: " + mUSER.Password

                        ' A failed send is caught and ignored, so the user and permissions already
                        ' saved stand and the success message still appears.
                        Try
                            ' The SMTP login doubles as the sender address, and the new user's
                            ' mail address is the recipient.
                            LORVAVEX.EVRERA.BusinessLayer.CLS_Email.SendEmailMessage( _
                                                     WelraviaGeneralConfig.SmtpServer, WelraviaGeneralConfig.SmtpPort, WelraviaGeneralConfig.SmtpLogin, _
                                                     WelraviaGeneralConfig.SmtpPass, WelraviaGeneralConfig.SmtpLogin, "Sistema Minetra", mUSER.Correo, _
                                                     "Su usuario ha sido dado de alta en el Sistema Minetra.", _
                                                     body_, False, False)
                        Catch ex As Exception
                        End Try

                    End If
                    ' mUSER.ID is positive after a successful insert, or after an update because
                    ' it was copied from mUSUARIO; zero or less shows the error instead.
                    If mUSER.ID > 0 Then
                        MessageBox.Show( _
                              "La información ha sido actualizada. A continuación se presentará un resumen de sus permisivos.", "Presione el botón para continuar", _
                              MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' The flag is set early so the summary handler, which checks it, runs
                        ' inside this save; Finally sets it again afterwards.
                        bEnableEvents = True
                        ' The summary needs the user to exist in the store and reads the initials
                        ' box, so it has to run before Limpia_campos_ clears the initials.
                        PermitionResumeBarButtonItem.PerformClick()
                        Limpia_campos_()
                        enableSistemas_(False)
                        Me.InicialesTextEdit.Focus()
                    Else
                        MessageBox.Show( _
                          "Ocurrio un error al tratar de guardar la información", "Presione el botón para continuar", _
                          MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    MessageBox.Show( _
                           "Especifique iniciales del usuario.", "Presione el botón para continuar", _
                           MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.InicialesTextEdit.Focus()
                End If
            Catch ex As Exception
                MessageBox.Show( _
                   "SaveBarButtonItem_ItemClick: " & ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                If Me.InicialesTextEdit.Text.Trim <> String.Empty Then
                    ' Deletion is refused when either the typed initials or the loaded user's
                    ' initials equal the fixed administrator initials; concatenating with an empty
                    ' string turns a Nothing Iniciales into text before Trim.
                    If Me.InicialesTextEdit.Text.Trim <> "LORVAVEX" AndAlso (mUSUARIO Is Nothing OrElse ("" & mUSUARIO.Iniciales).Trim <> "LORVAVEX") Then
                        ' Initials that match no stored user fall through without any message.
                        If mUSUARIO IsNot Nothing Then
                            If MessageBox.Show(String.Format("Esta seguro de borrar el usuario '{0}'?", mUSUARIO.Nombre), "Confirmacion", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then
                                Return
                            End If
                            ' After the delete the form is cleared, so mUSUARIO no longer points
                            ' at the deleted user.
                            mUSUARIO.Delete()
                            MessageBox.Show( _
                                  "El usuario ha sido borrado.", "Presione el botón para continuar", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Limpia_campos_()
                            enableSistemas_(False)
                            Me.InicialesTextEdit.Focus()
                        End If
                    Else
                        MessageBox.Show( _
                          "Por seguridad el usuario LORVAVEX (Administrador) no puede ser borrado.", "Presione el botón para continuar", _
                          MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else
                    MessageBox.Show( _
                          "Especifique iniciales del usuario.", "Presione el botón para continuar", _
                          MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.InicialesTextEdit.Focus()
                End If

            Catch ex As Exception
                MessageBox.Show( _
                   "DeleteBarButtonItem_ItemClick: " & ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all twelve system buttons; each button's Tag holds the system ID set by
    ''' Show_sistemas_.
    ''' </summary>
    Private Sub btnSistema_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles btnSistema11.Click, btnSistema10.Click, btnSistema9.Click, btnSistema8.Click, btnSistema7.Click, btnSistema6.Click, btnSistema5.Click, btnSistema4.Click, btnSistema3.Click, btnSistema2.Click, btnSistema1.Click, btnSistema0.Click
        Dim Sender2 As Button = CType(sender, Button)
        Dim aForm As xPWC110012
        Dim MyPermiso As CLS_PERMISOS
        Try
            ' A non-negative index means an entry for this system was already collected for the
            ' current user.
            Dim nIndex As Integer = aPERMISOS.GetIndexByID_(Sender2.Tag)
            If mUSUARIO IsNot Nothing Then
                If (nIndex >= 0) Then
                    MyPermiso = aPERMISOS.Item(nIndex)
                Else
                    ' For a stored user without a collected entry, the entry is read from the
                    ' database for this system and user.
                    MyPermiso = CLS_PERMISOS.GetPermisosByUserAndSystem_(Sender2.Tag, mUSUARIO.ID)
                End If
                aForm = New xPWC110012(Sender2.Tag, MyPermiso)
            Else
                If (nIndex >= 0) Then
                    MyPermiso = aPERMISOS.Item(nIndex)
                Else
                    ' A new user starts each system from a fresh entry.
                    MyPermiso = New CLS_PERMISOS
                End If
                aForm = New xPWC110012(Sender2.Tag, MyPermiso)
            End If
            ' The dialog receives the entry object itself; whatever that object holds afterwards
            ' is what the code below stores.
            aForm.ShowDialog(Me)
            aForm.Dispose()
            ' The index is looked up again after the dialog. The entry then replaces the one at
            ' that index or is appended, so aPERMISOS holds one entry per system touched, and Save
            ' writes them all.
            nIndex = aPERMISOS.GetIndexByID_(Sender2.Tag)
            If (nIndex >= 0) Then
                aPERMISOS.Item(nIndex) = MyPermiso
            Else
                aPERMISOS.Add(MyPermiso)
            End If
        Catch ex As Exception
            MessageBox.Show("Error 306: +" + ex.Message)
        End Try
    End Sub
    Private Sub InicialesTextEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles InicialesTextEdit.KeyDown
        Try
            ' F1 opens help for this control; F4 opens the user picker, which writes the chosen
            ' initials into the box.
            If e.KeyCode = Keys.F1 Then
                Funciones.ayudaF1_(CType(sender, Control), LORVAVEX.EVRERA.GLOBAL.gUsuario)
                Return
            End If
            If e.KeyCode = Keys.F4 Then
                ayudaUsuarios_(InicialesTextEdit)
                Return
            End If
        Catch ex As Exception
            MessageBox.Show("InicialesTextEdit_KeyDown: " & ex.Message)
        End Try
    End Sub
    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtPassword.GotFocus
        ' The password shows in clear while the box has focus and is masked with * when focus
        ' leaves; Nothing as a Char is the null character, which turns masking off.
        txtPassword.PasswordChar = Nothing
    End Sub
    Private Sub txtPassword_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtPassword.LostFocus
        txtPassword.PasswordChar = "*"c
    End Sub
    Private Sub InicialesTextEdit_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles InicialesTextEdit.GotFocus
        ' Passes the F4 hint to SetProgramMessage; the Finally blocks of guarded handlers clear it
        ' with an empty string.
        SetProgramMessage("<F4> Ayuda usuarios")
    End Sub
    ''' <summary>
    ''' Validation only toggles the system buttons: non-blank initials enable them and blank
    ''' initials disable them.
    ''' </summary>
    Private Sub InicialesTextEdit_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles InicialesTextEdit.Validating
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                If InicialesTextEdit.Text.Trim <> "" Then
                    enableSistemas_(True)
                Else
                    enableSistemas_(False)
                End If
            Catch ex As Exception
                MessageBox.Show( _
                   "InicialesTextEdit_Validating: " & ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub InicialesTextEdit_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles InicialesTextEdit.DoubleClick
        ayudaUsuarios_(InicialesTextEdit)
    End Sub
    ''' <summary>
    ''' The boss initials box gets the same F4 and double-click picker as the initials box, but no
    ''' F1 help.
    ''' </summary>
    Private Sub txtIniJefe_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtIniJefe.KeyDown
        Try
            If e.KeyCode = Keys.F4 Then
                ayudaUsuarios_(txtIniJefe)
                Return
            End If
        Catch ex As Exception
            MessageBox.Show("txtIniJefe_KeyDown: " & ex.Message)
        End Try
    End Sub
    Private Sub txtIniJefe_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtIniJefe.DoubleClick
        ayudaUsuarios_(txtIniJefe)
    End Sub
    Private Sub txtIniJefe_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtIniJefe.GotFocus
        SetProgramMessage("<F4> Ayuda usuarios")
    End Sub
    Private Sub txtIniJefe_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtIniJefe.LostFocus
        SetProgramMessage("")
    End Sub
    ''' <summary>
    ''' Opens menu permissions only for a user already saved: the lookup through CLS_User must
    ''' return an object with initials. Problems are raised as exceptions and shown by the Catch as
    ''' information messages.
    ''' </summary>
    Private Sub MenuPermitionsBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuPermitionsBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                If Not String.IsNullOrEmpty(Me.InicialesTextEdit.Text) Then
                    Dim userBiz As New CLS_User(LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)
                    Dim user = New CoreFoundation.ABCP.EntityObjects.CLS_UserInfo
                    user = userBiz.GetUser(Me.InicialesTextEdit.Text)
                    If user IsNot Nothing AndAlso Not String.IsNullOrEmpty(user.Initials) Then
                        Dim frm = New xESC120011()
                        ' Trimmed initials are passed to the dialog as its suggested user.
                        frm.suggestedUser = Me.InicialesTextEdit.Text.Trim
                        frm.ShowDialog()
                    Else
                        Throw New Exception(String.Format("Antes de continuar debe guardar la configuración del usuario."))

                    End If
                Else
                    Throw New Exception("Debe seleccionar un usuario.")
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                SetProgramMessage("")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub lnkPosition_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkPosition.LinkClicked
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                ' Opens the position form for the selected position, and Using disposes it after
                ' the dialog closes.
                Using myForm As New xPWC120011() With {.PositionCodeParm = Me.cmbPuesto.SelectedValue}
                    myForm.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show( _
                   "lnkPosition_LinkClicked: " & ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub lnkGroup_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Handles LinkLabel1, opening the group form for the selected group and disposing it after
        ' the modal dialog returns.
        Dim myForm As New xPWC170011() With {.GroupCodeParm = Me.cmbGroup.SelectedValue}
        myForm.ShowDialog()
        myForm.Dispose()
    End Sub
    ''' <summary>
    ''' Shows the permissions summary for the typed initials, which Save also triggers through
    ''' PerformClick; an unsaved user raises an exception shown as an information message.
    ''' </summary>
    Private Sub btnShowPerm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PermitionResumeBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                If Me.InicialesTextEdit.Text.Length > 0 Then
                    Dim userBiz As New CLS_User(LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)
                    Dim user = New CoreFoundation.ABCP.EntityObjects.CLS_UserInfo
                    user = userBiz.GetUser(Me.InicialesTextEdit.Text)
                    If user IsNot Nothing AndAlso Not String.IsNullOrEmpty(user.Initials) Then
                        Dim aForm As New xPWC180011() With {.userInitials = Me.InicialesTextEdit.Text}
                        Using aForm
                            aForm.ShowDialog()
                        End Using
                    Else
                        Throw New Exception(String.Format("Antes de continuar debe guardar la configuración del usuario."))
                    End If
                Else
                    MessageBox.Show("Debe seleccionar un usuario antes de ver el resumen", "Aviso")
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("{0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                SetProgramMessage("")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    'metodos
    Private Sub Llena_combo_(ByVal cmb As ComboBox, ByVal nini As Integer, ByVal nfin As Integer)
        ' Adds nini through nfin inclusive as two-digit text: 0 to 23 gives "00" to "23", and 9
        ' becomes "09"; nini greater than nfin adds nothing. Items are appended, so each combo
        ' must be filled only once.
        Dim i_ As Integer
        Dim str_ As String
        Dim nCont_ As Integer = nini
        While nCont_ <= nfin
            i_ = nCont_
            str_ = IIf(i_ < 10, "0" & i_.ToString, i_.ToString)
            cmb.Items.Add(str_)
            nCont_ = nCont_ + 1
        End While
    End Sub
    ''' <summary>
    ''' Resets the form to a blank new-user state. Setting mUSUARIO to Nothing sends the next save
    ''' down the insert path, and selecting index 0 in the bound combos requires their catalogs to
    ''' have at least one row.
    ''' </summary>
    Private Sub Limpia_campos_()
        mUSUARIO = Nothing
        InicialesTextEdit.Text = ""
        txtNombre.Text = ""
        txtLogin.Text = ""
        txtPassword.Text = ""
        txtMail.Text = ""
        cmbPuesto.SelectedIndex = 0
        cmbGroup.SelectedIndex = 0
        txtCodigo.Text = ""
        chkLevel.Checked = True
        txtIniJefe.Text = ""
        cmbDiaIni.SelectedIndex = 0
        cmbDiaFin.SelectedIndex = 0
        cmbHrIni.SelectedIndex = 0
        cmbMinIni.SelectedIndex = 0
        cmbHrFin.SelectedIndex = cmbHrFin.Items.Count - 1
        cmbMinFin.SelectedIndex = cmbMinFin.Items.Count - 1
        chkDia0.Checked = True
        chkDia1.Checked = True
        chkDia2.Checked = True
        chkDia3.Checked = True
        chkDia4.Checked = True
        chkDia5.Checked = True
        chkDia6.Checked = True
        chkSendMail.Checked = False
    End Sub
    ''' <summary>
    ''' Places catalog rows onto the gbSistemas buttons in row order, using the control collection
    ''' position as the slot: row 0 goes to Controls(0), and so on up to nMaxSystems. Later rows are
    ''' ignored, and buttons beyond the row count keep their designer visibility. Tag receives ID
    ''' and the caption receives DESSIS99.
    ''' </summary>
    Private Sub Show_sistemas_()
        Dim ncont_ As Integer = 0
        Try
            Dim tempData As DataTable = CLS_SISTEMA.GetAllSistemas_()
            If tempData IsNot Nothing Then
                Dim nMaxSystems As Short
                nMaxSystems = 12
                For Each fila As DataRow In tempData.Rows
                    If ncont_ < nMaxSystems Then
                        Dim aBoton As Button = CType(gbSistemas.Controls(ncont_), Button)
                        aBoton.Tag = fila("ID")
                        aBoton.Text = fila("DESSIS99")
                        aBoton.Visible = True
                        ncont_ += 1
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Error 305: +" + ex.Message)
        End Try
    End Sub
    Private Sub enableSistemas_(ByVal Flag As Boolean)
        Try
            ' The For Each casts every child of gbSistemas to Button, so any other control type
            ' raises InvalidCastException, which is caught and shown.
            For Each aControl As Button In gbSistemas.Controls
                aControl.Enabled = Flag
            Next
        Catch ex As Exception
            MessageBox.Show("enableSistemas_: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a warning, focuses that field
    ''' and returns False: initials, name, login, password, mail present, mail format, boss initials
    ''' different from the user's, boss initials on file.
    ''' </summary>
    Private Function validaCampos_() As Boolean
        If Me.InicialesTextEdit.Text.Trim = "" Then
            MessageBox.Show( _
                   "Especifique iniciales del usuario", "Presione el botón para continuar", _
                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.InicialesTextEdit.Focus()
            Return False
        End If
        If Me.txtNombre.Text.Trim = "" Then
            MessageBox.Show( _
                   "Especifique nombre del usuario", "Presione el botón para continuar", _
                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtNombre.Focus()
            Return False
        End If
        If Me.txtLogin.Text.Trim = "" Then
            MessageBox.Show( _
                   "Especifique login del usuario", "Presione el botón para continuar", _
                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtLogin.Focus()
            Return False
        End If
        If Me.txtPassword.Text.Trim = "" Then
            MessageBox.Show( _
                   "Especifique contraseña del usuario", "Presione el botón para continuar", _
                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtPassword.Focus()
            Return False
        End If

        If Me.txtMail.Text.Trim = "" Then
            MessageBox.Show( _
                   "Especifique correo del usuario", "Presione el botón para continuar", _
                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtMail.Focus()
            Return False
        End If

        ' EmailAddressCheck applies its pattern to the trimmed text.
        If EmailAddressCheck(Me.txtMail.Text.Trim) = False Then
            MessageBox.Show( _
                    "Por favor revise el correo del usuario", "Presione el botón para continuar", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtMail.Focus()
            Return False
        End If

        ' Blank initials were rejected above, so equal values here mean identical non-blank
        ' initials; a blank boss box never matches.
        If Me.InicialesTextEdit.Text.Trim = Me.txtIniJefe.Text.Trim Then
            MessageBox.Show( _
                    "Las iniciales del jefe no pueden ser las mismas que las del usuario", "Presione el botón para continuar", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtIniJefe.Focus()
            Return False
        End If

        ' Boss initials are optional; only a non-blank value must match a stored user.
        If Me.txtIniJefe.Text.Trim.Length > 0 Then
            Dim MyUser As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(txtIniJefe.Text.Trim)
            If MyUser Is Nothing Then
                MessageBox.Show( _
                      "Las iniciales del jefe no son validas", "Presione el botón para continuar", _
                      MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtIniJefe.Focus()
                Return False
            End If
        End If

        Return True

    End Function
    Private Function setDefaultPermisosPuesto_(ByVal nIdPuesto As Integer) As Boolean
        Try
            Dim myPuesto As CLS_PUESTO = CLS_PUESTO.GetPuestoById_(nIdPuesto)
            If myPuesto IsNot Nothing Then
                '
                ' ESPECIFICAR VALORES POR DEFECTO
                '
                ' desplegar en la pantalla
                If myPuesto.Nivel = 1 Then
                    chkLevel.Checked = True
                Else
                    chkLevel.Checked = False
                End If
                cmbDiaIni.SelectedIndex = myPuesto.DiaInicio - 1
                cmbDiaFin.SelectedIndex = myPuesto.DiaFin - 1
                cmbHrIni.SelectedIndex = myPuesto.HoraInicial
                cmbMinIni.SelectedIndex = myPuesto.MinutoInicial
                cmbHrFin.SelectedIndex = myPuesto.HoraFinal
                cmbMinFin.SelectedIndex = myPuesto.MinutoFinal
                chkDia0.Checked = myPuesto.Lunes
                chkDia1.Checked = myPuesto.Martes
                chkDia2.Checked = myPuesto.Miercoles
                chkDia3.Checked = myPuesto.Jueves
                chkDia4.Checked = myPuesto.Viernes
                chkDia5.Checked = myPuesto.Sabado
                chkDia6.Checked = myPuesto.Domingo

                '
                ' CARGAR PERMISOS DEFAULT PARA EL PUESTO
                '
                aPERMISOS = CLS_PERMISOS_COLLECTION.GetPuestoPermisosCollection_(nIdPuesto)
            End If
        Catch ex As Exception
            MessageBox.Show("setDefaultPermisosPuesto_: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' The parameter shares its name with the form's initials box and hides it, so the method works
    ''' on whichever box is passed, the user's or the boss's; as Object, its Text is reached by late
    ''' binding. The picker gets all users and the current text and shows INICPW and NOMBREPW. A
    ''' chosen row's INICPW replaces the box text; no row leaves it unchanged.
    ''' </summary>
    Private Sub ayudaUsuarios_(ByVal InicialesTextEdit As Object)
        Try
            Dim dtUsuario As DataTable = CLS_USUARIO.GetAllUsuario_()

            Dim drUsuario As DataRow = Funciones.ayudaF4x_(dtUsuario, InicialesTextEdit.Text.Trim, "Ayuda de usuarios", "INICPW", "Iniciales", "NOMBREPW", "Nombre", "", "", "", "")
            If Not drUsuario Is Nothing Then
                InicialesTextEdit.Text = drUsuario("INICPW")
            End If
        Catch ex As Exception
            MessageBox.Show("ayudaUsuarios_: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the user count was read (0 or more) and is below the license limit,
    ''' and maxUsers receives the limit. With a limit of 10, 9 users allow one more, while 10 users
    ''' or a failed count (-1) refuse.
    ''' </summary>
    Private Function canCreateUser(ByRef maxUsers As Integer) As Boolean

        Dim localBiz As New CoreFoundation.Chk_Net.BusinessLayer.CLS_LocalLicense()
        Dim licInfo As CoreFoundation.CHK_NET.EntityObjects.CLS_LocalLicenseInfo
        licInfo = localBiz.GetEntityObject()
        maxUsers = licInfo.MaxUsers

        Dim currentUsers = getCurrentNumberOfUsers()
        If currentUsers < 0 Then
            Return False
        Else
            If currentUsers < maxUsers Then
                Return True
            Else
                Return False
            End If
        End If

    End Function
    ''' <summary>
    ''' Counts every row of dbTABPASS. Returns -1 when the query yields no row or anything throws,
    ''' which canCreateUser treats as a refusal.
    ''' </summary>
    Private Function getCurrentNumberOfUsers() As Integer
        Dim da As New DataAccess.CLS_DATA
        Dim dsData As New DataSet("DS")

        Try
            da.SetConnection_(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
            da.SetDataAdapter_("SELECT count(*) as numberUsers FROM dbTABPASS;")
            da.DataAdapter.Fill(dsData, "Licencia")
            If dsData.Tables("Licencia").Rows.Count > 0 Then
                Dim data As Integer = dsData.Tables("Licencia").Rows(0).Item("numberUsers")
                Return data
            Else
                Return -1
            End If

        Catch ex As Exception
            Return -1
        Finally
            da = Nothing
        End Try
    End Function
    Private Function EmailAddressCheck(ByVal emailAddress As String) As Boolean

        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim emailAddressMatch As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(emailAddress, pattern)
        If emailAddressMatch.Success Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Loads the user whose initials are typed and mirrors it into the fields, or resets the fields
    ''' when none is found. Either way aPERMISOS is emptied first, so entries collected for a
    ''' previous user are not saved under this one.
    ''' </summary>
    Private Sub VerifyChanges()
        Dim sIniciales As String = Me.InicialesTextEdit.Text
        aPERMISOS.Clear()
        ' Sets the shared mUSUARIO, which decides between update and insert at save time.
        mUSUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(sIniciales)
        If mUSUARIO IsNot Nothing Then
            InicialesTextEdit.Text = mUSUARIO.Iniciales
            txtNombre.Text = mUSUARIO.Nombre
            txtLogin.Text = mUSUARIO.Login
            txtPassword.Text = mUSUARIO.Password
            txtMail.Text = mUSUARIO.Correo
            ' Selecting by value needs the combos to have been bound with ID as ValueMember at
            ' load.
            cmbPuesto.SelectedValue = mUSUARIO.Puesto
            cmbGroup.SelectedValue = mUSUARIO.GroupId
            txtCodigo.Text = mUSUARIO.Codigo
            If mUSUARIO.Nivel = 1 Then
                chkLevel.Checked = True
            Else
                chkLevel.Checked = False
            End If
            ' Stored values turn back into indexes, the inverse of Save: day 5 selects index 4
            ' ("05"), and hour 8 selects index 8.
            cmbDiaIni.SelectedIndex = mUSUARIO.DiaInicio - 1
            cmbDiaFin.SelectedIndex = mUSUARIO.DiaFin - 1
            cmbHrIni.SelectedIndex = mUSUARIO.HoraInicial
            cmbMinIni.SelectedIndex = mUSUARIO.MinutoInicial
            cmbHrFin.SelectedIndex = mUSUARIO.HoraFinal
            cmbMinFin.SelectedIndex = mUSUARIO.MinutoFinal
            chkDia0.Checked = mUSUARIO.Lunes
            chkDia1.Checked = mUSUARIO.Martes
            chkDia2.Checked = mUSUARIO.Miercoles
            chkDia3.Checked = mUSUARIO.Jueves
            chkDia4.Checked = mUSUARIO.Viernes
            chkDia5.Checked = mUSUARIO.Sabado
            chkDia6.Checked = mUSUARIO.Domingo
            If mUSUARIO.UseEmail = 1 Then
                chkSendMail.Checked = True
            Else
                chkSendMail.Checked = False
            End If
            ' The boss is stored by ID and shown by initials; an ID that matches no user leaves
            ' the box blank.
            Dim unIdJefe As CLS_USUARIO = CLS_USUARIO.GetUserById_(mUSUARIO.IdJefe)
            If (unIdJefe IsNot Nothing) Then
                txtIniJefe.Text = unIdJefe.Iniciales
            Else
                txtIniJefe.Text = ""
            End If
        Else
            ' When no user is found, the fields go to the same wide defaults as at load, with
            ' level unchecked and all days checked, while the typed initials stay so a new user
            ' can be entered under them.
            txtNombre.Text = ""
            txtLogin.Text = ""
            txtPassword.Text = ""
            cmbPuesto.SelectedIndex = 0
            cmbGroup.SelectedIndex = 0
            txtCodigo.Text = ""
            txtIniJefe.Text = ""
            chkLevel.Checked = False
            txtMail.Text = ""
            cmbDiaIni.SelectedIndex = 0
            cmbDiaFin.SelectedIndex = cmbDiaFin.Items.Count - 1
            cmbHrIni.SelectedIndex = 0
            cmbMinIni.SelectedIndex = 0
            cmbHrFin.SelectedIndex = cmbHrFin.Items.Count - 1
            cmbMinFin.SelectedIndex = cmbMinFin.Items.Count - 1
            chkDia0.Checked = True
            chkDia1.Checked = True
            chkDia2.Checked = True
            chkDia3.Checked = True
            chkDia4.Checked = True
            chkDia5.Checked = True
            chkDia6.Checked = True
            chkSendMail.Checked = False
        End If

    End Sub
End Class
End Namespace
