' Shows a dialog that copies an existing source project into new databases through an embedded
' create-project control. The caller must set LicenseInfo and SourceProjectInfo before showing it.
' Load checks both values, passes the license to the control, sets its editing flags and then
' binds it. Validate runs the control's configuration check. Accept asks for confirmation, calls
' CopyProject with the source project and closes with OK. The public functions pass straight
' through to the control, so the caller can prefill database names. bEnableEvents blocks the
' handlers from running inside one another.
Imports LORVAVEX.MINETRA.Library.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer

Namespace Forms
Public Class xCNC210010
#Region "Variables"
    ''' <summary>
    ''' Unlike the security dialog, this setter does not forward the value to the control. Load
    ''' copies it over only once, so changing it after Load does not reach the control.
    ''' </summary>
    Private m_LicenseInfo As CLS_LicenseInfo
    ''' <summary>
    ''' Source of the copy. It is passed to CopyProject when Accept is confirmed.
    ''' </summary>
    Private m_SourceProjectInfo As CLS_ProjectInfo
#End Region

#Region "Members"
    Public Property LicenseInfo As CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(value As CLS_LicenseInfo)
            m_LicenseInfo = value
        End Set
    End Property

    Public Property SourceProjectInfo As CLS_ProjectInfo
        Get
            Return m_SourceProjectInfo
        End Get
        Set(value As CLS_ProjectInfo)
            m_SourceProjectInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Stored directly on the control, with no field on the form.
    ''' </summary>
    Public Property LicenseServiceProxy As CLS_LicenseServiceProxy
        Get
            Return Me.CreateProjectXtraUserControl1.LicenseServiceProxy
        End Get
        Set(value As CLS_LicenseServiceProxy)
            Me.CreateProjectXtraUserControl1.LicenseServiceProxy = value
        End Set
    End Property
#End Region

#Region "Form & Controls Events"
    Private Sub xCNC210010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If (bStart) Then
            bStart = False
            'Normal Code
            If (bEnableEvents) Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.UserNameBarStaticItem.Caption = ""
                Try
                    ' Missing inputs throw into Catch, which shows the message and disables
                    ' Accept. For example, with SourceProjectInfo set to Nothing the user sees
                    ' "xCNC210010_Load: No especificó los datos del proyecto origen." and cannot
                    ' start a copy.
                    If (Me.LicenseInfo Is Nothing) Then Throw New Exception("No especificó los datos de licenciamiento.")
                    If (Me.SourceProjectInfo Is Nothing) Then Throw New Exception("No especificó los datos del proyecto origen.")
                    ' The license is assigned and the flags are set before BindControls, so
                    ' binding sees the final configuration.
                    Me.CreateProjectXtraUserControl1.LicenseInfo = Me.LicenseInfo
                    'Initialization
                    Me.CreateProjectXtraUserControl1.ReadOnly = False
                    Me.CreateProjectXtraUserControl1.AllowSelectDatabaseCreation = False
                    Me.CreateProjectXtraUserControl1.BindControls()
                Catch ex As Exception
                    MessageBox.Show(String.Format("xCNC210010_Load: {0}", ex.Message))
                    ' Only Accept is disabled. Validate remains clickable after a failed Load.
                    Me.AcceptSimpleButton.Enabled = False
                Finally
                    Me.SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub ValidateSimpleButton_Click(sender As Object, e As EventArgs) Handles ValidateSimpleButton.Click
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Only success produces a message here. A False result shows nothing from this
                ' handler.
                If (Me.CreateProjectXtraUserControl1.ValidateActualConfiguration) Then
                    MessageBox.Show("Configuracion OK", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("ValidateSimpleButton_Click: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub AcceptSimpleButton_Click(sender As Object, e As EventArgs) Handles AcceptSimpleButton.Click
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The copy runs only on Yes. Answering No leaves the dialog open with nothing
                ' changed.
                If (MessageBox.Show("Dependiendo del tamaño del proyecto y de la velocidad de la red este proceso puede tardar varios minutos. ¿Confirma que desea copiar el proyecto?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                    ' Called directly inside the handler, so the form waits on it. The success
                    ' message and the OK close happen only if it returns without throwing.
                    Me.CreateProjectXtraUserControl1.CopyProject(Me.SourceProjectInfo)
                    MessageBox.Show("Bases de datos creadas correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                ' After a failed copy, the dialog stays open and DialogResult is not set to OK.
                MessageBox.Show(String.Format("AcceptSimpleButton_Click: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Reads LicenseInfo.SerialKey, so LicenseInfo must be set first, or accessing a member of
    ''' Nothing throws. It returns True whatever the control does.
    ''' </summary>
    Public Function SuggestDatabaseNames() As Boolean
        Me.CreateProjectXtraUserControl1.SuggestDatabaseNames(Me.LicenseInfo.SerialKey)
        Return True
    End Function

    ''' <summary>
    ''' Returns the control's Boolean result unchanged.
    ''' </summary>
    Public Function GetNewProjectDefaultDatabase() As Boolean
        Return Me.CreateProjectXtraUserControl1.GetNewProjectDefaultDatabase
    End Function
#End Region

End Class
End Namespace
