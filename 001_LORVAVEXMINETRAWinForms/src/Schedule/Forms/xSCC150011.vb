' Records a phone call as an approved schedule appointment for a chosen executive. The caller sets
' the configuration list, initial configuration, user id and help answers and ids before showing
' the form. On first activation the form loads the schedule bar item and the executive list. Each
' change of the schedule bar item passes the chosen configuration to the shared appointment
' business object, which Save then uses. Save checks that an executive is selected, builds the
' appointment, resolves the supervisor from the loaded users table and closes with OK on success;
' the bEnableEvents flag keeps handlers from overlapping.
#Region "Imports"
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Schedule.Classes
Imports LORVAVEX.MINETRA.WinForms.ABCP
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
#End Region

Namespace Schedule.Forms
Partial Class xSCC150011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Attributes"
    ''' <summary>
    ''' Users table returned by LoadComboAllUsers; Save searches its "id" column for the executive's
    ''' boss and reads "login". It stays Nothing until the first activation.
    ''' </summary>
    Private dtUsers As DataTable
    ''' <summary>
    ''' Created in the constructor and kept for the form's lifetime, so the configuration set by the
    ''' schedule handler is the one Save stores against.
    ''' </summary>
    Private m_ScheduleAppointmentBAL As CLS_ScheduleAppointment
    Private m_ScheduleConfigurationList As List(Of CLS_ScheduleConfigInfo)
    Private m_InitialScheduleConfiguration As CLS_ScheduleConfigInfo
    ''' <summary>
    ''' Passed to LoadComboAllUsers to build the executive list.
    ''' </summary>
    Private m_UserId As Integer
    Private m_HelpId1 As Integer
    Private m_HelpId2 As Integer
#End Region

#Region "Properties"
    Public Property ScheduleConfigurationList() As List(Of CLS_ScheduleConfigInfo)
        Get
            Return m_ScheduleConfigurationList
        End Get
        Set(ByVal value As List(Of CLS_ScheduleConfigInfo))
            m_ScheduleConfigurationList = value
        End Set
    End Property

    Public Property InitialScheduleConfiguration() As CLS_ScheduleConfigInfo
        Get
            Return m_InitialScheduleConfiguration
        End Get
        Set(ByVal value As CLS_ScheduleConfigInfo)
            m_InitialScheduleConfiguration = value
        End Set
    End Property

    Public Property UserId() As Integer
        Get
            Return m_UserId
        End Get
        Set(ByVal value As Integer)
            m_UserId = value
        End Set
    End Property

    ''' <summary>
    ''' Setting an answer also shows its label; Save copies the label text as the help answer.
    ''' </summary>
    Public Property Help1Answer() As String
        Get
            Return Me.Help1LabelControl.Text
        End Get
        Set(ByVal value As String)
            Me.Help1LabelControl.Text = value
            Me.Help1LabelControl.Visible = True
        End Set
    End Property

    Public Property HelpId1() As Integer
        Get
            Return m_HelpId1
        End Get
        Set(ByVal value As Integer)
            m_HelpId1 = value
        End Set
    End Property

    Public Property Help2Answer() As String
        Get
            Return Me.Help2LabelControl.Text
        End Get
        Set(ByVal value As String)
            Me.Help2LabelControl.Text = value
            Me.Help2LabelControl.Visible = True
        End Set
    End Property

    ''' <summary>
    ''' A value of zero or less means there is no second help, and Save then leaves Help2 and
    ''' HelpId2 unset.
    ''' </summary>
    Public Property HelpId2() As Integer
        Get
            Return m_HelpId2
        End Get
        Set(ByVal value As Integer)
            m_HelpId2 = value
        End Set
    End Property
#End Region

#Region "Events"
    Public Sub New()
        InitializeComponent()
        ' Created before any handler can run, so the schedule handler has a target once the bar
        ' item is filled during activation.
        m_ScheduleAppointmentBAL = New CLS_ScheduleAppointment
    End Sub
    Private Sub RegisterCallForm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Loading happens only on the first activation; clearing bStart stops later activations
        ' from reloading the combos.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    ' Saving is blocked while controls are filled; the Finally block turns events
                    ' back on even if loading fails.
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    FormNameBarStaticItem.Caption = Me.Name
                    Dim oSchedule As New CLS_Schedule
                    oSchedule.LoadScheduleComboBox(ScheduleBarEditItem, Me.ScheduleConfigurationList, Me.InitialScheduleConfiguration)
                    dtUsers = oSchedule.LoadComboAllUsers(Me.UserId, Me.ExecutiveComboBoxEdit)
                    ' With at least one user, the first is preselected; with none, SelectedIndex
                    ' stays -1 and Save refuses to continue.
                    If Me.ExecutiveComboBoxEdit.Properties.Items.Count > 0 Then Me.ExecutiveComboBoxEdit.SelectedIndex = 0
                    Me.DateDateEdit.EditValue = Now
                Catch ex As Exception
                    MessageBox.Show(String.Format("RegisterCallForm_Activated: {0}", ex.Message))
                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        ' A click that arrives while another save is running is ignored.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                SetProgramMessage("Guardando los datos de la llamada...")
                If CurrentConfigurationIsValid() Then
                    Dim oScheduleAppointment As New CLS_ScheduleAppointmentInfo
                    With oScheduleAppointment
                        .ActivityTypeName = "Llamada por Teléfono"
                        .AssignedUser = CType(Me.ExecutiveComboBoxEdit.SelectedItem, UserTreeInfo).Login
                        .Comment = Me.CommentsMemoEdit.Text
                        .Help1 = Me.Help1LabelControl.Text
                        .HelpId1 = Me.HelpId1
                        ' The second help is copied only when the caller set it, so the label's
                        ' designer text is never saved as an answer.
                        If Me.HelpId2 > 0 Then
                            .Help2 = Me.Help2LabelControl.Text
                            .HelpId2 = Me.HelpId2
                        End If
                        ' The start time comes from the clock at the moment of saving, not from
                        ' DateDateEdit.
                        .StartHour = Now.Hour
                        .StartMinute = Now.Minute
                        .StatusId = CLS_ScheduleAppointmentInfo.eStatus.Approved
                        ' The filter uses the executive's BossId; for example, BossId 7 gives "id
                        ' = 7", and the login of the first matching row is trimmed.
                        Dim rows() As DataRow = Me.dtUsers.Select(String.Format("id = {0}", CType(Me.ExecutiveComboBoxEdit.SelectedItem, UserTreeInfo).BossId), "", DataViewRowState.CurrentRows)
                        If rows IsNot Nothing AndAlso rows.Length > 0 Then
                            .Supervisor = rows(0)("login").ToString.Trim
                        Else
                            .Supervisor = (CType(Me.ExecutiveComboBoxEdit.SelectedItem, UserTreeInfo).Login)
                        End If
                    End With
                    ' Save errors show only their message and leave the form open for another try,
                    ' while build errors reach the outer handler and are labelled with its name.
                    Try
                        m_ScheduleAppointmentBAL.Save(oScheduleAppointment)
                        MessageBox.Show("Llamada grabada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' OK tells the caller that the call was stored.
                        DialogResult = DialogResult.OK
                        Close()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("SaveBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                ' Status text, cursor and the event flag are reset whether the save succeeded,
                ' failed validation or raised an error.
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub ScheduleBarEditItem_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles ScheduleBarEditItem.EditValueChanged
        If m_ScheduleAppointmentBAL IsNot Nothing Then m_ScheduleAppointmentBAL.ScheduleConfigInfo = CType(Me.ScheduleBarEditItem.EditValue, CLS_ScheduleConfigInfo)
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' An executive is the only required input; when it is missing, the user is told, the combo
    ''' gets focus and nothing is built.
    ''' </summary>
    Private Function CurrentConfigurationIsValid() As Boolean
        'Validar ejecutivo
        If Me.ExecutiveComboBoxEdit.SelectedIndex < 0 Then
            MessageBox.Show("Es necesario que seleccione un ejecutivo para esta cita.")
            Me.ExecutiveComboBoxEdit.Focus()
            Return False
        Else
            Return True
        End If
    End Function
#End Region

End Class
End Namespace
