''' <summary>
''' A user control for editing one SQL Server connection record. Load creates the business-layer
''' object and, if the caller has not assigned one, an empty connection-info object. Assigning
''' ConnectionInfo binds six text editors to that object's properties. Save first pushes pending
''' editor text into the bound object, then validates, then persists through the business layer.
''' ValidateDatabaseConnection tests the typed values against the server. Exceptions in every member
''' are shown in a message box instead of being rethrown, so callers see only default return values
''' when something fails.
''' </summary>
Public Class CTRL_SQLDatabaseConnectionXtraUserControl
#Region "Atributos"
    ''' <summary>
    ''' Cleared on the first Load so the setup below runs at most once per instance.
    ''' </summary>
    Private bStart As Boolean = True
    ''' <summary>
    ''' Cleared while Load is working. Because bStart is already False by the time this is checked,
    ''' a False value here skips the setup for good.
    ''' </summary>
    Private bEnableEvents As Boolean = True

    ''' <summary>
    ''' Only assigned in Load, so Save called before the control has loaded fails inside its own Try
    ''' and returns 0.
    ''' </summary>
    Private DatabaseConnectionBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DatabaseConnection
    Private m_ConnectionInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo

    Private m_StatusBar As MinetraXtraStatusBar
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' The setter rebinds the editors at once. Assigning Nothing leaves the previous bindings in
    ''' place, because BindControls does nothing when the value is Nothing.
    ''' </summary>
    Public Property ConnectionInfo() As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo
        Set(value As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo)
            m_ConnectionInfo = value

            BindControls()
        End Set
        Get
            Return m_ConnectionInfo
        End Get
    End Property
    Public Property StatusBar() As MinetraXtraStatusBar
        Set(value As MinetraXtraStatusBar)
            m_StatusBar = value
        End Set
        Get
            Return m_StatusBar
        End Get
    End Property

    Public Property ShowGeneralInfoGroup() As Boolean
        Set(value As Boolean)
            If value Then
                GeneralConfigLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Else
                GeneralConfigLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If
        End Set
        Get
            ' Reads as True only for Always. Any other visibility value reads as False, and that
            ' also turns off the program-name checks in DataIsValid and EndCurrentEdit.
            Return GeneralConfigLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End Get
    End Property

#End Region

#Region "Eventos"
    Private Sub CTRL_SQLDatabaseConnectionXtraUserControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False

            If Not bEnableEvents Then Return

            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Text = My.Resources.AssemblyName

            Try
                DatabaseConnectionBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DatabaseConnection

                ' Goes through the property so the new object is bound. An object the caller
                ' assigned before Load is kept.
                If ConnectionInfo Is Nothing Then ConnectionInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo
            Catch Ex As Exception
                MessageBox.Show(String.Format("CTRL_SQLDatabaseConnectionXtraUserControl_Load: {0}", Ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region

#Region "Metodos"
    Private Sub BindControls()
        Try
            If ConnectionInfo IsNot Nothing Then
                ' Clearing first lets ConnectionInfo be reassigned. Adding a second binding to the
                ' same "Text" property would throw.
                ProgramNameTextEdit.DataBindings.Clear()
                ProgramSectionNameTextEdit.DataBindings.Clear()
                ServerTextEdit.DataBindings.Clear()
                DatabaseTextEdit.DataBindings.Clear()
                UserNameTextEdit.DataBindings.Clear()
                PasswordTextEdit.DataBindings.Clear()

                ProgramNameTextEdit.DataBindings.Add("Text", ConnectionInfo, "ProgramName")

                ProgramSectionNameTextEdit.DataBindings.Add("Text", ConnectionInfo, "ProgramSectionName")

                ' Every bind forces the type to SQLServer, overwriting whatever the assigned
                ' object carried.
                ConnectionInfo.DatabaseType = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo.eDatabaseType.SQLServer

                ServerTextEdit.DataBindings.Add("Text", ConnectionInfo, "Server")
                DatabaseTextEdit.DataBindings.Add("Text", ConnectionInfo, "Database")
                UserNameTextEdit.DataBindings.Add("Text", ConnectionInfo, "UserName")
                PasswordTextEdit.DataBindings.Add("Text", ConnectionInfo, "Password")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("BindControls: {0}", ex.Message))
        End Try
    End Sub

    Private Sub SetProgramMessage(ByVal Message As String)
        Try
            If StatusBar IsNot Nothing Then
                StatusBar.ProgramMessage = Message
                ' Lets the status bar repaint while the UI thread stays busy with the caller's
                ' work.
                Application.DoEvents()
            End If
        Catch Ex As Exception
            MessageBox.Show(String.Format("SetProgramMessage: {0}", Ex.Message))
        End Try
    End Sub

    Private Sub EndCurrentEdit()
        Try
            ' When the general group is hidden, the program-name editors stay bound, but their
            ' text is not flushed into the object.
            If Me.ShowGeneralInfoGroup Then
                ' Pushes the editor's current text into the bound property. Text typed into a
                ' field that has not yet lost focus would otherwise not reach ConnectionInfo.
                ProgramNameTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
                ProgramSectionNameTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            End If

            ServerTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            DatabaseTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            UserNameTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            PasswordTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        Catch Ex As Exception
            MessageBox.Show(String.Format("EndCurrentEdit: {0}", Ex.Message))
        End Try
    End Sub
#End Region

#Region "Funciones"
    Public Function DataIsValid() As Boolean
        Try
            ' Fields are checked in screen order, and the first empty one gets a message, receives
            ' focus and ends the check. The check reads the editors' text, not ConnectionInfo.
            If GeneralConfigLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always AndAlso String.IsNullOrEmpty(ProgramNameTextEdit.Text) Then
                MessageBox.Show("Debe indicar el nombre del programa que utilizará este programa.")
                ProgramNameTextEdit.Focus()

                Return False
            ElseIf GeneralConfigLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always AndAlso String.IsNullOrEmpty(ProgramSectionNameTextEdit.Text) Then
                MessageBox.Show("Debe indicar el nombre la seccion del programa que utilizará este programa.")
                ProgramSectionNameTextEdit.Focus()

                Return False
            ElseIf String.IsNullOrEmpty(ServerTextEdit.Text) Then
                MessageBox.Show("Debe indicar el nombre del servidor o la ip.")
                ServerTextEdit.Focus()

                Return False
            ElseIf String.IsNullOrEmpty(DatabaseTextEdit.Text) Then
                MessageBox.Show("Debe indicar la base de datos que utilizará para conectarse.")
                DatabaseTextEdit.Focus()

                Return False
            ElseIf String.IsNullOrEmpty(UserNameTextEdit.Text) Then
                MessageBox.Show("Debe indicar el usuario utilizará para conectarse.")
                UserNameTextEdit.Focus()

                Return False
            ElseIf String.IsNullOrEmpty(PasswordTextEdit.Text) Then
                MessageBox.Show("Debe indicar el password que utilizará para conectarse.")
                PasswordTextEdit.Focus()

                Return False
            Else
                Return True
            End If
        Catch Ex As Exception
            ' After an exception the function reaches its end without a Return, so the caller gets
            ' False.
            MessageBox.Show(String.Format("DataIsValid: {0}", Ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Returns whatever the business layer's Save returns. If validation fails or an exception is
    ''' caught, it returns 0, the default Integer.
    ''' </summary>
    Public Function Save() As Integer
        Try
            ' Flushing has to come before the business-layer Save so the object holds what is on
            ' screen. A field whose editor is left without a binding raises here and is reported
            ' by EndCurrentEdit's own handler.
            EndCurrentEdit()

            If DataIsValid() Then
                Return DatabaseConnectionBAL.Save(ConnectionInfo)
            End If
        Catch Ex As Exception
            MessageBox.Show(String.Format("Save: {0}", Ex.Message))
        End Try
    End Function

    Public Function ValidateDatabaseConnection() As Boolean
        Try
            If DataIsValid() Then
                ' Uses the editors' text directly, so it tests what is on screen without needing a
                ' Save first. Invalid input makes it return False without contacting the server.
                Return PROCNASA.DataAccess.SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text, UserNameTextEdit.Text, PasswordTextEdit.Text, DatabaseTextEdit.Text)
            End If
        Catch Ex As Exception
            MessageBox.Show(String.Format("ValidateDatabaseConnection: {0}", Ex.Message))
        End Try
    End Function
#End Region

End Class
