' A list screen for CLS_ButtonInfo records: it fills a grid with the results of a business-layer
' query and lets the user add, edit, delete, preview and export them. Each toolbar handler runs
' only while bEnableEvents is set. It clears the flag while it works, then restores the flag,
' cursor and status message in Finally, so clicks made during an operation are ignored.
' LoadDatasource is the one refresh path: it runs on the first activation, and again after an add
' or edit dialog returns OK or a delete saves. ProcessInfo acts both as the query filter and as
' the template for new records.
Imports LORVAVEX.EVRERA.Win32.UI
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.BusinessEntities
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Forms
Imports LORVAVEX.MINETRA.WinForms.AppCode.ReportsClasses

Namespace eBook.Forms
    Public Class xEBC750010

#Region "Propiedades"
        ''' <summary>
        ''' Passed to FindBy as the filter on every load. When it is Nothing at load time, an empty
        ''' instance is created and used instead.
        ''' </summary>
        Public Property ProcessInfo As CLS_ButtonInfo
        ''' <summary>
        ''' Forwarded only to the add dialog; the edit path does not set it.
        ''' </summary>
        Public Property ShowGeneralInfoGroup As Boolean

#End Region

#Region "Eventos"
        Private Sub EC750010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
            ' bStart limits the grid setup and first load to the first activation, so regaining
            ' focus later does not reload.
            If bStart Then
                bStart = False
                ' Clearing the flag makes the other handlers, which test it, do nothing until
                ' Finally sets it back.
                If bEnableEvents Then
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    Text = My.Resources.AssemblyName
                    FormNameBarStaticItem.Caption = Name.ToString
                    Try
                        'configuracion del grid 
                        ProcessGridView.ShowFindPanel()
                        'cargamos la informacion 
                        LoadDatasource()
                    Catch ex As Exception
                        MessageBox.Show(String.Format("EC730010_Activated: {0}", ex.Message))
                    Finally
                        SetProgramMessage("")
                        bEnableEvents = True
                        Cursor = Cursors.Default
                    End Try
                End If
            End If
        End Sub

        Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    Using EBC750011 As New xEBC750011()
                        With EBC750011
                            ' The copy returned by CopyPropertyValues, not this form's
                            ' ProcessInfo, gets Id 0. The filter object kept here stays unchanged
                            ' for later loads.
                            .ProcessInfo = DirectCast(LORVAVEX.EVRERA.BusinessLayer.CLS_Reflection.CopyPropertyValues(ProcessInfo), CLS_ButtonInfo)
                            .ProcessInfo.Id = 0
                            .ShowGeneralInfoGroup = Me.ShowGeneralInfoGroup
                            If .ShowDialog() = DialogResult.OK Then
                                LoadDatasource()
                            End If
                        End With
                    End Using
                Catch ex As Exception
                    MessageBox.Show(String.Format("AddBarLargeButtonItem_ItemClick: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    ' With an empty grid or no focused row, the click does nothing.
                    If ProcessGridView.RowCount > 0 AndAlso ProcessGridView.GetFocusedRow() IsNot Nothing Then
                        Using EBC750011 As New xEBC750011()
                            With EBC750011
                                ' The grid's own row object is handed to the dialog, not a copy of
                                ' it.
                                .ProcessInfo = DirectCast(ProcessGridView.GetFocusedRow(), CLS_ButtonInfo)
                                If .ShowDialog() = DialogResult.OK Then
                                    LoadDatasource()
                                End If
                            End With
                        End Using
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    ' Both a bound data source and a focused row are needed before the user is
                    ' asked to confirm.
                    If ProcessGridControl.DataSource IsNot Nothing AndAlso ProcessGridView.GetFocusedRow() IsNot Nothing Then
                        'ask
                        If MessageBox.Show("¿Confirma que desea borrar el proceso seleccionado?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Dim ProcessInfo As CLS_ButtonInfo = TryCast(ProcessGridView.GetFocusedRow(), CLS_ButtonInfo)
                            Dim ProcessBL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button()
                            If ProcessInfo IsNot Nothing Then
                                'delete
                                With ProcessInfo
                                    ' Deletion is requested by saving the record with its Id
                                    ' negated; for example, Id 12 is sent to Save as -12.
                                    .Id = .Id * -1
                                End With
                                ' If Save throws, the Id is negated back (-12 becomes 12 again) so
                                ' the grid row keeps its real value. The exception is then
                                ' rethrown to the outer Catch, which shows it, and the reload and
                                ' success message are skipped.
                                Try
                                    ProcessBL.Save(ProcessInfo)
                                Catch
                                    ProcessInfo.Id *= -1
                                    Throw
                                End Try
                                ' Runs only after Save returned without error.
                                LoadDatasource()
                                MessageBox.Show("Proceso borrado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("DeleteBarLargeButtonItem_ItemClick: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub PreviewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
                    ' Previews whatever rows the grid currently shows, including any find-panel
                    ' filtering the grid applies.
                    ProcessGridControl.ShowPrintPreview()
                Catch ex As Exception
                    MessageBox.Show(String.Format("PreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub ExportBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportBarButtonItem.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    SetProgramMessage("Exportando a Excel. Espere un momento por favor...")
                    ' Exports from the grid control, so the file mirrors the grid as it stands.
                    LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(ProcessGridControl)
                Catch ex As Exception
                    MessageBox.Show(String.Format("ExportBarLargeButtonItem_ItemClick: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub ProcessGridControl_DoubleClick(sender As Object, e As EventArgs) Handles ProcessGridControl.DoubleClick
            ' Reuses the edit handler, including its bEnableEvents guard and its focused-row
            ' check.
            EditBarButtonItem.PerformClick()
        End Sub

        Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
            ' No guard flag is needed here; this only reopens the grid's find panel.
            ProcessGridView.ShowFindPanel()
        End Sub

#End Region

#Region "Metodos Privados"
        ''' <summary>
        ''' Errors are caught and shown here and never reach the caller, so add, edit and delete
        ''' carry on as if the reload succeeded. The status message set here is left in place for
        ''' the caller's Finally to clear.
        ''' </summary>
        Private Sub LoadDatasource()
            Try
                SetProgramMessage("Obteniendo la información de las conexiones...")
                If Me.ProcessInfo Is Nothing Then Me.ProcessInfo = New CLS_ButtonInfo
                Dim ButtonBL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button()
                ' The data source is replaced by a fresh query result on every call rather than
                ' updated in place.
                ProcessGridControl.DataSource = ButtonBL.FindBy(ProcessInfo)
                ProcessGridControl.RefreshDataSource()
            Catch ex As Exception
                MessageBox.Show(String.Format("LoadDatasource{0}", ex.Message))
            End Try
        End Sub

#End Region

        ''' <summary>
        ''' Left empty; all setup happens on the first Activated event instead.
        ''' </summary>
        Private Sub xEBC750010_Load(sender As Object, e As EventArgs) Handles Me.Load

        End Sub
    End Class

End Namespace
