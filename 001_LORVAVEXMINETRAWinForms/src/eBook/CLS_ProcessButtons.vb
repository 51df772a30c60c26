' Builds the process-button UI for a screen from stored button definitions, groups the buttons,
' and routes clicks back to the host. LoadProcessButtons fetches the enabled buttons for a program
' section, filters them by menu-option permissions, and places each button in a DockPanel for its
' group, inside that panel's ToolboxControl. LoadProcessBarButtons produces the same buttons as
' bar items instead. AddProcessPanels attaches the panels to a DockManager, wires the resize,
' click and tooltip handlers, and can restore a saved layout. Clicks from either form raise
' OnProcessButtonClick with the button's CLS_ButtonInfo, and PerformProcessButton turns that info
' plus a data row into a parameter table for CLS_Process.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraToolbox
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.Classes

Namespace eBOOK
Public Class CLS_ProcessButtons

    ''' <summary>
    ''' Reentrancy guard shared by both click handlers. It is cleared while OnProcessButtonClick
    ''' runs and restored in Finally, so a click that arrives while a subscriber is still handling
    ''' the previous one is ignored instead of raising a nested event.
    ''' </summary>
    Private bEnableEvents As Boolean = True
    ''' <summary>
    ''' Raised with the clicked button's definition from either the toolbox path or the bar-button
    ''' path; subscribers decide what to run, for example by calling PerformProcessButton.
    ''' </summary>
    Public Event OnProcessButtonClick(ByVal e As CLS_ButtonInfo)

    ''' <summary>
    ''' A single controller is assigned to every ToolboxControl wired by AddProcessPanels, so one
    ''' handler builds the item tooltips for all groups.
    ''' </summary>
    Private WithEvents tooltipCtrl As New ToolTipController

    Private Sub ToolboxControl_ItemClick(ByVal sender As Object, ByVal e As ToolboxItemClickEventArgs)
        If bEnableEvents = True Then
            bEnableEvents = False

            Try
                Dim tbItem As ToolboxItem = CType(e.Item, ToolboxItem)
                ' The tag is the CLS_ButtonInfo stored by LoadProcessButtons; if an item carries
                ' any other tag, TryCast yields Nothing and the event is raised with Nothing.
                Dim btnInfo As CLS_ButtonInfo = TryCast(tbItem.Tag, CLS_ButtonInfo)

                RaiseEvent OnProcessButtonClick(btnInfo)
            Catch ex As Exception
                Dim sErrDesc As String = $"ToolboxControl_ItemClick: {ex.Message}"

                ' Exceptions thrown by subscribers end up here and are shown to the user rather
                ' than propagating into the toolbox control.
                MessageBox.Show(sErrDesc, "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ToolboxControl_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim tbCtrl As ToolboxControl = TryCast(sender, ToolboxControl)

            If tbCtrl Is Nothing = False Then
                Dim nbtnCnt As Integer = DirectCast(tbCtrl.SelectedGroup.Items, CollectionBase).Count
                ' Gives roughly one column per 120 pixels, kept between 1 and 10 and never above
                ' the button count. Width 370 with 5 buttons gives Round(3.08) = 3 columns. Width
                ' 300 gives Round(2.5) = 2, because Math.Round rounds halves to even. Width 50
                ' gives Round(0.42) = 0, which Max lifts to 1.
                tbCtrl.OptionsView.ColumnCount = Math.Min(10, Math.Max(1, Math.Min(nbtnCnt, Math.Round(tbCtrl.Size.Width / 120))))
                ' At 100 pixels or less the captions are dropped, so the icons still fit in a
                ' narrow panel.
                tbCtrl.OptionsView.ItemViewMode = If(tbCtrl.Size.Width <= 100, ToolboxItemViewMode.IconOnly, ToolboxItemViewMode.IconAndName)
                tbCtrl.SelectedGroupIndex = 0
            End If
        Catch ex As Exception
            Dim sErrDesc As String = $"ToolboxControl_SizeChanged: {ex.Message}"

            ' Layout errors during resizing are only written to the console and never interrupt
            ' the user.
            Console.Write(sErrDesc)
        End Try
    End Sub

    Private Sub ButtonsDockManager_EndDocking(ByVal sender As Object, ByVal e As EndDockingEventArgs)
        Try
            ' When a panel sits inside a tab container, its ParentPanel is that container, and the
            ' container's tabs are the ones positioned; a standalone panel is adjusted itself.
            For Each dockP As DockPanel In e.DockedPanels
                Dim dockTarget As DockPanel = dockP
                If dockP.ParentPanel Is Nothing = False Then
                    dockTarget = dockP.ParentPanel
                End If

                With dockTarget
                    ' Tabs go on the same side the panel is docked to; floating, fill and any
                    ' other style fall back to the bottom.
                    Select Case .Dock
                        Case DockingStyle.Left
                            .TabsPosition = TabsPosition.Left
                        Case DockingStyle.Right
                            .TabsPosition = TabsPosition.Right
                        Case DockingStyle.Top
                            .TabsPosition = TabsPosition.Top
                        Case DockingStyle.Bottom
                            .TabsPosition = TabsPosition.Bottom
                        Case Else
                            .TabsPosition = TabsPosition.Bottom
                    End Select
                End With
            Next
        Catch ex As Exception
            Dim sErrDesc As String = $"DockManager_EndDocking: {ex.Message}"
            Console.Write(sErrDesc)
        End Try
    End Sub

    Private Sub ButtonsDockManager_RegisterDockPanel(ByVal sender As Object, ByVal e As DockPanelEventArgs)
        ' Panels built by CreateDockPanel carry their group key in Tag and keep their group name;
        ' only panels without a Tag get this generic caption.
        If e.Panel.Tag Is Nothing = True Then
            e.Panel.Text = "Grupo de procesos"
        End If
    End Sub

    Private Sub tooltipCtrl_GetActiveObjectInfo(ByVal sender As Object, ByVal e As ToolTipControllerGetActiveObjectInfoEventArgs) Handles tooltipCtrl.GetActiveObjectInfo
        ' Any failure in here is swallowed and e.Info is left untouched, so no tooltip appears for
        ' that mouse position.
        Try
            ' The exact-type comparison means a control derived from ToolboxControl gets no
            ' tooltip from this handler.
            If e.SelectedControl.GetType() Is GetType(ToolboxControl) Then
                Dim ctrl As ToolboxControl = DirectCast(e.SelectedControl, ToolboxControl)
                Dim viewInfo As ToolboxViewInfo = TryCast(ctrl.GetViewInfo(), ToolboxViewInfo)
                ' Hit-testing the mouse position tells whether the pointer is over a button rather
                ' than over empty space.
                Dim ctrlInfo As ToolboxHitInfo = viewInfo.CalcHitInfo(e.ControlMousePosition)

                If ctrlInfo.HitTest = ToolboxHitTest.Item Then
                    Dim superTip As New SuperToolTip
                    Dim args As SuperToolTipSetupArgs = New SuperToolTipSetupArgs()

                    ' The title is always the caption. Description and footer are added only when
                    ' the item's tag is a CLS_ButtonInfo with a non-blank description.
                    args.Title.Text = ctrlInfo.ItemInfo.Element.Caption
                    Dim pInfo As CLS_ButtonInfo = TryCast(ctrlInfo.ItemInfo.Element.Tag, CLS_ButtonInfo)

                    If pInfo Is Nothing = False Then
                        If Not String.IsNullOrWhiteSpace(pInfo.Description) Then
                            args.Contents.Text = pInfo.Description.Trim
                            args.Footer.Text = "RalleNia"
                        End If
                    End If

                    superTip.Setup(args)
                    e.Info.SuperTip = superTip
                End If
            End If
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Public so the host can attach it to the items from LoadProcessBarButtons; it shares the
    ''' reentrancy guard with the toolbox click handler.
    ''' </summary>
    Public Sub BarButtonInfo_ItemClick(sender As Object, e As ItemClickEventArgs)
        If bEnableEvents = True Then
            bEnableEvents = False
            Try
                ' Only ProcessBarButtonItem instances carry a CLS_ButtonInfo; clicks on other bar
                ' items pass the guard but raise nothing.
                Dim processBtn As ProcessBarButtonItem = TryCast(e.Item, ProcessBarButtonItem)

                If processBtn Is Nothing = False Then
                    RaiseEvent OnProcessButtonClick(processBtn.ProcessInfo)
                End If
            Catch ex As Exception
                Dim sErrDesc As String = $"BarButtonInfo_ItemClick: {ex.Message}"

                MessageBox.Show(sErrDesc, "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds a key/value table from the row and the button's parameter strings, then hands it to
    ''' CLS_Process.ExecuteProcess. With no row the table stays empty and the process still runs.
    ''' Any failure, including Hashtable.Add on a key that is already present, is rethrown with the
    ''' method name prefixed.
    ''' </summary>
    Public Shared Sub PerformProcessButton(ProcessInfo As CLS_ButtonInfo, DataSource As DataRow)
        Try
            Dim pDict As New Hashtable

            '... Llenado de parametros
            If DataSource Is Nothing = False Then
                ' Execution parameters are read only for Command and OpenLink buttons, or when the
                ' option type is BookFile; the double negation in the condition below reduces to
                ' that.
                Dim sPair() As String = Nothing

                '... Agregar parametros de ejecución
                If Not (ProcessInfo.ProcessType <> CLS_ButtonInfo.eType.Command AndAlso ProcessInfo.ProcessType <> CLS_ButtonInfo.eType.OpenLink) OrElse ProcessInfo.MinetraOptionType = CLS_OptionTypeInfo.eMinetraElement.BookFile Then
                    ' Example: "&ID  NAME" splits into "&ID", "" and "NAME". The empty token from
                    ' the double space is skipped, and if both columns exist the table gets "&ID"
                    ' and "NAME" mapped to the row's ID and NAME values.
                    sPair = ProcessInfo.ExeParameters.Trim.Split(" ") 'Separa por espacios

                    If sPair Is Nothing = False AndAlso sPair.Count > 0 Then
                        For Each sPr As String In sPair
                            If String.IsNullOrEmpty(sPr) = False Then
                                'Verifica si es parametro de consulta de base de datos
                                Dim bQueryParameter As Boolean = InStr(sPr, "&") > 0
                                ' Every & in the token is removed, not only a leading one, so
                                ' "A&B" is looked up as column "AB" and stored under "&AB".
                                sPr = sPr.Replace("&", "")

                                If String.IsNullOrEmpty(sPr) = False Then
                                    ' Tokens that do not name a column of the row's table are
                                    ' dropped without notice.
                                    If DataSource.Table.Columns.Contains(sPr) = True Then
                                        ' IIf returns Object; the key is either the bare column
                                        ' name or the same name with the & put back in front.
                                        pDict.Add(IIf(bQueryParameter, $"&{sPr}", sPr), DataSource(sPr))
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If

                '... Agregar parámetros de salida Minetra
                If ProcessInfo.ProcessType = CLS_ButtonInfo.eType.MinetraBook Then

                    Dim sBookPairs() As String = Nothing
                    ' Each entry has the form key=column. For "CLIENTE=&ID_CLI;FECHA=FEC" the
                    ' table gets CLIENTE set to the row's ID_CLI value and FECHA set to its FEC
                    ' value, provided those columns exist.
                    sBookPairs = ProcessInfo.MinetraParameters.Trim.Split(";") 'Separa por punto y coma

                    For Each sBookPair As String In sBookPairs
                        ' Entries without exactly one "=" give a length other than 2 and are
                        ' skipped, which also covers the empty entry left by a trailing semicolon.
                        sPair = sBookPair.Trim.Split("=")
                        If sPair Is Nothing = False AndAlso sPair.Count > 0 Then
                            Dim sKey As String

                            ' Both branches apply the same key=column mapping, so the option type
                            ' does not change the result here.
                            Select Case ProcessInfo.MinetraOptionType
                                Case CLS_OptionTypeInfo.eMinetraElement.BookFile,
                                     CLS_OptionTypeInfo.eMinetraElement.Template,
                                     CLS_OptionTypeInfo.eMinetraElement.Plantilla

                                    If sPair.Length = 2 Then
                                        ' The & is stripped only from the column side; the key
                                        ' side is stored exactly as written.
                                        sKey = sPair(1).Replace("&", "")

                                        If DataSource.Table.Columns.Contains(sKey) = True Then
                                            pDict.Add(sPair(0), DataSource(sKey))
                                        End If
                                    End If

                                Case Else
                                    If sPair.Length = 2 Then
                                        sKey = sPair(1).Replace("&", "")

                                        If DataSource.Table.Columns.Contains(sKey) = True Then
                                            pDict.Add(sPair(0), DataSource(sKey))
                                        End If
                                    End If

                            End Select

                        End If
                    Next

                End If
            End If

            Dim oProcess As New CLS_Process
            oProcess.ExecuteProcess(ProcessInfo, pDict)
        Catch ex As Exception
            Throw New Exception($"PerformProcessButton: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Background-task form: the result is not returned but delivered through the callback. It
    ''' arrives as step "SHOWPROCESSBUTTONS" with the panel list in Obj, or as step "ERROR" with the
    ''' message in StrValue, so exceptions never reach the caller.
    ''' </summary>
    Sub LoadProcessButtons(ByVal Callback As CLS_BackgroundCallBack,
                           ByVal ProgramName As CLS_ButtonInfo.eProgramName,
                           ByVal ProgramSectionName As CLS_ButtonInfo.eSectionProgramName,
                           ByVal IdConfiguracion As Integer, ByVal OptionKey As String)
        Try
            Dim DockPanels As List(Of DockPanel)
            DockPanels = LoadProcessButtons(ProgramName, ProgramSectionName, IdConfiguracion, OptionKey)

            Callback.FireEvent(
                New CLS_BackgroundResponseInfo With {
                    .StepCustom = "SHOWPROCESSBUTTONS",
                    .Obj = DockPanels})
        Catch ex As Exception
            Callback.FireEvent(
                New CLS_BackgroundResponseInfo With {
                    .StepCustom = "ERROR",
                    .StrValue = $"LoadProcessButtons: {ex.Message}"})
        End Try
    End Sub

    ''' <summary>
    ''' Returns one DockPanel per group that has at least one eligible button for this program,
    ''' section and configuration. Panels come back in the order their groups first appear in the
    ''' button list.
    ''' </summary>
    Function LoadProcessButtons(ByVal ProgramName As CLS_ButtonInfo.eProgramName,
                                ByVal ProgramSectionName As CLS_ButtonInfo.eSectionProgramName,
                                ByVal IdConfiguracion As Integer,
                                ByVal OptionKey As String) As List(Of DockPanel)
        Try
            '... Si hay configuracion de permisos
            Dim objPerms As CLS_ITEM_PERMITS = Nothing

            ' Permission filtering applies only when an option key is given and that option has
            ' permissions configured; otherwise objPerms stays Nothing and every enabled button is
            ' kept.
            If Not String.IsNullOrWhiteSpace(OptionKey) Then
                If CLS_PERMISOS.UseMenuOptionPermissions(OptionKey) = True Then
                    objPerms = CLS_ITEM_PERMITS.GetMenuOptionPermissions("BOTON_PROCESO", OptionKey)
                End If
            End If

            Dim dpList As New List(Of DockPanel)
            Dim filter As New CLS_ButtonInfo With {.ProgramName = ProgramName.ToString,
                                                   .ProgramSectionName = ProgramSectionName.ToString,
                                                   .IdConfiguracion = IdConfiguracion}
            Dim btnFact As New CLS_Button
            Dim infoBtns As List(Of CLS_ButtonInfo)
            ' All groups are loaded once and matched in memory for each button.
            Dim infoGrupos As List(Of CLS_ButtonsGroup_Info) = New CLS_ButtonsGroup_BAL().GetAllGroups()

            infoBtns = btnFact.FindBy(filter)

            If infoBtns Is Nothing = False AndAlso infoBtns.Count > 0 Then
                ' Only the part after the first eight characters is used when the panel IDs are
                ' built below.
                Dim sTemplate As String = "00000000-0000-0000-0000-000000000001"

                For x As Integer = 0 To infoBtns.Count - 1
                    Dim elem As CLS_ButtonInfo = infoBtns.Item(x)

                    ' Entries that are Nothing, have an Id of zero or less, or are disabled are
                    ' skipped.
                    If elem Is Nothing = False AndAlso elem.Id > 0 AndAlso elem.Enabled = True Then
                        ' ... S¡ verifica permisos? 
                        If objPerms Is Nothing = False Then '... Si tiene permiso
                            If objPerms.HasPermission(elem.Code) = False Then
                                Continue For
                            End If
                        End If

                        ' Group keys are compared trimmed and case-insensitively, so " ventas"
                        ' matches "VENTAS"; a blank key on either side never matches.
                        Dim infoGrpAux As CLS_ButtonsGroup_Info = infoGrupos.Find(Function(x1) Not String.IsNullOrWhiteSpace(x1.Clave) AndAlso Not String.IsNullOrWhiteSpace(elem.GroupKey) AndAlso x1.Clave.Trim.Equals(elem.GroupKey.Trim, StringComparison.OrdinalIgnoreCase))

                        '... Si no hay grupo asignar un grupo general por defecto
                        If infoGrpAux Is Nothing Then
                            ' Each ungrouped button gets a new default group object, but they all
                            ' share this key, so the panel lookup below collects them in one
                            ' "General" panel.
                            infoGrpAux = New CLS_ButtonsGroup_Info With {.Clave = "DEFAULT_PROCESS_CONTROL",
                                                                         .Nombre = "General",
                                                                         .Descripcion = "Grupo general de procesos"}
                        End If

                        ' Panels are found by the group key that CreateDockPanel stores in Tag, so
                        ' each group yields exactly one panel, built the first time one of its
                        ' buttons appears.
                        Dim dp As DockPanel = dpList.Find(Function(x1) x1.Tag = infoGrpAux.Clave)

                        '... Si no existe construir 
                        If dp Is Nothing = True Then
                            Dim buttonsToolBox As ToolboxControl = CreateToolBox(infoGrpAux)

                            dp = CreateDockPanel(infoGrpAux.Clave, infoGrpAux.Nombre, buttonsToolBox)
                            ' The panel ID is built from the group Id, padded with leading zeros to
                            ' eight digits, and the rest of the template, so a group always gets the
                            ' same ID on every load and no two groups share one. For Id 42 it is
                            ' "00000042-0000-0000-0000-000000000001", and for Id 420
                            ' "00000420-0000-0000-0000-000000000001". This holds for Ids of up to
                            ' eight digits; a longer Id makes the first block too long and
                            ' Guid.Parse throws.
                            dp.ID = Guid.Parse($"{infoGrpAux.Id:D8}{sTemplate.Substring(8)}")
                            dpList.Add(dp)
                        End If

                        If dp Is Nothing = False Then
                            Dim bIcon As Image = Nothing
                            Dim btnProcess As ToolboxItem
                            Dim cntContainer As ControlContainer
                            Dim ctrlToolBox As ToolboxControl
                            Dim tbGrupo As ToolboxGroup

                            ' The icon comes from the local file at IconPath, otherwise from bytes
                            ' downloaded by button Id, otherwise from the Help resource.
                            If File.Exists(elem.IconPath) = False Then
                                Dim RawImg() As Byte = btnFact.DownloadIconImageFile(elem.Id)

                                If RawImg Is Nothing = False AndAlso
                               RawImg.Length > 0 Then
                                    bIcon = System.Drawing.Image.FromStream(New MemoryStream(RawImg))
                                End If

                            Else
                                bIcon = System.Drawing.Image.FromFile(elem.IconPath)
                            End If

                            If bIcon Is Nothing = True Then
                                bIcon = My.Resources.Help
                            End If
                            Dim srcIcon As Image = bIcon
                            ' The icon is copied at 32x32 and the source disposed; an image opened
                            ' with Image.FromFile keeps its file locked until disposed.
                            bIcon = New Bitmap(srcIcon, New Size(32, 32))
                            srcIcon.Dispose()

                            btnProcess = New ToolboxItem
                            With btnProcess
                                .Caption = elem.Prompt
                                ' The suffix is the button's index in the full result list, so
                                ' names are unique but may skip numbers where buttons were
                                ' filtered out.
                                .Name = $"ToolBoxButton{x}"
                                .ImageOptions.Image = bIcon
                                ' The click and tooltip handlers read this tag back.
                                .Tag = elem
                            End With

                            '... Agregar boton a grupo
                            cntContainer = CType(dp.Controls.Item(0), ControlContainer)
                            ' Relies on CreateDockPanel adding the container as the panel's first
                            ' control and on CreateToolBox creating exactly one group.
                            ctrlToolBox = cntContainer.Controls.OfType(Of ToolboxControl).FirstOrDefault
                            tbGrupo = ctrlToolBox.Groups(0)
                            tbGrupo.Items.Add(btnProcess)
                        End If
                    End If
                Next
            End If

            Return dpList
        Catch ex As Exception
            Throw New Exception($"LoadProcessButtons: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Creates a panel holding one ControlContainer, with Editor inside it. Tag and Name come from
    ''' PanelName, which the other methods use to find the panel again.
    ''' </summary>
    Private Function CreateDockPanel(ByVal PanelName As String, ByVal PanelText As String, ByVal Editor As Control) As DockPanel
        Try
            Dim dp As New DockPanel
            Dim dpCnt As New ControlContainer

            dp.SuspendLayout()
            dpCnt.SuspendLayout()
            ' The container is added first, so it is Controls(0); LoadProcessButtons and
            ' AddProcessPanels both depend on that.
            dp.Controls.Add(dpCnt)

            dp.ID = New Guid()
            dp.Tag = PanelName
            ' For a key "VENTAS" the panel is named "VENTASDockPanel" and its container
            ' "VENTASDockPanelDockPanelContainer".
            dp.Name = PanelName + "DockPanel"
            dp.Text = PanelText
            If Editor Is Nothing = False Then
                dpCnt.Controls.Add(Editor)
            End If

            dpCnt.Name = dp.Name + "DockPanelContainer"
            dp.ResumeLayout()
            dpCnt.ResumeLayout()

            Return dp
        Catch ex As Exception
            Throw New Exception($"CreateDockPanel: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Builds the toolbox for one group. A single hidden group holds the buttons, so items show
    ''' without a group header, and the control fills its container.
    ''' </summary>
    Private Function CreateToolBox(ByVal GroupInfo As CLS_ButtonsGroup_Info) As ToolboxControl
        Try
            Dim tbCtrl As New ToolboxControl

            ' BeginUpdate and EndUpdate batch the option changes into one layout pass.
            tbCtrl.BeginUpdate()
            With tbCtrl
                .Tag = GroupInfo.Clave
                .Name = GroupInfo.Clave + "ToolboxControl"
                .Caption = GroupInfo.Nombre
                .Dock = DockStyle.Fill
                .OptionsMinimizing.AllowMinimizing = False
                .OptionsView.ShowMenuButton = False
                .OptionsView.ShowSearchPanel = False
                .OptionsView.ShowToolboxCaption = False
                .OptionsView.ColumnCount = 1
                .OptionsView.ItemViewMode = ToolboxItemViewMode.IconAndName
                ' Hidden so no header is drawn; every other method reaches the buttons through
                ' Groups(0).
                .Groups.Add(New ToolboxGroup(GroupInfo.Nombre) With {
                    .Visible = False
                })
                .SelectedGroupIndex = 0
            End With

            ' The control-level tooltip shows the group name and description; item tooltips come
            ' from tooltipCtrl_GetActiveObjectInfo.
            Dim superTip As New SuperToolTip()
            Dim args As SuperToolTipSetupArgs = New SuperToolTipSetupArgs()

            args.Title.Text = GroupInfo.Nombre
            If Not String.IsNullOrWhiteSpace(GroupInfo.Descripcion) Then
                args.Contents.Text = GroupInfo.Descripcion.Trim
                args.Footer.Text = "RalleNia"
            End If

            superTip.Setup(args)
            tbCtrl.SuperTip = superTip

            tbCtrl.EndUpdate()
            Return tbCtrl
        Catch ex As Exception
            Throw New Exception($"CreateToolBox: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Docks each panel on the left of Target and hooks the per-toolbox handlers. If a saved layout
    ''' is given, it restores that layout and reconciles it with the loaded panels. Nothing happens
    ''' when Target or the list is missing or empty.
    ''' </summary>
    Public Sub AddProcessPanels(ByRef Target As DockManager,
                                ByVal DockPanels As List(Of DockPanel),
                                ByVal LayoutXml As String)
        If Target Is Nothing OrElse DockPanels Is Nothing OrElse DockPanels.Count <= 0 Then Exit Sub

        ' Removing before adding keeps a repeated call from subscribing the dock-manager handlers
        ' twice; removing a handler that is not attached does nothing.
        RemoveHandler Target.EndDocking, AddressOf ButtonsDockManager_EndDocking
        RemoveHandler Target.RegisterDockPanel, AddressOf ButtonsDockManager_RegisterDockPanel

        AddHandler Target.EndDocking, AddressOf ButtonsDockManager_EndDocking
        AddHandler Target.RegisterDockPanel, AddressOf ButtonsDockManager_RegisterDockPanel
        AddHandler tooltipCtrl.GetActiveObjectInfo, AddressOf tooltipCtrl_GetActiveObjectInfo

        ' BeginUpdate is taken before the Try, so the Finally always has a matching EndUpdate,
        ' even when an exception is rethrown.
        Target.BeginUpdate()
        Try
            With Target
                ' Panels hide immediately, fades are turned off, and the close and maximize
                ' buttons are removed, so users cannot close process panels.
                .DockingOptions.HidePanelsImmediately = DevExpress.XtraBars.Docking.Helpers.HidePanelsImmediatelyMode.Always
                .DockingOptions.ShowCloseButton = False
                .DockingOptions.ShowMaximizeButton = False
                .DockModeVS2005FadeFramesCount = 0
                .DockModeVS2005FadeSpeed = 0
            End With

            For Each dp As DockPanel In DockPanels
                Dim ctrlCnt As ControlContainer = CType(dp.Controls(0), ControlContainer)
                Dim tbCtrl As ToolboxControl = CType(ctrlCnt.Controls(0), ToolboxControl)
                ' Only visible items count. A group with none loses its container, leaving an
                ' empty panel that the cleanup below removes when a layout is restored.
                Dim TarGrupos = tbCtrl.Groups(0).Items.Where(Function(x) x.Visible = True).ToList

                If (TarGrupos Is Nothing OrElse TarGrupos.Count <= 0) Then
                    dp.Controls.Remove(ctrlCnt)
                End If

                tbCtrl.ToolTipController = tooltipCtrl
                Target.AddPanel(DockingStyle.Left, dp)
                dp.Visibility = DockVisibility.Visible
                ' Only the width is forced to 150; the height the dock manager assigned is kept.
                dp.Size = New Size(150, dp.Size.Height)

                AddHandler tbCtrl.SizeChanged, AddressOf Me.ToolboxControl_SizeChanged
                AddHandler tbCtrl.ItemClick, AddressOf Me.ToolboxControl_ItemClick
            Next

            If String.IsNullOrWhiteSpace(LayoutXml) = False Then
                ' The saved layout may not match the panels just loaded, so the two loops after it
                ' reconcile Target with the loaded list.
                CLS_ControlsLayouts.RestoreLayout(CObj(Target), LayoutXml)

                'Verifica que contenga los Panels cargados
                For Each dp As DockPanel In DockPanels
                    ' Disposed panels are skipped; any loaded panel that the restored layout left
                    ' out of Target.Panels is docked on the left again.
                    If dp.IsDisposed = False AndAlso Target.Panels.Contains(dp) = False Then
                        Target.AddPanel(DockingStyle.Left, dp)
                        dp.Visibility = DockVisibility.Visible
                    End If
                Next

                '... Validación de controles dockpanel sin control container asociado (caso control movido al área cliente y luego restaurado posición inicial del layout xml)
                Dim lstPnlsRemove As New List(Of DockPanel)
                ' Panels are collected first and removed afterwards, because removing them inside
                ' this loop would change Target.Panels while it is being enumerated.
                For Each dpAux As DockPanel In Target.Panels
                    ' A panel qualifies if it has no child controls at all, or if it has a
                    ' ControlContainer that is empty.
                    If dpAux.Controls.Count <= 0 OrElse (dpAux.ControlContainer Is Nothing = False AndAlso dpAux.ControlContainer.Controls.Count <= 0) Then
                        lstPnlsRemove.Add(dpAux)
                    End If
                Next

                '... Remove dock panels without controls
                For Each pnl As DockPanel In lstPnlsRemove
                    Target.RemovePanel(pnl)
                Next
            End If
        Catch ex As Exception
            Throw New Exception($"AddProcessPanels: {ex.Message}")
        Finally
            Target.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Bar-button form of a process button. ProcessInfo is what BarButtonInfo_ItemClick raises, and
    ''' GroupInfo is Nothing when no group matched.
    ''' </summary>
    Class ProcessBarButtonItem
        Inherits BarButtonItem

        Public Property GroupInfo As CLS_ButtonsGroup_Info
        Public Property ProcessInfo As CLS_ButtonInfo
    End Class

    ''' <summary>
    ''' Uses the same query and button filter as LoadProcessButtons but returns a flat list of bar
    ''' items, with no permission check and no default group.
    ''' </summary>
    Function LoadProcessBarButtons(ByVal ProgramName As CLS_ButtonInfo.eProgramName,
                                   ByVal ProgramSectionName As CLS_ButtonInfo.eSectionProgramName,
                                   ByVal IdConfiguracion As Integer) As List(Of ProcessBarButtonItem)
        Try
            Dim lstProcessBtns As New List(Of ProcessBarButtonItem)
            Dim filter As New CLS_ButtonInfo With {.ProgramName = ProgramName.ToString,
                                                   .ProgramSectionName = ProgramSectionName.ToString,
                                                   .IdConfiguracion = IdConfiguracion}
            Dim btnFact As New CLS_Button
            Dim infoBtns As List(Of CLS_ButtonInfo)
            Dim infoGrupos As List(Of CLS_ButtonsGroup_Info) = New CLS_ButtonsGroup_BAL().GetAllGroups()

            infoBtns = btnFact.FindBy(filter)

            If infoBtns Is Nothing = False AndAlso infoBtns.Count > 0 Then
                For x As Integer = 0 To infoBtns.Count - 1
                    Dim elem As CLS_ButtonInfo = infoBtns.Item(x)

                    If elem Is Nothing = False AndAlso elem.Id > 0 AndAlso elem.Enabled = True Then
                        Dim infoGrpAux As CLS_ButtonsGroup_Info = infoGrupos.Find(Function(x1) Not String.IsNullOrWhiteSpace(x1.Clave) AndAlso Not String.IsNullOrWhiteSpace(elem.GroupKey) AndAlso x1.Clave.Trim.Equals(elem.GroupKey.Trim, StringComparison.OrdinalIgnoreCase))
                        Dim bIcon As Image = Nothing

                        If File.Exists(elem.IconPath) = False Then
                            Dim RawImg() As Byte = btnFact.DownloadIconImageFile(elem.Id)
                            If RawImg Is Nothing = False AndAlso
                               RawImg.Length > 0 Then
                                bIcon = System.Drawing.Image.FromStream(New MemoryStream(RawImg))
                            End If
                        Else
                            bIcon = System.Drawing.Image.FromFile(elem.IconPath)
                        End If

                        If bIcon Is Nothing = True Then
                            bIcon = My.Resources.Help
                        End If
                        Dim srcIcon As Image = bIcon
                        bIcon = New Bitmap(srcIcon, New Size(32, 32))
                        srcIcon.Dispose()

                        Dim processBtn As New ProcessBarButtonItem
                        With processBtn
                            .Caption = elem.Prompt
                            .Description = elem.Description
                            .Name = $"BarButtonItem{x}"
                            .LargeImageIndex = 0
                            .ImageOptions.Image = bIcon
                            .ImageOptions.LargeImage = bIcon
                            .ProcessInfo = elem
                            .GroupInfo = infoGrpAux
                            .SuperTip = New SuperToolTip
                        End With

                        ' The supertip's title is the trimmed caption; when there is a
                        ' description, it is followed by a separator and a second title used as a
                        ' footer. A Nothing prompt makes Trim throw, which surfaces through the
                        ' Catch below.
                        processBtn.SuperTip.Items.AddTitle($"{processBtn.Caption.Trim}")
                        If Not String.IsNullOrWhiteSpace(elem.Description) Then
                            processBtn.SuperTip.Items.Add(elem.Description.Trim)
                            processBtn.SuperTip.Items.AddSeparator()
                            processBtn.SuperTip.Items.AddTitle("RalleNia")
                        End If

                        lstProcessBtns.Add(processBtn)
                    End If
                Next
            End If

            Return lstProcessBtns
        Catch ex As Exception
            Throw New Exception($"LoadProcessBarButtons: {ex.Message}")
        End Try
    End Function
End Class
End Namespace
