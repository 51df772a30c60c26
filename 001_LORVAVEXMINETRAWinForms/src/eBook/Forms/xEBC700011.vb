' Lists OLAP cube configurations in a DevExpress grid and lets the user add, edit, view, delete,
' preview and export them. Load runs first: it creates the CLS_OLAPCube business object, fills the
' grid by calling FindBy with an empty CLS_OLAPCubeInfo, and loads the table of data sources into
' the Source lookup column. Add and Edit open xEBC710011 with a cube info object and the shared
' sources table. View opens xEBC720012 with only the cube Id. Whenever a dialog returns OK, the
' grid is reloaded with the same empty-criteria FindBy call. Each data handler clears
' bEnableEvents on entry and restores it in Finally, so a second click during work is ignored.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Namespace eBook.Forms
Public Class xEBC700011

    ''' <summary>
    ''' Assigned only in Load; all other handlers call it, so they rely on Load having created it
    ''' first.
    ''' </summary>
    Private CubeBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_OLAPCube
    ''' <summary>
    ''' Filled in Load; column 0 holds the lookup key and column 1 the display text. The same
    ''' DataTable reference is handed to each add or edit dialog.
    ''' </summary>
    Private AvailableSources As DataTable

#Region "Botonera"

    ''' <summary>
    ''' The dialog gets a new, blank CLS_OLAPCubeInfo. Only an OK result reloads the grid; Cancel
    ''' leaves it untouched.
    ''' </summary>
    Private Sub AddBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If bEnableEvents = False Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Using x As New xEBC710011
                With x
                    .OLAPCubeCfg = New CLS_OLAPCubeInfo
                    .AvailableSources = Me.AvailableSources
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        OLAPCubesGridControl.DataSource = CubeBAL.FindBy(New CLS_OLAPCubeInfo)
                    End If
                End With
            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format("AddBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            ' Clears the status text even though this handler never sets any, so the status bar is
            ' left empty afterwards.
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub EditBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If bEnableEvents = False Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Both checks must pass before the dialog opens; with no focused data row nothing
            ' happens and no message is shown.
            If OLAPCubesGridView.RowCount > 0 AndAlso OLAPCubesGridView.GetFocusedRow Is Nothing = False Then
                Using x As New xEBC710011
                    With x
                        ' The grid's own row object is passed, so the grid's DataSource must hold
                        ' CLS_OLAPCubeInfo items, as FindBy supplies them.
                        .OLAPCubeCfg = CType(OLAPCubesGridView.GetFocusedRow, CLS_OLAPCubeInfo)
                        .AvailableSources = Me.AvailableSources
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            OLAPCubesGridControl.DataSource = CubeBAL.FindBy(New CLS_OLAPCubeInfo)
                        End If
                    End With
                End Using

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EditBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub viewBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles viewBarButtonItem.ItemClick
        If bEnableEvents = False Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The cast runs before the RowCount check; when no row is focused, CType of Nothing
            ' yields Nothing, so it does not throw.
            Dim cubeInfo As CLS_OLAPCubeInfo = CType(OLAPCubesGridView.GetFocusedRow, CLS_OLAPCubeInfo)
            If OLAPCubesGridView.RowCount > 0 AndAlso cubeInfo Is Nothing = False Then
                Using x As New xEBC720012
                    With x
                        ' The viewer receives only the Id, not the row object.
                        .OLAPCubeId = cubeInfo.Id
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            OLAPCubesGridControl.DataSource = CubeBAL.FindBy(New CLS_OLAPCubeInfo)
                        End If
                    End With
                End Using

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("viewBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' This handler never sets a wait cursor, yet Finally still resets the cursor to Default.
    ''' </summary>
    Private Sub PreviewBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        If bEnableEvents = False Then Exit Sub
        bEnableEvents = False
        Try
            SetProgramMessage("Ejecutando vista preliminar...")
            OLAPCubesGridControl.ShowPrintPreview()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Private Sub ExportlBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportlBarButtonItem.ItemClick
        If bEnableEvents = False Then Exit Sub
        bEnableEvents = False
        Try
            SetProgramMessage("Exportando a Excel...")
            ' Exports the grid as it is currently shown, so any find-panel filter in effect is
            ' reflected in the output.
            LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(OLAPCubesGridControl)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

#End Region

    Private Sub xEBC700011_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' bStart lets the body run once; later Load events return before bEnableEvents is touched.
        If bStart = False Then Exit Sub
        bStart = False
        If bEnableEvents = False Then Exit Sub
        bEnableEvents = False
        Me.Text = My.Resources.AssemblyName
        FormNameBarStaticItem.Caption = Me.Name

        OLAPCubesGridView.ShowFindPanel()

        Me.Cursor = Cursors.WaitCursor
        Try
            CubeBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_OLAPCube
            SetProgramMessage("Obteniendo la configuración de cubos configurados...")
            OLAPCubesGridControl.DataSource = CubeBAL.FindBy(New CLS_OLAPCubeInfo)
            SetProgramMessage("Obteniendo origenes de datos disponibles...")
            ' Fetched only when not already loaded, so the sources table is read once per form.
            If Me.AvailableSources Is Nothing Then
                Dim rptBAL As New CLS_ReportBAL
                Me.AvailableSources = rptBAL.GetSimpleHelpTable
            End If
            With SourceRepositoryItemLookUpEdit
                .DataSource = Me.AvailableSources
                ' The table needs at least two columns; otherwise Columns(1) throws and the Catch
                ' below reports it.
                .DisplayMember = Me.AvailableSources.Columns(1).ColumnName
                .ValueMember = Me.AvailableSources.Columns(0).ColumnName
            End With

        Catch ex As Exception
            ' Unlike the button handlers, load failures are also written to the Windows
            ' Application event log under the assembly name before being shown.
            Dim sEx As String = String.Format("xEBC700011_Load: {0}", ex.Message)
            CLS_EventLog.WriteToEventLog(sEx, My.Resources.AssemblyName, EventLogEntryType.Error, "Application")
            MessageBox.Show(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            bEnableEvents = True

        End Try
    End Sub

    ''' <summary>
    ''' Deletion needs a focused row and a Yes answer; an empty grid shows an information message
    ''' instead.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents = False Then Exit Sub
        bEnableEvents = False
        Try
            If OLAPCubesGridView.RowCount > 0 Then
                Dim COLAPCubeInfoToDelete As CLS_OLAPCubeInfo = CType(OLAPCubesGridView.GetFocusedRow, CLS_OLAPCubeInfo)
                If COLAPCubeInfoToDelete Is Nothing = False AndAlso MessageBox.Show("¿Confirma que desea eliminar el arbol seleccionado.?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    SetProgramMessage("Eliminando configuración del arbol seleccionado...")
                    ' Deletes by Id only, then re-queries the full list so the grid reflects the
                    ' stored state.
                    Me.CubeBAL.Delete(COLAPCubeInfoToDelete.Id)
                    OLAPCubesGridControl.DataSource = CubeBAL.FindBy(New CLS_OLAPCubeInfo)
                    OLAPCubesGridControl.RefreshDataSource()
                    MessageBox.Show("Configuración eliminada correctamente.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("No hay registros a eliminar.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' Only reopens the find panel and touches no data, so it skips the bEnableEvents guard.
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        OLAPCubesGridView.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Routes through the Edit button, so a double-click gets the same guard, row check and dialog
    ''' as Edit.
    ''' </summary>
    Private Sub OLAPCubesGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles OLAPCubesGridView.DoubleClick
        EditBarButtonItem.PerformClick()
    End Sub
End Class
End Namespace
