Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.ABCP
Imports LORVAVEX.MINETRA.WinForms.Schedule.Forms

Namespace Schedule.Classes

    ''' <summary>
    ''' What the agenda screens share: the schedule selector, the executive (user) selectors, the
    ''' activity dialog and the follow-up asked for when an activity ends. Not the same class as
    ''' eBook.CLS_Schedule, which starts the external agenda program.
    ''' </summary>
    Public Class CLS_Schedule

#Region "Agenda window and activity dialog"
        ''' <summary>
        ''' Opens the agenda (xSCC130011) for the logged-in user. The form loads every schedule
        ''' configuration itself and selects the system one. On an MDI container the agenda opens as
        ''' its child; otherwise (Owner Nothing, as from the toolbar) it opens as a dialog.
        ''' </summary>
        Public Sub OpenDefaultScheduleForm(ByVal Owner As Form)
            Dim Agenda As New xSCC130011 With {.UserId = [GLOBAL].gUsuario.ID}
            If Owner IsNot Nothing AndAlso Owner.IsMdiContainer Then
                Agenda.MdiParent = Owner
                Agenda.Show()
            Else
                Using Agenda
                    Agenda.ShowDialog(Owner)
                End Using
            End If
        End Sub

        ''' <summary>
        ''' Opens the activity dialog (xSCC140011): ActivityId above 0 edits that activity, 0 starts
        ''' a new one at StartDate. The dialog works on ScheduleConfigInfo; UserId (0: the logged-in
        ''' user) is the executive preselected. True when the activity was saved.
        ''' </summary>
        Public Shared Function OpenActivity(ByVal ActivityId As Integer, ByVal StartDate As Date, ByVal ScheduleConfigInfo As CLS_ScheduleConfigInfo,
                                            Optional ByVal UserId As Integer = 0) As Boolean
            Dim Configurations As New List(Of CLS_ScheduleConfigInfo)
            If ScheduleConfigInfo IsNot Nothing Then Configurations.Add(ScheduleConfigInfo)
            Using Activity As New xSCC140011
                With Activity
                    .ActivityId = ActivityId
                    .StartDateTime = StartDate
                    .ScheduleConfigurationList = Configurations
                    .InitialScheduleConfiguration = ScheduleConfigInfo
                    .UserId = If(UserId > 0, UserId, [GLOBAL].gUsuario.ID)
                    Return .ShowDialog() = DialogResult.OK
                End With
            End Using
        End Function

        ''' <summary>
        ''' Called after an activity is saved. When its schedule asks for follow-up
        ''' (SeguimientoAlTerminar) and the activity is finished, the user is asked whether to register
        ''' the follow-up activity; it opens in the same schedule, for the same help answers, starting
        ''' now.
        ''' </summary>
        Public Sub VerificaSeguimientoAlTerminar(ByVal ScheduleConfigurationList As List(Of CLS_ScheduleConfigInfo), ByVal ScheduleConfiguration As Object,
                                                 ByVal Appointment As CLS_ScheduleAppointmentInfo)
            Dim Config As CLS_ScheduleConfigInfo = TryCast(ScheduleConfiguration, CLS_ScheduleConfigInfo)
            If Config Is Nothing OrElse Appointment Is Nothing Then Exit Sub
            If Not Config.SeguimientoAlTerminar Then Exit Sub
            If Appointment.StatusId <> CLS_ScheduleAppointmentInfo.eStatus.Finished Then Exit Sub

            If MessageBox.Show("La actividad se terminó. ¿Desea registrar la actividad de seguimiento?", "Seguimiento",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

            Using FollowUp As New xSCC140011
                With FollowUp
                    .ScheduleConfigurationList = If(ScheduleConfigurationList, New List(Of CLS_ScheduleConfigInfo) From {Config})
                    .InitialScheduleConfiguration = Config
                    .UserId = [GLOBAL].gUsuario.ID
                    .Help1Answer = Appointment.HelpId1
                    .Help2Answer = Appointment.HelpId2
                    .Help3Answer = Appointment.HelpId3
                    .StartDateTime = Now
                    .ShowDialog()
                End With
            End Using
        End Sub
#End Region

#Region "Selectors"
        ''' <summary>
        ''' Fills the schedule selector of a ribbon (a BarEditItem whose edit is a
        ''' RepositoryItemComboBox) with the configurations; EditValue is the CLS_ScheduleConfigInfo
        ''' chosen. An empty list is first loaded with every schedule configuration (and given back to
        ''' the caller). The initial configuration is matched by Id; without it the first one is
        ''' selected.
        ''' </summary>
        Public Sub LoadScheduleComboBox(ByVal ScheduleItem As BarEditItem, ByRef ScheduleConfigurationList As List(Of CLS_ScheduleConfigInfo),
                                        ByVal InitialScheduleConfiguration As CLS_ScheduleConfigInfo)
            If ScheduleConfigurationList Is Nothing OrElse ScheduleConfigurationList.Count = 0 Then
                ScheduleConfigurationList = GetAllScheduleConfigurations()
            End If

            Dim Items As ComboBoxItemCollection = ItemsOf(ScheduleItem.Edit)
            If Items IsNot Nothing Then
                Items.Clear()
                Items.AddRange(ScheduleConfigurationList)
            End If

            Dim Selected As CLS_ScheduleConfigInfo = Nothing
            If InitialScheduleConfiguration IsNot Nothing Then
                Selected = ScheduleConfigurationList.Find(Function(x) x.Id = InitialScheduleConfiguration.Id)
            End If
            If Selected Is Nothing AndAlso ScheduleConfigurationList.Count > 0 Then Selected = ScheduleConfigurationList(0)
            ScheduleItem.EditValue = Selected
        End Sub

        ''' <summary>
        ''' Every schedule configuration, read as xSCC130011 reads them (the NUM_DOC column is the Id).
        ''' </summary>
        Public Shared Function GetAllScheduleConfigurations() As List(Of CLS_ScheduleConfigInfo)
            Dim dtSchedules As DataTable = New CLS_ScheduleConfigBAL().GetSchedulesConfig()
            Dim EntityObject As New PROCNASA.BusinessLayer.CLS_EntityObject
            EntityObject.FieldMapping = New Hashtable From {{"Id", "NUM_DOC"}}
            Dim List As New List(Of CLS_ScheduleConfigInfo)
            If dtSchedules IsNot Nothing Then
                For Each Row As DataRow In dtSchedules.Rows
                    Dim Info As New CLS_ScheduleConfigInfo()
                    EntityObject.FillEntityObject(Info, Row)
                    List.Add(Info)
                Next
            End If
            Return List
        End Function

        ''' <summary>
        ''' Fills an executive selector (a ComboBoxEdit or a RepositoryItemComboBox) with UserTreeInfo
        ''' items and returns the users table (id, inicpw, login, nombrepw, idjefe) the callers look
        ''' bosses up in. For a public schedule every user is listed, as a tree under the users with no
        ''' boss; otherwise the user UserId and everyone under them (all users when UserId is not
        ''' found).
        ''' </summary>
        Public Function LoadUserCombo(ByVal UserId As Integer, ByVal UserCombo As Object, ByVal ScheduleConfiguration As Object) As DataTable
            Dim dtUsers As DataTable = GetUsers()
            Dim Config As CLS_ScheduleConfigInfo = TryCast(ScheduleConfiguration, CLS_ScheduleConfigInfo)
            Dim Tree As List(Of UserTreeInfo)
            If Config IsNot Nothing AndAlso Config.IsPublic Then
                Tree = BuildTree(dtUsers, Nothing)
            Else
                Tree = BuildTree(dtUsers, UserId)
                If Tree.Count = 0 Then Tree = BuildTree(dtUsers, Nothing)
            End If
            FillCombo(UserCombo, Tree)
            Return dtUsers
        End Function

        ''' <summary>Every user, as a tree under the users with no boss; returns the users table.</summary>
        Public Function LoadComboAllUsers(ByVal UserId As Integer, ByVal UserCombo As Object) As DataTable
            Dim dtUsers As DataTable = GetUsers()
            FillCombo(UserCombo, BuildTree(dtUsers, Nothing))
            Return dtUsers
        End Function

        Private Shared Function GetUsers() As DataTable
            Return New CoreFoundation.ABCP.BusinessLayer.CLS_User().GetSimpleHelpTable()
        End Function

        Private Shared Function ItemsOf(ByVal Combo As Object) As ComboBoxItemCollection
            If TypeOf Combo Is ComboBoxEdit Then Return DirectCast(Combo, ComboBoxEdit).Properties.Items
            If TypeOf Combo Is RepositoryItemComboBox Then Return DirectCast(Combo, RepositoryItemComboBox).Items
            Return Nothing
        End Function

        Private Shared Sub FillCombo(ByVal Combo As Object, ByVal Tree As List(Of UserTreeInfo))
            Dim Items As ComboBoxItemCollection = ItemsOf(Combo)
            If Items Is Nothing Then Exit Sub
            Items.Clear()
            Items.AddRange(Tree)
        End Sub

        Private Shared Function IntOf(ByVal Value As Object) As Integer
            If Value Is Nothing OrElse IsDBNull(Value) OrElse Not IsNumeric(Value) Then Return 0
            Return CInt(Value)
        End Function

        ''' <summary>
        ''' Users in tree order (each boss followed by the people under them, Level = depth). RootId
        ''' Nothing starts from every user whose boss is 0 or not in the table; otherwise from that one
        ''' user (an empty list when the id is not there). A user is listed once even if the boss
        ''' links loop.
        ''' </summary>
        Private Shared Function BuildTree(ByVal dtUsers As DataTable, ByVal RootId As Integer?) As List(Of UserTreeInfo)
            Dim Result As New List(Of UserTreeInfo)
            If dtUsers Is Nothing Then Return Result
            Dim Ids As New HashSet(Of Integer)
            For Each Row As DataRow In dtUsers.Rows
                Ids.Add(IntOf(Row("id")))
            Next
            Dim Seen As New HashSet(Of Integer)
            Dim Add As Action(Of DataRow, Integer) = Nothing
            Add = Sub(Row As DataRow, Level As Integer)
                      Dim Id As Integer = IntOf(Row("id"))
                      If Not Seen.Add(Id) Then Exit Sub
                      Result.Add(New UserTreeInfo(Id, Row("login").ToString.Trim, Row("nombrepw").ToString.Trim, IntOf(Row("idjefe")), Level))
                      For Each Child As DataRow In dtUsers.Rows
                          If IntOf(Child("idjefe")) = Id AndAlso IntOf(Child("id")) <> Id Then Add(Child, Level + 1)
                      Next
                  End Sub
            For Each Row As DataRow In dtUsers.Rows
                Dim Id As Integer = IntOf(Row("id"))
                Dim Boss As Integer = IntOf(Row("idjefe"))
                If RootId.HasValue Then
                    If Id = RootId.Value Then Add(Row, 0)
                ElseIf Boss = 0 OrElse Boss = Id OrElse Not Ids.Contains(Boss) Then
                    Add(Row, 0)
                End If
            Next
            If Not RootId.HasValue Then
                ' Users only reachable through a boss loop are still listed, at the top level.
                For Each Row As DataRow In dtUsers.Rows
                    If Not Seen.Contains(IntOf(Row("id"))) Then Add(Row, 0)
                Next
            End If
            Return Result
        End Function
#End Region

    End Class
End Namespace
