' Lists the integrator tabs of one configuration in a grid and lets the user add, edit, remove,
' print-preview and export them to Excel. On first activation the form creates its business-layer
' object and loads the grid through GetDataSource, so idConfiguracion must be set before the form
' is shown. Each toolbar handler clears bEnableEvents, shows a wait cursor and works inside Try,
' then restores both in Finally, so a click while another handler runs is ignored. Add and edit
' open a dialog form and reload the grid only when it returns OK.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Public Class xEBC830010

#Region "Variables"
    ''' <summary>
    ''' Created on first activation and used by the load, edit and delete paths; until then it is
    ''' Nothing.
    ''' </summary>
    Private m_IntegratorTabBAL As CLS_IntegradorPestanasBAL
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Identifies the configuration whose tabs are listed. It filters the report in GetDataSource
    ''' and is passed to the dialog for new and edited tabs.
    ''' </summary>
    Property idConfiguracion As Integer

#End Region


#Region "Eventos Form"

    Private Sub xCRMconfig2_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated

        ' bStart is cleared before loading, so later activations of the form skip this setup while
        ' it stays False.
        If bStart Then
            bStart = False
            If bEnableEvents Then

                ' Clearing the flag blocks the toolbar handlers, which all test it, while the
                ' initial load runs.
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Me.Text = My.Resources.AssemblyName
                Me.FormNameBarStaticItem.Caption = Me.Name

                AdditionalGridView.ShowFindPanel() ' muestra el panel de busqueda

                Try
                    'Se crea el objeto de logica de negocios
                    m_IntegratorTabBAL = New CLS_IntegradorPestanasBAL()

                    'Se trae la data actualizada
                    GetDataSource()

                Catch ex As Exception
                    MessageBox.Show(String.Format("xCRMconfig2_Activated: {0}", ex.Message))
                Finally
                    ' Finally restores the message, the flag and the cursor even when creation or
                    ' loading throws; otherwise the toolbar handlers would stay disabled.
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try

            End If
        End If

    End Sub


#End Region

#Region "Eventos Botones"

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
                AdditionalGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The export helper receives the grid control itself, so the file is built from what the grid
    ''' currently holds.
    ''' </summary>
    Private Sub ExportExcelBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Exportando a Excel. Espere un momento por favor...")
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(AdditionalGridControl)
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub AddBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddTabBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Se llama al formulario para agregar una nueva pestaña
                Using xEBCdwf As New xEBC840010
                    With xEBCdwf
                        ' The dialog receives only the configuration id, because a new tab has no
                        ' existing record to load.
                        .idConfiguracion = idConfiguracion
                        ' Any result other than OK, such as a cancel, leaves the grid as it is.
                        If .ShowDialog() = DialogResult.OK Then
                            GetDataSource() ' Si se creo una pestaña
                        End If
                    End With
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

    Private Sub EditBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditTabBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Se obtiene el id de la pestaña a editar
                If AdditionalGridView.RowCount > 0 AndAlso AdditionalGridView.GetFocusedRow IsNot Nothing Then
                    ' The id cell of the focused row identifies the record. The RowCount and
                    ' focused-row checks above keep an empty grid from being read.
                    Dim ID As Integer = CInt(AdditionalGridView.GetFocusedRowCellValue(IdGridColumn))

                    ' Se llama al formulario para editar la pestaña
                    Using xEBCdwf As New xEBC840010
                        With xEBCdwf
                            .AdditionalBook = m_IntegratorTabBAL.GetEntityObject(ID)
                            ' The loaded record is given this form's configuration id before the
                            ' dialog opens, whatever value it came back with.
                            .AdditionalBook.IdConfiguracion = idConfiguracion
                            If .ShowDialog() = DialogResult.OK Then
                                GetDataSource() ' Si se modifico una pestaña
                            End If
                        End With
                    End Using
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

    Private Sub DeleteBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteTabBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Se obtiene el id de la pestaña a eliminar
                If AdditionalGridView.RowCount > 0 AndAlso AdditionalGridView.GetFocusedRow IsNot Nothing Then
                    Dim iID As Integer = CInt(AdditionalGridView.GetFocusedRowCellValue(IdGridColumn))

                    ' Se pregunta si se desea eliminar la pestaña
                    If MessageBox.Show(String.Format("¿Confirma que desea eliminar la Pestana #{0}?", iID), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Dim oInfo As CLS_IntegradorPestanasInfo = m_IntegratorTabBAL.GetEntityObject(iID)
                        ' Requiring a positive Id skips records that were not found and records
                        ' whose Id is already negative, since negating those again would turn them
                        ' positive.
                        If oInfo IsNot Nothing AndAlso oInfo.Id > 0 Then
                            ' The record is saved with its Id negated; for example, Id 7 is passed
                            ' to Save as -7. A confirmation message follows and the grid is
                            ' reloaded.
                            oInfo.Id *= -1
                            m_IntegratorTabBAL.Save(oInfo)
                            MessageBox.Show("La relación se quitó correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            GetDataSource() ' se trae la data actualizada
                        Else
                            MessageBox.Show("No pude encontrar el book seleccionado.")
                        End If

                    End If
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


#End Region

#Region "Otros Eventos"

    ''' <summary>
    ''' PerformClick routes through the edit handler, so a double-click gets the same bEnableEvents
    ''' guard and focused-row checks.
    ''' </summary>
    Private Sub AdditionalGridView_DoubleClick(sender As Object, e As EventArgs) Handles AdditionalGridView.DoubleClick
        ' Se edita la pestaña que se tiene seleccionada
        EditTabBarButtonItem.PerformClick()
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ' muestra el panel de busqueda
        AdditionalGridView.ShowFindPanel()
    End Sub
#End Region

#Region "Procedimientos"

    ''' <summary>
    ''' Replaces the grid's data source with the report for idConfiguracion. It depends on
    ''' m_IntegratorTabBAL having been created in the Activated handler. Any exception is shown in a
    ''' message box rather than passed on, so callers carry on after a failed load.
    ''' </summary>
    Private Sub GetDataSource()
        Try
            AdditionalGridControl.DataSource = m_IntegratorTabBAL.GetSimpleReportByIdConfig(idConfiguracion)
        Catch ex As Exception
            MessageBox.Show(String.Format("GetDataSource: {0}", ex.Message))

        End Try
    End Sub

#End Region

    Public Property IdIntegrador As Integer
End Class
End Namespace
