' Lists the steps of a signing workflow in a DevExpress grid and lets the user add, edit, delete,
' reorder and run them. LoadConfiguration fills the grid from CLS_PasosFlujoDeTrabajoBAL, filtered
' by CicloId when it is above zero, and each dialog that can change data is followed by a call to
' it so the grid shows the saved state. Most handlers share the bEnableEvents flag: each checks
' it, clears it while working and restores it in a Finally block, so a second click while a dialog
' is open does nothing. Reordering swaps OrdenDelPaso between neighbouring rows and saves both
' rows.
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook.Forms
Public Class xEBD400010
    ''' <summary>
    ''' Running maximum used only by UltimoOrdenPaso; it must be zero when that function starts,
    ''' which is why the function resets it on every exit path.
    ''' </summary>
    Private NumMayor As Integer = 0
    Private m_MatriculaInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MatriculaInfo
    Private m_CicloId As Integer
    Private m_TipoCiclo As Integer

    ''' <summary>
    ''' Chooses which steps LoadConfiguration loads and is passed to the add dialog; it has to be
    ''' set before the form is shown, because the Load handler already reads it.
    ''' </summary>
    Public Property CicloId() As Integer
        Get
            Return m_CicloId
        End Get
        Set(ByVal value As Integer)
            m_CicloId = value
        End Set
    End Property

    Public Property TipoCiclo() As Integer
        Get
            Return m_TipoCiclo
        End Get
        Set(ByVal value As Integer)
            m_TipoCiclo = value
        End Set
    End Property

    Private Sub xEBD160010_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' bStart keeps the load logic from running again while it is already in progress; it and
        ' bEnableEvents are both restored in the Finally block even when LoadConfiguration throws.
        If Not bStart Then Exit Sub
        bStart = False

        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False

        SetProgramMessage("Obteniendo informacion de los catalogos configurados.")
        FormNameBarStaticItem.Caption = Name
        Cursor = Cursors.WaitCursor

        ' The find panel is opened before the data is bound, so it is already visible when the
        ' grid fills.
        WorkFlowGridView.ShowFindPanel()
        Try
            LoadConfiguration()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bStart = True
            bEnableEvents = True
            SetProgramMessage("")
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub PreviewBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False

        SetProgramMessage("Generando vista previa")
        Try
            WorkFlowGridView.ShowPrintPreview()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            SetProgramMessage("")
        End Try
    End Sub

    Private Sub Export2ExcelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles Export2ExcelBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False

        SetProgramMessage("Preparando para exportar informacion a excel.")

        Try
            ' The grid control itself is handed over, not a copy of its data, so whatever the view
            ' currently shows is what gets exported.
            CLS_Excel.ExportAndOpenExcelFile(WorkFlowGridControl)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            SetProgramMessage("")
        End Try
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ' Only opens the find panel and touches no shared flag, so it also works while another
        ' handler has bEnableEvents cleared.
        WorkFlowGridView.ShowFindPanel()
    End Sub

    Private Sub AddBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False

        SetProgramMessage("Agregando nuevo...")
        Try
            ' A new step is created under the current cycle, so the dialog receives m_CicloId
            ' here, while the edit handler passes the step's own Id.
            Using zForm As New xEBD410010(m_CicloId)
                With zForm
                    ' The suggested order for the new step is one past the highest order now in
                    ' the grid, for example 4 when the rows hold 1, 2 and 3.
                    .OrdenPasoSig = UltimoOrdenPaso()
                    .LayoutControlItem4.ContentVisible = False
                    .ShowDialog()
                    LoadConfiguration()
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            SetProgramMessage("")
        End Try
    End Sub

    Private Sub CatalogGridControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        EditBarButtonItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Has no bEnableEvents check, so it still runs when WorkFlowGridView_DoubleClick calls it
    ''' through PerformClick after clearing that flag; the flag stays cleared for the whole edit
    ''' dialog.
    ''' </summary>
    Private Sub EditBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        Dim oBL_CicloDeFirmas As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL
        Dim oInfo_CicloDeFirmas As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo
        Dim oBL_Pasos As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
        Dim oInfo_Pasos As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PasosFlujoDeTrabajoInfo
        If Not WorkFlowGridView.GetFocusedDataRow Is Nothing Then
            Dim iDocNum As Integer = WorkFlowGridView.GetFocusedRowCellValue(IdGridColumn)
            ' Ids of zero or below are taken as no saved step and open nothing; otherwise the step
            ' is read by its Id and handed to the dialog as its current data.
            If iDocNum > 0 Then
                oInfo_Pasos = oBL_Pasos.GetEntityObjectByNumDoc(iDocNum)
                Using zForm As New xEBD410010(iDocNum)
                    With zForm
                        .LayoutControlItem4.ContentVisible = False
                        .PasosFlujoTrabajoInfo = oInfo_Pasos
                        .ShowDialog()
                        LoadConfiguration()
                    End With
                End Using
            End If
        End If
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        SetProgramMessage("Eliminando registro seleccionado")

        Try
            ' Exit Try still runs the Finally block, so the flag and the status message are
            ' restored when there is no focused row or the user answers No.
            If WorkFlowGridView.GetFocusedRow Is Nothing Then Exit Try
            If MessageBox.Show("Confirma que desea eliminar el registro seleccionado", "Informacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Try
            Dim oBL_Matricula As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_MatriculaBAL
            Dim iNumDoc As Integer = WorkFlowGridView.GetFocusedRowCellValue(IdGridColumn)
            If iNumDoc > 0 Then
                Dim oBL_Pasos As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
                Dim oBL_Grupos As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL
                ' The grid is reloaded only when Delete reports more than zero affected rows; a
                ' zero result leaves the grid and the user without any message.
                Dim iResultado As Integer = oBL_Pasos.Delete(iNumDoc)
                If iResultado > 0 Then
                    MessageBox.Show("Rigistro eliminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    LoadConfiguration()
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            SetProgramMessage("")
        End Try

    End Sub

    Private Sub EjecutarBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EjecutarBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        SetProgramMessage("Ejecutar proceso...")

        Try
            If WorkFlowGridView.GetFocusedDataRow Is Nothing Then Exit Try
            ' Reads the cycle column, not the step Id, because the tree structure configuration is
            ' looked up by cycle; no reload follows, since this dialog does not change the step
            ' list.
            Dim iCicloId As Integer = WorkFlowGridView.GetFocusedRowCellValue(IdCicloGridColumn)
            If iCicloId > 0 Then
                Dim oInfo_TreeStruct As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo
                Dim oBL_TreeStruct As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BookTreeStructCfg
                oInfo_TreeStruct = oBL_TreeStruct.GetEntityObject(iCicloId)
                Using zForm As New xEBC670010
                    With zForm
                        .TreeStructCfg = oInfo_TreeStruct
                        .ShowDialog()
                    End With
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            SetProgramMessage("")
        End Try
    End Sub

    ''' <summary>
    ''' Clears bEnableEvents before delegating, so the ribbon handlers stay blocked until the edit
    ''' dialog closes and the Finally block restores the flag.
    ''' </summary>
    Private Sub WorkFlowGridView_DoubleClick(sender As Object, e As EventArgs) Handles WorkFlowGridView.DoubleClick
        If Not bEnableEvents Then Exit Sub

        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Dim iNumDoc As Integer = WorkFlowGridView.GetFocusedRowCellValue(IdGridColumn)

            If iNumDoc > 0 Then
                ' Goes through the Edit button so that double-click and the ribbon share one edit
                ' path.
                EditBarButtonItem.PerformClick()
            End If

        Catch ex As Exception
            MessageBox.Show($"WorkFlowGridView_DoubleClick: {ex.Message}")

        Finally
            Cursor = Cursors.Default
            bEnableEvents = True

        End Try
    End Sub

    Private Sub LoadConfiguration()
        ' Clearing the source first makes the grid drop its old rows even when the same table is
        ' returned again.
        WorkFlowGridControl.DataSource = Nothing
        Dim oBL_Pasos As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL

        ' A cycle Id of zero or below loads the steps of every cycle.
        If m_CicloId > 0 Then
            WorkFlowGridControl.DataSource = oBL_Pasos.GetEntityObject_dt(m_CicloId)
        Else
            WorkFlowGridControl.DataSource = oBL_Pasos.GetEntityObject_dt()
        End If

        ' Groups are expanded after each load so that all steps are visible when the grid is
        ' grouped.
        WorkFlowGridView.ExpandAllGroups()
    End Sub

    Private Sub UsuariosFirmantesBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles UsuariosFirmantesBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False

        Try
            If Not WorkFlowGridView.GetFocusedRow Is Nothing Then
                ' The focused step's Id is passed to the signers dialog as its GrupoId.
                Dim iNumDoc_Grupo As Integer = WorkFlowGridView.GetFocusedRowCellValue(IdGridColumn)
                If iNumDoc_Grupo > 0 Then
                    Using zForm As New xEBD300010
                        With zForm
                            .GrupoId = iNumDoc_Grupo
                            .ShowDialog()
                            LoadConfiguration()
                        End With
                    End Using
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            SetProgramMessage("")
        End Try
    End Sub

    ''' <summary>
    ''' Swaps OrdenDelPaso between the focused row and the row above it. Example: current row with
    ''' order 3 and previous row with order 2 end as 2 and 3.
    ''' </summary>
    Private Sub UpSimpleButton_Click(sender As Object, e As EventArgs) Handles UpSimpleButton.Click
        Try
            If WorkFlowGridView.GetFocusedRow Is Nothing Then Exit Try
            ' A negative data source index means the focus is on a group row, not a data row, so
            ' there is no DataRow to swap.
            If WorkFlowGridView.GetFocusedDataSourceRowIndex < 0 Then Exit Try

            Dim oBL_Pasos As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
            Dim oCurrentRow As DataRow = WorkFlowGridView.GetFocusedDataRow
            ' Focus has to move up before the row above can be read through GetFocusedDataRow.
            WorkFlowGridView.MovePrev()
            Dim oPrevRow As DataRow = WorkFlowGridView.GetFocusedDataRow
            Dim iCurrentPos As Integer = oCurrentRow.Item("OrdenDelPaso")
            Dim iPrevPos As Integer = oPrevRow.Item("OrdenDelPaso")
            ' Both values are read before either row is written; writing first would lose one of
            ' the original orders.
            oCurrentRow.BeginEdit()
            oCurrentRow.Item("OrdenDelPaso") = iPrevPos
            oCurrentRow.EndEdit()
            oPrevRow.BeginEdit()
            oPrevRow.Item("OrdenDelPaso") = iCurrentPos
            oPrevRow.EndEdit()
            ' Focus moves up a second time to the edited row, which now holds the lower order.
            WorkFlowGridView.MovePrev()
            ' Each row is converted back to an entity and saved on its own; the grid is not
            ' reloaded, so what it shows comes from the edited DataRows.
            oBL_Pasos.Save(oBL_Pasos.GetEntityObject_dr(oCurrentRow))
            oBL_Pasos.Save(oBL_Pasos.GetEntityObject_dr(oPrevRow))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of UpSimpleButton_Click toward the next row. Example: current 2 and next 3 end as 3
    ''' and 2.
    ''' </summary>
    Private Sub DownSimpleButton_Click(sender As Object, e As EventArgs) Handles DownSimpleButton.Click
        Try
            If WorkFlowGridView.GetFocusedRow Is Nothing Then Exit Try
            If WorkFlowGridView.GetFocusedDataSourceRowIndex < 0 Then Exit Try

            Dim oBL_Pasos As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
            Dim oCurrentRow As DataRow = WorkFlowGridView.GetFocusedDataRow
            ' Focus moves down first so that the following row becomes readable as the focused
            ' DataRow.
            WorkFlowGridView.MoveNext()
            Dim oNextRow As DataRow = WorkFlowGridView.GetFocusedDataRow
            Dim iCurrentPos As Integer = oCurrentRow.Item("OrdenDelPaso")
            Dim iPrevPos As Integer = oNextRow.Item("OrdenDelPaso")
            oCurrentRow.BeginEdit()
            oCurrentRow.Item("OrdenDelPaso") = iPrevPos
            oCurrentRow.EndEdit()
            oNextRow.BeginEdit()
            oNextRow.Item("OrdenDelPaso") = iCurrentPos
            oNextRow.EndEdit()
            ' A second MoveNext follows the edited row, which now holds the higher order.
            WorkFlowGridView.MoveNext()
            oBL_Pasos.Save(oBL_Pasos.GetEntityObject_dr(oCurrentRow))
            oBL_Pasos.Save(oBL_Pasos.GetEntityObject_dr(oNextRow))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' This returns one more than the highest OrdenDelPaso in the grid. Example: orders 1, 2 and 5
    ''' give 6. When no row has an order above zero the result is 1. If an exception occurs,
    ''' NumMayor is reset and the exception is passed on to the caller.
    ''' </summary>
    Private Function UltimoOrdenPaso() As Integer
        Dim iRowscount As Integer
        Dim iReturn As Integer = 0
        Try
            iRowscount = WorkFlowGridView.RowCount
            ' Reads OrdenDelPaso row by row through grid row handles, keeping the largest value in
            ' NumMayor.
            For iCont As Integer = 0 To iRowscount
                Dim iOrdenPaso As Integer = WorkFlowGridView.GetRowCellValue(iCont, OrdenDelPasoGridColumn)
                If iOrdenPaso > NumMayor Then
                    NumMayor = iOrdenPaso
                End If
            Next
            iReturn = NumMayor + 1
            ' Resetting here on the normal path means a later call, for instance after a step was
            ' deleted, starts from zero and does not reuse an earlier maximum.
            NumMayor = 0
            Return iReturn
        Catch ex As Exception
            NumMayor = 0
            Throw
        End Try
    End Function

End Class
End Namespace
