' This form shows the configured dashboards in a grid grouped by dashboard type, and lets the user
' add, edit, delete, run, print-preview and export them. Load fills the grid from
' CLS_DashboardBAL.FindBy and attaches an unbound-column handler that turns each row's
' DashboardType into an ordered group label. Every toolbar handler checks the shared bEnableEvents
' flag, clears it on entry and restores it in Finally, so a click that arrives while another
' action is running is ignored. Add and edit open xEBD470010 modally and reload the whole grid
' only when that dialog returns OK, while delete reloads after removing the record. DashboardBAL
' is created only in Load, so the handlers that use it depend on Load having run first.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.GeneralBudgets
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.GeneralBudgets
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.FixedAssets
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.FixedAssets
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.BusinessLayer
Imports DevExpress.Utils

Namespace eBook.Forms
Public Class xEBD450010

#Region "Propiedades"

    Private AvailableSources As DataTable
    ''' <summary>
    ''' Business-layer object created in Load and reused by add, edit and delete; it stays Nothing
    ''' if Load fails before reaching its creation.
    ''' </summary>
    Private DashboardBAL As CLS_DashboardBAL


#End Region

#Region "Metodos Generados por Windows"

    Private Sub xEBD450010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' bStart makes this setup run once; it is cleared first, so a repeated Load does nothing.
        If bStart Then

            bStart = False
            If bEnableEvents Then

                ' Events stay disabled during loading so toolbar handlers cannot act on a
                ' half-filled grid; Finally turns them back on even when loading fails.
                bEnableEvents = False
                FormNameBarStaticItem.Caption = Name
                DashboardsGridView.ShowFindPanel()
                Me.Cursor = Cursors.WaitCursor
                Try

                    ' The handler is attached before DataSource is set, so the first binding
                    ' already gets the type labels for DashTypeGridColumn.
                    AddHandler CType(DashboardsGridView, DevExpress.XtraGrid.Views.Base.ColumnView).CustomUnboundColumnData, AddressOf DashType_CustomUnboundColumnData

                    DashboardBAL = New CLS_DashboardBAL
                    SetProgramMessage("Obteniendo la configuración de Dashboards configurados...")
                    ' An empty CLS_DashboardInfo is passed as the filter; the same call is
                    ' repeated after every add, edit and delete to rebuild the list.
                    DashboardGridControl.DataSource = DashboardBAL.FindBy(New CLS_DashboardInfo())
                    DashboardsGridView.ExpandAllGroups()

                Catch ex As Exception
                    ' Load errors are both logged to the Application event log, prefixed with the
                    ' method name, and shown to the user; the toolbar handlers below only show
                    ' them.
                    Dim msg As String = String.Format("xEBD450010_Load: {0}", ex.Message())
                    CLS_EventLog.WriteToEventLog(msg, My.Resources.AssemblyName, EventLogEntryType.Error, "Application")
                    MessageBox.Show(ex.Message())
                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try

            End If
        End If
    End Sub

#End Region

#Region "Metodos"

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If bEnableEvents Then

            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try

                Using oxEBD470010 As New xEBD470010
                    With oxEBD470010
                        ' Add passes Nothing as DashboardInfo, whereas edit passes the focused
                        ' row.
                        .DashboardInfo = Nothing
                        ' Cancelling the dialog leaves the current list untouched; only OK
                        ' triggers a reload.
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            DashboardGridControl.DataSource = DashboardBAL.FindBy(New CLS_DashboardInfo())
                            DashboardsGridView.ExpandAllGroups()
                        End If
                    End With
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("AddBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If bEnableEvents Then

            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try

                'obteniendo variables

                If DashboardsGridView.RowCount > 0 Then
                    ' With grouping on, a group row can have focus, so the focused row is checked
                    ' for Nothing before it is used.
                    If Not DashboardsGridView.GetFocusedRow Is Nothing Then

                        Using oxEBD470010 As New xEBD470010
                            With oxEBD470010

                                .DashboardInfo = DashboardsGridView.GetFocusedRow
                                ' Variables are read by Id before the type checks below, so this
                                ' call runs even when the edit is then refused.
                                .DashboardQuestionInfo = DashboardBAL.GetDashboardsVariables(.DashboardInfo.Id)

                                ' Template dashboards need a Yes to continue, and internal ones
                                ' are refused. Exit Sub inside Try still runs Finally and disposes
                                ' the Using dialog, so the flag and cursor are restored.
                                If .DashboardInfo.DashboardType = CLS_DashboardInfo.eDashboardType.TemplateDashboard Then
                                    If MessageBox.Show("Importante: No es recomendable editar dashboards de los módulos debido a que posteriormente los cambios pueden perderse con una actualización, ¿Confirma que desea editar el reporte?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                        Exit Sub
                                    End If
                                ElseIf .DashboardInfo.DashboardType = CLS_DashboardInfo.eDashboardType.Internal Then
                                    MessageBox.Show("No es posible editar dashboards internos.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End If

                                ' The grid is rebuilt only when the editor returns OK.
                                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    DashboardGridControl.DataSource = DashboardBAL.FindBy(New CLS_DashboardInfo())
                                    DashboardsGridView.ExpandAllGroups()
                                End If

                            End With
                        End Using


                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("EditBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then

            bEnableEvents = False
            Try

                If DashboardsGridView.RowCount > 0 Then

                    ' GetFocusedRow returns Object and is assigned without an explicit cast. It
                    ' can be Nothing when a group row has focus, in which case nothing happens.
                    Dim oDashboardInfo As CLS_DashboardInfo = DashboardsGridView.GetFocusedRow

                    If oDashboardInfo IsNot Nothing Then
                        If MessageBox.Show("¿Confirma que desea eliminar el Dashboard seleccionado.?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            SetProgramMessage("Eliminando configuración del Dashboard seleccionado...")
                            ' The record is deleted by Id and the list is then fetched again, so
                            ' the grid reflects the stored state rather than a locally removed
                            ' row.
                            DashboardBAL.Delete(oDashboardInfo.Id)
                            DashboardGridControl.DataSource = DashboardBAL.FindBy(New CLS_DashboardInfo())
                            DashboardGridControl.RefreshDataSource()
                            DashboardsGridView.ExpandAllGroups()
                            MessageBox.Show("Configuración eliminada correctamente.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If

                Else
                    ' This message appears only when the grid has no rows, not when a group row is
                    ' focused.
                    MessageBox.Show("No hay registros a eliminar.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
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

    Private Sub viewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles viewBarButtonItem.ItemClick

        If bEnableEvents Then

            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try

                If Not DashboardsGridView Is Nothing Then
                    If DashboardsGridView.RowCount > 0 Then
                        Dim DashboardInfo As CLS_DashboardInfo = DashboardsGridView.GetFocusedRow
                        ' The runner is created before the row check; PerformDashboard gets the
                        ' dashboard Id and an empty ArrayList, so no values are passed in that
                        ' argument.
                        Dim oCLS_DashboardReal As New CLS_DashboardReal

                        If Not DashboardInfo Is Nothing Then
                            oCLS_DashboardReal.PerformDashboard(DashboardInfo.Id, New ArrayList())
                        End If

                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("viewBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If

    End Sub

    Private Sub PreviewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick

        If bEnableEvents Then

            bEnableEvents = False


            Try

                SetProgramMessage("Ejecutando vista preliminar...")
                ' The preview is produced from the grid control as it is currently displayed.
                DashboardGridControl.ShowPrintPreview()

            Catch ex As Exception
                MessageBox.Show(ex.Message())
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try

        End If
    End Sub

    Private Sub ExportlBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportlBarButtonItem.ItemClick

        If bEnableEvents Then

            bEnableEvents = False

            Try

                SetProgramMessage("Exportando a Excel...")
                'Exportar a Excel
                LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(DashboardGridControl)

            Catch ex As Exception
                MessageBox.Show(ex.Message())
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try

        End If

    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ' The find panel is also opened in Load, so this only re-shows it after the user has
        ' closed it.
        DashboardsGridView.ShowFindPanel()
    End Sub

    Private Sub OLAPCubesGridView_DoubleClick(sender As Object, e As EventArgs) Handles DashboardsGridView.DoubleClick
        ' Double-clicking reuses the edit handler through PerformClick, so the same bEnableEvents
        ' gate, row checks and type restrictions apply.
        EditBarButtonItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Supplies the unbound DashTypeGridColumn value used for grouping. The numeric prefixes fix
    ''' the sort order: a TemplateDashboard row gets "02_DashboardsDeLosModulos", which sorts after
    ''' the user group "01_…" and before the internal group "03_…". Any other DashboardType leaves
    ''' e.Value unset.
    ''' </summary>
    Private Sub DashType_CustomUnboundColumnData(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs)

        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Verify the column and check whether the data is being obtained     
        If (e.Column.Name = "DashTypeGridColumn") AndAlso e.IsGetData Then
            ' Rows come from FindBy as CLS_DashboardInfo objects; CType throws if a row of another
            ' type is ever bound.
            Dim oDashboardInfo As CLS_DashboardInfo = CType(e.Row, CLS_DashboardInfo)
            ' Get the group text for the dashboard type of the row
            Select Case oDashboardInfo.DashboardType
                Case CLS_DashboardInfo.eDashboardType.User
                    e.Value = "01_DashboardsDeUsuario"
                Case CLS_DashboardInfo.eDashboardType.TemplateDashboard
                    e.Value = "02_DashboardsDeLosModulos"
                Case CLS_DashboardInfo.eDashboardType.Internal
                    e.Value = "03_DashboardsInternos"
            End Select
        End If

    End Sub

#End Region

End Class
End Namespace
