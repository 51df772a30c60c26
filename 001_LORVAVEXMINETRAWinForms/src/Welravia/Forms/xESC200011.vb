' Lets the user create or edit one menu tree entry, either a folder or an executable option, and
' optionally tie an option to a permission group. The caller sets SelectedNode and EditElement
' before showing the form: the Load handler fills the option-type and group lists, then
' LoadElement copies an existing entry into the controls. Choosing an option type reconfigures the
' name and parameter editors and decides, through GetPermissionsSystemCode, whether the
' permissions section is shown. On save, FormIsValid gates the work, the controls are copied into
' m_MenuInfo and m_MenuOptionInfo, CLS_MENU.Save persists both, and SaveGroupsPermissions rewrites
' the group assignment for the option's Clave.
Imports System.IO
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace Welravia.Forms
Public Class xESC200011

    ''' <summary>
    ''' Menu entry being saved; stays Nothing for a new entry until Save creates it, and is filled
    ''' by LoadElement when editing.
    ''' </summary>
    Private m_MenuInfo As CLS_MenuInfo
    ''' <summary>
    ''' Option data for the entry; Nothing until loaded or created. For a folder it is passed to
    ''' Save as it stands, so a new folder sends Nothing.
    ''' </summary>
    Private m_MenuOptionInfo As CLS_MenuOptionInfo
    ''' <summary>
    ''' Group permissions for the selected group and SystemCode; replaced on every group change and
    ''' saved by SaveGroupsPermissions.
    ''' </summary>
    Private m_Permissions As CLS_PERMISOS
    ''' <summary>
    ''' Per-item permits for the selected integrator item, cached between dialog openings; any
    ''' change of type, item or group sets it to Nothing so it is rebuilt.
    ''' </summary>
    Private m_ItemsPermissions As CLS_ITEM_PERMITS

    ''' <summary>
    ''' Result of GetPermissionsSystemCode for the current option type; Nothing unless the type is
    ''' INTEGRADOR_V2, which disables permission loading and saving.
    ''' </summary>
    Private SystemCode As String
    ''' <summary>
    ''' Tree node the form works on: the parent node when adding, because Save takes ParentId from
    ''' its Tag, and the element itself when editing, because LoadElement reads the element id from
    ''' the same Tag.
    ''' </summary>
    Public Property SelectedNode As TreeNode
    ''' <summary>
    ''' True to edit the element in SelectedNode instead of adding a child; it also skips the
    ''' duplicate-Clave check and keeps the stored ParentId.
    ''' </summary>
    Public Property EditElement As Boolean

#Region "Form events"

    Private Sub xESC200011_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' bStart is cleared at once so the body runs only on the first Load; bEnableEvents stays
        ' False during loading and is restored in Finally even after an error.
        If bStart Then
            bStart = False
            If bEnableEvents Then

                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                'Informacion 
                FormNameBarStaticItem.Caption = Name
                UserNameBarStaticItem.Caption = ""
                'Opciones de la forma
                Try
                    Me.Show()

                    'Localization
                    PathLabelControl.Text = SelectedNode.FullPath

                    'Load option types
                    Dim oCLSOT As New CLS_OptionType
                    ' The lookup shows column 2 and stores column 1; the stored value is the type
                    ' code compared with strings such as "BOOK" elsewhere and turned back into an
                    ' id by CLS_OptionType.GetId on save.
                    Dim oOTTable As DataTable = oCLSOT.GetOptionTypeTable()

                    OptionTypeLookUpEdit.Properties.DisplayMember = oOTTable.Columns(2).ColumnName
                    OptionTypeLookUpEdit.Properties.ValueMember = oOTTable.Columns(1).ColumnName
                    OptionTypeLookUpEdit.Properties.DataSource = oOTTable

                    'Load permissions
                    LoadGroupsPermissions()

                    ' Groups must be bound before LoadElement, because LoadAssignedGroups sets the
                    ' group lookup's EditValue, which needs the data source to select a row.
                    If EditElement Then
                        LoadElement()
                    End If

                Catch ex As Exception
                    ' A missing element makes LoadElement throw, which ends up here; the form
                    ' stays open with empty fields.
                    MessageBox.Show(String.Format("xESC200011_Load: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If

    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As EventArgs) Handles SaveBarButtonItem.ItemClick

        ' bEnableEvents blocks a second save while this one is running and is reset in Finally
        ' whether the save succeeds or not.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If FormIsValid() Then
                    ' Read before the branches even when editing, so SelectedNode.Tag must hold a
                    ' number in both modes.
                    Dim ParentId As Integer = CInt(SelectedNode.Tag)
                    Dim oCLSM As New CLS_MENU
                    Dim result As Integer = 0

                    If m_MenuInfo Is Nothing Then
                        m_MenuInfo = New CLS_MenuInfo
                    End If
                    With m_MenuInfo
                        ' A folder is stored as an inactive entry; LoadElement reverses this by
                        ' checking IsFolder when IsActive is False.
                        .IsActive = Not IsFolderCheckEdit.Checked
                        ' When editing, the ParentId loaded with the element is kept, so the entry
                        ' does not move in the tree.
                        If Not EditElement Then
                            .ParentId = ParentId
                        End If
                        .OptionName = PromptTextEdit.Text.Trim
                        .Description = DescriptionTextEdit.Text.Trim
                        .SystemId = 1
                    End With

                    ' Folders save only the menu entry and never touch group permissions.
                    If IsFolderCheckEdit.Checked Then
                        'Save new folder
                        result = oCLSM.Save(m_MenuInfo, m_MenuOptionInfo)
                    Else
                        'Save new option
                        Dim sOTDescription As String = CStr(OptionTypeLookUpEdit.EditValue)
                        Dim oCLSOT As New CLS_OptionType
                        If m_MenuOptionInfo Is Nothing Then
                            m_MenuOptionInfo = New CLS_MenuOptionInfo
                        End If
                        With m_MenuOptionInfo
                            ' Clave is stored upper-cased and trimmed; LoadAssignedGroups and
                            ' SaveGroupsPermissions use it as the key for group assignments.
                            .Clave = ClaveTextEdit.Text.ToUpper.Trim
                            .ItemType = oCLSOT.GetId(sOTDescription)
                            .ProgramCode = My.Resources.AssemblyName
                            If IconoImageEdit.Image IsNot Nothing Then
                                .Icon = CLS_Image.ConvertImageToByteArray(IconoImageEdit.Image, Imaging.ImageFormat.Png)
                            End If
                            .UrlDocumentation = UrlDocumentationTextEdit.Text
                            ' EXE and WEB keep only a path or URL plus parameters; WORD, ARCHIVO
                            ' and OTROS also embed the file's bytes, with the save time and byte
                            ' count, so FormIsValid's existence check must pass first.
                            Select Case sOTDescription.Trim.ToUpper
                                Case "EXE", "WEB", "WORD", "ARCHIVO", "OTROS"
                                    .FileFullPath = NameButtonEdit.Text
                                    .Parameters = ParametersButtonEdit.Text
                                    If String.Compare(sOTDescription, "EXE", True) <> 0 AndAlso String.Compare(sOTDescription, "WEB", True) <> 0 Then
                                        'Load file data
                                        .FileData = CLS_FileAccess.GetFileAsByteArray(NameButtonEdit.Text)
                                        .FileDate = Now
                                        .FileSize = .FileData.Length
                                    End If
                                ' Remaining types store the item chosen through help: Tag holds
                                ' its identifier and the text its display name. For example, a
                                ' BOOK whose Tag is 42 gets Parameters "&USR &PASS 42", while
                                ' REPORTE or OLAPCUBE with Tag 42 gets just "42".
                                Case Else
                                    .FileFullPath = ""
                                    Select Case sOTDescription.Trim.ToUpper
                                        Case "REPORTE", "OLAPCUBE"
                                            .Parameters = String.Format("{0}", NameButtonEdit.Tag)
                                        Case Else
                                            .Parameters = String.Format("&USR &PASS {0}", NameButtonEdit.Tag)
                                    End Select
                                    .LongDescription = CStr(NameButtonEdit.Tag)
                                    .ShortDescription = NameButtonEdit.Text
                            End Select
                        End With

                        ' The option is saved before permissions, so the Clave exists when
                        ' SaveGroupsPermissions writes against it.
                        result = oCLSM.Save(m_MenuInfo, m_MenuOptionInfo)

                        'Save permissions for menu options
                        SaveGroupsPermissions()

                    End If

                    MessageBox.Show("Elemento de menu grabado correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' DialogResult OK and Close are reached only after every save call returns;
                    ' any exception leaves the form open with the entered data.
                    DialogResult = DialogResult.OK
                    Close()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("SaveBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Shows a status hint for the current option type; types without their own case, such as EXE,
    ''' WORD, ARCHIVO and OTROS, fall to the file-help hint.
    ''' </summary>
    Private Sub NameButtonEdit_Enter(sender As Object, e As EventArgs) Handles NameButtonEdit.Enter

        If OptionTypeLookUpEdit.EditValue Is Nothing Then
            MessageBox.Show("Seleccione un tipo de accción a realizar", "información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Select Case OptionTypeLookUpEdit.EditValue.ToString.Trim.ToUpper
                Case "BOOK"
                    SetProgramMessage("<F4> Ayuda de Books")
                Case "TABLA"
                    SetProgramMessage("<F4> Ayuda de Books")
                Case "DELREC"
                    SetProgramMessage("<F4> Ayuda de Books")
                Case "ACT_BV"
                    SetProgramMessage("<F4> Ayuda de Books Virtuales")
                Case "REPORTE"
                    SetProgramMessage("<F4> Ayuda de Reportes")
                Case "VISTA"
                    SetProgramMessage("<F4> Ayuda de Vistas")
                Case "TABLERO"
                    SetProgramMessage("<F4> Ayuda de Tablero")
                Case "WEB"
                    SetProgramMessage("Teclea la dirección URL")
                Case "IMPORTAR"
                    SetProgramMessage("<F4> Ayuda de Plantillas para importacion")
                Case "REF_WS"
                    SetProgramMessage("<F4> Ayuda de WorkSpaces")
                Case "MOD_WS"
                    SetProgramMessage("<F4> Ayuda de WorkSpaces")
                Case "TAB_EX"
                    SetProgramMessage("<F4> Ayuda de Tableros")
                Case "LISTA"
                    SetProgramMessage("<F4> Ayuda de Listas de Tareas")
                Case "CALCS"
                    SetProgramMessage("<F4> Ayuda de Books")
                Case "SUBSET"
                    SetProgramMessage("<F4> Ayuda de SubConjuntos")
                Case "OLAPCUBE"
                    SetProgramMessage("<F4> Ayuda de Cubos de datos")
                Case "CAPTURA"
                    SetProgramMessage("<F4> Ayuda de Capturas Encabezado/Detalle")
                Case "INTEGRADOR"
                    SetProgramMessage("<F4> Ayuda de Integrador")
                Case "ARBOL"
                    SetProgramMessage("<F4> Ayuda de Árbol Jerárquico")
                Case "SEMAFORO"
                    SetProgramMessage("<F4> Ayuda de Semáforo")
                Case "PROC"
                    SetProgramMessage("<F4> Ayuda de procedimientos")
                Case "MENUVISUAL"
                    SetProgramMessage("<F4> Ayuda de menus visuales")
                Case "DASHBOARD"
                    SetProgramMessage("<F4> Ayuda de Dashboards")
                Case Else
                    'Archivo
                    SetProgramMessage("<F4> Ayuda de Archivos")
            End Select
        End If

    End Sub

    Private Sub NameButtonEdit_Leave(sender As Object, e As EventArgs) Handles NameButtonEdit.Leave
        SetProgramMessage("")
    End Sub

    Private Sub NameButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles NameButtonEdit.KeyDown
        ' F4, double-click and the editor button all open the same type-specific help through
        ' GetHelp.
        If e.KeyCode = Keys.F4 Then GetHelp(sender)
    End Sub

    Private Sub txtArchivo0_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameButtonEdit.DoubleClick, NameButtonEdit.ButtonClick
        GetHelp(sender)
    End Sub

    Private Sub chkIsFolder_CheckedChanged(sender As Object, e As EventArgs) Handles IsFolderCheckEdit.CheckedChanged

        ' Folders have no action, icon or file, so the whole additional-information group is
        ' disabled while the box is checked.
        If IsFolderCheckEdit.Checked Then
            AdditionalInfoLayoutControlGroup.Enabled = False
        Else
            AdditionalInfoLayoutControlGroup.Enabled = True
        End If

    End Sub

    Private Sub OptionTypeLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles OptionTypeLookUpEdit.EditValueChanged

        ' Types picked through help use the name editor only; parameters and option description
        ' are enabled only in the final branch, which covers EXE, WORD, ARCHIVO, OTROS and any
        ' other type not listed here.
        If OptionTypeLookUpEdit.EditValue = "BOOK" OrElse
            OptionTypeLookUpEdit.EditValue = "TABLA" OrElse
            OptionTypeLookUpEdit.EditValue = "VISTA" OrElse
            OptionTypeLookUpEdit.EditValue = "TABLERO" OrElse
            OptionTypeLookUpEdit.EditValue = "REPORTE" OrElse
            OptionTypeLookUpEdit.EditValue = "IMPORTAR" OrElse
            OptionTypeLookUpEdit.EditValue = "REF_WS" OrElse
            OptionTypeLookUpEdit.EditValue = "MOD_WS" OrElse
            OptionTypeLookUpEdit.EditValue = "TAB_EX" OrElse
            OptionTypeLookUpEdit.EditValue = "CALCS" OrElse
            OptionTypeLookUpEdit.EditValue = "DELREC" OrElse
            OptionTypeLookUpEdit.EditValue = "ACT_BV" OrElse
            OptionTypeLookUpEdit.EditValue = "LISTA" OrElse
            OptionTypeLookUpEdit.EditValue = "SUBSET" OrElse
            OptionTypeLookUpEdit.EditValue = "CAPTURA" OrElse
            OptionTypeLookUpEdit.EditValue = "INTEGRADOR" OrElse
            OptionTypeLookUpEdit.EditValue = "ARBOL" OrElse
            OptionTypeLookUpEdit.EditValue = "SEMAFORO" OrElse
            OptionTypeLookUpEdit.EditValue = "OLAPCUBE" OrElse
            OptionTypeLookUpEdit.EditValue = "DASHBOARD" OrElse
            OptionTypeLookUpEdit.EditValue = "CICLOFIRMAS" OrElse
            OptionTypeLookUpEdit.EditValue = "INTEGRADOR_V2" OrElse
            OptionTypeLookUpEdit.EditValue = "CTRLCALENDARIO" Then
            NameButtonEdit.Enabled = True
            NameLayoutControlItem.Text = "Nombre:"
            ParametersButtonEdit.Enabled = False
            OptionDescriptionTextEdit.Enabled = False
        ElseIf OptionTypeLookUpEdit.EditValue = "PROC" Then
            NameButtonEdit.Enabled = True
            NameLayoutControlItem.Text = "Procedimiento:"
            ParametersButtonEdit.Enabled = False
            OptionDescriptionTextEdit.Enabled = False
        ElseIf OptionTypeLookUpEdit.EditValue = "MENUVISUAL" Then
            NameButtonEdit.Enabled = True
            NameLayoutControlItem.Text = "Menu Visual:"
            ParametersButtonEdit.Enabled = False
            OptionDescriptionTextEdit.Enabled = False
        ElseIf OptionTypeLookUpEdit.EditValue = "WEB" Then
            NameButtonEdit.Enabled = True
            NameLayoutControlItem.Text = "URL:"
            ParametersButtonEdit.Enabled = False
            OptionDescriptionTextEdit.Enabled = False
        Else
            NameButtonEdit.Enabled = True
            NameLayoutControlItem.Text = "Nombre:"
            ParametersButtonEdit.Enabled = True
            OptionDescriptionTextEdit.Enabled = True
        End If
        ' A name or Tag picked for the previous type does not apply to the new one, so both are
        ' cleared. LoadElement relies on this order: it sets the type first and fills the name
        ' fields afterwards.
        NameButtonEdit.Text = ""
        NameButtonEdit.Tag = ""
        ' Also shows or hides the permissions section, and cached item permits belong to the old
        ' type, so they are discarded.
        SystemCode = GetPermissionsSystemCode()
        m_ItemsPermissions = Nothing
    End Sub

    Private Sub ParametersButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ParametersButtonEdit.ButtonClick
        ParametersHelp()
    End Sub

    Private Sub ParametersButtonEdit_DoubleClick(sender As Object, e As EventArgs) Handles ParametersButtonEdit.DoubleClick
        ParametersHelp()
    End Sub

    Private Sub ParametersButtonEdit_Enter(sender As Object, e As EventArgs) Handles ParametersButtonEdit.Enter
        SetProgramMessage("<F4> Ayuda de Parámetros")
    End Sub

    Private Sub ParametersButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles ParametersButtonEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            ParametersHelp()
        End If
    End Sub

    Private Sub ParametersButtonEdit_Leave(sender As Object, e As EventArgs) Handles ParametersButtonEdit.Leave
        SetProgramMessage("")
    End Sub

    Private Sub IconoImageEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles IconoImageEdit.ButtonClick
        FileDialog()
    End Sub

    Private Sub GroupsLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles GroupsLookUpEdit.EditValueChanged
        Try
            ' Buttons 1 and 2 are usable only while a group is selected.
            GroupsLookUpEdit.Properties.Buttons(1).Visible = GroupsLookUpEdit.EditValue IsNot Nothing
            GroupsLookUpEdit.Properties.Buttons(2).Enabled = GroupsLookUpEdit.EditValue IsNot Nothing

            ' With no group or no SystemCode an empty CLS_PERMISOS is used, so later saves have an
            ' object to call without loading anything.
            If GroupsLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(GroupsLookUpEdit.EditValue.ToString) OrElse String.IsNullOrWhiteSpace(SystemCode) Then
                m_Permissions = New CLS_PERMISOS
            Else
                m_Permissions = CLS_PERMISOS.GetMenuOptionGroupPermissions(GroupsLookUpEdit.EditValue.ToString, SystemCode)
            End If
            m_ItemsPermissions = Nothing
        Catch ex As Exception
            MessageBox.Show(String.Format("GroupsLookUpEdit_EditValueChanged: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub GroupsLookUpEdit_Properties_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles GroupsLookUpEdit.ButtonClick
        Try
            ' Delete clears the group, which runs GroupsLookUpEdit_EditValueChanged and resets
            ' m_Permissions and m_ItemsPermissions.
            If e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Delete Then
                GroupsLookUpEdit.EditValue = Nothing
                e.Button.Visible = False
            ElseIf e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph AndAlso e.Button.Caption = "Permisos" Then
                If GroupsLookUpEdit.EditValue IsNot Nothing Then
                    ' The permissions dialog opens only when a group is selected, the type
                    ' supplies a SystemCode and that code resolves to a positive system id;
                    ' otherwise the click is ignored.
                    If String.IsNullOrWhiteSpace(SystemCode) Then Exit Sub

                    Dim SystemId As Integer = CLS_SISTEMA.GetSistemaId(SystemCode)
                    If SystemId <= 0 Then Exit Sub

                    If m_Permissions Is Nothing Then
                        m_Permissions = CLS_PERMISOS.GetMenuOptionGroupPermissions(CStr(GroupsLookUpEdit.EditValue), SystemCode)
                    End If
                    ' Builds or reuses m_ItemsPermissions; the same objects are passed to the
                    ' dialog and later saved by SaveGroupsPermissions.
                    GetItemsPermissions()
                    Using xPerms As New ABCP.Forms.xPWC110012(SystemId, m_Permissions, m_ItemsPermissions)
                        xPerms.ShowDialog(Me)
                    End Using
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GroupsLookUpEdit_Properties_ButtonClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

#End Region

#Region "Internal methods"

    ''' <summary>
    ''' Loads a chosen image into the icon editor and keeps its path in Tag; Save converts the
    ''' displayed image to PNG bytes, whatever the source format.
    ''' </summary>
    Private Function FileDialog() As Boolean
        Try
            'Mostramos el filebrowser
            Dim archivo As String = LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_FileAccess.PerformOpenFileDialog("Selecciona un archivo de imagen", "Archivos de imagen(*.jpg,*.bmp,*.gif,*.png)|*.jpg;*.bmp;*.gif;*.png", "")
            'Revisamos que el archivo exista
            If Not String.IsNullOrEmpty(archivo) Then
                'Asignamos la ruta de la imagen a la etiqueta
                IconoImageEdit.Tag = archivo
                'Mostramos la imagen en el PictureBox
                IconoImageEdit.Image = New Bitmap(archivo)
                IconoImageEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en {0}", ex.Message), "Precaución", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, showing a message and focusing the
    ''' related control.
    ''' </summary>
    Private Function FormIsValid() As Boolean

        If String.IsNullOrWhiteSpace(ClaveTextEdit.Text) Then
            MessageBox.Show("No ha especificado la clave de esta opción.")
            ClaveTextEdit.Focus()
            Return False
        End If

        ' Only new elements are checked for a duplicate Clave; when editing, the Clave editor is
        ' locked by LoadElement.
        If Not EditElement Then
            Dim mfilter = New CLS_MENU_FILE
            Dim oCLSMO As New CLS_MenuOptionInfo With {.Clave = ClaveTextEdit.Text}
            Dim lstMenuOptions As List(Of CLS_MenuOptionInfo) = mfilter.FindBy(oCLSMO, False)

            If lstMenuOptions IsNot Nothing AndAlso lstMenuOptions.Count > 0 Then
                MessageBox.Show(String.Format("Ya existe una opción con la clave [{0}].", ClaveTextEdit.Text.Trim))
                ClaveTextEdit.Focus()
                Return False
            End If
        End If

        'Validate the prompt
        If PromptTextEdit.Text.Trim = String.Empty Then
            MessageBox.Show("No ha especificado la etiqueta a desplegar.")
            PromptTextEdit.Focus()
            Return False
        End If

        ' Folders need only a Clave and a prompt; the action checks below apply to options only.
        If Not IsFolderCheckEdit.Checked Then
            'Validate actions
            If NameButtonEdit.Text.Trim = String.Empty Then
                MessageBox.Show("El nombre del elemento seleccionado no es válido.")
                OptionDescriptionTextEdit.Focus()
                Return False
            End If

            'Validate Name according action type
            Dim option_type As String = CStr(OptionTypeLookUpEdit.EditValue)
            If String.IsNullOrWhiteSpace(option_type) Then
                MessageBox.Show("Seleccione un tipo de accción a realizar")
                OptionTypeLookUpEdit.Focus()
                Return False
            End If
            Select Case option_type.Trim.ToUpper
                ' A URL is accepted as typed, with no further check.
                Case "WEB"

                ' The file must exist now because Save reads ARCHIVO, WORD and OTROS files from
                ' this path.
                Case "EXE", "ARCHIVO", "WORD", "OTROS"
                    'Validate if file exists
                    Dim fi_name As New IO.FileInfo(NameButtonEdit.Text)
                    If Not fi_name.Exists Then
                        MessageBox.Show("El archivo especificado no existe.")
                        NameButtonEdit.Focus()
                        Return False
                    End If
                ' Types picked through help are valid only when help has put an identifier in Tag;
                ' typing text alone leaves Tag empty and is rejected here.
                Case Else
                    If NameButtonEdit.Tag Is Nothing OrElse String.IsNullOrWhiteSpace(NameButtonEdit.Tag.ToString) Then
                        MessageBox.Show("El elemento seleccionado no es válido.")
                        NameButtonEdit.Focus()
                        Return False
                    End If
            End Select

        End If

        Return True
    End Function

    Private Sub GetHelp(ByVal sender As Object)
        If OptionTypeLookUpEdit.EditValue Is Nothing Then
            MessageBox.Show("Seleccione un tipo de accción a realizar", "información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The help receives the editor and the upper-cased type code. A new pick can change
            ' the target item, so cached item permits are dropped.
            CLS_BasicHelps.GetHelp(sender, OptionTypeLookUpEdit.EditValue.ToString.Trim.ToUpper)
            m_ItemsPermissions = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Throws when the id does not resolve to an entry with a positive Id; the Load handler catches
    ''' this and reports it.
    ''' </summary>
    Private Function LoadElement() As Boolean
        Dim id As Integer = CInt(SelectedNode.Tag)
        Dim oCLSM = New CLS_MENU
        m_MenuInfo = oCLSM.GetEntityObject(id)
        If m_MenuInfo IsNot Nothing AndAlso m_MenuInfo.Id > 0 Then
            PromptTextEdit.Text = m_MenuInfo.OptionName
            DescriptionTextEdit.Text = m_MenuInfo.Description
            IsFolderCheckEdit.Checked = Not m_MenuInfo.IsActive

            ' Only active entries, meaning options, have option data to load; folders fill just
            ' the prompt, description and folder box.
            If m_MenuInfo.IsActive Then
                Dim mfilter = New CLS_MENU_FILE
                Dim oCLSMO As New CLS_MenuOptionInfo With {.MenuId = id}
                Dim lstMenuOptions As List(Of CLS_MenuOptionInfo) = mfilter.FindBy(oCLSMO, True)
                If lstMenuOptions IsNot Nothing AndAlso lstMenuOptions.Count > 0 Then
                    ' Only the first matching option record for the menu id is used.
                    m_MenuOptionInfo = lstMenuOptions(0)

                    Dim oCLSOP As New CLS_OptionType
                    Dim oOTIS As CLS_OptionTypeInfo = oCLSOP.GetEntityObject(m_MenuOptionInfo.ItemType)
                    ' Setting the type runs OptionTypeLookUpEdit_EditValueChanged, which clears
                    ' the name fields and sets SystemCode, so the name fields must be filled after
                    ' this line.
                    OptionTypeLookUpEdit.EditValue = oOTIS.OptionType
                    ClaveTextEdit.Text = m_MenuOptionInfo.Clave
                    If EditElement AndAlso Not String.IsNullOrWhiteSpace(ClaveTextEdit.Text) Then
                        ClaveLayoutControlItem.Enabled = False
                    End If
                    NameButtonEdit.Tag = m_MenuOptionInfo.LongDescription
                    NameButtonEdit.Text = m_MenuOptionInfo.ShortDescription
                    ' For file, EXE and WEB types the stored path replaces the short description
                    ' as the visible name.
                    If Not String.IsNullOrEmpty(m_MenuOptionInfo.FileFullPath) Then
                        NameButtonEdit.Text = m_MenuOptionInfo.FileFullPath
                    End If
                    ParametersButtonEdit.Text = m_MenuOptionInfo.Parameters
                    UrlDocumentationTextEdit.Text = m_MenuOptionInfo.UrlDocumentation
                    If m_MenuOptionInfo.Icon IsNot Nothing Then
                        IconoImageEdit.Image = Image.FromStream(New MemoryStream(m_MenuOptionInfo.Icon))
                    End If

                    'Get current permissions assigned to this menu option
                    LoadAssignedGroups()
                End If

            End If
        Else
            Throw New Exception("No fu posible encontrar el elemento de menu especificado.")
        End If
        Return True
    End Function

    Private Sub ParametersHelp()
        Try
            Using XParams As New xESC340010
                With XParams
                    ' The parameters dialog gets the current name editor value and replaces the
                    ' parameters text only when it closes with OK.
                    .NombreEjecutable = CStr(NameButtonEdit.EditValue)
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        ParametersButtonEdit.Text = .Parametros
                    End If
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("ParametersHelp: {0}", ex.Message))
        End Try
    End Sub

    Private Sub LoadGroupsPermissions()
        GroupsLookUpEdit.Properties.ValueMember = "GROUP_NAME"
        GroupsLookUpEdit.Properties.DisplayMember = "GROUP_NAME"
        GroupsLookUpEdit.Properties.DataSource = CLS_GROUP.GetAllGroups_()
    End Sub

    ''' <summary>
    ''' Selects only the first group returned for the Clave. Setting EditValue runs
    ''' GroupsLookUpEdit_EditValueChanged, which loads m_Permissions using the SystemCode already
    ''' set through the type change.
    ''' </summary>
    Private Sub LoadAssignedGroups()

        If String.IsNullOrWhiteSpace(m_MenuOptionInfo.Clave) Then Exit Sub

        Dim dt As DataTable = CLS_PERMISOS.GetMenuOptionGroups(ClaveTextEdit.Text)
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            GroupsLookUpEdit.EditValue = dt.Rows(0)("CVEGROUP")
        End If
    End Sub

    Private Sub SaveGroupsPermissions()
        ' All existing group assignments for the Clave are removed first, so clearing the group
        ' and saving leaves the option with no group.
        CLS_PERMISOS.ClearMenuOptionGroups(m_MenuOptionInfo.Clave)
        If GroupsLookUpEdit.EditValue Is Nothing Then
            Exit Sub
        ElseIf String.IsNullOrWhiteSpace(GroupsLookUpEdit.EditValue.ToString) OrElse String.IsNullOrWhiteSpace(SystemCode) Then
        Else
            ' Only a group together with a SystemCode writes a permission; for every type except
            ' INTEGRADOR_V2, SystemCode is Nothing and the save only clears.
            m_Permissions.SaveMenuOptionPermission(m_MenuOptionInfo.Clave, CStr(GroupsLookUpEdit.EditValue))
        End If

        ' Item permits are written only when they were built for the permissions dialog during
        ' this session.
        If m_ItemsPermissions IsNot Nothing Then
            m_ItemsPermissions.SavePermissions(CStr(GroupsLookUpEdit.EditValue))
        End If

    End Sub

    ''' <summary>
    ''' Besides returning the code, this shows or hides the permissions section, so every call
    ''' changes the layout: only INTEGRADOR_V2 shows it and returns "INTEGRADOR".
    ''' </summary>
    Private Function GetPermissionsSystemCode() As String
        Dim acc_type = OptionTypeLookUpEdit.EditValue
        If acc_type = "INTEGRADOR_V2" Then
            PermisosLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Return "INTEGRADOR"
        Else
            PermisosLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Return Nothing
        End If
    End Function

    Private Sub GetItemsPermissions()
        Dim mpWithPermissions As List(Of CLS_ITEM_PERMITS.CLS_ITEM_INFO) = Nothing
        ' The group's stored item permits are fetched only when nothing is cached, so permits
        ' marked in an earlier dialog opening are not overwritten.
        If m_ItemsPermissions Is Nothing AndAlso GroupsLookUpEdit.EditValue IsNot Nothing Then
            mpWithPermissions = CLS_ITEM_PERMITS.GetMenuOptionGroupPermissions(GroupsLookUpEdit.EditValue.ToString)
        End If

        Select Case GetPermissionsSystemCode()
            Case "INTEGRADOR"
                ' Item permits are built only for an integrator whose Tag is numeric, used as the
                ' integrator configuration id.
                If NameButtonEdit.Tag IsNot Nothing AndAlso IsNumeric(NameButtonEdit.Tag) Then
                    If m_ItemsPermissions Is Nothing Then
                        Dim oCLS As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorConfig_BAL
                        m_ItemsPermissions = oCLS.GetItemPerms(CInt(NameButtonEdit.Tag))
                    End If
                End If
            Case Else
                m_ItemsPermissions = Nothing
        End Select

        ' Nothing to mark when no items were built, or when the cache was reused and no stored
        ' list was fetched.
        If m_ItemsPermissions Is Nothing OrElse m_ItemsPermissions.Items Is Nothing Then Exit Sub
        If mpWithPermissions IsNot Nothing Then
            For Each item In m_ItemsPermissions.Items
                ' An item is marked permitted when the group's stored list has the same Type and
                ' Code, ignoring case; for example, stored ("Book", "a1") marks item ("BOOK",
                ' "A1").
                If (mpWithPermissions.Find(Function(x) x.Type.Equals(item.Type, StringComparison.OrdinalIgnoreCase) AndAlso x.Code.Equals(item.Code, StringComparison.OrdinalIgnoreCase))) IsNot Nothing Then
                    item.Permit = True
                End If
            Next
        End If

    End Sub

#End Region

End Class
End Namespace
