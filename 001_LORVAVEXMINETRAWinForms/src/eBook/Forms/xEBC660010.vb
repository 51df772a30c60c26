' Lists the tree-structure configurations in a grid and lets the user add, view, edit, delete,
' print and export them, and open the process screen for the selected one. The first activation
' creates m_TreeConfigBAL and fills the grid through FindBy. The add, edit and delete handlers
' reuse that same instance, so they rely on the form having been activated once. Every toolbar
' handler except the search one clears bEnableEvents on entry and restores it in Finally, so a
' click while another handler runs does nothing. The grid is reloaded after a confirmed delete and
' after an add or edit dialog closes with OK.
Imports DevExpress.XtraGrid.Views
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Namespace eBook.Forms
''' <summary>
''' Clase que permite crear o editar arboles jerarquicos.
''' </summary>
Public Class xEBC660010
#Region "Atributos"
    ''' <summary>
    ''' Business-layer object created in the Activated handler. The add, edit and delete handlers
    ''' call it, so it stays Nothing until the form has been activated once.
    ''' </summary>
    Private m_TreeConfigBAL As BusinessLayer.InternalBooks.CLS_BookTreeStructCfg
#End Region

#Region "Metodos/Funciones"
    ''' <summary>
    ''' bStart is cleared before any work so that later activations, such as returning from a child
    ''' dialog, do not reload the grid.
    ''' </summary>
    Private Sub EC660010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Me.Text = My.Resources.AssemblyName
                    FormNameBarStaticItem.Caption = Me.Name
                    'Activamos el panel de busqueda del grid
                    TreeStructGridView.ShowFindPanel()
                    SetProgramMessage("Obteniendo configuraciones disponibles...")
                    'Se instancia la clase
                    m_TreeConfigBAL = New BusinessLayer.InternalBooks.CLS_BookTreeStructCfg
                    ' An info object with no fields set is the filter passed to FindBy, and the
                    ' result is bound directly as the grid's data source.
                    TreeStructsGridControl.DataSource = m_TreeConfigBAL.FindBy(New EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo)
                Catch ex As Exception
                    ' The same text is written to the Application event log under the "eBook"
                    ' source and then shown to the user.
                    Dim sMsg As String = String.Format("EC660010_Activated: {0}", ex.Message)
                    PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMsg, "eBook", EventLogEntryType.Error, "Application")
                    MessageBox.Show(sMsg)
                Finally
                    ' Runs whether or not loading failed, so the status text, the event flag and
                    ' the cursor are always reset.
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens xEBC650010 modally to create a configuration. The grid is reloaded only on OK with a
    ''' TreeCfg whose Id is above zero, so a cancelled or unsaved dialog leaves the grid as it was.
    ''' </summary>
    Private Sub NewBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The Using block disposes the dialog after it closes, once TreeCfg has been read.
                Using frm As New xEBC650010
                    With frm
                        If .ShowDialog = DialogResult.OK Then
                            'Si se cerro la forma satisfactoriamente, primero refrescamos el grid de configuraciones
                            If (frm.TreeCfg IsNot Nothing) AndAlso (frm.TreeCfg.Id > 0) Then
                                ' FindBy re-queries with the same empty filter as the initial
                                ' load, and RefreshDataSource then redraws the grid with the new
                                ' list.
                                TreeStructsGridControl.DataSource = m_TreeConfigBAL.FindBy(New EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo)
                                TreeStructsGridControl.RefreshDataSource()
                            End If
                        End If
                    End With
                End Using
            Catch ex As Exception
                Dim sMsg As String = String.Format("NewBarLargeButtonItem_ItemClick: {0}", ex.Message)
                PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMsg, "eBook", EventLogEntryType.Error, "Application")
                MessageBox.Show(sMsg)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected configuration in one of two read-only dialogs, chosen by its category.
    ''' Nothing is saved here and the grid is not reloaded.
    ''' </summary>
    Private Sub ViewBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles VisualizarBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                If TreeStructGridView.GetFocusedRow IsNot Nothing Then
                    Dim CLS_BTSCfgInfo As EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo = New EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo
                    ' A separate business-layer instance is used here instead of m_TreeConfigBAL,
                    ' so this handler also works before the field is set.
                    Dim CLS_BTSCfg As BusinessLayer.InternalBooks.CLS_BookTreeStructCfg = New BusinessLayer.InternalBooks.CLS_BookTreeStructCfg
                    ' CInt converts the "Id" cell of the focused row. A value that cannot be
                    ' converted throws and ends up in the Catch below.
                    Dim lintTreeCfgId As Integer = CInt(TreeStructGridView.GetFocusedRowCellValue("Id"))

                    ' An Id of zero or less opens no dialog.
                    If lintTreeCfgId > 0 Then
                        CLS_BTSCfgInfo = CLS_BTSCfg.GetEntityObject(lintTreeCfgId)
                        ' A positive BookCategoryId sends the entity to xEBD110010, and a value of
                        ' 0 sends it to xEBC670010. For example, an Id of 7 with category 3 opens
                        ' xEBD110010, while the same Id with category 0 opens xEBC670010.
                        If CLS_BTSCfgInfo.BookCategoryId > 0 Then
                            Using frm As New xEBD110010
                                frm.TreeConfg = CLS_BTSCfgInfo
                                frm.ShowDialog()
                            End Using
                        Else
                            'Validamos si existe la configuración
                            If TreeStructGridView.RowCount > 0 AndAlso TreeStructGridView.GetFocusedRow IsNot Nothing Then
                                Using Frm As New xEBC670010
                                    With Frm
                                        .TreeStructCfg = CLS_BTSCfgInfo
                                        .ShowDialog()
                                    End With
                                End Using
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("ViewBarLargeButtonItem_ItemClick: {0}", ex.Message)
                PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMsg, "eBook", EventLogEntryType.Error, "Application")
                MessageBox.Show(sMsg)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edits the focused configuration in xEBC680010, but only if the grid is bound, has rows and
    ''' has a focused row.
    ''' </summary>
    Private Sub EditBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                'Se muestra la pantalla de edición para esta configuración
                If TreeStructsGridControl.DataSource IsNot Nothing AndAlso TreeStructGridView.RowCount > 0 AndAlso TreeStructGridView.GetFocusedRow IsNot Nothing Then
                    Using frm As New xEBC680010
                        With frm
                            ' The focused row object itself is passed to the dialog rather than a
                            ' freshly loaded copy.
                            .TreeCfg = TreeStructGridView.GetFocusedRow
                            If .ShowDialog = DialogResult.OK Then
                                ' On OK the list is re-read through FindBy, so the grid shows the
                                ' stored data rather than the row object handed to the dialog.
                                TreeStructsGridControl.DataSource = m_TreeConfigBAL.FindBy(New EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo)
                                TreeStructsGridControl.RefreshDataSource()
                            End If
                        End With
                    End Using
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("EditBarLargeButtonItem_ItemClick: {0}", ex.Message)
                PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMsg, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(sMsg)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused configuration by Id after a Yes/No confirmation that shows its Title.
    ''' Answering No changes nothing, and errors are only shown in a message box.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Dim lconTreeStructConfigInfo As EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo = TreeStructGridView.GetFocusedRow
                If lconTreeStructConfigInfo IsNot Nothing Then
                    If MessageBox.Show(String.Format("¿Confirma que desea eliminar el arbol [{0}]?", lconTreeStructConfigInfo.Title), _
                                       "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' The status text is set before the delete call, and the Finally block
                        ' clears it on both success and failure.
                        SetProgramMessage("Eliminando configuración del arbol seleccionado...")
                        ' Llamamos al metodo Delete de la clase BusinessLayer y le 
                        ' pasamos como parámetro el ID
                        m_TreeConfigBAL.Delete(lconTreeStructConfigInfo.Id)
                        ' After the delete the list is re-queried, so the removed row disappears
                        ' from the grid.
                        TreeStructsGridControl.DataSource = m_TreeConfigBAL.FindBy(New EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo)
                        TreeStructsGridControl.RefreshDataSource()
                        MessageBox.Show("Configuración eliminada correctamente.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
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
    ''' Shows a print preview of the grid control's current contents.
    ''' </summary>
    Private Sub PrintPreviewBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Ejecutando la vista previa a la impresion...")
                TreeStructsGridControl.ShowPrintPreview()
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
    ''' The grid control itself is passed to CLS_Excel.ExportAndOpenExcelFile.
    ''' </summary>
    Private Sub ExporExcelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExporExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Exportando vista actual a Excel...")
                CLS_Excel.ExportAndOpenExcelFile(TreeStructsGridControl)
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
    ''' Abre la pantalla para el mantenimiento de procesos del formato actual
    ''' </summary>
    Private Sub ProcessConfigBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles ProcessConfigBarButtonItem.ItemClick
        ' Opens xEBC750010 for the focused configuration. If no row is focused, a message asks the
        ' user to pick one instead.
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Ejecutando la pantalla de procesos del arbol...")

                ' GetFocusedRow returns Nothing when no row is focused, which leads to the Else
                ' branch.
                Dim CLS_TreeStructCfgInfo As EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo = TreeStructGridView.GetFocusedRow
                If CLS_TreeStructCfgInfo IsNot Nothing Then

                    Dim lfrmProcesses As New xEBC750010
                    Try
                        ' IdConfiguracion carries the configuration Id. ProgramName and
                        ' ProgramSectionName receive the enum member names as text,
                        ' "ARBOLES_JERARQUICOS" and "AH_ENLACE".
                        lfrmProcesses.ProcessInfo = New EntityObjects.InternalBooks.CLS_ButtonInfo With {.IdConfiguracion = CLS_TreeStructCfgInfo.Id, .ProgramName = EntityObjects.InternalBooks.CLS_ButtonInfo.eProgramName.ARBOLES_JERARQUICOS.ToString, .ProgramSectionName = EntityObjects.InternalBooks.CLS_ButtonInfo.eSectionProgramName.AH_ENLACE.ToString}
                        ' Passing Me makes this form the owner of the modal dialog.
                        lfrmProcesses.ShowDialog(Me)
                    Finally
                        ' The inner Finally disposes the dialog even if ShowDialog throws, before
                        ' the outer Catch handles the error.
                        If lfrmProcesses IsNot Nothing Then lfrmProcesses.Dispose()
                    End Try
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

    ''' <summary>
    ''' Muestra el panel de busqueda del grid
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ' Not guarded by bEnableEvents, so it runs even while another handler is busy. The same
        ' call is made when the form first loads.
        TreeStructGridView.ShowFindPanel()
    End Sub
#End Region
End Class
End Namespace
