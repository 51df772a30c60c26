' Hosts the embedded CtrL_SeguimientoEmpresas1 control in a DevExpress ribbon form and forwards
' each ribbon command to a method on that control. On first load the form passes its message bar
' item to the control, loads the control, and builds extra process buttons from stored button
' definitions. It then disables ribbon items that the current user lacks permission for. The
' control's idConfigIntegrador selects both the button definitions and the permission
' configuration, so it is read only after LoadControl has run.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.Classes

Namespace eBook.Forms
Public Class xEBC860010

    ''' <summary>
    ''' Pairs with LoadControl in the load handler so the embedded control can release what it set
    ''' up when the form goes away.
    ''' </summary>
    Private Sub xEBC860010_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        CtrL_SeguimientoEmpresas1.UnloadControl()
    End Sub

    ''' <summary>
    ''' bStart makes the setup run only on the first Load event. bEnableEvents is cleared so that
    ''' handlers checking it ignore events raised during setup. The Finally block resets the
    ''' message, the cursor and the flag even when setup fails.
    ''' </summary>
    Private Sub xCRC100011_Load(sender As Object, e As EventArgs) Handles Me.Load
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    Show()
                    FormNameBarStaticItem.Caption = Me.Name

                    ' The message item is assigned before LoadControl so the control already has
                    ' somewhere to report progress while it loads.
                    CtrL_SeguimientoEmpresas1.ProgramMessageBarStaticItem = ProgramMessageBarStaticItem
                    CtrL_SeguimientoEmpresas1.LoadControl()

                    ' LoadAdditionalProcess hides the group itself when no definitions exist, but
                    ' not when it catches an exception, so hiding it here covers both False cases.
                    If Not LoadAdditionalProcess() Then
                        ProcessesRibbonPageGroup.Visible = False
                    End If
                    ' Runs after LoadControl because it reads idConfigIntegrador from the control.
                    DisabledButtonPermission()
                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}{1}{2}", ex.Message, vbNewLine, ex.StackTrace))
                Finally
                    SetProgramMessage("")
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler and those below only delegate to the embedded control, which holds the logic
    ''' for each command.
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        CtrL_SeguimientoEmpresas1.SearchClient()
    End Sub

    Private Sub AddBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        CtrL_SeguimientoEmpresas1.AddClient()
    End Sub

    Private Sub EditClientBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        CtrL_SeguimientoEmpresas1.EditClient()
    End Sub

    Private Sub RegisterCallBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles RegisterCallBarButtonItem.ItemClick
        CtrL_SeguimientoEmpresas1.RegisterCall()
    End Sub

    Private Sub AddFollowUpBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles FollowUpBarButtonItem.ItemClick
        CtrL_SeguimientoEmpresas1.AddFollow()
    End Sub

    Private Sub FollowUpHistoryBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles FollowUpHistoryBarButtonItem.ItemClick
        CtrL_SeguimientoEmpresas1.FollowUpHistory()
    End Sub

    Private Sub ExcelExportBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        CtrL_SeguimientoEmpresas1.Export2Excel()
    End Sub

    Private Sub DeleteClientBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        CtrL_SeguimientoEmpresas1.DeleteClient()
    End Sub

    ''' <summary>
    ''' Has no Handles clause. LoadAdditionalProcess attaches it to every generated process button,
    ''' and sender is passed on so the control can read the clicked button's Tag.
    ''' </summary>
    Private Sub ProcessesButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        CtrL_SeguimientoEmpresas1.ProcessesButtonItem_ItemClick(sender, e)
    End Sub

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        CtrL_SeguimientoEmpresas1.Preview()
    End Sub

    Private Sub ClientTreeBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ClientTreeBarButtonItem.ItemClick
        CtrL_SeguimientoEmpresas1.ClientTree()

    End Sub

    Private Sub ViewBarEditItem_EditValueChanged(sender As Object, e As EventArgs) Handles ViewBarEditItem.EditValueChanged
        CtrL_SeguimientoEmpresas1.ViewBarEditItem_EditValueChanged()
    End Sub

    Private Sub FilterBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles FilterBarButtonItem.ItemClick
        CtrL_SeguimientoEmpresas1.FilterBarButtonItem_ItemClick()
    End Sub

    ''' <summary>
    ''' Returns True when the lookup yields at least one entry, even if every entry is later
    ''' skipped. It returns False when nothing is found or an exception is caught, and the
    ''' exception's message is shown.
    ''' </summary>
    Public Function LoadAdditionalProcess() As Boolean
        Try
            Dim ButtonInfo As New CLS_ButtonInfo
            Dim ButtonBAL As CLS_Button
            Dim ButtonList As List(Of CLS_ButtonInfo)

            With ButtonInfo
                .ProgramName = "Integrador"
                .ProgramSectionName = "IntegradorPrincipal"
                .IdConfiguracion = CtrL_SeguimientoEmpresas1.idConfigIntegrador
            End With

            ButtonBAL = New CLS_Button
            ButtonList = ButtonBAL.FindBy(ButtonInfo)
            If ButtonList IsNot Nothing AndAlso ButtonList.Count > 0 Then
                ' Removes the designer-placed links so only buttons built from the definitions
                ' remain.
                ProcessesRibbonPageGroup.ItemLinks.Clear()
                Dim ButtonIndex As Integer = 0
                ' ButtonInfo is reused as the loop variable, so the query object is replaced by
                ' each result.
                For Each ButtonInfo In ButtonList
                    ' Entries that are Nothing or have Id of zero or less are skipped, but
                    ' ButtonIndex still advances. For example, ids 5, 0, 7 produce Button0 and
                    ' Button2.
                    If ButtonInfo IsNot Nothing AndAlso ButtonInfo.Id > 0 Then
                        Dim ButtonImage As Image = Nothing
                        Dim ImageIndex As Integer
                        Dim NewButton As BarButtonItem
                        Dim IconBytes As Byte()

                        ' A local icon file takes precedence. Otherwise the icon bytes are fetched
                        ' by button id, and if none come back the button has no image of its own.
                        If Not System.IO.File.Exists(ButtonInfo.IconPath) Then
                            IconBytes = ButtonBAL.DownloadIconImageFile(ButtonInfo.Id)
                            If IconBytes IsNot Nothing AndAlso IconBytes.Length > 0 Then ButtonImage = Image.FromStream(New System.IO.MemoryStream(IconBytes))
                        Else
                            ButtonImage = Image.FromFile(ButtonInfo.IconPath)
                        End If

                        If ButtonImage IsNot Nothing Then LargeImageCollection.AddImage(ButtonImage, "Button" & ButtonIndex)
                        ' Without an image the button falls back to index 0, the first image in
                        ' the collection.
                        ImageIndex = 0
                        ' Looks the image up by the key just added, so the index matches the entry
                        ' even if the collection already held other images.
                        If ButtonImage IsNot Nothing Then ImageIndex = LargeImageCollection.Images.IndexOf(LargeImageCollection.Images("Button" & ButtonIndex))

                        NewButton = New BarButtonItem
                        With NewButton
                            .Caption = ButtonInfo.Prompt
                            .Description = ButtonInfo.Description
                            .Name = "Button" & ButtonIndex
                            .LargeImageIndex = ImageIndex
                            ' The whole definition travels in Tag so the click handler can tell
                            ' which process was chosen.
                            .Tag = ButtonInfo
                            .AllowAllUp = ButtonInfo.UpdateAfterExecution
                            ' Disabled definitions still get a button, which stays hidden rather
                            ' than being left out.
                            .Visibility = IIf(ButtonInfo.Enabled, BarItemVisibility.Always, BarItemVisibility.Never)
                        End With
                        ProcessesRibbonPageGroup.ItemLinks.Add(NewButton)
                        AddHandler NewButton.ItemClick, AddressOf ProcessesButtonItem_ItemClick
                    End If
                    ButtonIndex += 1
                Next
                Return True
            End If
            ProcessesRibbonPageGroup.Visible = False
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Five checks follow, covering add, edit, delete, follow-up and tools. Each runs only when
    ''' both its system number and its permission number in the config are positive. It fetches the
    ''' current user's permissions for that system and disables the matching ribbon item when the
    ''' permission entry is false. Items are only ever disabled, never re-enabled. A missing config
    ''' or a Nothing permission set leaves the items as they are.
    ''' </summary>
    Private Sub DisabledButtonPermission()
        Try
            Dim IntegradorConfigBAL As New CLS_IntegradorConfigBAL
            Dim IntegradorConfig As CLS_IntegradorConfigInfo = IntegradorConfigBAL.GetEntityObject(CtrL_SeguimientoEmpresas1.idConfigIntegrador)
            If IntegradorConfig IsNot Nothing Then
                Dim Permission As New LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer.CLS_Permission
                If IntegradorConfig.SysAdd > 0 And IntegradorConfig.NoAdd > 0 Then
                    Dim Perms As CLS_PERMISOS = CLS_PERMISOS.GetAllPerms_(IntegradorConfig.SysAdd, LORVAVEX.EVRERA.[GLOBAL].gUsuario.ID, LORVAVEX.EVRERA.[GLOBAL].gUsuario.Puesto, LORVAVEX.EVRERA.[GLOBAL].gUsuario.GroupId)
                    If Perms IsNot Nothing AndAlso Not Perms(IntegradorConfig.NoAdd) Then AddBarButtonItem.Enabled = False
                End If
                If IntegradorConfig.SysEdit > 0 And IntegradorConfig.NoEdit > 0 Then
                    Dim Perms As CLS_PERMISOS = CLS_PERMISOS.GetAllPerms_(IntegradorConfig.SysEdit, LORVAVEX.EVRERA.[GLOBAL].gUsuario.ID, LORVAVEX.EVRERA.[GLOBAL].gUsuario.Puesto, LORVAVEX.EVRERA.[GLOBAL].gUsuario.GroupId)
                    If Perms IsNot Nothing AndAlso Not Perms(IntegradorConfig.NoEdit) Then EditBarButtonItem.Enabled = False
                End If
                If IntegradorConfig.SysDelete > 0 And IntegradorConfig.NoDelete > 0 Then
                    Dim Perms As CLS_PERMISOS = CLS_PERMISOS.GetAllPerms_(IntegradorConfig.SysDelete, LORVAVEX.EVRERA.[GLOBAL].gUsuario.ID, LORVAVEX.EVRERA.[GLOBAL].gUsuario.Puesto, LORVAVEX.EVRERA.[GLOBAL].gUsuario.GroupId)
                    If Perms IsNot Nothing AndAlso Not Perms(IntegradorConfig.NoDelete) Then DeleteBarButtonItem.Enabled = False
                End If
                If IntegradorConfig.SysTracing > 0 And IntegradorConfig.NoTracing > 0 Then
                    Dim Perms As CLS_PERMISOS = CLS_PERMISOS.GetAllPerms_(IntegradorConfig.SysTracing, LORVAVEX.EVRERA.[GLOBAL].gUsuario.ID, LORVAVEX.EVRERA.[GLOBAL].gUsuario.Puesto, LORVAVEX.EVRERA.[GLOBAL].gUsuario.GroupId)
                    If Perms IsNot Nothing AndAlso Not Perms(IntegradorConfig.NoTracing) Then FollowUpRibbonPageGroup.Enabled = False
                End If
                If IntegradorConfig.SysTools > 0 And IntegradorConfig.NoTools > 0 Then
                    Dim Perms As CLS_PERMISOS = CLS_PERMISOS.GetAllPerms_(IntegradorConfig.SysTools, LORVAVEX.EVRERA.[GLOBAL].gUsuario.ID, LORVAVEX.EVRERA.[GLOBAL].gUsuario.Puesto, LORVAVEX.EVRERA.[GLOBAL].gUsuario.GroupId)
                    If Perms IsNot Nothing AndAlso Not Perms(IntegradorConfig.NoTools) Then RibbonPageGroup1.Enabled = False
                End If
            End If
        Catch ex As Exception
            ' The wrapped exception reaches the load handler's Catch, which shows it together with
            ' the stack trace.
            Throw New Exception(String.Format("EnableExportExcel: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
