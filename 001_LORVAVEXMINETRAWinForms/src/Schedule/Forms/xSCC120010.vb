' Provides a Windows form that lists non-advanced schedule configurations in a DevExpress grid and
' lets the user add, edit, delete, run, print or export them. On the first load it resolves the
' "Agenda_Sistema" template and stores it in ScheduleTemplateBAL, and PageReload depends on that
' template's Id to fill the Book lookup column. PageReload then binds the Book and Help lookups
' and the filtered configuration list. Every toolbar handler except Search shares the
' bEnableEvents flag as a re-entry guard, and each handler restores that flag, the cursor and, in
' most cases, the status message in its Finally block. Add and Edit call PageReload after their
' dialogs close. Delete calls it only when a row was actually removed.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.Common.Forms

Namespace Schedule.Forms
''' <summary>
''' Toolbar-driven screen whose grid rows are CLS_ScheduleConfigInfo objects. The Id column and the
''' focused row drive the per-row actions.
''' </summary>
Public Class xSCC120010

    ''' <summary>
    ''' Variable de Lógica que maneja la plantilla de agendas.
    ''' </summary>
    Private ScheduleTemplateBAL As CLS_Template


    ''' <summary>
    ''' Esta rutina contiene las configuraciones que se ejecutan cuando
    ''' se carga el formulario.
    ''' </summary>
    Private Sub xSCC120010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart makes the setup run only on the first Load. bEnableEvents is cleared during setup
        ' so toolbar handlers cannot fire while the grid is still empty.
        If bStart Then
            bStart = False
            Me.Cursor = Cursors.WaitCursor

            FormNameBarStaticItem.Caption = Name

            If bEnableEvents Then
                bEnableEvents = False

                Try
                    SchedulesGridView.ShowFindPanel()

                    'Se obtiene el id de la plantilla de agenda, para poder obtener los libros que dependen de ella.
                    SetProgramMessage("Obteniendo la configuracion de la plantilla de agendas.")
                    ' The template must be resolved before PageReload, which reads
                    ' ScheduleTemplateBAL.Id to fetch the books that depend on it.
                    ScheduleTemplateBAL = New CLS_Template("Agenda_Sistema")

                    ' An Id of zero or less means the template lookup failed. Throwing here skips
                    ' PageReload, and the Catch shows the message, so the grid stays unbound.
                    If ScheduleTemplateBAL Is Nothing OrElse ScheduleTemplateBAL.Id <= 0 Then Throw New Exception("No se encontró la platilla de agenda. Favor de ejecutar la verificacion de tablas de Minetra.")

                    SetProgramMessage("Obteniendo configuraciones existentes...")
                    PageReload()

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    ' The Finally block re-enables events even when setup failed, so the toolbar
                    ' still works afterwards.
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rutina que ejecuta la configuración seleccionada
    ''' </summary>
    Private Sub ExecuteScheduleBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExecuteScheduleBarButtonItem.ItemClick
        ' The flag is cleared on entry and always restored in Finally, so a second click while the
        ' dialog is open does nothing.
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Ejecutando la agenda...")

                ' A focused row is only required as a gate. The runner receives the whole bound
                ' list, not just the selected configuration.
                If SchedulesGridView.GetFocusedRow IsNot Nothing Then
                    Using xSCC130011 As New xSCC130011
                        ' DirectCast requires the grid's DataSource to be exactly the List(Of
                        ' CLS_ScheduleConfigInfo) set by PageReload. Any other type throws, and
                        ' the Catch below reports it.
                        xSCC130011.ScheduleConfigurationList = DirectCast(SchedulesGridView.DataSource, List(Of CLS_ScheduleConfigInfo))
                        xSCC130011.UserId = PROCNASA.GLOBAL.gUsuario.ID
                        xSCC130011.ShowDialog()
                    End Using
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Esta rutina ejecuta la edición de la configuración
    ''' de la agenda
    ''' </summary>
    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                If SchedulesGridView.GetFocusedRow IsNot Nothing Then
                    Using xSCC110010 As New xSCC110010
                        ' The focused row object is handed directly to the editor, which works
                        ' with the grid's own instance.
                        xSCC110010.ScheduleConfigInfo = SchedulesGridView.GetFocusedRow
                        xSCC110010.ShowDialog()

                        ' The reload runs after the dialog closes whatever its result, so the grid
                        ' always reflects the stored data after an edit.
                        PageReload()
                    End Using
                End If

            Catch ex As Exception
                MessageBox.Show("Error en EditBarButtonItem_ItemClick: " & ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Esta rutina ejecuta la agregación de la configuración
    ''' de la agenda
    ''' </summary>
    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try

                ' No ScheduleConfigInfo is assigned here, which is what distinguishes adding a new
                ' configuration from the edit path using the same dialog.
                Using xSCC110010 As New xSCC110010
                    xSCC110010.ShowDialog()
                End Using

                PageReload()
            Catch ex As Exception
                MessageBox.Show("Error en AddBarButtonItem_ItemClick: " & ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Esta rutina elimina la configuración seleccionada de la agenda.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                ' With no focused row the cell value is Nothing and CInt turns it into 0. The
                ' check below then skips the deletion without showing any prompt.
                Dim IdConfig As Integer = CInt(SchedulesGridView.GetFocusedRowCellValue("Id"))
                If IdConfig > 0 Then

                    Dim dResult As DialogResult = MessageBox.Show(String.Format("Confirma que desea eliminarla configuración con id [{0}]", IdConfig), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If dResult = DialogResult.Yes Then
                        Dim ConfigBAL As New CLS_ScheduleConfigBAL
                        ' Delete returns an integer count. A result of 0 leaves the grid
                        ' untouched, while 1 or more, for example 1 for a single removed row,
                        ' triggers the reload.
                        Dim Result As Integer = ConfigBAL.Delete(IdConfig)

                        If Result > 0 Then PageReload()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub PrintPreviewBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Ejecutando vista preliminar...")

                ' The preview prints the grid control as currently shown, so any find-panel filter
                ' and sorting carry through.
                SchedulesGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ExportExcelBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Exportando a Excel...")

                ' Exports the grid's current contents through the shared Excel helper and opens
                ' the resulting file.
                CLS_Excel.ExportAndOpenExcelFile(SchedulesGridControl)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ActivityTypeBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ActivityTypeBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Ejecutando el formulario de edición de tipos de actividad...")

                Dim BookBal As New CLS_Book
                ' Activity types are kept in a book looked up by name. An Id of zero or less means
                ' it was not found, and the exception below reaches the Catch.
                Dim Id As Integer = BookBal.GetId("TiposAct_Sistema")

                If Id <= 0 Then
                    Throw New Exception(String.Format("No fue posible encontrar él id del book {0}", "TiposAct_Sistema"))
                End If

                ' Opens a generic documental subset editor on that book with editing, new rows,
                ' Excel and preview enabled. The schedule grid is not reloaded afterwards.
                Using xEBC560013 As New eBook.Forms.xEBC560013(New CLS_SubsetInfo With {.SourceId = Id, .SourceType = CLS_SubsetInfo.eSubSetSourceType.Documental, .Title = "CONFIGURACION DE TIPOS DE ACTIVIDAD", .AllowEdit = True, .AllowNew = True, .DisplayExcelButton = True, .DisplayPreviewButton = True})
                    xEBC560013.ShowDialog()
                End Using

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ScheduleProcessBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ScheduleProcessBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Abriendo la pantalla de procesos...")

                ' TryCast yields Nothing both when no row is focused and when the row is not a
                ' configuration object, and either case leads to the warning message.
                Dim ScheduleConfigInfo = TryCast(SchedulesGridView.GetFocusedRow, CLS_ScheduleConfigInfo)

                If ScheduleConfigInfo IsNot Nothing Then

                    ' The process screen is keyed by the configuration Id plus program and section
                    ' names taken from CLS_ButtonInfo enum values as strings.
                    Using xEBC750010 As New eBook.Forms.xEBC750010 With {
                        .ProcessInfo = New CLS_ButtonInfo With {.IdConfiguracion = ScheduleConfigInfo.Id,
                                                                .ProgramName = CLS_ButtonInfo.eProgramName.MenuScheduleProcess.ToString,
                                                                .ProgramSectionName = CLS_ButtonInfo.eSectionProgramName.Agenda.ToString}}

                        xEBC750010.ShowDialog()
                    End Using
                Else
                    MessageBox.Show("Debe seleccionar la configuración de un arbol de la lista.")
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ' This handler skips the bEnableEvents guard because reopening the find panel has no side
        ' effects to protect against.
        SchedulesGridView.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Rutina que recarga la información de la tabla
    ''' </summary>
    Public Function PageReload() As Boolean
        ' Binds the Book and Help lookup editors and then the configuration list.
        ' ScheduleTemplateBAL must already be set by Load, otherwise the first lookup fails.
        Dim Result As Boolean

        'Objetos para el campo Book de la grilla.
        Dim BookBAL As New CLS_Book
        ' Only books belonging to the schedule template are offered in the Book column.
        Dim BookTable = BookBAL.GetSimpleHelpTable(ScheduleTemplateBAL.Id)

        ' Each help table is read by position: column 0 supplies the stored value and column 1 the
        ' text shown to the user.
        BookRepositoryItemLookUpEdit.DataSource = BookTable
        BookRepositoryItemLookUpEdit.DisplayMember = BookTable.Columns(1).ColumnName
        BookRepositoryItemLookUpEdit.ValueMember = BookTable.Columns(0).ColumnName


        'Objetos para los campos Help de la grilla.
        Dim HelpBAL As New CLS_HELP
        ' One help table is fetched once and shared by all three Help lookup columns, so they
        ' offer identical choices.
        Dim HelpTable = HelpBAL.GetSimpleHelpTable

        Help1RepositoryItemLookUpEdit.DataSource = HelpTable
        Help1RepositoryItemLookUpEdit.DisplayMember = HelpTable.Columns(1).ColumnName
        Help1RepositoryItemLookUpEdit.ValueMember = HelpTable.Columns(0).ColumnName

        Help2RepositoryItemLookUpEdit.DataSource = HelpTable
        Help2RepositoryItemLookUpEdit.DisplayMember = HelpTable.Columns(1).ColumnName
        Help2RepositoryItemLookUpEdit.ValueMember = HelpTable.Columns(0).ColumnName

        Help3RepositoryItemLookUpEdit.DataSource = HelpTable
        Help3RepositoryItemLookUpEdit.DisplayMember = HelpTable.Columns(1).ColumnName
        Help3RepositoryItemLookUpEdit.ValueMember = HelpTable.Columns(0).ColumnName

        'Obtiene las configuraciones del calendario no avanzado
        Dim ConfigBAL As New CLS_ScheduleConfigBAL
        ' The filter object carries only EsAvanzada = "N", restricting the grid to non-advanced
        ' configurations.
        Dim Filter As New CLS_ScheduleConfigInfo With {.EsAvanzada = "N"}

        SchedulesGridControl.DataSource = ConfigBAL.FindBy(Filter)
        ' RefreshDataSource forces the grid to redraw with the new list and the lookup sources
        ' just assigned.
        SchedulesGridControl.RefreshDataSource()

        Return Result
    End Function

End Class
End Namespace
