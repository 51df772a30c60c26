' A WinForms user control that collects a new super user's initials, name, email, phone, login and
' password, and creates the account through CLS_SuperUser. When the initials box loses focus, it
' looks up an existing user by those initials and fills in the other fields. The host calls
' ControlConfigurationIsValid and then CreateUser. CreateUser relies on m_UserBAL, which is set
' either by the initials lookup or during validation. Status text goes to the hosting
' eBookGeneralRibbonForm, if there is one.
#Region "IMPORTS"
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer

#End Region

Namespace ABCP.Controls
Public Class BasicCreateSuperUserUserControl
    ''' <summary>
    ''' Passed unchanged as the last argument of CreateSuperUser; nothing in this control sets it.
    ''' </summary>
    Public Property License As String
#Region "MEMBERS"
    ''' <summary>
    ''' Created on the first initials lookup, or replaced during validation when a corporate
    ''' connection string is configured. CreateUser calls through it.
    ''' </summary>
    Private m_UserBAL As CLS_SuperUser
    ''' <summary>
    ''' Cleared while a lookup runs, so a LostFocus raised during the lookup is ignored. Finally
    ''' always restores it.
    ''' </summary>
    Dim bEnableEvents As Boolean = True
#End Region

#Region "CONSTRUCTOR"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "EVENTS"
    Private Sub InitialsTextEdit_LostFocus(sender As Object, e As EventArgs) Handles InitialsTextEdit.LostFocus
        If bEnableEvents Then
            bEnableEvents = False
            Try
                ' Blank initials skip the lookup, but Finally still clears the status message and
                ' re-enables events.
                If InitialsTextEdit.Text.Trim = String.Empty Then Exit Try
                Me.SetProgramMessage("Validando el usuario especificado...")
                If m_UserBAL Is Nothing Then
                    m_UserBAL = New CLS_SuperUser
                End If
                Dim l_Info As CLS_SuperUserInfo = m_UserBAL.GetUser(InitialsTextEdit.Text.Trim)
                ' When no user matches, the fields keep whatever the user typed.
                If l_Info Is Nothing Then Exit Try
                NameTextEdit.Text = l_Info.Name
                UserNameTextEdit.Text = l_Info.Login
                EmailTextEdit.Text = l_Info.Email
                TelefonoTextEdit.Text = l_Info.Telefono
            Catch ex As Exception
                ' Lookup errors are shown to the user and swallowed, so focus leaves normally.
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub BasicCreateAdminUserUserControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.InitialsTextEdit.Focus()
    End Sub
#End Region

#Region "METHODS"
    ''' <summary>
    ''' Checks fields in a fixed order. It focuses the first empty or invalid one and throws its
    ''' message instead of returning False, so True is the only value returned and callers must
    ''' catch to get the message.
    ''' </summary>
    Public Function ControlConfigurationIsValid() As Boolean
        If InitialsTextEdit.Text.Trim = String.Empty Then
            InitialsTextEdit.Focus()
            Throw New Exception("Debe especificar las iniciales del usuario.")
        End If
        If NameTextEdit.Text.Trim = String.Empty Then
            NameTextEdit.Focus()
            Throw New Exception("Debe especificar el nombre del usuario.")
        End If
        If EmailTextEdit.Text.Trim = String.Empty Then
            EmailTextEdit.Focus()
            Throw New Exception("Debe especificar el email del usuario.")
        End If
        If TelefonoTextEdit.Text.Trim = String.Empty Then
            TelefonoTextEdit.Focus()
            Throw New Exception("Debe especificar el telefono del usuario.")
        End If
        If UserNameTextEdit.Text.Trim = String.Empty Then
            UserNameTextEdit.Focus()
            Throw New Exception("Debe especificar el usuario con el cual ingresará al sistema.")
        End If
        If PasswordTextEdit.Text.Trim = String.Empty Then
            PasswordTextEdit.Focus()
            Throw New Exception("Debe especificar la contraseña con el cual ingresará al sistema.")
        End If
        If ConfirmPasswordTextEdit.Text.Trim = String.Empty Then
            ConfirmPasswordTextEdit.Focus()
            Throw New Exception("Debe confirmar la contraseña con el cual ingresará al sistema.")
        End If
        ' The designer upper-cases both password boxes, so the comparison is on upper-case text,
        ' as typed: the untrimmed password is the one saved.
        If PasswordTextEdit.Text <> ConfirmPasswordTextEdit.Text Then
            ConfirmPasswordTextEdit.Focus()
            Throw New Exception("La confirmarcion de la contrasena no concuerda.")
        End If
        ' Email format is checked only after every field is known to be non-empty.
        If Not PROCNASA.BusinessLayer.CLS_Email.IsValidEmailAddress(Me.EmailTextEdit.Text.Trim) Then
            Me.EmailTextEdit.Focus()
            Throw New Exception("La direccion de email especificada no es valida.")
        End If
        ' When configuration is loaded and a corporate connection string is set, a fresh business
        ' object replaces any left from the lookup.
        If PROCNASA.[GLOBAL].CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty(PROCNASA.[GLOBAL].CONFIG_CORP.DbMinetraConnectionString) Then
                Me.m_UserBAL = New CLS_SuperUser
            End If
        End If
        Return True
    End Function
    Public Function CreateUser() As Integer
        ' Values are passed untrimmed, although validation tested them trimmed. The returned
        ' integer comes straight from CreateSuperUser.
        Return Me.m_UserBAL.CreateSuperUser(Me.NameTextEdit.Text, Me.InitialsTextEdit.Text, Me.EmailTextEdit.Text, Me.TelefonoTextEdit.Text, Me.UserNameTextEdit.Text, Me.PasswordTextEdit.Text, Me.License)
    End Function
    ''' <summary>
    ''' Always returns False. Does nothing when the control is not hosted in an
    ''' eBookGeneralRibbonForm.
    ''' </summary>
    Public Function SetProgramMessage(Message As String) As Boolean
        Dim l_Form As eBookGeneralRibbonForm = TryCast(MyBase.FindForm(), eBookGeneralRibbonForm)
        If l_Form IsNot Nothing Then l_Form.SetProgramMessage(Message)
        Return False
    End Function
#End Region

End Class
End Namespace
