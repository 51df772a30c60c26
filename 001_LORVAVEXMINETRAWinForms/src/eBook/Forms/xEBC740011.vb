' Lets the user edit one database connection record, test that it can connect, and save it. On
' first activation the form builds the business-layer object and binds the text editors to a
' connection entity, which is either passed in by the caller or created new. The Save and Validate
' buttons both run EndCurrentEdit and then FormIsValid before using that object, so they depend on
' activation having run first. The shared bEnableEvents flag keeps handlers from running over each
' other, and the caller's ShowGeneralInfoGroup setting decides which fields are copied back and
' checked.
Imports LORVAVEX.EVRERA.DataAccess
Imports WinForms.eBook.Forms.PROCNASA.MINETRA.Utility
Imports LORVAVEX.EVRERA.MINETRA.Utility.ToolManager
Imports CoreFoundation.Business

Namespace eBook.Forms
Public Class xEBC740011

#Region "DECLARATIONS"

    ''' <summary>
    ''' Created in the Activated handler, not at construction, so the Save and Validate handlers
    ''' work only after the form has been activated once.
    ''' </summary>
    Private DatabaseConnectionBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DatabaseConnection
    ''' <summary>
    ''' Holds the entity that every editor is bound to; the save and test handlers read this field
    ''' directly, which is the same object the ConnectionInfo property exposes.
    ''' </summary>
    Private m_ConnectionInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo

#End Region

#Region "PROPERTIES"

    ''' <summary>
    ''' A caller can assign an existing entity here before the form first activates to edit that
    ''' record; if nothing is assigned, activation creates an empty one.
    ''' </summary>
    Public Property ConnectionInfo() As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo
        Get
            Return Me.m_ConnectionInfo
        End Get
        Set(ByVal value As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo)
            Me.m_ConnectionInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Hiding the group with False also makes EndCurrentEdit skip copying program name, section and
    ''' database type, and makes FormIsValid skip checking them. The getter returns True only for
    ''' the Always state.
    ''' </summary>
    Public Property ShowGeneralInfoGroup As Boolean
        Get
            Return Me.GeneralConfigLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End Get
        Set(value As Boolean)
            If value = True Then
                Me.GeneralConfigLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Else
                Me.GeneralConfigLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If
        End Set
    End Property

#End Region

#Region "EVENTS"

    Private Sub xEBC740011_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' bStart is cleared at once, so the set-up below runs only on the first activation; adding
        ' the same Text binding twice would make WinForms throw.
        If bStart Then
            bStart = False
            ' bEnableEvents doubles as a busy flag, and the Finally block always sets it back.
            If bEnableEvents Then
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor
                Text = My.Resources.AssemblyName
                FormNameBarStaticItem.Caption = Me.Name

                Try

                    '---Initializing the BAL
                    DatabaseConnectionBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DatabaseConnection

                    '-----Loading the entity
                    If ConnectionInfo Is Nothing Then
                        ' A new entity is created only when the caller supplied none, so an
                        ' existing record keeps its values and they show through the bindings.
                        ConnectionInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo
                    End If

                    '---Setting the General data bindings
                    Me.ProgramNameTextEdit.DataBindings.Add("Text", Me.ConnectionInfo, "ProgramName")
                    Me.ProgramSectionNameTextEdit.DataBindings.Add("Text", Me.ConnectionInfo, "ProgramSectionName")

                    '---Setting the ConnectionData data bindings
                    Me.ServerTextEdit.DataBindings.Add("Text", Me.ConnectionInfo, "Server")
                    Me.DatabaseTextEdit.DataBindings.Add("Text", Me.ConnectionInfo, "Database")
                    Me.UserNameTextEdit.DataBindings.Add("Text", Me.ConnectionInfo, "UserName")
                    Me.PasswordTextEdit.DataBindings.Add("Text", Me.ConnectionInfo, "Password")

                    '---Loading the Database Type
                    Dim sDatabaseTypes() As String = System.Enum.GetNames(GetType(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo.eDatabaseType))
                    ' Names come back in the enum's declaration order, so each item's index is its
                    ' ordinal position.
                    For Each sItem In sDatabaseTypes
                        '--Adding the info
                        Me.DatabaseTypeComboBoxEdit.Properties.Items.Add(sItem)
                    Next

                    ' Uses the numeric enum value as the list index, so this matches only while
                    ' the enum values run 0, 1, 2 and so on in declaration order; for example, a
                    ' value of 0 selects the first name.
                    Me.DatabaseTypeComboBoxEdit.SelectedIndex = ConnectionInfo.DatabaseType

                Catch ex As Exception
                    MessageBox.Show(String.Format("EC740010_Activated: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try

                ' Pushes text still being typed into the bound entity, so that the save sees the
                ' latest input.
                EndCurrentEdit()

                If FormIsValid() = True Then

                    '----Save the connection info
                    DatabaseConnectionBAL.Save(Me.m_ConnectionInfo)

                    MessageBox.Show("La configuración guardada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Setting DialogResult closes a form shown with ShowDialog and reports OK to
                    ' the caller.
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("SaveBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ValidateBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ValidateBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor
            Try

                EndCurrentEdit()
                If FormIsValid() = True Then
                    '---Get the connection info
                    Dim sConnectionString As String = DatabaseConnectionBAL.GetConnectionString(Me.m_ConnectionInfo)

                    ' An empty result is handled apart from a failed connection, so the user sees
                    ' which step went wrong.
                    If Not String.IsNullOrEmpty(sConnectionString) Then

                        If SqlHelper.VerifyDatabaseConnection(sConnectionString) Then
                            MessageBox.Show("La conexión se realizó correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("No fue posible realizar la conexión.")
                        End If
                    Else
                        MessageBox.Show("No fue posible obtener el string de conexión.")
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("ValidateBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub EndCurrentEdit()
        Try
            ' The database type comes from the combo because it has no binding; when the group is
            ' hidden, the entity keeps its loaded type.
            If Me.GeneralConfigLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always Then
                '----Ending General data bindings
                Me.ProgramNameTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
                Me.ProgramSectionNameTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
                Me.ConnectionInfo.DatabaseType = Me.DatabaseTypeComboBoxEdit.SelectedIndex
            End If

            '---Ending ConnectionData data bindings
            Me.ServerTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            Me.DatabaseTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            Me.UserNameTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            Me.PasswordTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

        Catch ex As Exception
            MessageBox.Show(String.Format("EndCurrentEdit: {0}", ex.Message))
        End Try
    End Sub

    Private Function FormIsValid() As Boolean
        Try
            ' Checks run in field order and stop at the first failure, moving focus to that field
            ' so the user can correct it.
            If Me.GeneralConfigLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always Then
                If String.IsNullOrEmpty(Me.ProgramNameTextEdit.Text.Trim) Then
                    MessageBox.Show("Debe especificar el nombre del programa que usará esta conexión.")
                    Me.ProgramNameTextEdit.Focus()
                    Return False
                End If

                If String.IsNullOrEmpty(Me.ProgramSectionNameTextEdit.Text.Trim) Then
                    MessageBox.Show("Debe especificar el nombre de la sección del programa que usará esta conexión.")
                    Me.ProgramSectionNameTextEdit.Focus()
                    Return False
                End If

                If Me.DatabaseTypeComboBoxEdit.SelectedIndex < 0 Then
                    MessageBox.Show("Debe especificar el tipo de base de datos a la cual se va a conectar.")
                    Me.DatabaseTypeComboBoxEdit.Focus()
                    Return False
                End If
            End If

            ' Reads the combo even when the group is hidden; the combo was preset from the entity
            ' during activation, so it still shows the stored type.
            Dim iDatabaseType As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo.eDatabaseType = Me.DatabaseTypeComboBoxEdit.SelectedIndex
            Select Case iDatabaseType
                Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo.eDatabaseType.SQL
                    ' For SQL, all four connection fields must hold text; other database types
                    ' need none of them here.
                    If (String.IsNullOrEmpty(Me.ServerTextEdit.Text) = False) AndAlso (String.IsNullOrEmpty(Me.DatabaseTextEdit.Text) = False) AndAlso
                      (String.IsNullOrEmpty(Me.UserNameTextEdit.Text) = False) AndAlso (String.IsNullOrEmpty(Me.PasswordTextEdit.Text) = False) Then
                        'It´s ok
                    Else
                        'Missing some parameter
                        MessageBox.Show("Debe completar todos los parametros para realizar la conexión SQL.")
                        Return False
                    End If
                Case Else
                    'Do nothing
            End Select

            ' If an exception is caught below, control falls off the end of the function, so it
            ' returns the default False and the caller neither saves nor tests.
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("FormIsValid: {0}", ex.Message))
        End Try
    End Function


#End Region

End Class
End Namespace
