' Configures how the scheduler's appointment and resource storages map onto data source columns,
' and turns a scheduler Appointment into a CLS_ScheduleAppointmentInfo entity. ScheduleMapping
' registers the standard mappings and the CF_* custom fields, and AppointmentToEntity reads values
' back through those same CF_* names, so the names must stay identical in both methods.
' AppointmentToEntity also draws on form state: the user picked in the bar editor, the default
' schedule config, the label list and the current login. Both methods catch any error and rethrow
' a new Exception whose message is prefixed with the method name.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.ModuleInternalBooks.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.Base
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.ModuleUser.Users
Imports LORVAVEX.MINETRA.WinForms.ABCP

Namespace Schedule.Forms
Partial Public Class xSCC130011

    Private Enum ElementLocation
        Top
        Bottom
        Left
        Right
    End Enum

    Private Sub ScheduleMapping()
        Try
            'Appointment Mapping
            With ScheduleSchedulerControl.Storage.Appointments
                'num_doc del appointment sera el COdeJob
                .Mappings.AppointmentId = "num_doc".ToUpper
                .Mappings.AllDay = "AllDay"
                .Mappings.Description = "SubTipoAct"
                .Mappings.End = "FechaEstimada"
                .Mappings.Label = "LabelKey"
                .Mappings.Location = "Location"
                .Mappings.PercentComplete = "PercentComplete"
                .Mappings.ReminderInfo = "ReminderInfo"
                .Mappings.ResourceId = "ResourceId"
                .Mappings.Start = "FechaInicio"
                .Mappings.Status = "Estatus"
                .Mappings.Subject = "Comentario"
                .Mappings.Type = "Type"

                'Campos personalizados en el appointment
                Dim UserCustomField As New AppointmentCustomFieldMapping
                UserCustomField = New AppointmentCustomFieldMapping
                ' Name is the key that AppointmentToEntity uses with Apt.CustomFields, Member is
                ' the data source column, and ValueType sets the type the value is stored as.
                UserCustomField.Name = "CF_User"
                UserCustomField.Member = "USUARIO"
                UserCustomField.ValueType = FieldValueType.String
                .CustomFieldMappings.Add(UserCustomField)

                Dim HelpId1Field As AppointmentCustomFieldMapping
                HelpId1Field = New AppointmentCustomFieldMapping
                HelpId1Field.Name = "CF_HelpId1"
                HelpId1Field.Member = "IdHelp1"
                ' The three help ids are mapped as integers, while their text counterparts (Ayuda1
                ' to Ayuda3) are mapped as strings.
                HelpId1Field.ValueType = FieldValueType.Integer
                .CustomFieldMappings.Add(HelpId1Field)

                Dim HelpId2Field As AppointmentCustomFieldMapping
                HelpId2Field = New AppointmentCustomFieldMapping
                HelpId2Field.Name = "CF_HelpId2"
                HelpId2Field.Member = "IdHelp2"
                HelpId2Field.ValueType = FieldValueType.Integer
                .CustomFieldMappings.Add(HelpId2Field)

                Dim HelpId3Field As AppointmentCustomFieldMapping
                HelpId3Field = New AppointmentCustomFieldMapping
                HelpId3Field.Name = "CF_HelpId3"
                HelpId3Field.Member = "IdHelp3"
                HelpId3Field.ValueType = FieldValueType.Integer
                .CustomFieldMappings.Add(HelpId3Field)

                Dim TextHelp1 As AppointmentCustomFieldMapping
                TextHelp1 = New AppointmentCustomFieldMapping
                TextHelp1.Name = "CF_Help1Value"
                TextHelp1.Member = "Ayuda1"
                TextHelp1.ValueType = FieldValueType.String
                .CustomFieldMappings.Add(TextHelp1)

                Dim TextHelp2 As AppointmentCustomFieldMapping
                TextHelp2 = New AppointmentCustomFieldMapping
                TextHelp2.Name = "CF_Help2Value"
                TextHelp2.Member = "Ayuda2"
                TextHelp2.ValueType = FieldValueType.String
                .CustomFieldMappings.Add(TextHelp2)

                Dim TextHelp3 As AppointmentCustomFieldMapping
                TextHelp3 = New AppointmentCustomFieldMapping
                TextHelp3.Name = "CF_Help3Value"
                TextHelp3.Member = "Ayuda3"
                TextHelp3.ValueType = FieldValueType.String
                .CustomFieldMappings.Add(TextHelp3)

                Dim NotifyField As AppointmentCustomFieldMapping
                NotifyField = New AppointmentCustomFieldMapping
                NotifyField.Name = "CF_Notify"
                NotifyField.Member = "Notify"
                ' Notify and AltaPrioridad are Booleans that AppointmentToEntity copies straight
                ' into Notify and HighPriority.
                NotifyField.ValueType = FieldValueType.Boolean
                .CustomFieldMappings.Add(NotifyField)

                Dim HighPriorityField As AppointmentCustomFieldMapping
                HighPriorityField = New AppointmentCustomFieldMapping
                HighPriorityField.Name = "CF_HighPriority"
                HighPriorityField.Member = "AltaPrioridad"
                HighPriorityField.ValueType = FieldValueType.Boolean
                .CustomFieldMappings.Add(HighPriorityField)

                Dim ReprogDateField As AppointmentCustomFieldMapping
                ReprogDateField = New AppointmentCustomFieldMapping
                ReprogDateField.Name = "CF_Reprogrammed"
                ' Unlike the fields above, no Member is assigned; AppointmentToEntity reads this
                ' flag to decide whether to stamp ReprogDate and then sets it back to False.
                ReprogDateField.ValueType = FieldValueType.Boolean
                .CustomFieldMappings.Add(ReprogDateField)


                Dim ScheduleChangedField As AppointmentCustomFieldMapping
                ScheduleChangedField = New AppointmentCustomFieldMapping
                ScheduleChangedField.Name = "CF_ScheduleChanged"
                ' Also has no Member, and its ValueType is Object, so any value can be held here.
                ScheduleChangedField.ValueType = FieldValueType.Object
                .CustomFieldMappings.Add(ScheduleChangedField)

            End With

            'Resources Mappping
            With ScheduleSchedulerControl.Storage.Resources
                ' Resources are keyed by NUM_DOC; AppointmentToEntity compares Apt.ResourceId with
                ' ResourceEmpty.Id and passes other ids to GetScheduleConfig.
                .Mappings.Id = "NUM_DOC"
                .Mappings.Caption = "Name"
            End With

        Catch ex As Exception
            ' For example, a failing mapping produces the message "ScheduleMapping: " followed by
            ' the original message text.
            Throw New Exception(String.Format("ScheduleMapping: {0}", ex.Message))
        End Try
    End Sub

    Private Function AppointmentToEntity(ByVal Apt As Appointment) As CLS_ScheduleAppointmentInfo
        Try
            Dim IsNew As Boolean = False
            ' An appointment with no Id, or an Id of 0 or less, counts as new. Id Nothing gives
            ' CreationDate = Now, while Id 15 gives ModificationDate = Now.
            If Apt.Id Is Nothing OrElse Apt.Id <= 0 Then
                IsNew = True
            End If

            'Mapping and return
            Dim AppointmentInfo As New CLS_ScheduleAppointmentInfo
            With AppointmentInfo
                .Id = Apt.Id
                ' This needs a user selected in the bar editor. If EditValue is not a UserTreeInfo
                ' the cast throws, and the catch below rewraps the error.
                .AssignedUser = DirectCast(UserBarEditItem.EditValue, UserTreeInfo).Login
                ' Appointments on the empty placeholder resource take the default schedule's code,
                ' and all others take the code of the config found for their resource.
                If Apt.ResourceId.Equals(ResourceEmpty.Id) Then
                    .ScheduleConfigCode = DefaultScheduleInfo.Code
                Else
                    Dim ConfigAux As CLS_ScheduleConfigInfo = GetScheduleConfig(Apt.ResourceId)
                    .ScheduleConfigCode = ConfigAux.Code
                End If
                Dim LabelAux As DevExpress.XtraScheduler.AppointmentLabel
                ' The label is looked up by LabelKey so that its display name, not its numeric
                ' key, is stored as ActivityTypeName.
                LabelAux = SchedulerStorage1.Appointments.Labels.Find(Function(Item) Item.Id = Apt.LabelKey)
                .ActivityTypeName = LabelAux.DisplayName
                .SubActivityTypeName = Apt.Description
                .StartDate = Apt.Start
                .EstimatedDate = Apt.End
                .Comment = Apt.Subject
                .AllDay = Apt.AllDay
                .Location = Apt.Location
                .PercentComplete = Apt.PercentComplete
                ' ReminderInfo is read through the storage by its column name (mapped in
                ' ScheduleMapping) rather than from an Appointment property. A null value would
                ' fail on ToString.
                .ReminderInfo = SchedulerStorage1.GetObjectValue(Apt, "ReminderInfo").ToString
                .Type = Apt.Type
                .StatusId = Apt.StatusKey
                ' Start is split into hour and minute as well, so a start of 09:30 gives StartHour
                ' 9 and StartMinute 30.
                .StartHour = Apt.Start.Hour
                .StartMinute = Apt.Start.Minute
                ' AssignedUser is the user picked in the bar editor, while AsignadoPor is the
                ' logged-in user making the assignment.
                .AsignadoPor = UserLogin

                ' Custom field values come back as Object and are converted implicitly to the
                ' entity's property types.
                .HelpId1 = Apt.CustomFields("CF_HelpId1")
                .HelpId2 = Apt.CustomFields("CF_HelpId2")
                .HelpId3 = Apt.CustomFields("CF_HelpId3")
                .Help1 = Apt.CustomFields("CF_Help1Value")
                .Help2 = Apt.CustomFields("CF_Help2Value")
                .Help3 = Apt.CustomFields("CF_Help3Value")

                .Notify = Apt.CustomFields("CF_Notify")
                .HighPriority = Apt.CustomFields("CF_HighPriority")

                If IsNew Then
                    .CreationDate = Now
                Else
                    .ModificationDate = Now
                End If

                ' Only Canceled and Closed add a timestamp, CancelationDate or EndDate
                ' respectively. Every other status leaves both unset.
                Select Case Apt.StatusKey
                    Case CLS_ScheduleAppointmentInfo.eStatus.Canceled
                        .CancelationDate = Now
                    Case CLS_ScheduleAppointmentInfo.eStatus.Closed
                        .EndDate = Now
                End Select

                ' Because the flag is cleared on the appointment itself, converting the same
                ' appointment again sets ReprogDate only if something raises CF_Reprogrammed
                ' again.
                Dim Reprogrammed As Boolean = Apt.CustomFields("CF_Reprogrammed")
                If Reprogrammed Then
                    .ReprogDate = Now
                End If

                'Reset because is used by other method
                Apt.CustomFields("CF_Reprogrammed") = False


            End With
            Return AppointmentInfo
        Catch ex As Exception
            ' As with ScheduleMapping, only the message survives, prefixed with
            ' "AppointmentToEntity: ".
            Throw New Exception(String.Format("AppointmentToEntity: {0}", ex.Message))
        End Try
    End Function

End Class
End Namespace
