' Runs a two-step setup wizard: the first page restores the project databases and the second
' creates the project. License data set on the form is passed on to the project-creation control.
' When the creation page is shown, the server, credentials and database names typed on the restore
' page are copied into the creation control. Each page checks its work only when the user moves
' forward. While a handler runs, the shared bEnableEvents flag stays cleared so the other guarded
' handlers skip their work. SetProgramMessage shows progress text while each step runs.
Imports LORVAVEX.MINETRA.WinForms.Common.Controls
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer

Namespace Forms
Public Class xCNC260010

    ''' <summary>
    ''' Backing field for LicenseServiceProxy; the setter keeps this field and the creation control
    ''' pointing at the same proxy.
    ''' </summary>
    Private m_LicenseServiceProxy As CLS_LicenseServiceProxy

    Public Property LicenseServiceProxy() As CLS_LicenseServiceProxy

        Get
            Return m_LicenseServiceProxy
        End Get
        Set(ByVal value As CLS_LicenseServiceProxy)

            m_LicenseServiceProxy = value
            CreateProjectXtraUserControl1.LicenseServiceProxy = value

        End Set
    End Property

    Private m_LicenseInfo As EntityObjects.CLS_LicenseInfo

    ''' <summary>
    ''' Like LicenseServiceProxy, setting this also assigns the same license object to the creation
    ''' control, so the two never hold different values after a set.
    ''' </summary>
    Public Property LicenseInfo() As EntityObjects.CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(ByVal value As EntityObjects.CLS_LicenseInfo)

            m_LicenseInfo = value
            CreateProjectXtraUserControl1.LicenseInfo = value
        End Set
    End Property

    Private Sub xCNC260010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' bStart is cleared at once, so the loading work runs only on the first Load while the
        ' flag is still True.
        If bStart Then

            bStart = False
            Cursor = Cursors.WaitCursor

            FormNameBarStaticItem.Caption = Me.Name

            ' Clearing bEnableEvents keeps the guarded wizard handlers from acting while loading;
            ' the Finally block sets it back even if an exception is shown.
            If bEnableEvents Then
                bEnableEvents = False

                Try

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    SetProgramMessage("")
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try

            End If
        End If
    End Sub

    Private Sub DatabaseRestoreWizardPage_PageValidating(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles DatabaseRestoreWizardPage.PageValidating

        ' Only forward moves are checked, so going Back never starts a restore.
        If e.Direction = DevExpress.XtraWizard.Direction.Forward Then

            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                Try
                    SetProgramMessage("Restaurando bases de datos...")
                    ' Next, Back and Cancel are turned off during the restore so the user cannot
                    ' leave the page partway through; the Finally block turns all three back on
                    ' whatever the result.
                    DatabaseRestoreWizardPage.AllowNext = False
                    DatabaseRestoreWizardPage.AllowBack = False
                    DatabaseRestoreWizardPage.AllowCancel = False

                    If RestoreProjectDatabaseXtraUserControl1.RestoreProjectDatabases Then
                        e.Valid = True
                        MessageBox.Show("Bases de datos restauradas correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ' A False result keeps the wizard on this page but sets no ErrorText,
                        ' unlike the exception path, which sets the message prefixed with this
                        ' handler's name.
                        e.Valid = False
                    End If

                Catch ex As Exception
                    e.ErrorText = String.Format("DatabaseRestoreWizardPage_PageValidating: {0}", ex.Message)
                    e.Valid = False
                Finally
                    DatabaseRestoreWizardPage.AllowNext = True
                    DatabaseRestoreWizardPage.AllowBack = True
                    DatabaseRestoreWizardPage.AllowCancel = True
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try

            End If
        End If
    End Sub

    Private Sub CreateProjectWizardPage_PageValidating(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles CreateProjectWizardPage.PageValidating

        If e.Direction = DevExpress.XtraWizard.Direction.Forward Then

            If bEnableEvents Then
                bEnableEvents = False

                ' The project is created only after ValidateActualConfiguration returns True; each
                ' failure sets its own ErrorText and e.Valid = False, so the wizard stays on this
                ' page.
                Try

                    SetProgramMessage("Validando datos del proyecto...")
                    CreateProjectWizardPage.AllowNext = False
                    CreateProjectWizardPage.AllowBack = False
                    CreateProjectWizardPage.AllowCancel = False

                    If CreateProjectXtraUserControl1.ValidateActualConfiguration Then
                        SetProgramMessage("Creando el proyecto...")

                        If CreateProjectXtraUserControl1.CreateProject() = True Then
                            MessageBox.Show("Bases de datos creadas correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Valid = True
                        Else
                            e.ErrorText = "El proyecto no se creó."
                            e.Valid = False
                        End If
                    Else
                        e.ErrorText = "La configuración del proyecto no es válida."
                        e.Valid = False
                    End If

                Catch ex As Exception
                    e.ErrorText = ex.Message
                    e.Valid = False
                Finally
                    CreateProjectWizardPage.AllowNext = True
                    CreateProjectWizardPage.AllowBack = True
                    CreateProjectWizardPage.AllowCancel = True
                    SetProgramMessage("")
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    Private Sub CreateProjectWizardPage_VisibleChanged(sender As Object, e As EventArgs) Handles CreateProjectWizardPage.VisibleChanged

        ' VisibleChanged fires both when the page is shown and when it is hidden; checking the
        ' control's Visible limits the copy to when it is shown.
        If CreateProjectXtraUserControl1.Visible Then
            CreateProjectXtraUserControl1.Show()
            ' Copies the server, user name, password and the three database names from the restore
            ' control, so the creation step uses the values entered on the restore page.
            CreateProjectXtraUserControl1.ServerTextEdit.Text = Me.RestoreProjectDatabaseXtraUserControl1.ServerTextEdit.Text
            CreateProjectXtraUserControl1.UserNameTextEdit.Text = Me.RestoreProjectDatabaseXtraUserControl1.UserNameTextEdit.Text
            CreateProjectXtraUserControl1.PasswordTextEdit.Text = Me.RestoreProjectDatabaseXtraUserControl1.PasswordTextEdit.Text
            CreateProjectXtraUserControl1.PassDatabaseTextEdit.Text = Me.RestoreProjectDatabaseXtraUserControl1.PassDatabaseNameTextEdit.Text
            CreateProjectXtraUserControl1.WelraviaDatabaseTextEdit.Text = Me.RestoreProjectDatabaseXtraUserControl1.WelraviaDatabaseNameTextEdit.Text
            CreateProjectXtraUserControl1.eBookDatabaseTextEdit.Text = Me.RestoreProjectDatabaseXtraUserControl1.eBookDatabaseNameTextEdit.Text
            ' CreateDatabases is set to False each time the page is shown, replacing any earlier
            ' value on the creation control.
            CreateProjectXtraUserControl1.CreateDatabases = False
        End If
    End Sub
End Class
End Namespace
