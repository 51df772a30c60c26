' Shows every position record in a DevExpress grid and lets the user add, edit, delete,
' print-preview, search and export them, or open the user list and menu-permission screens for the
' focused row. Each action that can change data ends by calling LoadData, which refetches the full
' list and rebinds the grid. Row actions read the Id or Clave cell of the focused row. The editing
' form is told which record to open through PositionCodeParm.
Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.Welravia.Forms

Namespace ABCP.Forms
Public Class xPWC280010

#Region "Variables"

#End Region

#Region "Form Events"

    Private Sub xPWC280010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Both flags must be set for loading to run, and both are cleared while it runs so the
        ' handler cannot re-enter. The Finally block restores them even when LoadData throws.
        If bStart Then
            bStart = False

            If bEnableEvents Then
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name

                PuestosGridView.ShowFindPanel()

                SetProgramMessage("Obteniendo Permisos...")

                Try
                    LoadData()
                Catch ex As Exception
                    ' A load failure is shown as a message box and the form stays open with
                    ' whatever the grid already holds.
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    bStart = True
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

#End Region

#Region "Ribbon Events"

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        With New xPWC120011

            ' Inside an MDI parent the editor opens non-modally, so Show returns at once and
            ' LoadData below runs right away rather than after the editor closes. Without a
            ' parent, ShowDialog blocks until the editor is closed.
            If Me.ParentForm IsNot Nothing Then
                .MdiParent = Me.ParentForm
                .Show()
            Else
                .ShowDialog()
            End If

            LoadData()
        End With
    End Sub

    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        With New xPWC120011

            ' GetFocusedDataRow is Nothing when no row is focused, so nothing opens. The integer
            ' Id is turned back into a string because PositionCodeParm takes text.
            If PuestosGridView.GetFocusedDataRow IsNot Nothing Then

                Dim id = CInt(PuestosGridView.GetFocusedRowCellValue(IdGridColumn))
                .PositionCodeParm = CStr(id)
                .ShowDialog()
                LoadData()
            End If
        End With
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        Try
            If PuestosGridView.GetFocusedRow IsNot Nothing Then

                Dim Id = CInt(PuestosGridView.GetFocusedRowCellValue(IdGridColumn))
                ' AndAlso short-circuits, so a position with an Id of 0 or less never prompts and
                ' is never deleted.
                If Id > 0 AndAlso
                       MessageBox.Show("Confirma que desea eliminar el puesto?", "Informacion", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.Yes Then

                    Dim objPOSITION = CLS_PUESTO.GetPuestoById_(Id)
                    Dim result = objPOSITION.Delete()
                    ' Only a positive count from Delete gives the confirmation message, but the
                    ' grid is reloaded either way.
                    If result > 0 Then
                        MessageBox.Show("Puesto eliminado.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    LoadData()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub PreviewBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        PuestosGridView.ShowPrintPreview()
    End Sub

    Private Sub FindBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles FindBarButtonItem.ItemClick
        PuestosGridView.ShowFindPanel()
    End Sub

    Private Sub Export2ExcelBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Export2ExcelBarButtonItem.ItemClick
        CLS_Excel.ExportAndOpenExcelFile(PuestosGridControl)
    End Sub

#End Region

#Region "Grid Events"

    ''' <summary>
    ''' Opens the same editor as the Edit button for the focused row.
    ''' </summary>
    Private Sub PuestosGridControl_DoubleClick(sender As Object, e As EventArgs) Handles PuestosGridControl.DoubleClick
        With New xPWC120011

            If PuestosGridView.GetFocusedDataRow IsNot Nothing Then

                Dim id = CInt(PuestosGridView.GetFocusedRowCellValue(IdGridColumn))
                .PositionCodeParm = CStr(id)
                .ShowDialog()
                LoadData()
            End If
        End With
    End Sub

    Private Sub UserListBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles UserListBarButtonItem.ItemClick
        If PuestosGridView.GetFocusedRow IsNot Nothing Then

            Dim Id = CInt(PuestosGridView.GetFocusedRowCellValue(IdGridColumn))
            Dim objPOSITION As New CLS_PUESTO

            objPOSITION = CLS_PUESTO.GetPuestoById_(Id)
            ' The user list opens only for a record that was found and has a positive ID.
            If objPOSITION IsNot Nothing AndAlso objPOSITION.ID > 0 Then
                Dim frmPWC190013 As New xPWC190011
                frmPWC190013.PosName = objPOSITION.Clave
                frmPWC190013.PosDesc = objPOSITION.Descripcion
                frmPWC190013.PosId = CStr(objPOSITION.ID)
                frmPWC190013.ShowDialog()
                ' Forms shown with ShowDialog are not disposed when they close, so each is
                ' disposed here.
                frmPWC190013.Dispose()
            End If
        End If
    End Sub

    Private Sub MenuPermisonBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles MenuPermisonBarButtonItem.ItemClick
        If PuestosGridView.GetFocusedRow IsNot Nothing Then

            ' The position's Clave text, not its Id, is passed as the suggested user for the
            ' permissions form.
            Dim optVal = PuestosGridView.GetFocusedRowCellValue(ClaveGridColumn).ToString()

            Dim frm As New xESC150011
            frm.suggestedUser = optVal
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Replaces the whole data source on each call, then resizes the columns to fit the new
    ''' content.
    ''' </summary>
    Private Sub LoadData()
        Dim data = CLS_PUESTO.GetAllPuestos_()
        PuestosGridControl.DataSource = data
        PuestosGridView.BestFitColumns()
    End Sub

#End Region
End Class
End Namespace
