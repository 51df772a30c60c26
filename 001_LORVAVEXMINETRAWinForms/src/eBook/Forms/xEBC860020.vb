' Hosts an integrator control, CTRL_Integrator1, inside a DevExpress ribbon form and forwards each
' ribbon command to it. On the first activation the form sets the control's permissions and
' adjusts the buttons to them. It then subscribes to the control's subset-button event, hands it
' the message bar item, loads it and takes the window title from its configuration. On close it
' unloads the control. VerifyPermissions runs before LoadControl, so the control already holds its
' Permissions when it loads.
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ProcessButtons
Imports LORVAVEX.MINETRA.CoreFoundation.MinetraToolService
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Ribbon

Namespace eBOOK.Forms
Public Class xEBC860020
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Eventos"

    ''' <summary>
    ''' Although named after another form, this handles this form's Closed event, and the
    ''' integrator's unload is the only teardown done here.
    ''' </summary>
    Private Sub xEBC860010_Closed(sender As Object, e As FormClosedEventArgs) Handles Me.Closed
        'Guardamos la configuración de las columnas de la vista actual.
        CTRL_Integrator1.UnloadControl()
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on every Activated event; bStart limits the setup to the first
    ''' activation, and bEnableEvents blocks re-entry while setup runs.
    ''' </summary>
    Private Sub xCRC100011_Load(sender As Object, e As EventArgs) Handles Me.Activated
        ' bStart is cleared before any work, so a setup that fails is not retried on later
        ' activations.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                '##########################################################
                'INICIO DE ZONA CRITICA
                '##########################################################
                bEnableEvents = False
                ' The outer Finally restores the message bar, cursor and bEnableEvents whether or
                ' not the inner block failed.
                Try
                    Try
                        ' Called first so the form is on screen while permissions are checked and
                        ' the control loads.
                        Show()

                        '#####################
                        'Asignamos el titulo
                        Me.FormNameBarStaticItem.Caption = Me.Name
                        '#####################
                        'Verificamos los permisos
                        VerifyPermissions()
                        '#####################

                        'Delegamos eventos para los botones de subconjutnos
                        AddHandler CTRL_Integrator1.OnSubsetProcessButtonsLoad, AddressOf CTRL_Integrator_OnSubsetProcessButtonsLoad

                        ' Handed over before LoadControl, so the control already has this form's
                        ' message bar item while it loads.
                        CTRL_Integrator1.ProgramMessageBarStaticItem = Me.ProgramMessageBarStaticItem

                        CTRL_Integrator1.LoadControl()

                        '#####################
                        'Nombre de la configuración
                        If Me.CTRL_Integrator1.IntegradorConfigInfo IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(Me.CTRL_Integrator1.IntegradorConfigInfo.Name) Then
                            Me.Text = Me.CTRL_Integrator1.IntegradorConfigInfo.Name.Trim
                            Me.ClientManagerRibbonPage.Text = Me.Text
                        End If

                    Catch ex As Exception
                        ' Any setup error, including one rethrown by VerifyPermissions, is shown
                        ' with its stack trace and the form stays open.
                        MessageBox.Show(String.Format("{0}{1}{2}", ex.Message, vbCrLf, ex.StackTrace))
                    End Try

                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    ' Events are re-enabled last, after the message and cursor are reset.
                    bEnableEvents = True
                End Try
                '##########################################################
                'FIN DE ZONA CRITICA
                '##########################################################
            End If
        End If
    End Sub

    ''' <summary>
    ''' This and the ribbon handlers below only forward to the matching integrator method, with no
    ''' checks of their own.
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        CTRL_Integrator1.SearchClient()
    End Sub

    ''' <summary>
    ''' Rebuilds the "SubsetProcesses" ribbon group from the button list the control raises.
    ''' </summary>
    Private Sub CTRL_Integrator_OnSubsetProcessButtonsLoad(e As List(Of ProcessBarButtonItem))
        Try
            Dim SubsetProcessesRibbonPageGroup As RibbonPageGroup = ClientManagerRibbonPage.GetGroupByName("SubsetProcesses")
            If SubsetProcessesRibbonPageGroup IsNot Nothing Then
                ' An existing group is emptied and removed first, so repeated events replace the
                ' buttons instead of stacking groups.
                SubsetProcessesRibbonPageGroup.ItemLinks.Clear()
                ClientManagerRibbonPage.Groups.Remove(SubsetProcessesRibbonPageGroup)
            End If

            ' A null or empty list leaves the page without the group; for example, three buttons
            ' give a new group inserted at index 2, the third group of the page.
            If e IsNot Nothing AndAlso e.Count > 0 Then
                SubsetProcessesRibbonPageGroup = New RibbonPageGroup()
                SubsetProcessesRibbonPageGroup.Name = "SubsetProcesses"
                SubsetProcessesRibbonPageGroup.Text = "Procesos del subconjunto"
                SubsetProcessesRibbonPageGroup.ItemLinks.AddRange(e)
                ClientManagerRibbonPage.Groups.Insert(2, SubsetProcessesRibbonPageGroup)
            End If

        Catch ex As Exception
            ' Errors are shown as a warning and not rethrown, so the control's event does not
            ' fail.
            MessageBox.Show(String.Format("CTRL_Integrator_OnSubsetProcessButtonsLoad: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub AddBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        CTRL_Integrator1.Add()
    End Sub

    Private Sub EditClientBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        CTRL_Integrator1.Edit()
    End Sub

    Private Sub RegisterCallBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles RegisterCallBarButtonItem.ItemClick
        CTRL_Integrator1.RegisterCall()
    End Sub

    Private Sub AddFollowUpBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles FollowUpBarButtonItem.ItemClick
        CTRL_Integrator1.AddFollow()
    End Sub

    Private Sub FollowUpHistoryBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles FollowUpHistoryBarButtonItem.ItemClick
        CTRL_Integrator1.FollowUpHistory()
    End Sub

    Private Sub ExcelExportBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        CTRL_Integrator1.Export2Excel()
    End Sub

    Private Sub DeleteClientBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        CTRL_Integrator1.Delete()
    End Sub

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        CTRL_Integrator1.Preview()
    End Sub

    ''' <summary>
    ''' The view selector and the filter button pass their events to integrator methods of the same
    ''' name.
    ''' </summary>
    Private Sub ViewBarEditItem_EditValueChanged(sender As Object, e As EventArgs) Handles ViewBarEditItem.EditValueChanged
        CTRL_Integrator1.ViewBarEditItem_EditValueChanged()
    End Sub
    Private Sub FilterBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles FilterBarButtonItem.ItemClick
        CTRL_Integrator1.FilterBarButtonItem_ItemClick()
    End Sub

#End Region


#Region "Metodos de la forma"

    ''' <summary>
    ''' Loads the global permissions for "INTEGRADOR" and the control's option key, stores them on
    ''' the control, then adjusts the ribbon buttons from them.
    ''' </summary>
    Private Sub VerifyPermissions()
        Try

            CTRL_Integrator1.Permissions = PROCNASA.Classes.CLS_PERMISOS.GetGlobalPermissions("INTEGRADOR", CTRL_Integrator1.OptionKey)

            ' Add, edit and delete are forced enabled and visible only when view permission is
            ' missing; when view is granted their state is left as it was.
            If CTRL_Integrator1.Permissions.HasPermission(PROCNASA.Permissions.bitView) = False Then
                If CTRL_Integrator1.Permissions.HasPermission(PROCNASA.Permissions.bitAdd) Then
                    Me.AddBarButtonItem.Enabled = True
                    Me.AddBarButtonItem.Visibility = BarItemVisibility.Always
                End If

                If CTRL_Integrator1.Permissions.HasPermission(PROCNASA.Permissions.bitEdit) Then
                    Me.EditBarButtonItem.Enabled = True
                    Me.EditBarButtonItem.Visibility = BarItemVisibility.Always
                End If

                If CTRL_Integrator1.Permissions.HasPermission(PROCNASA.Permissions.bitDelete) Then
                    Me.DeleteBarButtonItem.Enabled = True
                    Me.DeleteBarButtonItem.Visibility = BarItemVisibility.Always
                End If
            End If

            'Verificamos si mostramos el grupo de captura.
            Dim VisibleItemLinks As List(Of BarItemLink) = Me.ABCRibbonPageGroup.ItemLinks.Where(Function(x) x.Item IsNot Nothing AndAlso (x.Item.Visibility = BarItemVisibility.Always OrElse x.Item.Visibility = BarItemVisibility.OnlyInRuntime)).ToList
            ' The capture group is hidden when none of its items is visible at runtime, for
            ' example when add, edit and delete all remain hidden.
            If VisibleItemLinks Is Nothing OrElse VisibleItemLinks.Count <= 0 Then
                Me.ABCRibbonPageGroup.Visible = False
            End If

            ' One permission bit controls both Excel export and print preview; without it both
            ' keep their existing state.
            If CTRL_Integrator1.Permissions.HasPermission(PROCNASA.Permissions.bitAdditional5) Then
                Me.ExportExcelBarButtonItem.Enabled = True
                Me.ExportExcelBarButtonItem.Visibility = BarItemVisibility.Always
                Me.PrintPreviewBarButtonItem.Enabled = True
                Me.PrintPreviewBarButtonItem.Visibility = BarItemVisibility.Always
            End If

        Catch ex As Exception
            ' Errors are wrapped with the method name in front and end up in the activation
            ' handler's message box.
            Throw New Exception(String.Format("VerifyPermissions: {0}", ex.Message))
        End Try

    End Sub


#End Region

End Class
End Namespace
