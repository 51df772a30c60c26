' A WinForms user control that edits one CLS_ButtonInfo record: the program and section where a
' button appears, the kind of process it runs (chosen by combo index), and its parameters, icon,
' group, order and flags. On Load, LoadCombobox fills the combo lists from enums and the group
' lookup, and BindControls then pushes the record into the controls, partly through data bindings
' and partly by direct assignment. Save calls EndCurrentEdit to copy every control back into the
' record, runs DataIsValid, and persists the record through CLS_Button. It returns the new id, or
' 0. The handlers share bEnableEvents as a re-entry guard while dialogs or lookups run, and
' StatusBar, when set, receives progress messages.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL

Public Class CTRL_ButtonConfig
    ''' <summary>
    ''' Cleared on the first Load, so the setup body runs once per instance even if Load is raised
    ''' again.
    ''' </summary>
    Dim bStart As Boolean = True
    ''' <summary>
    ''' Re-entry guard shared by Load and the button handlers: each sets it False before its work
    ''' and restores it in Finally, and each handler that checks it skips its work while it is
    ''' False.
    ''' </summary>
    Dim bEnableEvents As Boolean = True
    ''' <summary>
    ''' The record being edited. It is handed by reference to the xEBC760010 dialog, and
    ''' EndCurrentEdit writes every control value into it before validation and saving.
    ''' </summary>
    Dim m_ProcessInfo As CLS_ButtonInfo
    ''' <summary>
    ''' Optional; when it is Nothing, SetProgramMessage does nothing, so the control works without a
    ''' status bar.
    ''' </summary>
    Dim m_StatusBar As MinetraXtraStatusBar
#Region "Properties"

    ''' <summary>
    ''' Returns the object the controls edit. Combo, check box and parameter values reach it only
    ''' when EndCurrentEdit runs, which Save does first, so reading it before Save can show stale
    ''' values for those fields.
    ''' </summary>
    Public Property ProcessInfo As CLS_ButtonInfo
        Get
            Return m_ProcessInfo
        End Get
        Set(value As CLS_ButtonInfo)
            ' Assigning a value rebinds every control at once. The combo selections in
            ' BindControls depend on the item lists that LoadCombobox fills during Load, so a
            ' value assigned before Load is bound again once Load has filled them.
            m_ProcessInfo = value
            BindControls()
        End Set
    End Property
    ''' <summary>
    ''' Read on every SetProgramMessage call, so it can be assigned before or after Load.
    ''' </summary>
    Public Property StatusBar As MinetraXtraStatusBar
        Get
            Return m_StatusBar
        End Get
        Set(value As MinetraXtraStatusBar)
            m_StatusBar = value
        End Set
    End Property

    ''' <summary>
    ''' The getter reports True only for Always; any other visibility reads as False.
    ''' </summary>
    Public Property ShowGeneralInfoGroup As Boolean
        Get
            Return ConfiguracionGeneralLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End Get
        Set(value As Boolean)
            If value Then
                ConfiguracionGeneralLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Else
                ConfiguracionGeneralLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If
            ' Forces the layout change to paint at once. It also lets any queued UI messages,
            ' including other event handlers, run at this point.
            Application.DoEvents()
        End Set
    End Property

#End Region

#Region "Form Events"

    ''' <summary>
    ''' One-time setup: make sure a record exists, fill the lists, then bind. The wait cursor and
    ''' the guard flag are restored in Finally even when loading fails.
    ''' </summary>
    Private Sub CTRL_Process_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            ' If the guard is already off when Load first fires, setup is skipped, and because
            ' bStart is now False it never runs later.
            If bEnableEvents = False Then
                Exit Sub
            End If
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Me.Text = My.Resources.AssemblyName
            Try
                'Verificar que exista una Instancia del objeto
                If ProcessInfo Is Nothing Then
                    ' Assigning through the property already calls BindControls on the empty
                    ' record; the explicit BindControls below binds it again once the lists hold
                    ' items.
                    ProcessInfo = New CLS_ButtonInfo
                End If

                ' Must precede BindControls: the combo selections there, and the section list that
                ' a program change rebuilds, need these items in place.
                LoadCombobox()
                BindControls()
            Catch ex As Exception
                ' The error is shown but not rethrown, so the control still opens with whatever
                ' was loaded before the failure.
                MessageBox.Show(String.Format("CTRL_Process_Load: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Double-click always offers the .exe filter, whatever process type is selected.
    ''' </summary>
    Private Sub FullPathExeButtonEdit_DoubleClick(sender As Object, e As System.EventArgs) Handles FullPathExeButtonEdit.DoubleClick
        FullPathExeButtonEdit.Text = LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_FileAccess.PerformOpenFileDialog("Seleccionar",
                                                                          "Archivo Ejecutable (*.exe)|*.exe",
                                                                          "(*.exe)|*.exe")


        ' An empty result from the dialog puts back the path currently held in the record, so
        ' cancelling does not blank the field.
        If FullPathExeButtonEdit.Text = String.Empty Then
            FullPathExeButtonEdit.Text = ProcessInfo.ExeFullPath
        End If
    End Sub

    Private Sub FullPathExeButtonEdit_ButtonClick(ByVal sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles FullPathExeButtonEdit.ButtonClick
        ' Index 4 is the DLL process type, matching the layout in
        ' ProcessComboBoxEdit_SelectedIndexChanged; every other index, including 0, gets the .exe
        ' filter.
        If ProcessComboBoxEdit.SelectedIndex = 4 Then
            FullPathExeButtonEdit.Text = LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_FileAccess.PerformOpenFileDialog("Seleccionar",
                                                                           "Biblioteca de enlaces dinámicos (*.dll)|*.dll",
                                                                           "(*.dll)|*.dll")
        Else
            FullPathExeButtonEdit.Text = LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_FileAccess.PerformOpenFileDialog("Seleccionar",
                                                                          "Archivo Ejecutable (*.exe)|*.exe",
                                                                          "(*.exe)|*.exe")
        End If


        If FullPathExeButtonEdit.Text = String.Empty Then
            FullPathExeButtonEdit.Text = ProcessInfo.ExeFullPath
        End If
    End Sub

    ''' <summary>
    ''' Any file type is accepted here; Save uploads the icon only if the path exists on disk at
    ''' that time.
    ''' </summary>
    Private Sub IconPathButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles IconPathButtonEdit.ButtonClick
        IconPathButtonEdit.Text = LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_FileAccess.PerformOpenFileDialog("Seleccionar",
                                                                             "Archivo Imagen (*.*)|*.*", "")

        ' As with the executable path, an empty dialog result restores the record's current
        ' IconPath.
        If IconPathButtonEdit.Text = String.Empty Then
            IconPathButtonEdit.Text = ProcessInfo.IconPath
        End If
    End Sub

    Private Sub IconPathButtonEdit_DoubleClick(sender As Object, e As EventArgs) Handles IconPathButtonEdit.DoubleClick
    End Sub

    ''' <summary>
    ''' The double-click and the button click on IdOptionMinetraButtonEdit both run GetSourceHelp
    ''' under the same guard, so a second click during an open lookup is ignored.
    ''' </summary>
    Private Sub OptionTypeButtonEdit_DoubleClick(sender As Object, e As EventArgs) Handles IdOptionMinetraButtonEdit.DoubleClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                GetSourceHelp()
            Catch ex As Exception
                Dim sMessage As String = String.Format("SourceIdButtonEdit_DoubleClick: {0}", ex.Message)
                ' Failures are written to the Application event log under the source "Welravia" as
                ' well as shown to the user.
                CLS_EventLog.WriteToEventLog(sMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(sMessage)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same path as the double-click handler above.
    ''' </summary>
    Private Sub OptionTypeButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles IdOptionMinetraButtonEdit.ButtonClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                GetSourceHelp()
            Catch ex As Exception
                Dim sMessage As String = String.Format("SourceIdButtonEdit_DoubleClick: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(sMessage)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Indexes 0 and -1 leave the layout untouched. Any higher index first hides and disables every
    ''' process-specific item, then shows only the ones for the chosen type. BeginUpdate and
    ''' EndUpdate make the layout recalculate once instead of once for each visibility change.
    ''' </summary>
    Private Sub ProcessComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProcessComboBoxEdit.SelectedIndexChanged
        If ProcessComboBoxEdit.SelectedIndex > 0 Then
            'Ocultar Todos los controles
            LayoutControl1.BeginUpdate()
            Me.StoredProcedureLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.MinetraOptionTypeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.IdOptionMinetraLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.LayoutControlItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.FullPathExeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.ParametersExeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            Me.FullPathExeButtonEdit.Enabled = False
            Me.ParametersExeTextEdit.Enabled = False
            Me.StoredProcedureTextEdit.Enabled = False
            Me.MinetraOptionTypeComboBoxEdit.Enabled = False
            Me.IdOptionMinetraButtonEdit.Enabled = False
            Me.ParametersButtonEdit.Enabled = False
            ' Example: switching from 1 to 4 while the path is C:\x\tool.exe relabels the fields
            ' for a DLL, and the path fails the .dll check and is cleared. Switching back to 1
            ' with lib.DLL clears it again, because both checks ignore case.
            Select Case ProcessComboBoxEdit.SelectedIndex
                Case 1
                    Me.FullPathExeLayoutControlItem.Text = "Ubicación del Exe:"
                    Me.ParametersExeLayoutControlItem.Text = "Parámetros del Exe:"
                    Me.FullPathExeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Me.ParametersExeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Me.FullPathExeButtonEdit.Enabled = True
                    Me.ParametersExeTextEdit.Enabled = True
                    If Not String.IsNullOrWhiteSpace(FullPathExeButtonEdit.Text) Then
                        If Not FullPathExeButtonEdit.Text.Trim().EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then
                            ' Solo los archivos .exe son admitidos
                            FullPathExeButtonEdit.Text = String.Empty
                        End If
                    End If
                ' The stored-procedure type shows only the procedure name field.
                Case 2
                    Me.StoredProcedureLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Me.StoredProcedureTextEdit.Enabled = True
                ' The option type shows the element-type combo, the id lookup and the parameters
                ' button (LayoutControlItem1); these feed GetSourceHelp and the xEBC760010 dialog.
                Case 3
                    Me.MinetraOptionTypeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Me.IdOptionMinetraLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Me.LayoutControlItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Me.MinetraOptionTypeComboBoxEdit.Enabled = True
                    Me.IdOptionMinetraButtonEdit.Enabled = True
                    Me.ParametersButtonEdit.Enabled = True
                ' Same two fields as index 1, relabelled for a DLL path and its parameters.
                Case 4
                    Me.FullPathExeLayoutControlItem.Text = "Ubicación del DLL:"
                    Me.ParametersExeLayoutControlItem.Text = "Parámetros del DLL:"
                    Me.FullPathExeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Me.ParametersExeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Me.FullPathExeButtonEdit.Enabled = True
                    Me.ParametersExeTextEdit.Enabled = True
                    If Not String.IsNullOrWhiteSpace(FullPathExeButtonEdit.Text) Then
                        If Not FullPathExeButtonEdit.Text.Trim().EndsWith(".dll", StringComparison.OrdinalIgnoreCase) Then
                            ' Solo los archivos .dll son admitidos
                            FullPathExeButtonEdit.Text = String.Empty
                        End If
                    End If
            End Select
            LayoutControl1.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Each program change rebuilds the section list for that program. BindControls relies on this
    ''' by setting the program before the section.
    ''' </summary>
    Private Sub ProgramComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProgramComboBoxEdit.SelectedIndexChanged
        LoadProgramsSections()
    End Sub

    Private Sub ParametersButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ParametersButtonEdit.ButtonClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                ' Shown before the modal dialog opens so the status bar says what is happening
                ' while it is up.
                SetProgramMessage("Abriendo Query Constructor.....")

                ' The dialog gets the same ProcessInfo object; only MinetraParameters is read back
                ' and shown. OptionType is passed as the combo index.
                Using frm As New xEBC760010
                    With frm
                        .ProcessInfo = m_ProcessInfo
                        .OptionType = MinetraOptionTypeComboBoxEdit.SelectedIndex
                        .ShowDialog()
                        m_ProcessInfo.MinetraParameters = .ProcessInfo.MinetraParameters
                        ' The parameters shown here are what EndCurrentEdit later copies into
                        ' MinetraParameters, so this text is the value that gets saved.
                        ParametersButtonEdit.Text = m_ProcessInfo.MinetraParameters
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Infomrmación", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' After the group dialog closes, the lookup is reloaded so groups added or renamed there
    ''' become selectable. A load failure rethrown by LoadProcessGroups is shown here as a warning.
    ''' </summary>
    Private Sub ConfigGroupSimpleButton_Click(sender As Object, e As EventArgs) Handles ConfigGroupSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Using frm As New xEBD570010
                    frm.ShowDialog()
                    LoadProcessGroups()
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("ConfigGroupSimpleButton_Click: {0}", ex.Message), "Infomrmación", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Clears every control's bindings before adding new ones. WinForms throws if a second binding
    ''' is added for the same control property, and this method runs on each ProcessInfo assignment
    ''' and again during Load.
    ''' </summary>
    Private Sub BindControls()
        Try

            If Me.ProcessInfo IsNot Nothing Then
                ClaveTextEdit.DataBindings.Clear()
                OrderSpinEdit.DataBindings.Clear()
                FullPathExeButtonEdit.DataBindings.Clear()
                StoredProcedureTextEdit.DataBindings.Clear()
                BotonNameTextEdit.DataBindings.Clear()
                DescriptionTextEdit.DataBindings.Clear()
                IconPathButtonEdit.DataBindings.Clear()
                ParametersExeTextEdit.DataBindings.Clear()
                IdOptionMinetraButtonEdit.DataBindings.Clear()
                ProgramComboBoxEdit.DataBindings.Clear()
                ProcessComboBoxEdit.DataBindings.Clear()
                MinetraOptionTypeComboBoxEdit.DataBindings.Clear()
                IdConfiguracionTextEdit.DataBindings.Clear()
                SeccionComboBoxEdit.DataBindings.Clear()
                CheckEditUpdateAfterExecution.DataBindings.Clear()
                EnableCheckEdit.DataBindings.Clear()
                GroupsLookUpEdit.DataBindings.Clear()

                ' Simple two-way bindings. Each writes back to the record when its control
                ' validates, and EndCurrentEdit also forces that write.
                Me.ClaveTextEdit.DataBindings.Add("Text", Me.ProcessInfo, "Code")
                Me.OrderSpinEdit.DataBindings.Add("EditValue", Me.ProcessInfo, "Order")
                Me.FullPathExeButtonEdit.DataBindings.Add("Text", Me.ProcessInfo, "ExeFullPath")
                Me.StoredProcedureTextEdit.DataBindings.Add("Text", Me.ProcessInfo, "StoredProcedure")
                Me.BotonNameTextEdit.DataBindings.Add("Text", Me.ProcessInfo, "Prompt")
                Me.DescriptionTextEdit.DataBindings.Add("Text", Me.ProcessInfo, "Description")
                Me.IconPathButtonEdit.DataBindings.Add("Text", Me.ProcessInfo, "IconPath")
                Me.ParametersExeTextEdit.DataBindings.Add("Text", Me.ProcessInfo, "ExeParameters")
                Me.IdConfiguracionTextEdit.DataBindings.Add("Text", Me.ProcessInfo, "IdConfiguracion")
                ' A cleared group (EditValue Nothing) is written back as an empty key, as .NET does;
                ' Mono's binding writes DBNull, which the String property refuses.
                Me.GroupsLookUpEdit.DataBindings.Add("EditValue", Me.ProcessInfo, "GroupKey").DataSourceNullValue = ""

                ' Tag carries the option id for saving. Tag and Text are also set directly so the
                ' id is visible at once; Text itself is not bound.
                Me.IdOptionMinetraButtonEdit.DataBindings.Add("Tag", Me.ProcessInfo, "OptionTypeId")
                Me.IdOptionMinetraButtonEdit.Tag = Me.ProcessInfo.OptionTypeId
                Me.IdOptionMinetraButtonEdit.Text = Me.ProcessInfo.OptionTypeId

                ' Combos, check boxes and the parameters text are assigned directly, not bound, so
                ' their edits reach the record only through EndCurrentEdit.
                ParametersButtonEdit.Text = ProcessInfo.MinetraParameters
                ' Set before the section: a program change raises SelectedIndexChanged, which
                ' rebuilds the section list. For Geopoint, for example, only Documents and
                ' EndProgram remain to be matched.
                Me.ProgramComboBoxEdit.SelectedItem = Me.ProcessInfo.ProgramName
                ' ProcessType is stored as the combo position; selecting it raises
                ' SelectedIndexChanged, which shows the fields for that type.
                Me.ProcessComboBoxEdit.SelectedIndex = Me.ProcessInfo.ProcessType
                Me.MinetraOptionTypeComboBoxEdit.SelectedIndex = Me.ProcessInfo.MinetraOptionType
                Me.SeccionComboBoxEdit.SelectedItem = Me.ProcessInfo.ProgramSectionName
                Me.CheckEditUpdateAfterExecution.Checked = Me.ProcessInfo.UpdateAfterExecution
                Me.EnableCheckEdit.Checked = Me.ProcessInfo.Enabled

                'El botón ya ha sido guardado en la BD
                If Me.m_ProcessInfo IsNot Nothing AndAlso Me.m_ProcessInfo.Id > 0 AndAlso Not String.IsNullOrWhiteSpace(Me.m_ProcessInfo.Code) Then
                    'Impedir que se modifique la clave del botón
                    Me.ClaveTextEdit.Enabled = False
                End If
            End If
        Catch ex As Exception
            ' Errors are shown and swallowed, so a partly bound control stays usable.
            MessageBox.Show(String.Format("CTRL_Process.BindControls: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' DoEvents lets the message paint before the caller's long-running work continues on the UI
    ''' thread.
    ''' </summary>
    Private Sub SetProgramMessage(ByVal Message As String)
        Try
            If StatusBar IsNot Nothing Then
                StatusBar.ProgramMessage = Message
                Application.DoEvents()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("CTRL_Process.SetProgramMessage: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' First flushes the pending edit of each bound control, then copies every control into the
    ''' record explicitly. The record then matches the screen even for controls that are not bound
    ''' or have not yet validated. Save relies on this before DataIsValid, whose FindId check reads
    ''' the record.
    ''' </summary>
    Private Sub EndCurrentEdit()
        Try

            If Me.ClaveTextEdit.DataBindings("Text").BindingManagerBase IsNot Nothing Then
                Me.ClaveTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            End If

            Me.OrderSpinEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()


            If Me.FullPathExeButtonEdit.DataBindings("Text").BindingManagerBase IsNot Nothing Then
                Me.FullPathExeButtonEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            End If

            If Me.StoredProcedureTextEdit.DataBindings("Text").BindingManagerBase IsNot Nothing Then
                Me.StoredProcedureTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            End If

            If Me.BotonNameTextEdit.DataBindings("Text").BindingManagerBase IsNot Nothing Then
                Me.BotonNameTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            End If

            If Me.DescriptionTextEdit.DataBindings("Text").BindingManagerBase IsNot Nothing Then
                Me.DescriptionTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            End If

            If Me.IconPathButtonEdit.DataBindings("Text").BindingManagerBase IsNot Nothing Then
                Me.IconPathButtonEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            End If

            If Me.ParametersExeTextEdit.DataBindings("Text").BindingManagerBase IsNot Nothing Then
                Me.ParametersExeTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            End If

            If Me.IdConfiguracionTextEdit.DataBindings("Text").BindingManagerBase IsNot Nothing Then
                Me.IdConfiguracionTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            End If

            If Me.GroupsLookUpEdit.DataBindings("EditValue").BindingManagerBase IsNot Nothing Then
                Me.GroupsLookUpEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            End If

            If Me.IdOptionMinetraButtonEdit.DataBindings("Tag").BindingManagerBase IsNot Nothing Then
                Me.IdOptionMinetraButtonEdit.DataBindings("Tag").BindingManagerBase.EndCurrentEdit()
            End If

            ' From here every field is copied by hand, including the bound ones, so the record
            ' matches what is on screen no matter what the bindings wrote.
            ProcessInfo.MinetraParameters = ParametersButtonEdit.Text
            ProcessInfo.ProgramName = ProgramComboBoxEdit.SelectedItem
            ' Stored as combo positions. For example, choosing the DLL type saves ProcessType 4
            ' and the option-type combo's index saves as MinetraOptionType.
            ProcessInfo.ProcessType = Me.ProcessComboBoxEdit.SelectedIndex
            ProcessInfo.MinetraOptionType = Me.MinetraOptionTypeComboBoxEdit.SelectedIndex
            ProcessInfo.ProgramSectionName = Me.SeccionComboBoxEdit.SelectedItem
            ' With no group selected, EditValue is Nothing and the key is empty: the button goes
            ' in the general group.
            ProcessInfo.GroupKey = Convert.ToString(Me.GroupsLookUpEdit.EditValue)
            ProcessInfo.Code = Me.ClaveTextEdit.Text
            ProcessInfo.Prompt = Me.BotonNameTextEdit.Text
            ProcessInfo.Description = Me.DescriptionTextEdit.Text
            ProcessInfo.Order = OrderSpinEdit.EditValue
            ProcessInfo.ExeFullPath = FullPathExeButtonEdit.Text
            ProcessInfo.StoredProcedure = StoredProcedureTextEdit.Text
            ' A Nothing Tag leaves the record's previous OptionTypeId unchanged rather than
            ' clearing it.
            If Me.IdOptionMinetraButtonEdit.Tag IsNot Nothing Then
                ProcessInfo.OptionTypeId = Me.IdOptionMinetraButtonEdit.Tag
            End If
            ProcessInfo.IconPath = IconPathButtonEdit.Text
            ProcessInfo.ExeParameters = ParametersExeTextEdit.Text
            ' An empty text keeps the existing IdConfiguracion. Text such as "12" becomes 12.
            ' Non-numeric text throws; the Catch below shows it, and the two check-box values
            ' after this line are then not copied.
            If Not String.IsNullOrEmpty(IdConfiguracionTextEdit.Text) Then
                ProcessInfo.IdConfiguracion = CInt(IdConfiguracionTextEdit.Text)
            End If

            ProcessInfo.UpdateAfterExecution = CheckEditUpdateAfterExecution.Checked
            ProcessInfo.Enabled = EnableCheckEdit.Checked

        Catch ex As Exception
            ' The error is shown but not rethrown, so Save still goes on to DataIsValid with
            ' whatever was copied.
            MessageBox.Show(String.Format("CTRL_Process.EndCurrentEdit: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows a message and focuses
    ''' the offending control. The order is: program, section, key, key uniqueness for new records,
    ''' button name, duplicate name in the section, process type, executable path for type 1, then
    ''' DLL path and assembly check for type 4. An unexpected exception is shown and leaves the
    ''' return value at its default, False.
    ''' </summary>
    Public Function DataIsValid() As Boolean
        Try
            If ProgramComboBoxEdit.SelectedItem Is Nothing Then
                MessageBox.Show("Debe especificar el Programa/Satélite donde aparecerá este Botón.")
                ProgramComboBoxEdit.Focus()
                DataIsValid = False
                Exit Function
            End If

            ' Covers a typed value that is not one of the list items, which gives an index of -1
            ' while SelectedItem is not Nothing.
            If ProgramComboBoxEdit.SelectedIndex < 0 Then
                MessageBox.Show("Debe especificar el Programa/Satélite donde aparecerá este Botón.")
                ProgramComboBoxEdit.Focus()
                DataIsValid = False
                Exit Function
            End If


            If SeccionComboBoxEdit.SelectedItem Is Nothing Then
                MessageBox.Show("Debe especificar la Sección del Programa/Satélite donde aparecerá este Botón.")
                SeccionComboBoxEdit.Focus()
                DataIsValid = False
                Exit Function
            End If

            If SeccionComboBoxEdit.SelectedIndex < 0 Then
                MessageBox.Show("Debe especificar la Sección del Programa/Satélite donde aparecerá este Botón.")
                SeccionComboBoxEdit.Focus()
                DataIsValid = False
                Exit Function
            End If

            If String.IsNullOrWhiteSpace(ClaveTextEdit.Text.Trim) Then
                MessageBox.Show("Debe especificar la clave del Botón.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ClaveTextEdit.Focus()
                DataIsValid = False
                Exit Function
            End If

            ' Only new records (Id 0 or less) are checked against existing keys. Stored records
            ' cannot change their key, because BindControls disables the field.
            If ProcessInfo.Id <= 0 AndAlso CLS_Button.Exists(ClaveTextEdit.Text.Trim) Then
                MessageBox.Show(String.Format("Ya existe un botón con la clave [{0}].", ClaveTextEdit.Text.Trim), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ClaveTextEdit.Focus()
                DataIsValid = False
                Exit Function
            End If

            If String.IsNullOrEmpty(BotonNameTextEdit.Text.Trim) Then
                MessageBox.Show("Debe especificar el Nombre del Botón.")
                BotonNameTextEdit.Focus()
                DataIsValid = False
                Exit Function
            End If

            'Verificar si ya existe un botón con el mismo nombre en la misma sección del programa
            If CLS_Button.FindId(m_ProcessInfo) > 0 Then
                MessageBox.Show(String.Format("El botón [{0}] ya existe en la sección del programa [{1}]", BotonNameTextEdit.Text.Trim, SeccionComboBoxEdit.Text), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                BotonNameTextEdit.Focus()
                DataIsValid = False
                Exit Function
            End If

            ' Rejects both 0 and -1; only a concrete process type passes.
            If Not ProcessComboBoxEdit.SelectedIndex > 0 Then
                MessageBox.Show("Debe especificar 1 de los 4 Tipos de Proceso a ejecutar.")
                ProcessComboBoxEdit.Focus()
                DataIsValid = False
                Exit Function
            End If

            ' The executable type only needs a non-blank path here; the file itself is not
            ' checked.
            If ProcessComboBoxEdit.SelectedIndex = 1 And String.IsNullOrEmpty(FullPathExeButtonEdit.Text.Trim) Then
                MessageBox.Show("Debe especificar el nombre del Ejecutable.")
                FullPathExeButtonEdit.Focus()
                DataIsValid = False
                Exit Function
            End If

            ' A DLL must be loadable and pass CLS_AssemblyManager.VerifyRequirements. Any
            ' exception from either fails validation with its own message, and Using disposes the
            ' manager in both cases.
            If ProcessComboBoxEdit.SelectedIndex = 4 Then
                If String.IsNullOrWhiteSpace(FullPathExeButtonEdit.Text) Then
                    MessageBox.Show("Debe especificar el nombre del dll.")
                    FullPathExeButtonEdit.Focus()
                    DataIsValid = False
                    Exit Function
                End If
                ' Verificar la integridad de la dll
                Try
                    Using assemblyManager As New CLS_AssemblyManager
                        assemblyManager.LoadAssembly(FullPathExeButtonEdit.Text)
                        assemblyManager.VerifyRequirements()
                    End Using
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    FullPathExeButtonEdit.Focus()
                    Return False
                End Try
            End If

            DataIsValid = True
        Catch ex As Exception
            MessageBox.Show(String.Format("CTRL_Process.DataIsValid: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Returns the id from CLS_Button.Save. It returns 0 when validation fails or any step throws,
    ''' so callers can treat 0 as "not saved".
    ''' </summary>
    Public Function Save() As Integer
        Save = 0
        Try
            EndCurrentEdit()
            If DataIsValid() Then
                Dim Processs As New CLS_Button
                Dim ProcessId As Integer = Processs.Save(ProcessInfo)
                'Obligar a actualizar el icono
                If Not String.IsNullOrEmpty(ProcessInfo.IconPath) AndAlso IO.File.Exists(ProcessInfo.IconPath) Then
                    Processs.UploadIconImageFile(ProcessId, _
                                                ProcessInfo.IconPath, _
                                                gUsuario.Iniciales)
                End If
                Save = ProcessId
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CTRL_Process.Save: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Fills the program, section, process type and element-type lists from enum names, then the
    ''' group lookup.
    ''' </summary>
    Public Sub LoadCombobox()
        Try


            ' Items are appended without clearing the lists first, so calling this twice
            ' duplicates every list. Combo positions follow the enum order, and ProcessType and
            ' MinetraOptionType are stored as those positions; reordering enum members changes the
            ' meaning of saved values.
            Dim arrNames As String() = [Enum].GetNames(GetType(CLS_ButtonInfo.eProgramName))
            If arrNames IsNot Nothing AndAlso arrNames.Length > 0 Then
                For Each sValue As String In arrNames
                    'Cargar todos los programas 
                    Me.ProgramComboBoxEdit.Properties.Items.Add(sValue)
                Next
            End If

            arrNames = [Enum].GetNames(GetType(CLS_ButtonInfo.eSectionProgramName))
            If arrNames IsNot Nothing AndAlso arrNames.Length > 0 Then
                For Each sValue As String In arrNames
                    SeccionComboBoxEdit.Properties.Items.Add(sValue)
                Next
            End If

            arrNames = [Enum].GetNames(GetType(CLS_ButtonInfo.eType))
            If arrNames IsNot Nothing AndAlso arrNames.Length > 0 Then
                For Each sValue As String In arrNames
                    Me.ProcessComboBoxEdit.Properties.Items.Add(sValue)
                Next
            End If

            arrNames = [Enum].GetNames(GetType(CLS_OptionTypeInfo.eMinetraElement))
            If arrNames IsNot Nothing AndAlso arrNames.Length > 0 Then
                For Each sValue As String In arrNames
                    Me.MinetraOptionTypeComboBoxEdit.Properties.Items.Add(sValue)
                Next
            End If

            ' Loaded last; a failure here is rethrown by LoadProcessGroups and reported by this
            ' method's Catch, after the enum lists are already filled.
            LoadProcessGroups()
        Catch ex As Exception
            MessageBox.Show(String.Format("CTRL_Process.LoadComboBox: {0}", ex.Message))
        End Try
    End Sub
    Private Sub GetSourceHelp()
        Try
            ' Index 0 means no element type. Indexes 1 to 8 each open the lookup for one
            ' eMinetraElement position, and anything above 8 does nothing.
            If Me.MinetraOptionTypeComboBoxEdit.SelectedIndex > 0 Then
                ' Each lookup receives IdOptionMinetraButtonEdit itself, the control whose Tag
                ' EndCurrentEdit copies into OptionTypeId.
                Select Case Me.MinetraOptionTypeComboBoxEdit.SelectedIndex
                    Case 1
                        Call CLS_BasicHelps.BookHelp(Me.IdOptionMinetraButtonEdit)
                    Case 2
                        Call CLS_BasicHelps.ViewHelp(Me.IdOptionMinetraButtonEdit)
                    Case 3
                        Call CLS_BasicHelps.ReportHelp(Me.IdOptionMinetraButtonEdit)
                    Case 4
                        Call CLS_BasicHelps.OLAPCubeHelp(Me.IdOptionMinetraButtonEdit)
                    Case 5
                        Call CLS_BasicHelps.SubSetHelp(Me.IdOptionMinetraButtonEdit)
                    Case 6
                        Call CLS_BasicHelps.Integrador_Help(Me.IdOptionMinetraButtonEdit)
                    Case 7
                        Call CLS_BasicHelps.Procedures_Help(Me.IdOptionMinetraButtonEdit)
                    Case 8
                        Call CLS_BasicHelps.TaskListHelp(Me.IdOptionMinetraButtonEdit)
                End Select
            Else
                ' Reached for index 0 or -1: no element type chosen yet.
                MessageBox.Show("Debe seleccionar primero el tipo de fuente para el proceso.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CTRL_Process.GetSourceHelp: {0}", ex.Message))
        End Try
    End Sub

    Private Sub CheckEditUpdateAfterExecution_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEditUpdateAfterExecution.CheckedChanged
    End Sub

    ''' <summary>
    ''' Geopoint and STW offer only the Documents and EndProgram sections; every other program gets
    ''' all section names. Unlike LoadCombobox, the list is cleared first, so repeated program
    ''' changes do not duplicate items.
    ''' </summary>
    Private Sub LoadProgramsSections()
        Dim arrNames As String() = Nothing
        Dim ProgramName As String = Me.ProgramComboBoxEdit.SelectedItem.ToString

        If ProgramName = CLS_ButtonInfo.eProgramName.Geopoint.ToString OrElse ProgramName = CLS_ButtonInfo.eProgramName.STW.ToString() Then
            arrNames = New String() {CLS_ButtonInfo.eSectionProgramName.Documents.ToString, _
                                     CLS_ButtonInfo.eSectionProgramName.EndProgram.ToString _
                                     }

        Else
            arrNames = [Enum].GetNames(GetType(CLS_ButtonInfo.eSectionProgramName))
        End If

        Me.SeccionComboBoxEdit.Properties.Items.Clear()

        If arrNames IsNot Nothing AndAlso arrNames.Length > 0 Then
            Me.SeccionComboBoxEdit.Properties.Items.AddRange(arrNames)
        End If
    End Sub
    ''' <summary>
    ''' Binds the group lookup so its EditValue is the group's Clave, which becomes GroupKey, while
    ''' Nombre is displayed. A Nothing result leaves the previous data source in place. Errors are
    ''' wrapped and rethrown for the caller to report.
    ''' </summary>
    Private Sub LoadProcessGroups()
        Try
            Dim filter As New CLS_ButtonsGroup_BAL
            Dim lstGroups As List(Of CLS_ButtonsGroup_Info) = filter.GetAllGroups()

            If lstGroups IsNot Nothing Then
                Me.GroupsLookUpEdit.Properties.ValueMember = "Clave"
                Me.GroupsLookUpEdit.Properties.DisplayMember = "Nombre"
                Me.GroupsLookUpEdit.Properties.DataSource = lstGroups

            End If

        Catch ex As Exception
            Throw New Exception(String.Format("LoadProcessGroups: {0}", ex.Message))
        End Try
    End Sub
#End Region
End Class
