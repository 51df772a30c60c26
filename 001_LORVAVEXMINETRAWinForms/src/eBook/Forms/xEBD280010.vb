' Lists the signer groups of a signature cycle in a DevExpress grid and lets the user add, edit,
' delete, reorder and print or export them, or open their signer users, a tree configuration or
' process options. Each action opens a modal child form and then calls LoadConfiguration, which
' rebinds the grid from CLS_GruposFirmantesBAL and refocuses the row that was edited. Most
' handlers share the bEnableEvents flag: they run only when it is True, clear it while working and
' restore it in Finally, so a second click during an action does nothing. CicloId and TipoCiclo
' must be set before the form loads, because loading and the add and edit dialogs read them.
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Namespace eBook.Forms
Public Class xEBD280010

    ''' <summary>
    ''' Grid row handle saved before a dialog opens so LoadConfiguration can refocus that row after
    ''' rebinding; LoadConfiguration resets it to 0, and 0 means nothing to restore, so the first
    ''' row (handle 0) is never refocused explicitly.
    ''' </summary>
    Dim IndexEditSelected As Integer = 0

    ''' <summary>
    ''' Cycle whose groups are listed; when it is 0 or negative, LoadConfiguration uses the
    ''' parameterless GetEntityObject overload instead of filtering by cycle. It is also passed to
    ''' the xEBD290010 constructor for add and edit.
    ''' </summary>
    Private m_CicloId As Integer
    Public Property CicloId() As Integer
        Get
            Return m_CicloId
        End Get
        Set(ByVal value As Integer)
            m_CicloId = value
        End Set
    End Property

    ''' <summary>
    ''' Cycle type passed to xEBD290010; the value 2 picks which layout items of that form are
    ''' shown.
    ''' </summary>
    Private m_TipoCiclo As Integer
    Public Property TipoCiclo() As Integer
        Get
            Return m_TipoCiclo
        End Get
        Set(ByVal value As Integer)
            m_TipoCiclo = value
        End Set
    End Property

    ''' <summary>
    ''' Carga los componentes iniciales de la forma.
    ''' Consulta y muestra la informacion de los catalogos configurados del sistema.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub xEBD160010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart and bEnableEvents both gate loading; both are restored only inside the inner
        ' branch, so if bEnableEvents is already False here, bStart stays False afterwards.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False

                SetProgramMessage("Obteniendo informacion de los catalogos configurados.")

                FormNameBarStaticItem.Caption = Me.Name

                Me.Cursor = Cursors.WaitCursor

                GruposFirmantesGridView.ShowFindPanel()

                Try
                    ' Errors while loading are shown as a message box rather than aborting the
                    ' form, and the cursor and status message are reset in Finally either way.
                    LoadConfiguration()
                Catch ex As Exception
                    Windows.Forms.MessageBox.Show(ex.Message, "Informacion", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                Finally
                    bStart = True
                    bEnableEvents = True

                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Genera y muestra la informacion del grid en forma de documento imprimible (reporte).
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub PreviewBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            SetProgramMessage("Generando vista previa")

            Try
                'Si hay informacion para exportar, abre el documento (reporte).
                GruposFirmantesGridView.ShowPrintPreview()
            Catch ex As Exception
                Windows.Forms.MessageBox.Show(ex.Message, "Informacion", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Finally
                bEnableEvents = True

                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Crea y muestra la información del grid en una hoja de excel.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Export2ExcelBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Export2ExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            SetProgramMessage("Preparando para exportar informacion a excel.")

            Try
                'Abre y muestra la información de la hoja de excel.
                CLS_Excel.ExportAndOpenExcelFile(GruposFirmantesGridControl)
            Catch ex As Exception
                Windows.Forms.MessageBox.Show(ex.Message, "Informacion", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Finally
                bEnableEvents = True

                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Permite filtrar el grid reduciendo las filas que aparecen en pantalla.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        GruposFirmantesGridView.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Muestra la ventana para el alta de un nuevo registro.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            SetProgramMessage("Agregando nuevo...")

            Try
                'Deshabilita eventos.
                'Muestra la ventana para el captura de nuevo registro.
                'Al cerrar y regresar al listado, resetea los eventos.

                Using xform As New xEBD290010(CicloId)
                    ' TipoCiclo 2 hides LayoutControlItem4 and shows LayoutControlItem5; any other
                    ' value hides LayoutControlItem5 and LayoutControlItem7. The edit handler
                    ' applies the same rule, so both places must change together.
                    If TipoCiclo = 2 Then
                        xform.LayoutControlItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                        xform.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Else
                        xform.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                        xform.LayoutControlItem7.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    End If
                    xform.TipoCiclo = TipoCiclo
                    xform.ShowDialog()
                    ' Reloads after the dialog closes whatever its result, so the list reflects
                    ' anything the dialog saved.
                    LoadConfiguration()
                End Using
            Catch ex As Exception
                Windows.Forms.MessageBox.Show(ex.Message, "Informacion", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Finally
                bEnableEvents = True

                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Manipula el doble click en el grid y ejecuta la modificación del registro seleccionado.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CatalogGridControl_DoubleClick(sender As Object, e As EventArgs)
        'Ejecuta el proceso de edicion.
        EditBarButtonItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Muestra la ventana para modificar el registro seleccionado.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EditBarButtonItem.ItemClick

        Dim oBAL As New CLS_GruposFirmantesBAL
        Dim oINFO As New CLS_GruposFirmantesInfo

        Dim oBALCiclo As New CLS_CicloDeFirmasBAL
        Dim oINFOCiclo As New CLS_CicloDeFirmasInfo

        ' This handler does not check or change bEnableEvents, so it still runs when
        ' GruposFirmantesGridView_DoubleClick triggers it via PerformClick after clearing the
        ' flag. It has no Try block, so in that path an exception reaches the double-click
        ' handler's Catch.
        If Not GruposFirmantesGridView.GetFocusedDataRow() Is Nothing Then
            'Obtiene el Id seleccionado.  
            Dim Id As Integer = CInt(GruposFirmantesGridView.GetFocusedRowCellValue(IdGridColumn))
            'Si se cumple la condicion es por q esta en el grid.
            If Id > 0 Then
                ' Stores the focused handle before reloading so LoadConfiguration returns focus to
                ' this row; for a row with handle 0 nothing is stored in effect.
                IndexEditSelected = GruposFirmantesGridView.FocusedRowHandle
                'Obtiene la informacion de la cuenta seleccionada.
                'Muestra la ventana de modificacion.
                oINFO = oBAL.GetEntityObject(Id)

                Using xform As New xEBD290010(CicloId)
                    xform.GruposFirmantesInfo = oINFO
                    If TipoCiclo = 2 Then
                        xform.LayoutControlItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                        xform.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Else
                        xform.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                        xform.LayoutControlItem7.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    End If
                    xform.TipoCiclo = TipoCiclo
                    xform.ShowDialog()
                    LoadConfiguration()
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Elimina un registro de la configuración del catalogo.
    ''' Manipula los mensajes de exception.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            SetProgramMessage("Eliminando registro seleccionado")

            Try
                'Verifica y muestra un mensaje de confirmacion.
                If Not GruposFirmantesGridView.GetFocusedRow() Is Nothing Then

                    ' Nothing is deleted unless the user answers Yes; the Id must also be
                    ' positive.
                    If MessageBox.Show("Confirma que desea eliminar el registro seleccionado", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        'Obtiene el Id del elemento seleccionado.
                        Dim NumDoc As Integer = CInt(GruposFirmantesGridView.GetFocusedRowCellValue(IdGridColumn))
                        'Si existe la referencia.
                        If NumDoc > 0 Then

                            'Ejecuta el proceso de eliminado sobre la BD.
                            Dim oBAL As New CLS_GruposFirmantesBAL
                            Dim result As Integer

                            result = oBAL.Delete(NumDoc)

                            'Verifica que se haya eliminado.
                            If result > 0 Then

                                'Muestra mensaje de confirmacion.
                                'Actualiza el grid.
                                MessageBox.Show("Registro eliminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                LoadConfiguration()
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                Windows.Forms.MessageBox.Show(ex.Message, "Informacion", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Finally
                bEnableEvents = True

                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens xEBC670010 for the tree structure configuration of the focused row's cycle. The cycle
    ''' Id comes from IdCicloGridColumn of the grid row, not from the CicloId property.
    ''' </summary>
    Private Sub EjecutarBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EjecutarBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            SetProgramMessage("Ejecutar proceso...")

            Try
                If Not GruposFirmantesGridView.GetFocusedDataRow() Is Nothing Then
                    ' This local variable shadows the CicloId property within this method, so the
                    ' form-level cycle is neither read nor changed here.
                    Dim CicloId As Integer = CInt(GruposFirmantesGridView.GetFocusedRowCellValue(IdCicloGridColumn))
                    If CicloId > 0 Then
                        Dim oINFO As New CLS_BookTreeStructCfgInfo
                        Dim oBAL As New CLS_BookTreeStructCfg

                        oINFO = oBAL.GetEntityObject(CicloId)

                        Using xForm As New xEBC670010
                            xForm.TreeStructCfg = oINFO
                            xForm.ShowDialog()
                        End Using
                    End If
                End If
            Catch ex As Exception
                Windows.Forms.MessageBox.Show(ex.Message, "Informacion", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Finally
                bEnableEvents = True

                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Manipula el evento doble click sobre el grid.
    ''' Modifica el registro seleccionado.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub GruposFirmantesGridView_DoubleClick(sender As Object, e As EventArgs) Handles GruposFirmantesGridView.DoubleClick
        If bEnableEvents Then
            Try
                ' The flag is cleared before PerformClick, and the edit handler ignores it, so the
                ' edit still runs while other guarded handlers cannot.
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                'Obtiene el Id.
                Dim NumDoc As Integer = CInt(GruposFirmantesGridView.GetFocusedRowCellValue(IdGridColumn))

                'Se verifica la referencia.
                If NumDoc > 0 Then
                    'Ejecuta la modificaciòn.
                    EditBarButtonItem.PerformClick()
                End If
            Catch ex As Exception
                ' Unlike the other handlers, the message is prefixed with the method name and has
                ' no caption or icon.
                Windows.Forms.MessageBox.Show($"GruposFirmantesGridView_DoubleClick: {ex.Message}")
            Finally
                Me.Cursor = Cursors.Default

                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Carga el listao de catalogos configurados.
    ''' </summary>
    Private Sub LoadConfiguration()
        'Limpia el grid.
        GruposFirmantesGridControl.DataSource = Nothing

        'Obtiene el listado de catalogos configurados.
        Dim oBAL As New CLS_GruposFirmantesBAL

        ' A positive cycle Id filters the groups with GetEntityObjects(m_CicloId); otherwise the
        ' parameterless GetEntityObject result is bound.
        If m_CicloId > 0 Then
            GruposFirmantesGridControl.DataSource = oBAL.GetEntityObjects(m_CicloId)
        Else
            'Actualiza el grid.
            GruposFirmantesGridControl.DataSource = oBAL.GetEntityObject()
        End If

        'Expande todos los grupos.
        GruposFirmantesGridView.ExpandAllGroups()


        'Enfoca el ultimo registro que se movio.
        If Me.IndexEditSelected > 0 Then
            GruposFirmantesGridView.FocusedRowHandle = Me.IndexEditSelected
            GruposFirmantesGridView.SelectRow(Me.IndexEditSelected)
            Me.IndexEditSelected = 0
        End If
    End Sub

    ''' <summary>
    ''' Opens xEBD300010 for the focused group's users, passing its Id as GrupoId, then reloads and
    ''' refocuses the same row. It clears the status message at the end but sets none at the start.
    ''' </summary>
    Private Sub UsuariosFirmantesBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles UsuariosFirmantesBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            Try
                If Not GruposFirmantesGridView.GetFocusedRow() Is Nothing Then
                    'Obtiene el Id seleccionado.  
                    Dim Id As Integer = CInt(GruposFirmantesGridView.GetFocusedRowCellValue(IdGridColumn))
                    'Si se cumple la condicion es por q esta en el grid.
                    If Id > 0 Then

                        Me.IndexEditSelected = GruposFirmantesGridView.FocusedRowHandle

                        'Muestra la ventana de configuración.
                        Using xform As New xEBD300010
                            xform.GrupoId = Id
                            xform.ShowDialog()
                            LoadConfiguration()
                        End Using
                    End If
                End If
            Catch ex As Exception
                Windows.Forms.MessageBox.Show(ex.Message, "Informacion", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Finally
                bEnableEvents = True

                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves the focused group one place up by swapping its OrdenJerarquico with the row above it
    ''' and saving both. This handler is not guarded by bEnableEvents and does not reload the grid.
    ''' </summary>
    Private Sub UpSimpleButton_Click(sender As Object, e As EventArgs) Handles UpSimpleButton.Click

        Try
            If Not GruposFirmantesGridView.GetFocusedRow() Is Nothing Then
                ' A data source index of 0 is the first row, which has no row above it, so nothing
                ' happens there.
                If GruposFirmantesGridView.GetFocusedDataSourceRowIndex() > 0 Then
                    Dim oBAL As New CLS_GruposFirmantesBAL
                    Dim obtenerFilaSeleccionada As Data.DataRow = GruposFirmantesGridView.GetFocusedDataRow()
                    ' Focus has to move to the neighbor before GetFocusedDataRow can return it;
                    ' the selected row is captured first.
                    GruposFirmantesGridView.MovePrev()
                    Dim objGrupoAEditar As Data.DataRow = GruposFirmantesGridView.GetFocusedDataRow()
                    ' Example: selected OrdenJerarquico 5 and the row above 4; after the swap the
                    ' selected row holds 4 and the other holds 5.
                    Dim auxOrdenJerarquicoAEditar As Integer = CInt(obtenerFilaSeleccionada("OrdenJerarquico"))
                    Dim auxOrdenJerarquicoAux As Integer = CInt(objGrupoAEditar("OrdenJerarquico"))
                    ' BeginEdit and EndEdit wrap each single-column change so each DataRow commits
                    ' its new value before it is converted to an entity.
                    obtenerFilaSeleccionada.BeginEdit()
                    obtenerFilaSeleccionada("OrdenJerarquico") = auxOrdenJerarquicoAux
                    obtenerFilaSeleccionada.EndEdit()
                    objGrupoAEditar.BeginEdit()
                    objGrupoAEditar("OrdenJerarquico") = auxOrdenJerarquicoAEditar
                    objGrupoAEditar.EndEdit()
                    ' Focus moves up once more after the swap, before either row is saved.
                    GruposFirmantesGridView.MovePrev()
                    ' Each edited DataRow is converted to an entity through the GetEntityObject
                    ' overload that takes a row, then saved on its own; if the first Save succeeds
                    ' and the second fails, only one order value is stored, and the Catch shows
                    ' the error.
                    oBAL.Save(oBAL.GetEntityObject(obtenerFilaSeleccionada))
                    oBAL.Save(oBAL.GetEntityObject(objGrupoAEditar))
                End If
            End If
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, "Informacion", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the focused group one place down by swapping OrdenJerarquico with the next row and
    ''' saving both, mirroring UpSimpleButton_Click.
    ''' </summary>
    Private Sub DownSimpleButton_Click(sender As Object, e As EventArgs) Handles DownSimpleButton.Click
        Try
            If Not GruposFirmantesGridView.GetFocusedRow() Is Nothing Then
                ' Uses the view's row handle and DataRowCount rather than the data source index
                ' used by the up button. Example: with 5 data rows the last handle is 4, and 4 < 4
                ' fails, so the last row does not move.
                If GruposFirmantesGridView.FocusedRowHandle < GruposFirmantesGridView.DataRowCount - 1 Then
                    Dim oBAL As New CLS_GruposFirmantesBAL
                    Dim obtenerFilaSeleccionada As Data.DataRow = GruposFirmantesGridView.GetFocusedDataRow()
                    ' The selected row is captured first, then focus moves down to fetch its
                    ' neighbor.
                    GruposFirmantesGridView.MoveNext()
                    Dim objGrupoAEditar As Data.DataRow = GruposFirmantesGridView.GetFocusedDataRow()
                    Dim auxOrdenJerarquicoAEditar As Integer = CInt(obtenerFilaSeleccionada("OrdenJerarquico"))
                    Dim auxOrdenJerarquicoAux As Integer = CInt(objGrupoAEditar("OrdenJerarquico"))
                    obtenerFilaSeleccionada.BeginEdit()
                    obtenerFilaSeleccionada("OrdenJerarquico") = auxOrdenJerarquicoAux
                    obtenerFilaSeleccionada.EndEdit()
                    objGrupoAEditar.BeginEdit()
                    objGrupoAEditar("OrdenJerarquico") = auxOrdenJerarquicoAEditar
                    objGrupoAEditar.EndEdit()
                    ' Focus moves down once more after the swap, before both rows are saved in the
                    ' same way as the up button.
                    GruposFirmantesGridView.MoveNext()
                    oBAL.Save(oBAL.GetEntityObject(obtenerFilaSeleccionada))
                    oBAL.Save(oBAL.GetEntityObject(objGrupoAEditar))
                End If
            End If
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, "Informacion", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the process options for the eBDGFSW program with the focused group's Id as data and
    ''' this form as the owner; it is not guarded by bEnableEvents.
    ''' </summary>
    Private Sub ProcButtonBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ProcButtonBarButtonItem.ItemClick
        If Not GruposFirmantesGridView.GetFocusedDataRow() Is Nothing Then
            Dim GruposFirmantesId As Integer = CInt(GruposFirmantesGridView.GetFocusedRowCellValue(IdGridColumn))
            ' Rows without a positive Id are skipped, so no process options open for them.
            If GruposFirmantesId > 0 Then
                Dim _Info = GruposFirmantesId
                Dim _process As New CLS_Process
                Call _process.OpenOptionProcesses(CLS_ButtonInfo.eProgramName.eBDGFSW.ToString, "", _Info, Me, Nothing, True)
            End If
        End If
    End Sub
End Class
End Namespace
