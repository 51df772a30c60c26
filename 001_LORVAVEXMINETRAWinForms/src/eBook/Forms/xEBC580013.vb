' Form used to create or edit a subset definition (CLS_SubsetInfo) and the settings around it. On
' its first activation it fills both source-type lists from the enum. It then either creates a new
' subset or locks the code of the one it was given, and binds the controls to that object's
' properties. The lookup buttons show display names that are resolved from ids kept in Tag. For a
' saved subset it also loads the source and restores the grid layout. The lookup handlers share
' the bEnableEvents flag with activation: each one clears it, shows a wait cursor, delegates to a
' help method, and then logs and shows any error.
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Namespace eBook.Forms
Partial Public Class xEBC580013

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below attach to these controls, for example one
    ''' handler serving both ButtonClick and DoubleClick of CicloDeFirmasButtonEdit.
    ''' </summary>
    Friend WithEvents CicloDeFirmasButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents CicloDeFirmasLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SourceType2ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SourceId2ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents SecundarioLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SourceTypeLayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SourceIdLayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CheckEditDetalle As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlIteCampoRelacionPrin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TextEditCampoRelacionEnc As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents TextEditCampoRelacionDet As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents TabPane1 As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents TabNavigationPage1 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents TabNavigationPage2 As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents FieldPropertyGridControl As DevExpress.XtraVerticalGrid.PropertyGridControl
    Friend WithEvents EjecutarAlDobleClickButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents EjecutarEnDobeClickLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GenerateFileCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' The subset being edited. The controls are data-bound to this exact instance, so edits are
    ''' written into it. If it is still Nothing at activation, a new one is created.
    ''' </summary>
    Private m_Subset As CLS_SubsetInfo

    Private m_OLAPCubeCfg As CLS_OLAPCubeInfo

    Private m_AvailableSources As DataTable

    ''' <summary>
    ''' Must be assigned before the form is first activated. Activation binds the controls to
    ''' whatever instance is held at that moment, so assigning another subset later leaves the
    ''' controls bound to the old object.
    ''' </summary>
    Public Property Subset() As CLS_SubsetInfo
        Get
            Return m_Subset
        End Get
        Set(value As CLS_SubsetInfo)
            m_Subset = value
        End Set
    End Property

    Public Property OLAPCubeCfg() As CLS_OLAPCubeInfo
        Get
            Return m_OLAPCubeCfg
        End Get
        Set(value As CLS_OLAPCubeInfo)
            m_OLAPCubeCfg = value
        End Set
    End Property

    Public Property AvailableSources() As DataTable
        Get
            Return m_AvailableSources
        End Get
        Set(value As DataTable)
            m_AvailableSources = value
        End Set
    End Property

    ''' <summary>
    ''' Activated fires every time the form regains focus; bStart limits the setup to the first
    ''' time. Clearing bEnableEvents stops the guarded lookup handlers from running while values are
    ''' loaded.
    ''' </summary>
    Private Sub EC580011_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        If bStart = False Then Exit Sub

        bStart = False

        ' bStart is already false at this point, so if events happen to be disabled now the setup
        ' is skipped and will not be retried on a later activation.
        If bEnableEvents = False Then Exit Sub

        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor
        Try


            Me.Text = My.Resources.AssemblyName

            FormNameBarStaticItem.Caption = Name

            ' Inicializar el componente de acceso a datos
            m_SubsetBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet()

            Dim sourceTypes = System.Enum.GetNames(GetType(CLS_SubsetInfo.eSubSetSourceType))

            ' Llenar in items de la lista
            For Each oSourceType In sourceTypes
                SourceTypeComboBoxEdit.Properties.Items.Add(oSourceType)
                SourceType2ComboBoxEdit.Properties.Items.Add(oSourceType)
            Next

            ' A subset passed in from outside is treated as existing, and its code is made
            ' read-only. A missing one is replaced by a fresh object, so the block below always
            ' has something to bind to.
            If m_Subset Is Nothing Then
                m_Subset = New CLS_SubsetInfo()
            Else
                CodeTextEdit.Properties.ReadOnly = True
            End If

            ' Subset returns m_Subset, which is never Nothing after the step above, so this block
            ' runs for both new and existing subsets.
            If Subset IsNot Nothing Then

                ' Processes are fetched by Id. For a new subset this uses whatever Id the fresh
                ' object carries.
                m_Subset.Processes = m_SubsetBAL.GetSubsetProcessList(m_Subset.Id)


                With m_Subset


                    ' Ligar el control con el objero en memoria
                    TitleTextEdit.DataBindings.Add("Text", m_Subset, "Title")

                    ' Setting SelectedIndex raises SourceTypeComboBoxEdit_SelectedIndexChanged,
                    ' which is not guarded by bEnableEvents and resets the source and filter Tag
                    ' to 0. Their bindings are added only after this line, so the saved SourceId
                    ' and FilterId values overwrite that reset rather than being lost.
                    SourceTypeComboBoxEdit.SelectedIndex = m_Subset.SourceType

                    ' Ligar la propiedad Tag donde se almacena el identificador de la entidad
                    SourceIdButtonEdit.DataBindings.Add("Tag", m_Subset, "SourceId")
                    ' Tag holds the id through the binding. The visible Text is only a looked-up
                    ' name and is not bound, so it has to be set by hand here and by the help
                    ' methods.
                    SourceIdButtonEdit.Text = GetSourceName()

                    ' Ligar la propiedad Tag donde se almacena el identificador de la entidad
                    FilterButtonEdit.DataBindings.Add("Tag", m_Subset, "FilterId")
                    FilterButtonEdit.Text = GetFilterName()


                    ' Ligar los controles de las propiedades
                    AllowNewCheckEdit.DataBindings.Add("Checked", m_Subset, "AllowNew")
                    AllowEditCheckEdit.DataBindings.Add("Checked", m_Subset, "AllowEdit")
                    AllowDeleteCheckEdit.DataBindings.Add("Checked", m_Subset, "AllowDelete")

                    AllowEditOnGridCheckEdit.DataBindings.Add("Checked", m_Subset, "AllowEditOnGrid")

                    DisplayExcelButtonCheckEdit.DataBindings.Add("Checked", m_Subset, "DisplayExcelButton")
                    DisplayEmailButtonCheckEdit.DataBindings.Add("Checked", m_Subset, "DisplayEmailButton")
                    DisplayPreviewButtonCheckEdit.DataBindings.Add("Checked", m_Subset, "DisplaypreviewButton")

                    AllowMultiselectionCheckEdit.DataBindings.Add("Checked", m_Subset, "MultiSelect")
                    ReadOnlyCheckEdit.DataBindings.Add("Checked", m_Subset, "ReadOnly")
                    GenerateFileCheckEdit.DataBindings.Add("Checked", m_Subset, "GenerateFile")

                    ' Botn de Template
                    EmailTemplateButtonEdit.DataBindings.Add("Tag", m_Subset, "EmailTemplate")
                    EmailTemplateButtonEdit.Text = GetEmailTemplateName()

                    'Ciclo de firmas
                    CicloDeFirmasButtonEdit.DataBindings.Add("Tag", m_Subset, "IdCicloDeFirmas")
                    CicloDeFirmasButtonEdit.Text = GetCicloDeFirmasName()


                    ' The code is copied once instead of bound. Text typed into CodeTextEdit does
                    ' not flow back into m_Subset through data binding.
                    CodeTextEdit.Text = m_Subset.Code
                    CheckEditDetalle.DataBindings.Add("Checked", m_Subset, "SourceDetail")
                    ' The detail source type is set from SourceTypeDetail the same way, by index.
                    ' Its SourceId2 Tag is bound only afterwards.
                    SourceType2ComboBoxEdit.SelectedIndex = m_Subset.SourceTypeDetail

                    ' EC580011 BEGIN
                    ' TFS ITEM 731
                    SourceId2ButtonEdit.DataBindings.Add("Tag", m_Subset, "SourceIdDetail")
                    SourceId2ButtonEdit.Text = GetSourceNameDetail()
                    ' EC580011 END

                    ' EC580011 BEGIN
                    ' TFS ITEM 731
                    TextEditCampoRelacionDet.DataBindings.Add("Text", m_Subset, "RelationShipFieldDet")
                    TextEditCampoRelacionEnc.DataBindings.Add("Text", m_Subset, "RelationShipFieldEnc")
                    ' EC580011 END

                End With

                ' Only a saved subset (Id greater than 0) loads its source rows and column layout.
                ' A new subset leaves the grid unloaded.
                If m_Subset.Id > 0 Then
                    ' Cargar el origen del Subconjunto en base a su origen de datos configurado
                    LoadSubSetSource(m_Subset.SourceType, m_Subset.SourceId)

                    Dim pName = $"SubSet_{Subset.Id}"
                    If String.IsNullOrEmpty(pName) = False Then
                        SetProgramMessage("Cargando el layout de configuracion de columnas...")
                        ' The stored layout is looked up by the "SUBSET" category, the grid view's
                        ' name and the subset Id as text, and it is applied to SubsetGridView.
                        CLS_ControlsLayouts.RestoreLayout("SUBSET", SubsetConfigXtraUserControl1.SubsetGridView.Name, CStr(Subset.Id), SubsetConfigXtraUserControl1.SubsetGridView)
                    End If
                End If

                ' The preview grid is made non-editable whether or not a source was loaded.
                SubsetConfigXtraUserControl1.SubsetGridView.OptionsBehavior.Editable = False
                SubsetConfigXtraUserControl1.SubsetGridView.OptionsBehavior.ReadOnly = True

                SubsetConfigXtraUserControl1.SubsetGridView.BestFitColumns()

            End If

            ' Runs inside the Try, after every binding and initial value is in place, so it sees
            ' the final state and any failure is reported like the rest of the setup.
            ValidarUsoDetalles()

        Catch ex As Exception
            ' Each handler prefixes the message with its own name so the entry can be traced. The
            ' message is written to the Application event log as an Error and then shown to the
            ' user.
            Dim sMessage As String
            sMessage = String.Format("EC580011_Activated: {0}", ex.Message)
            PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMessage, "Welravia", EventLogEntryType.Error, "Application")
            MessageBox.Show(sMessage)
        Finally
            ' The Finally block restores bEnableEvents on success or failure; without it every
            ' guarded lookup handler would stay disabled.
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub TitleTextEdit_TextChanged(sender As Object, e As EventArgs) Handles TitleTextEdit.TextChanged
        ' sender is TitleTextEdit, read late-bound. The user control's caption follows every
        ' change to the title, including the value pushed in when the Title binding is added.
        SubsetConfigXtraUserControl1.SubsetNameBarStaticItem.Caption = sender.Text
    End Sub


    ''' <summary>
    ''' A change of source type makes the previously chosen source and filter meaningless, so both
    ''' ids are reset to 0 and their names cleared. The handler has no bEnableEvents guard, so it
    ''' also runs during activation.
    ''' </summary>
    Private Sub SourceTypeComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SourceTypeComboBoxEdit.SelectedIndexChanged


        SourceIdButtonEdit.Tag = 0
        SourceIdButtonEdit.Text = ""
        FilterButtonEdit.Tag = 0
        FilterButtonEdit.Text = ""

        ' The index is compared with the enum value, which relies on the ordering noted for the
        ' item list. The Table type disables the option group and every other type enables it.
        If SourceTypeComboBoxEdit.SelectedIndex = CLS_SubsetInfo.eSubSetSourceType.Table Then
            DisableOptionGroup()
        Else
            EnableOptionGroup()
        End If

    End Sub

    ''' <summary>
    ''' The button and double-click handlers follow the same pattern. Clearing bEnableEvents first
    ''' stops a second lookup from starting while GetSourceHelp is still running.
    ''' </summary>
    Private Sub SourceIdButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles SourceIdButtonEdit.ButtonClick

        If bEnableEvents = False Then Exit Sub

        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor

        Try

            ' Obtener la informacion al subconjunto
            GetSourceHelp()

        Catch ex As Exception
            Dim sMessage As String
            sMessage = String.Format("BrowseSimpleButton_Click: {0}", ex.Message)
            PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMessage, "Welravia", EventLogEntryType.Error, "Application")
            MessageBox.Show(sMessage)
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Same lookup as the button click, reached by double-clicking the edit box. Only the logged
    ''' handler name differs.
    ''' </summary>
    Private Sub SourceIdButtonEdit_DoubleClick(sender As Object, e As EventArgs) Handles SourceIdButtonEdit.DoubleClick

        If bEnableEvents = False Then Exit Sub

        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor

        Try

            ' Obtener la informacion al subconjunto
            GetSourceHelp()

        Catch ex As Exception
            Dim sMessage As String
            sMessage = String.Format("SourceIdButtonEdit_DoubleClick: {0}", ex.Message)
            PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMessage, "Welravia", EventLogEntryType.Error, "Application")
            MessageBox.Show(sMessage)
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Filter lookup, guarded the same way, so it cannot overlap with a source lookup in progress.
    ''' </summary>
    Private Sub FilterButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles FilterButtonEdit.ButtonClick

        If bEnableEvents = False Then Exit Sub

        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor

        Try

            ' Obtener la informacion al subconjunto
            GetFilterHelp()

        Catch ex As Exception
            Dim sMessage As String
            sMessage = String.Format("FilterButtonEdit_ButtonClick: {0}", ex.Message)
            PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMessage, "Welravia", EventLogEntryType.Error, "Application")
            MessageBox.Show(sMessage)
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Double-click route to the same filter lookup.
    ''' </summary>
    Private Sub FilterButtonEdit_DoubleClick(sender As Object, e As EventArgs) Handles FilterButtonEdit.DoubleClick

        If bEnableEvents = False Then Exit Sub

        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Obtener la informacion al subconjunto
            GetFilterHelp()
        Catch ex As Exception
            Dim sMessage As String
            sMessage = String.Format("FilterButtonEdit_DoubleClick: {0}", ex.Message)
            PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMessage, "Welravia", EventLogEntryType.Error, "Application")
            MessageBox.Show(sMessage)
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' The email template lookup is reachable only from the button click; no double-click handler
    ''' is attached.
    ''' </summary>
    Private Sub EmailTemplateButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles EmailTemplateButtonEdit.ButtonClick

        If bEnableEvents = False Then Exit Sub

        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Obtener la informacion al subconjunto
            GetEmailTemplateHelp()
        Catch ex As Exception
            Dim sMessage As String
            sMessage = String.Format("EmailTemplateButtonEdit_ButtonClick: {0}", ex.Message)
            PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMessage, "Welravia", EventLogEntryType.Error, "Application")
            MessageBox.Show(sMessage)
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' One method handles both ButtonClick and DoubleClick and passes the control itself as sender
    ''' to the helper. Unlike the other lookups, it does not switch to a wait cursor, and errors are
    ''' only shown, not written to the event log.
    ''' </summary>
    Private Sub CicloDeFirmasButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles CicloDeFirmasButtonEdit.ButtonClick, CicloDeFirmasButtonEdit.DoubleClick
        If bEnableEvents = False Then Exit Sub
        bEnableEvents = False
        Try
            SetProgramMessage("Cargando la ayuda de Ciclos de Firma")
            CLS_BasicHelps.GetCicloDeFirmasHelp(sender)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

End Class

End Namespace
