' Lists integrator configurations in a DevExpress grid and sends toolbar actions on the focused
' row to other screens and to the configuration business layer. GetDataSource asks
' CLS_IntegradorConfigBAL for a simple report and binds it to the grid. Each handler reads the
' focused row's Id cell, opens a dialog or child window with it, and reloads the grid when a
' dialog returns OK. Most handlers share the bEnableEvents flag: they run only when it is True,
' clear it while working, show a wait cursor, and restore both in Finally so overlapping events
' are ignored meanwhile. The first activation, gated by bStart, loads the data and disables the
' row actions if that load fails.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_CommonFunctions
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports eBookLogic = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports eBookEntity = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Public Class xEBC820010

#Region "Eventos de la forma"
    ''' <summary>
    ''' Evento que se genera la primera vez que se activa la forma
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub xCRM_Config_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        'Status de la Aplicacion
        If bStart Then
            ' Activated fires every time the form regains focus, so clearing bStart first makes
            ' the setup below run once per form instance.
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Me.Text = My.Resources.AssemblyName
                FormNameBarStaticItem.Caption = Me.Name
                ' The find panel is opened before loading, so the search box is visible whether or
                ' not the load succeeds.
                Me.AdditionalGridView.ShowFindPanel()
                Try
                    ' GetDataSource does not catch its own errors, so a failure from the business
                    ' layer lands in the Catch below.
                    Me.GetDataSource()
                Catch ex As Exception
                    MessageBox.Show(String.Format("xIntegradorConfig_Activated: {0}", ex.Message), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Without data the row-based actions have no Id to work on, so add, edit,
                    ' delete, tabs, buttons, subsets and execute are disabled, and nothing in this
                    ' form enables them again.
                    Me.AddIntegratorBarButtonItem.Enabled = False
                    Me.EditIntegratorBarButtonItem.Enabled = False
                    Me.DeleteIntegratorBarButtonItem.Enabled = False
                    Me.TabsBarButtonItem.Enabled = False
                    Me.ButtonsBarButtonItem.Enabled = False
                    Me.SubsetsBarButtonItem.Enabled = False
                    Me.ExecuteBarButtonItem.Enabled = False
                Finally
                    ' Finally runs on success and failure alike, so the flag and cursor are
                    ' restored and later events are not blocked.
                    Me.SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End Try
            End If
        End If

    End Sub
#End Region

#Region "Eventos del menu principal de la ventana"
    ''' <summary>
    ''' Evento que genera la vista preelimar para impresión
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick

        ' Same guard pattern as the other guarded handlers: skipped while another guarded action
        ' runs, with the flag cleared for the duration and restored in Finally.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                ' The message is set before the preview so it shows while ShowPrintPreview works,
                ' and Finally blanks it again.
                Me.SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
                Me.AdditionalGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Evento que exporta a Excel la vista de los datos que se estan mostrando
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ExportExcelBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                Me.SetProgramMessage("Exportando a Excel. Espere un momento por favor...")
                ' The grid control itself is handed to the shared Excel helper, so the export
                ' follows the grid's current data.
                CLS_Excel.ExportAndOpenExcelFile(Me.AdditionalGridControl)
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Evento que se genera cuando se desea agregar una configuración al integrador
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub AddBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AddIntegratorBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                ' A fresh xEBC870011 with no Id or entity set; Using disposes it after the modal
                ' dialog closes.
                Using xIntegratorConfig As New xEBC870011()
                    ' The grid is reloaded only on OK, so a cancelled dialog leaves the current
                    ' rows and focus untouched.
                    If xIntegratorConfig.ShowDialog() = DialogResult.OK Then
                        Me.GetDataSource()
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("AddBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Evento que se genera cuando se desea editar una configuración che integrador
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub EditBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EditIntegratorBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                ' AndAlso short-circuits, so GetFocusedRow is consulted only when the view has
                ' rows; an empty grid or no focused row falls to the message below.
                If Me.AdditionalGridView.RowCount > 0 AndAlso Me.AdditionalGridView.GetFocusedRow() IsNot Nothing Then
                    ' CInt converts the boxed Id cell value, and a value that cannot be converted
                    ' throws into the Catch.
                    Dim idIntegrador As Integer = CInt(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn))
                    Dim xBAL As New eBookLogic.CLS_IntegradorConfigBAL
                    ' The entity is loaded here and handed to the dialog, unlike the add path,
                    ' where the dialog receives neither an Id nor an entity.
                    Dim entInit As eBookEntity.CLS_IntegradorConfigInfo = xBAL.GetEntityObject(idIntegrador)
                    Using xIntegratorConfig As New xEBC870011()
                        ' Both properties must be set before ShowDialog, which blocks until the
                        ' dialog closes; setting them afterwards would not reach the open dialog.
                        xIntegratorConfig.idConfiguracion = idIntegrador
                        xIntegratorConfig.AdditionalConfigBook = entInit
                        If xIntegratorConfig.ShowDialog() = DialogResult.OK Then
                            Me.GetDataSource()
                        End If
                    End Using
                Else
                    MessageBox.Show("No ha seleccionado ningún registro.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EditBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Evento que abre la pantalla para que se puedan configurar las pestañas relacionales
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub PestaniasBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles TabsBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                If Me.AdditionalGridView.RowCount > 0 AndAlso Me.AdditionalGridView.GetFocusedRow() IsNot Nothing Then
                    Dim idIntegrador As Integer = CInt(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn))
                    ' xEBC830010 receives only the Id, not a loaded entity.
                    Using xTabs As New xEBC830010
                        xTabs.idConfiguracion = idIntegrador
                        If xTabs.ShowDialog() = DialogResult.OK Then
                            Me.GetDataSource()
                        End If
                    End Using
                Else
                    MessageBox.Show("No ha seleccionado ningún registro.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("PestaniasBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Evento que se genera cuando se desea eliminar una configuración de integrador
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DeleteBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles DeleteIntegratorBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                If Me.AdditionalGridView.RowCount > 0 AndAlso Me.AdditionalGridView.GetFocusedRow() IsNot Nothing Then
                    Dim idConfiguracion As Integer = CInt(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn))
                    ' Nothing is changed unless the user answers Yes; for example, focused Id 17
                    ' asks about Configuración #17.
                    If MessageBox.Show(String.Format("¿Confirma que desea eliminar la Configuración #{0}?", idConfiguracion), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Dim bookBAL As New eBookLogic.CLS_IntegradorConfigBAL()
                        ' The record is reloaded by Id rather than taken from the grid row, so a
                        ' configuration that yields Nothing or a non-positive Id gets the
                        ' not-found message.
                        Dim BookInfo As eBookEntity.CLS_IntegradorConfigInfo = bookBAL.GetEntityObject(idConfiguracion)
                        If BookInfo IsNot Nothing AndAlso BookInfo.Id > 0 Then
                            ' Deletion is done by saving the same entity with its Id negated, for
                            ' example 17 becomes -17 and is passed to Save; the Id > 0 check above
                            ' keeps an already negative Id from being flipped back to positive.
                            BookInfo.Id *= -1
                            bookBAL.Save(BookInfo)
                            MessageBox.Show("La configuración se eliminó correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Reload so the grid reflects whatever Save left in the data source.
                            Me.GetDataSource()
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
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Realiza un doble click en el BarButton de ejecucion
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub AdditionalGridView_DoubleClick(sender As Object, e As EventArgs) Handles AdditionalGridView.DoubleClick
        ' PerformClick raises ExecuteBarButtonItem's ItemClick, so a double-click follows exactly
        ' the same path as the toolbar button.
        Me.ExecuteBarButtonItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Evento que se genera cuando se desea ejecutar un integrador
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ExecuteBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExecuteBarButtonItem.ItemClick
        ' Unlike the guarded handlers, this one runs regardless of bEnableEvents and does not
        ' touch the cursor or the program message.
        Try
            ' No row check here: if the focused cell value is Nothing, CInt yields 0 and the > 0
            ' test routes to the message.
            Dim intIdConfiguration As Integer = CInt(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn))
            If intIdConfiguration > 0 Then
                Dim IntegradorSeguimientoEmpresa As New xEBC860010()
                ' The Id is set on the embedded control before the window is shown in either
                ' branch.
                IntegradorSeguimientoEmpresa.CtrL_SeguimientoEmpresas1.idConfigIntegrador = intIdConfiguration
                With IntegradorSeguimientoEmpresa
                    ' Inside an MDI parent the window opens as a non-blocking child. Otherwise it
                    ' is modal, its columns are sized once it is shown, and it is disposed on close.
                    If Me.ParentForm IsNot Nothing Then
                        .MdiParent = Me.ParentForm
                        .Show()
                        ' Show returns at once in the MDI branch, so the columns can be fitted
                        ' right after it.
                        Me.FitSeguimientoColumns(IntegradorSeguimientoEmpresa)
                    Else
                        ' ShowDialog does not return until the window closes, so fitting is
                        ' attached to Shown instead; the lambda captures the same form instance.
                        AddHandler .Shown, Sub(s2 As Object, ev2 As EventArgs) Me.FitSeguimientoColumns(IntegradorSeguimientoEmpresa)
                        .ShowDialog()
                        ' A form shown with ShowDialog is not disposed when it closes, hence the
                        ' explicit Dispose.
                        .Dispose()
                    End If

                End With
            Else
                MessageBox.Show("No ha seleccionado ningún registro.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ExecuteBarLargeButtonItem_ItemClick: {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Evento que muestra la pantalla para que se puedan configurar los botones de procesos del integrador
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ProcesosBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ButtonsBarButtonItem.ItemClick
        ' Runs without the guard flag or a row check; a Nothing cell converts to 0, which is
        ' passed on as the Id.
        Dim idIntegrador = CInt(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn))

        Dim CLS_proc As New CLS_Process
        ' The screen identifies itself to CLS_Process by the name of the eBC820010 enum member,
        ' and passes the focused Id and this form.
        CLS_proc.OpenOptionProcesses(eBookEntity.CLS_ButtonInfo.eProgramName.eBC820010.ToString, "", idIntegrador, Me, Nothing, True)

    End Sub

    ''' <summary>
    ''' Evento que se genera cuando se desea abrir la configuracion del book principal de un integrador
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BookPrinicpBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles MainBookBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                If Me.AdditionalGridView.RowCount > 0 AndAlso Me.AdditionalGridView.GetFocusedRow() IsNot Nothing Then
                    Dim idIntegrador As Integer = CInt(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn))

                    Dim xBAL As New eBookLogic.CLS_IntegradorConfigBAL
                    ' Same sequence as the edit handler: the entity is loaded, then the Id and
                    ' entity are set on xEBC870011 before it is shown, and the grid reloads on OK.
                    Dim entInit As eBookEntity.CLS_IntegradorConfigInfo = xBAL.GetEntityObject(idIntegrador)

                    Using xIntegratorConfig As New xEBC870011()
                        xIntegratorConfig.idConfiguracion = idIntegrador
                        xIntegratorConfig.AdditionalConfigBook = entInit
                        If xIntegratorConfig.ShowDialog() = DialogResult.OK Then
                            Me.GetDataSource()
                        End If
                    End Using

                Else
                    MessageBox.Show("No ha seleccionado ningún registro.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("PestaniasBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Evento que realiza que se genera cuadno se desea abrir el modulo de SubConjuntos que guarda la configuracion
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub SubconjuntosBarLargeButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SubsetsBarButtonItem.ItemClick
        Dim idConfig As Integer
        ' Read before the Try; the info object below gets this Id even when it is 0, but it is
        ' passed on only when the Id is positive.
        idConfig = CInt(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn))

        Dim cls_subconjunto As New eBookEntity.CLS_SubConjuntosIntegradorInfo
        cls_subconjunto.IntegradorId = idConfig

        Try
            If idConfig > 0 Then


                ' This is disposed here only when modal, for the same MDI reason as the execute window.
                Dim IntegradorSubConjuntos As New xEBC880010()
                ' The subset window gets the whole info object carrying IntegradorId, rather than
                ' a bare Id.
                IntegradorSubConjuntos.SubConjuntosIntegradorInfo = cls_subconjunto

                With IntegradorSubConjuntos
                    ' No column fitting happens here; otherwise the branches behave like those of
                    ' the execute window.
                    If Me.ParentForm IsNot Nothing Then
                        .MdiParent = Me.ParentForm
                        .Show()
                    Else
                        .ShowDialog()
                        .Dispose()
                    End If

                End With
            Else
                MessageBox.Show("No ha seleccionado ningún registro.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("SubconjuntoBarLargeButtonItem_ItemClick: {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Evento que se genera cuando se desea buscar el texto dentro de la cuadricula
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ' Re-opens the find panel, which the user may have closed since the first activation.
        Me.AdditionalGridView.ShowFindPanel()
    End Sub


    ''' <summary>
    ''' Obtiene la informacion que se mostrara en el grid
    ''' </summary>
    Private Sub GetDataSource()


        ' A new business object is made on each call, and the report result replaces the grid's
        ' DataSource as a whole, so a refresh does not merge with the previous rows.
        Dim xBAL As New eBookLogic.CLS_IntegradorConfigBAL
        Me.AdditionalGridControl.DataSource = xBAL.GetSimpleReport()
    End Sub

    ''' <summary>
    ''' Turning off ColumnAutoWidth first lets BestFitColumns size each column to its content
    ''' instead of squeezing all columns into the view width; this is done for both the master and
    ''' the detail view of the embedded control.
    ''' </summary>
    Private Sub FitSeguimientoColumns(IntegradorSeguimientoEmpresa As xEBC860010)
        IntegradorSeguimientoEmpresa.CtrL_SeguimientoEmpresas1.ClientGridView.OptionsView.ColumnAutoWidth = False
        IntegradorSeguimientoEmpresa.CtrL_SeguimientoEmpresas1.ClientGridView.BestFitColumns()
        ' Detalle
        IntegradorSeguimientoEmpresa.CtrL_SeguimientoEmpresas1.ClientGridViewDET.OptionsView.ColumnAutoWidth = False
        IntegradorSeguimientoEmpresa.CtrL_SeguimientoEmpresas1.ClientGridViewDET.BestFitColumns()
    End Sub

#End Region

#Region "Plantillas de correo"

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        ' Only a focused row is checked; if the Id cell is Nothing, CInt passes 0 as IdSec.
        If (Me.AdditionalGridView.GetFocusedRow() IsNot Nothing) Then
            Using frmPlantillas As New xEBC570011()
                ' Enum.GetName turns the Integrador member of MailTypes into its name string,
                ' which ProgramSec receives.
                frmPlantillas.ProgramSec = [Enum].GetName(GetType(eBookEntity.CLS_EmailTemplateInfo.MailTypes), eBookEntity.CLS_EmailTemplateInfo.MailTypes.Integrador)
                frmPlantillas.IdSec = CInt(Me.AdditionalGridView.GetFocusedRowCellValue(Me.IdGridColumn))
                ' The dialog result is not checked, and the grid is not reloaded afterwards.
                frmPlantillas.ShowDialog()
            End Using
        End If
    End Sub

#End Region

End Class
End Namespace
