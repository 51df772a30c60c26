' Lists integrator configurations in a DevExpress grid, with toolbar actions to add, edit, delete,
' run, print, export and link email templates. On first activation it applies report permissions
' and loads the grid. The print, export, add, edit, delete and main-book handlers share one guard:
' clear bEnableEvents, show the wait cursor, do the work, then restore flag, message and cursor in
' Finally. The focused row's Id column is the key passed to the edit dialog xEBC870020, the runner
' xEBC860020, the email form xEBC570011 and the CLS_IntegratorConfig_BAL delete. After a dialog
' returns OK or a delete succeeds, GetDataSource reloads the whole grid.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBook

Namespace eBOOK.Forms
Public Class xEBC820020

    ''' <summary>
    ''' Lazily loads the current global user's permissions for the "INTEGRADOR" scope on first read.
    ''' If no user is set or the lookup yields Nothing, an empty CLS_PERMISOS is created and cached,
    ''' so the getter never returns Nothing. Because that empty instance is cached, a user who logs
    ''' in later is not looked up again unless the setter assigns Nothing first.
    ''' </summary>
    Public Property Permissions As PROCNASA.Classes.CLS_PERMISOS
        Get
            If m_Permissions Is Nothing AndAlso PROCNASA.GLOBAL.gUsuario IsNot Nothing Then
                m_Permissions = PROCNASA.Classes.CLS_PERMISOS.GetPermissions(PROCNASA.GLOBAL.gUsuario.Login, "INTEGRADOR")
            End If

            If (m_Permissions Is Nothing) Then
                m_Permissions = New PROCNASA.Classes.CLS_PERMISOS()
            End If

            Return m_Permissions
        End Get
        Set(ByVal Value As PROCNASA.Classes.CLS_PERMISOS)
            m_Permissions = Value
        End Set
    End Property
    Private m_Permissions As PROCNASA.Classes.CLS_PERMISOS

    Private Sub xIntegradorConfig_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' bStart is cleared before anything else, so the setup below runs on the first activation
        ' only and not each time the form regains focus.
        If bStart Then
            bStart = False

            ' bEnableEvents is the reentrancy flag shared with the toolbar handlers; while it is
            ' False their clicks do nothing, so no action can start mid-load.
            If bEnableEvents Then
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                Me.Text = My.Resources.AssemblyName
                Me.FormNameBarStaticItem.Caption = Me.Name

                Me.AdditionalGridView.ShowFindPanel()

                Try

                    ' Permissions are applied before data is loaded; if either step throws, the
                    ' Catch below disables the action buttons so nothing can act on a grid that
                    ' failed to load.
                    VerifyPermissions()
                    GetDataSource()

                Catch ex As Exception
                    MessageBox.Show(String.Format("xIntegradorConfig_Activated: {0}", ex.Message), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Me.AddIntegratorBarButtonItem.Enabled = False
                    Me.EditIntegratorBarButtonItem.Enabled = False
                    Me.DeleteIntegratorBarButtonItem.Enabled = False
                    Me.TabsBarButtonItem.Enabled = False
                    Me.ButtonsBarButtonItem.Enabled = False
                    Me.SubsetsBarButtonItem.Enabled = False
                    Me.ExecuteBarButtonItem.Enabled = False
                Finally

                    ' Runs whether loading succeeded or failed, so the form is never left with
                    ' events blocked or the wait cursor showing.
                    SetProgramMessage("")

                    bEnableEvents = True

                    Me.Cursor = Cursors.Default

                End Try
            End If
        End If
    End Sub

#Region "Barra de Herramientas"

    ''' <summary>
    ''' Shows the library's print preview of the grid as currently filtered and sorted on screen.
    ''' </summary>
    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")

                Me.AdditionalGridControl.ShowPrintPreview()

            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ExportExcelBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Exportando a Excel. Espere un momento por favor...")

                ' Hands the grid control to CLS_Excel, which both exports and opens the file;
                ' failures surface only as a message box.
                CLS_Excel.ExportAndOpenExcelFile(Me.AdditionalGridControl)
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub AddBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddIntegratorBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' The grid is reloaded only when the dialog returns OK, so Cancel keeps the
                ' current rows and focused row.
                Using xfrm = New xEBC870020()
                    If (xfrm.ShowDialog() = Windows.Forms.DialogResult.OK) Then GetDataSource()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("AddBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub EditBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditIntegratorBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try

                ' Both checks are needed: an empty grid has no row, and a non-empty grid can still
                ' have no focused data row.
                If Me.AdditionalGridView.RowCount > 0 AndAlso Me.AdditionalGridView.GetFocusedRow() IsNot Nothing Then

                    Dim idConfiguracion As Integer = CType(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn), Integer)

                    Dim BalIntegratorConfig As New CLS_IntegratorConfig_BAL()
                    ' The record is re-read through the business layer instead of taken from the
                    ' grid row, so the dialog starts from the stored values; it gets both the id
                    ' and the loaded info.
                    Dim infIntegratorConfig = BalIntegratorConfig.GetIntegratorConfig(idConfiguracion)

                    Using xfrm = New xEBC870020()
                        xfrm.idConfiguracion = idConfiguracion
                        xfrm.IntegratorConfigInfo = infIntegratorConfig
                        If xfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then GetDataSource()
                    End Using
                Else
                    MessageBox.Show("No ha seleccionado ningún registro.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("EditBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub DeleteBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteIntegratorBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try

                If Me.AdditionalGridView.RowCount > 0 AndAlso Me.AdditionalGridView.GetFocusedRow() IsNot Nothing Then
                    Dim idConfiguracion As Integer = CType(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn), Integer)
                    ' Confirmation is asked before any lookup, so a No answer touches nothing.
                    If MessageBox.Show(String.Format("¿Confirma que desea eliminar la Configuración #{0}?", idConfiguracion), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) =
                        Windows.Forms.DialogResult.Yes Then
                        Dim BalIntegratorConfig As New CLS_IntegratorConfig_BAL()
                        Dim infIntegratorConfig = BalIntegratorConfig.GetIntegratorConfig(idConfiguracion)
                        ' Deletes only when the lookup returns a record with a positive Id; a
                        ' missing or zero-Id record shows a not-found message instead. Delete is
                        ' given the record's Key, not the grid id.
                        If infIntegratorConfig IsNot Nothing AndAlso infIntegratorConfig.Id > 0 Then
                            BalIntegratorConfig.Delete(infIntegratorConfig.Key)
                            MessageBox.Show("La configuración se eliminó correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            GetDataSource()
                        Else
                            MessageBox.Show("No pude encontrar el book seleccionado.")
                        End If

                    End If
                Else
                    MessageBox.Show("No ha seleccionado ningún registro.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("DeleteBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub AdditionalGridView_DoubleClick(sender As Object, e As EventArgs) Handles AdditionalGridView.DoubleClick

        ' Double-click reuses the Execute button through PerformClick, so both take the same path;
        ' it fires only when ModFunciones.IsRow accepts the grid.
        If (ModFunciones.IsRow(Me.AdditionalGridView)) Then ExecuteBarButtonItem.PerformClick()

    End Sub

    ''' <summary>
    ''' Unlike the other actions this handler skips the bEnableEvents guard and the RowCount check;
    ''' an Id of 0 or less is treated as no selection.
    ''' </summary>
    Private Sub ExecuteBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExecuteBarButtonItem.ItemClick
        Try
            Dim idIntegratorConfig = CType(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn), Integer)
            If idIntegratorConfig > 0 Then
                Dim frmIntegration As New xEBC860020()
                frmIntegration.CTRL_Integrator1.idConfigIntegrador = idIntegratorConfig
                ' Inside an MDI parent the runner opens as a non-modal child and columns are
                ' fitted right after Show. Otherwise ShowDialog blocks, so fitting is deferred to
                ' the Shown event, and the form is disposed explicitly once the dialog closes.
                If (Me.ParentForm IsNot Nothing) Then
                    frmIntegration.MdiParent = Me.ParentForm
                    frmIntegration.Show()
                    FitRunnerColumns(frmIntegration)
                Else
                    AddHandler frmIntegration.Shown, Sub() FitRunnerColumns(frmIntegration)
                    frmIntegration.ShowDialog()
                    frmIntegration.Dispose()
                End If
            Else
                MessageBox.Show("No ha seleccionado ningún registro.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("ExecuteBarLargeButtonItem_ItemClick: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the edit handler: opens xEBC870020 with the focused configuration and
    ''' reloads on OK.
    ''' </summary>
    Private Sub BookPrinicpBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles MainBookBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try

                If Me.AdditionalGridView.RowCount > 0 AndAlso Me.AdditionalGridView.GetFocusedRow() IsNot Nothing Then

                    Dim idConfiguracion As Integer = CType(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn), Integer)

                    Dim BalIntegratorConfig As New CLS_IntegratorConfig_BAL()
                    Dim infIntegratorConfig = BalIntegratorConfig.GetIntegratorConfig(idConfiguracion)

                    Using xfrm = New xEBC870020()
                        xfrm.idConfiguracion = idConfiguracion
                        xfrm.IntegratorConfigInfo = infIntegratorConfig
                        If xfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then GetDataSource()
                    End Using
                Else
                    MessageBox.Show("No ha seleccionado ningún registro.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("BookPrinicpBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ' Only reopens the grid's find panel; no data is reloaded.
        Me.AdditionalGridView.ShowFindPanel()
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        ' Opens the email template form for the focused configuration. ProgramSec gets the enum
        ' member's name as text, e.g. "Integrador", and IdSec the row's Id. There is no event
        ' guard or wait cursor here.
        If Me.AdditionalGridView.GetFocusedRow IsNot Nothing Then
            Using xfrm = New xEBC570011
                xfrm.ProgramSec = [Enum].GetName(GetType(CLS_EmailTemplateInfo.MailTypes), CLS_EmailTemplateInfo.MailTypes.Integrador)
                xfrm.IdSec = CType(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn), Integer)
                xfrm.ShowDialog()
            End Using
        End If
    End Sub

#End Region

#Region "Metodos"

    Private Sub GetDataSource()
        Dim bal As New CLS_IntegratorConfig_BAL
        ' Replaces the grid's data source with a fresh GetSimpleReport result, so every refresh is
        ' a full reload rather than an update of single rows.
        Me.AdditionalGridControl.DataSource = bal.GetSimpleReport()
    End Sub

    Private Sub FitRunnerColumns(frmIntegration As xEBC860020)
        ' ColumnAutoWidth is turned off before BestFitColumns so columns take their content widths
        ' instead of being squeezed to the grid's width; the same is done for the master and the
        ' detail grid.
        frmIntegration.CTRL_Integrator1.DataGridView.OptionsView.ColumnAutoWidth = False
        frmIntegration.CTRL_Integrator1.DataGridView.BestFitColumns()
        frmIntegration.CTRL_Integrator1.DataDetGridView.OptionsView.ColumnAutoWidth = False
        frmIntegration.CTRL_Integrator1.DataDetGridView.BestFitColumns()
    End Sub

#End Region

#Region "Validaciones"

    ''' <summary>
    ''' Verificar permisos de usuario (ver o no ver botones)
    ''' </summary>
    Private Sub VerifyPermissions()
        Try

            ' Only turns export and print preview on and makes them visible; without the
            ' permission they keep whatever state the designer gave them. Any error is rethrown
            ' with the method name prefixed, so the Activated handler's message shows where
            ' loading failed.
            If Permissions.HasPermission(PROCNASA.Classes.CLS_PERMISOS.Security.HasReports) Then
                Me.ExportExcelBarButtonItem.Enabled = True
                Me.ExportExcelBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                Me.PrintPreviewBarButtonItem.Enabled = True
                Me.PrintPreviewBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            End If

        Catch ex As Exception
            Throw New Exception(String.Format("VerifyPermissions: {0}", ex.Message))
        End Try
    End Sub

#End Region

End Class
End Namespace
