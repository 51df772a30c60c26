' Collects the initials, name, email, login and password for the administrator account and creates
' that account through the CLS_User object held in m_UserBAL. When the initials box loses focus,
' the initials are looked up, and a found user fills in the name, login and email boxes. The host
' is expected to call ControlConfigurationIsValid, which throws on the first missing or bad value,
' and then CreateUser. CreateUser uses m_UserBAL, which is only created by that lookup or by
' validation when a password connection string is configured. Status text reaches the containing
' form only when it is an eBookGeneralRibbonForm.
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.DataAccessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.ABCP.Controls
Imports LORVAVEX.MINETRA.WinForms.ABCP.Interfaces
Imports LORVAVEX.MINETRA.WinForms.ABCP.Dialogs
Imports LORVAVEX.MINETRA.Presentation.CoreFoundation

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.LOG
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccessLayer
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.Interfaces
Imports LORVAVEX.EVRERA.Exceptions


Namespace ABCP.Controls
''' <summary>
''' Control para el alta del usuario Administrador
''' </summary>
''' <remarks></remarks>
Public Class BasicCreateAdminUserUserControl
    ''' <summary>
    ''' Created lazily by the initials lookup, or replaced by ControlConfigurationIsValid;
    ''' CreateUser calls it with no null check, so one of those must run first.
    ''' </summary>
    Private m_UserBAL As CLS_User
    ''' <summary>
    ''' Guard cleared while a lookup runs, so a LostFocus raised during it (for example when the
    ''' message box takes focus) does not start a second lookup.
    ''' </summary>
    Private bEnableEvents As Boolean = True

    Private Sub InitialsTextEdit_LostFocus(sender As Object, e As System.EventArgs) Handles InitialsTextEdit.LostFocus
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Try
                If InitialsTextEdit.Text.Trim <> String.Empty Then
                    Me.SetProgramMessage("Validando el usuario especificado...")
                    If Me.m_UserBAL Is Nothing Then
                        Me.m_UserBAL = New CLS_User()
                    End If
                    Dim CurrentUser As CLS_UserInfo = Me.m_UserBAL.GetUser(InitialsTextEdit.Text.Trim())

                    ' With no match the other boxes keep what the user already typed.
                    If CurrentUser IsNot Nothing Then
                        NameTextEdit.Text = CurrentUser.Name
                        UserNameTextEdit.Text = CurrentUser.Login
                        EmailTextEdit.Text = CurrentUser.Email
                    End If

                End If
            Catch ex As Exception
                ' Lookup errors are shown and swallowed, leaving the boxes as they were.
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                ' Restored in Finally so the guard comes back even after an exception; otherwise
                ' no later lookup would ever run.
                Me.bEnableEvents = True
            End Try
        End If

    End Sub

    Private Sub BasicCreateAdminUserUserControl_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        InitialsTextEdit.Focus()
    End Sub

    ''' <summary>
    ''' Valida que los controles cuenten con valores
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ControlConfigurationIsValid() As Boolean
        ' Checks run in this order and trim first, so a blank or whitespace-only box fails. Only
        ' the first failing box gets focus and its message is thrown. For example, initials "AB"
        ' with name "  " focuses the name box and reports the name.
        If InitialsTextEdit.Text.Trim() = String.Empty Then
            InitialsTextEdit.Focus()
            Throw New Exception("Debe especificar las iniciales del usuario.")
        End If

        If NameTextEdit.Text.Trim() = String.Empty Then
            NameTextEdit.Focus()
            Throw New Exception("Debe especificar el nombre del usuario.")
        End If

        If EmailTextEdit.Text.Trim() = String.Empty Then
            EmailTextEdit.Focus()
            Throw New Exception("Debe especificar el email del usuario.")
        End If

        If UserNameTextEdit.Text.Trim() = String.Empty Then
            UserNameTextEdit.Focus()
            Throw New Exception("Debe especificar el usuario con el cual ingresará al sistema.")
        End If

        If PasswordTextEdit.Text.Trim() = String.Empty Then
            PasswordTextEdit.Focus()
            Throw New Exception("Debe especificar la contraseña con el cual ingresará al sistema.")
        End If

        If ConfirmPasswordTextEdit.Text.Trim() = String.Empty Then
            ConfirmPasswordTextEdit.Focus()
            Throw New Exception("Debe confirmar la contraseña con el cual ingresará al sistema.")
        End If

        ' Both values are compared as typed, so leading or trailing spaces count as a mismatch
        ' here.
        If PasswordTextEdit.Text <> ConfirmPasswordTextEdit.Text Then
            ConfirmPasswordTextEdit.Focus()
            Throw New Exception("La confirmarcion de la contrasena no concuerda.")
        End If

        ' The email format is checked only after every required box is filled.
        Dim ValidMail As Boolean = CLS_Email.IsValidEmailAddress(EmailTextEdit.Text.Trim())
        If Not ValidMail Then
            EmailTextEdit.Focus()
            Throw New Exception("La direccion de email especificada no es valida.")
        End If

        ' With no configuration or an empty connection string, m_UserBAL keeps whatever the lookup
        ' left, which may be Nothing.
        If [GLOBAL].CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty([GLOBAL].CONFIG.PassConnectionString) Then
                Me.m_UserBAL = New CLS_User()
            End If
        End If
        ' Never returns False; every failure is reported by an exception.
        Return True
    End Function

    ''' <summary>
    ''' Crea al usuario Administrador
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateUser() As Integer
        ' Passes the raw, untrimmed text, although validation trimmed it; the result is whatever
        ' integer CreateAdminUser returns.
        Return Me.m_UserBAL.CreateAdminUser(Me.NameTextEdit.Text, Me.InitialsTextEdit.Text, _
                                                         Me.EmailTextEdit.Text, Me.UserNameTextEdit.Text, Me.PasswordTextEdit.Text)
    End Function

    ''' <summary>
    '''  Establece un mensjes informativo en la form contenedora
    ''' </summary>
    ''' <param name="Message">Mensjae por establecer</param>
    ''' <remarks></remarks>
    Public Function SetProgramMessage(Message As String) As Boolean
        ' If the control is not hosted in that form type, the message is dropped without error.
        Dim ParentForm As eBookGeneralRibbonForm = TryCast(Me.FindForm(), eBookGeneralRibbonForm)
        If ParentForm IsNot Nothing Then
            ParentForm.SetProgramMessage(Message)
        End If
    End Function
End Class
End Namespace
