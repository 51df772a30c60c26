' Drives a schedule configuration wizard, from loading the record and filling its lookups, through
' checking the resource page, previewing scheduler views and editing flyout HTML and process
' buttons, to saving on Finish. CargarDatos either loads SchedulesConfigInfo by ScheduleId or
' creates a new one, and every later handler reads or writes that shared object through
' SchedulesConfigBal. The views page restores the saved scheduler layout on its first visit only,
' and binds the view settings to an object shown in the property grid. Finish saves the
' configuration first and then the scheduler layout under the returned Id, both inside one
' transaction.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports System.Windows.Forms
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraWizard

Namespace eBOOK.Forms
Partial Public Class xEBD620010
#Region "Atributos"

#End Region
#Region "Controles"
#End Region
#Region "Eventos"
    ''' <summary>
    ''' Realiza validaciones posteriores a que un usuario utiliza el boton siguiente o finalizar del asistente.
    ''' </summary>
    Private Sub ResWizardPage_PageValidating(sender As Object, e As WizardPageValidatingEventArgs) Handles ResWizardPage.PageValidating


        ' Checks run only when moving forward, so the user can always step back with incomplete
        ' data.
        If e.Direction = Direction.Forward Then

            ' Each failed check throws, and the Catch below turns the message into the wizard's
            ' error text, so only the first failure found is reported.
            Try

                ' An enabled rule named "MandatorysRed" is what makes the resources book required;
                ' when Find returns Nothing or the rule is disabled, neither the book nor the rows
                ' are checked.
                Dim mandatoryRedFormatRule As GridFormatRule = ResGridView.FormatRules.Find(Function(x) x.Name = "MandatorysRed")
                If mandatoryRedFormatRule IsNot Nothing Then
                    If mandatoryRedFormatRule.Enabled Then
                        ' EditValue is tested for Nothing before ToString is called, and
                        ' whitespace-only text counts as empty.
                        If ResBookNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(ResBookNameLookUpEdit.EditValue.ToString) Then
                            ' The tab is switched and the editor focused before throwing, so the
                            ' user lands on the missing field.
                            ResTabbedControlGroup.SelectedTabPage = ResLayoutControlGroup
                            ResBookNameLookUpEdit.Focus()
                            Throw New Exception("El campo [Book] es obligatorio para los Recursos.")
                        Else
                            ' Rows are checked only after a book has been chosen.
                            validateRows(ResGridView)
                        End If
                    End If
                End If


                ' The status grid follows the same rule independently, so either grid can be
                ' required without the other.
                Dim maVirtualFormatRuleRes As GridFormatRule = ResStaGridView.FormatRules.Find(Function(x) x.Name = "MandatorysRed")
                If maVirtualFormatRuleRes IsNot Nothing Then
                    If maVirtualFormatRuleRes.Enabled Then
                        If ResStaBookNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(ResStaBookNameLookUpEdit.EditValue.ToString) Then
                            ResTabbedControlGroup.SelectedTabPage = ResStaLayoutControlGroup
                            ResStaBookNameLookUpEdit.Focus()
                            Throw New Exception("El campo [Book] es obligatorio para el de Estatus.")
                        Else
                            validateRows(ResStaGridView)
                        End If
                    End If
                End If


                ' Field mapping is checked whenever a resources book is set, even when the
                ' mandatory rule is disabled; both "Id" and "DisplayName" must pass.
                If ResBookNameLookUpEdit.EditValue IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(ResBookNameLookUpEdit.EditValue.ToString) Then
                    ValidateFieldMapping(ResGridControl.DataSource, "Id")
                    ValidateFieldMapping(ResGridControl.DataSource, "DisplayName")
                End If

            Catch ex As Exception
                ' Setting Valid to False keeps the wizard on this page.
                e.Valid = False
                e.ErrorText = ex.Message
                e.ErrorIconType = MessageBoxIcon.Exclamation
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Runs on every visit to the views page, so the date limits are recalculated from the current
    ''' settings each time.
    ''' </summary>
    Private Sub ViewsWizardPage_PageInit(sender As Object, e As EventArgs) Handles ViewsWizardPage.PageInit
        Try
            ' The inner Catch cancels the open update batch before rethrowing, and the outer Catch
            ' shows the message; every path therefore ends the BeginUpdate with either EndUpdate
            ' or CancelUpdate.
            Try
                SchedulerControl1.BeginUpdate()
                ' An empty property grid marks the first visit, so the layout restore and the
                ' bindings happen once, and later visits keep what the user changed.
                If PropertyGridControl1.SelectedObject Is Nothing Then

                    ' Uses the same form, control and Id keys that WizardControl1_FinishClick uses
                    ' to save the layout.
                    Dim customLayoutXml As String = CLS_ControlsLayouts.GetLayoutXml("xEBD610010", "SchedulerControl", SchedulesConfigInfo.Id)
                    CLS_ScheduleLayout.RestoreCustomlayout(SchedulerControl1, customLayoutXml)

                    ' The scheduler is filled before its views and options are assigned to the
                    ' config object.
                    FillSchedulerControl()
                    Dim schedulerobj As New SchedulerViewConfig
                    schedulerobj.Views = SchedulerControl1.Views
                    schedulerobj.ActiveViewType = SchedulerControl1.ActiveViewType
                    schedulerobj.GroupType = SchedulerControl1.GroupType
                    schedulerobj.OptionsView = SchedulerControl1.OptionsView
                    schedulerobj.OptionsView = SchedulerControl1.OptionsView

                    ' Existing bindings are cleared first so that adding bindings for
                    ' ActiveViewType and GroupType cannot conflict with earlier ones.
                    SchedulerControl1.DataBindings.Clear()
                    ' Two-way bindings make edits to ActiveViewType and GroupType in the property
                    ' grid change the scheduler directly.
                    SchedulerControl1.DataBindings.Add("ActiveViewType", schedulerobj, "ActiveViewType")
                    SchedulerControl1.DataBindings.Add("GroupType", schedulerobj, "GroupType")

                    PropertyGridControl1.SelectedObject = schedulerobj
                End If

                ' Called before the date settings of SchedulesConfigInfo are read, just as
                ' FinishClick calls it before Save.
                Me.GetControlsValues()
                Dim todayDate As Date = Now.Date

                ' The visible range is derived from today's date plus the configured start and end
                ' rules.
                Me.SchedulerControl1.LimitInterval.Start = SchedulesConfigBal.GetStartDate(todayDate, SchedulesConfigInfo.StartDateInfo)
                Me.SchedulerControl1.LimitInterval.End = SchedulesConfigBal.GetEndDate(todayDate, SchedulesConfigInfo.EndDateInfo)

                SchedulerControl1.RefreshData()
                SchedulerControl1.EndUpdate()
            Catch ex As Exception
                SchedulerControl1.CancelUpdate()
                Throw ex
            End Try
        Catch ex As Exception
            MessageBox.Show(String.Format("ViewsWizardPage_PageInit: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' bEnableEvents is cleared while the dialog is open so repeated clicks are ignored, and the
    ''' Finally block restores it even on error.
    ''' </summary>
    Private Sub FlyoutSimpleButton_Click(sender As Object, e As EventArgs) Handles FlyoutSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Using SplashScreen As New SplashScreenManager(Me, GetType(WaitForm1), False, False)
                    SplashScreen.ShowWaitForm()
                    SplashScreen.SetWaitFormCaption("Espere un momento...")
                    SplashScreen.SetWaitFormDescription("Cargando diseño...")
                    Using xEBD640010 As New xEBD640010
                        ' TryCast yields Nothing when the data source is not a
                        ' CLS_Template_Field_Collection, so the dialog then receives no fields.
                        If AptFieldNameRepositoryItemLookUpEdit.DataSource IsNot Nothing Then
                            xEBD640010.Fields = TryCast(AptFieldNameRepositoryItemLookUpEdit.DataSource, CLS_Template_Field_Collection)
                        End If
                        xEBD640010.FlyoutHtmlText = SchedulesConfigInfo.FlyoutHtmlText

                        ' The wait form is closed before the modal dialog opens so it does not
                        ' stay over it.
                        SplashScreen.CloseWaitForm()

                        ' Only OK writes the HTML back; cancelling leaves the stored flyout text
                        ' unchanged.
                        If xEBD640010.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            SchedulesConfigInfo.FlyoutHtmlText = xEBD640010.FlyoutHtmlText
                        End If


                    End Using
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("FlyoutSimpleButton_Click: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try

        End If
    End Sub


    ''' <summary>
    ''' Location and reminder are always hidden; the flyout body is replaced only when HTML text is
    ''' configured.
    ''' </summary>
    Private Sub SchedulerControl1_AppointmentFlyoutShowing(sender As Object, e As AppointmentFlyoutShowingEventArgs) Handles SchedulerControl1.AppointmentFlyoutShowing
        Try
            Dim flyoutData As IAppointmentFlyoutData = e.FlyoutData
            flyoutData.ShowLocation = False
            flyoutData.ShowReminder = False

            If SchedulesConfigInfo IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(SchedulesConfigInfo.FlyoutHtmlText) Then
                ' The browser is fixed at 320 by 240 with drop, context menu, scrollbars and
                ' shortcuts turned off, so it acts as a read-only HTML view.
                Dim browser = New System.Windows.Forms.WebBrowser()

                With browser
                    .AllowWebBrowserDrop = False
                    .IsWebBrowserContextMenuEnabled = False
                    .ScrollBarsEnabled = False
                    .WebBrowserShortcutsEnabled = False
                    .Size = New System.Drawing.Size(320, 240)
                    .DocumentText = SchedulesConfigInfo.FlyoutHtmlText
                End With


                e.Control = browser
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' The process list is keyed by program name, section and ScheduleId, and LoadData is called
    ''' last so that it sees all of these settings.
    ''' </summary>
    Private Sub ButtonsWizardPage_PageInit(sender As Object, e As EventArgs) Handles ButtonsWizardPage.PageInit
        Try
            Dim ProcessInfo As New CLS_ButtonInfo
            With ProcessInfo
                .ProgramName = CLS_ButtonInfo.eProgramName.xEBD620010.ToString
                .ProgramSectionName = CLS_ButtonInfo.eSectionProgramName.eSchedulesConfig.ToString
                .IdConfiguracion = ScheduleId
            End With

            With CtrL_Processes1
                .ProcessInfo = ProcessInfo
                .ShowGeneralInfoGroup = True
                .bStart = True
                .LoadData()
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("ButtonsWizardPage_PageInit: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Adding, editing and deleting are delegated to the processes control, which already holds the
    ''' ProcessInfo set on page init.
    ''' </summary>
    Private Sub bAgregarSimpleButton_Click(sender As Object, e As EventArgs) Handles bAgregarSimpleButton.Click
        CtrL_Processes1.Add(False)
    End Sub

    Private Sub bEditarSimpleButton_Click(sender As Object, e As EventArgs) Handles bEditarSimpleButton.Click
        CtrL_Processes1.Edit()
    End Sub
    Private Sub bBorrareButtonSimpleButton_Click(sender As Object, e As EventArgs) Handles bBorrareSimpleButton.Click
        CtrL_Processes1.Delete()
    End Sub


    ''' <summary>
    ''' Everything from here to the commit shares one transaction; any exception rolls back both the
    ''' configuration and the layout save.
    ''' </summary>
    Private Sub WizardControl1_FinishClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WizardControl1.FinishClick

        Try
            ' A new connection tracker is created on each Finish so the transaction starts fresh.
            SqlHelper.CHKConnections = New PROCNASA.Clases.CLS_CHKConnections
            SqlHelper.CHKConnections.StartConnectionsAndTransactions()

            GetControlsValues()
            ' Save returns the Id, which is stored back so a new configuration's layout is saved
            ' under its real Id rather than 0.
            SchedulesConfigInfo.Id = SchedulesConfigBal.Save(SchedulesConfigInfo)

            Dim customLayoutXml As String = CLS_ScheduleLayout.GetCustomLayout(SchedulerControl1)
            CLS_ControlsLayouts.SaveLayout("xEBD610010", "SchedulerControl", SchedulesConfigInfo.Id.ToString, customLayoutXml)

            ' The commit comes only after both saves have succeeded.
            SqlHelper.CHKConnections.CloseWithCommit()
            MessageBox.Show("Configuración guardada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Setting DialogResult closes a dialog shown with ShowDialog; on failure the form
            ' stays open so the user can retry.
            DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            SqlHelper.CHKConnections.CloseWithRollBack()
            MessageBox.Show(String.Format("WizardControl1_FinishClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region
#Region "Métodos Generados"
    ''' <summary>
    ''' Prepares the BAL objects, the configuration record and all lookup and combo editors before
    ''' the wizard is used.
    ''' </summary>
    Private Sub CargarDatos()
        Try
            Me.SchedulesConfigBal = New CLS_eSchedulesConfig_BAL
            Me.BookBal = New CLS_Book
            ' A positive ScheduleId edits an existing record; otherwise a new one is created with
            ' both start and end dates set to today.
            If Me.ScheduleId > 0 Then
                Me.SchedulesConfigInfo = Me.SchedulesConfigBal.GetEntityObject(Me.ScheduleId)
                If SchedulesConfigInfo Is Nothing Then
                    MessageBox.Show(String.Format("No se encontró la configuración con el Id [{0}].", Me.ScheduleId), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' If the record is not found, the form closes and setup stops, so no editor is
                    ' filled.
                    Me.Close()
                    Exit Sub
                End If
            Else
                SchedulesConfigInfo = New CLS_eSchedulesConfig_Info
                SchedulesConfigInfo.StartDateInfo.StartDate = Now.Date
                SchedulesConfigInfo.EndDateInfo.AptEndDate = Now.Date
            End If
            ' The buttons page is hidden for an unsaved configuration, because processes are keyed
            ' by its Id.
            If SchedulesConfigInfo.Id <= 0 Then
                ButtonsWizardPage.Visible = False
            End If

            ' An existing code cannot be edited once it has been set.
            If Not String.IsNullOrWhiteSpace(SchedulesConfigInfo.Code) Then
                CodeTextEdit.Enabled = False
            End If
            With StartDateTypeComboBoxEdit
                .Properties.Items.AddRange(Funciones.GetEnumDescriptions(GetType(CLS_eSchedulesConfig_Info.eDateType)))

            End With
            ' The end combo reuses the start combo's items, so both list the same eDateType
            ' descriptions in the same order.
            EndDateTypeComboBoxEdit.Properties.Items.AddRange(StartDateTypeComboBoxEdit.Properties.Items)

            With StartDateIntervalTypeComboBoxEdit
                .Properties.Items.AddRange(Funciones.GetEnumDescriptions(GetType(CLS_eSchedulesConfig_Info.eIntervalType)))

            End With
            EndDateIntervalTypeComboBoxEdit.Properties.Items.AddRange(StartDateIntervalTypeComboBoxEdit.Properties.Items)

            ' Every combo starts on its first item.
            StartDateTypeComboBoxEdit.SelectedIndex = 0
            EndDateTypeComboBoxEdit.SelectedIndex = 0
            StartDateIntervalTypeComboBoxEdit.SelectedIndex = 0
            EndDateIntervalTypeComboBoxEdit.SelectedIndex = 0

            ' "des_bloq" is both the display and the value member, so the stored book value is its
            ' display text; the help table is loaded once and shared by every book lookup below.
            With AptBookNameLookUpEdit.Properties
                .DisplayMember = "des_bloq"
                .ValueMember = "des_bloq"
                .DataSource = Me.BookBal.GetSimpleHelpTable
            End With
            With ResBookNameLookUpEdit.Properties
                .DisplayMember = AptBookNameLookUpEdit.Properties.DisplayMember
                .ValueMember = AptBookNameLookUpEdit.Properties.ValueMember
                .DataSource = AptBookNameLookUpEdit.Properties.DataSource
            End With
            With ResStaBookNameLookUpEdit.Properties
                .DisplayMember = AptBookNameLookUpEdit.Properties.DisplayMember
                .ValueMember = AptBookNameLookUpEdit.Properties.ValueMember
                .DataSource = AptBookNameLookUpEdit.Properties.DataSource
            End With
            With StaBookNameLookUpEdit.Properties
                .DisplayMember = AptBookNameLookUpEdit.Properties.DisplayMember
                .ValueMember = AptBookNameLookUpEdit.Properties.ValueMember
                .DataSource = AptBookNameLookUpEdit.Properties.DataSource
            End With
            With LblBookNameLookUpEdit.Properties
                .DisplayMember = AptBookNameLookUpEdit.Properties.DisplayMember
                .ValueMember = AptBookNameLookUpEdit.Properties.ValueMember
                .DataSource = AptBookNameLookUpEdit.Properties.DataSource
            End With

            With StartDateBookNameLookUpEdit.Properties
                .DisplayMember = AptBookNameLookUpEdit.Properties.DisplayMember
                .ValueMember = AptBookNameLookUpEdit.Properties.ValueMember
                .DataSource = AptBookNameLookUpEdit.Properties.DataSource
            End With
            With EndDateBookNameLookUpEdit.Properties
                .DisplayMember = AptBookNameLookUpEdit.Properties.DisplayMember
                .ValueMember = AptBookNameLookUpEdit.Properties.ValueMember
                .DataSource = AptBookNameLookUpEdit.Properties.DataSource
            End With

            ' Only the display and value members are set here; no DataSource is assigned in this
            ' method, which is why FlyoutSimpleButton_Click checks this data source for Nothing.
            With AptFieldNameRepositoryItemLookUpEdit
                .DisplayMember = "FieldName"
                .ValueMember = "FieldName"
            End With
            With ResFieldNameRepositoryItemLookUpEdit
                .DisplayMember = AptFieldNameRepositoryItemLookUpEdit.DisplayMember
                .ValueMember = AptFieldNameRepositoryItemLookUpEdit.ValueMember
            End With
            With ResStaFieldNameRepositoryItemLookUpEdit
                .DisplayMember = AptFieldNameRepositoryItemLookUpEdit.DisplayMember
                .ValueMember = AptFieldNameRepositoryItemLookUpEdit.ValueMember
            End With
            With StaFieldNameRepositoryItemLookUpEdit
                .DisplayMember = AptFieldNameRepositoryItemLookUpEdit.DisplayMember
                .ValueMember = AptFieldNameRepositoryItemLookUpEdit.ValueMember
            End With
            With LblFieldNameRepositoryItemLookUpEdit
                .DisplayMember = AptFieldNameRepositoryItemLookUpEdit.DisplayMember
                .ValueMember = AptFieldNameRepositoryItemLookUpEdit.ValueMember
            End With
            With StartDateFieldNameLookUpEdit.Properties
                .DisplayMember = AptFieldNameRepositoryItemLookUpEdit.DisplayMember
                .ValueMember = AptFieldNameRepositoryItemLookUpEdit.ValueMember
            End With
            With EndDateFieldNameLookUpEdit.Properties
                .DisplayMember = AptFieldNameRepositoryItemLookUpEdit.DisplayMember
                .ValueMember = AptFieldNameRepositoryItemLookUpEdit.ValueMember
            End With
        Catch ex As Exception
            ' The error is rethrown with the method name as a prefix; only the message of the
            ' original exception is kept.
            Throw New Exception(String.Format("CargarDatos: {0}", ex.Message))
        End Try
    End Sub

#End Region

End Class
End Namespace
