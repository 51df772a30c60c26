' A WinForms screen that lists signature cycles in a DevExpress grid and launches dialogs and
' reports for the focused cycle. LoadConfiguration fills the grid, and GetBookName adds a
' book-name column to the table first. Every dialog-based action remembers the focused row handle
' in IndexEditSelected, reloads the list after the dialog closes, and then calls SetFocusRow to
' focus that handle again. The three signature-report handlers share one path: they look up the
' current user's workflow steps or signing groups and, when there are several, let the user pick
' one in xEBD420010 before ejecutaSubset builds the report. Most handlers are guarded by the
' bEnableEvents flag: each sets it to False on entry and sets it back to True in Finally, so a
' second click cannot start the same work while the first is still running.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Public Class xEBD260010
    ''' <summary>
    ''' Grid row handle saved before a dialog opens and restored after the reload; 0 means
    ''' SetFocusRow has nothing to restore, and SetFocusRow resets it to 0 once it has been used.
    ''' </summary>
    Private IndexEditSelected As Integer = 0

    ''' <summary>
    ''' Runs only while both bStart and bEnableEvents are True. It clears both flags for the
    ''' duration of the work, so events raised during setup and grid loading do nothing, and the
    ''' Finally block sets both back to True.
    ''' </summary>
    Private Sub xEBD160010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bStart = True Then
            bStart = False
            If bEnableEvents = True Then
                bEnableEvents = False
                SetProgramMessage("Obteniendo informacion de los catalogos configurados.")
                ' Shows the form's own Name in the status bar item, which identifies which screen
                ' is open.
                FormNameBarStaticItem.Caption = Me.Name
                Me.Cursor = Cursors.WaitCursor
                CicloDeFirmasGridView.ShowFindPanel()
                Try
                ' creando campo para el devuelto automatico y su trigre de captura
                Dim m_CicloDocDevuelto As New CLS_CicloDocDevueltoBAL
                ' This runs on every load, inside the Try, in this order: remove the fields,
                ' update the trigger string field, then create the default trigger. An exception
                ' here skips the list load, and the Finally still restores bStart and bEnableEvents.
                m_CicloDocDevuelto.DeleteFieldsIfExists()
                m_CicloDocDevuelto.ActualizaCampoTriggerString()
                m_CicloDocDevuelto.CreateDefaultTrigger_A()
                'arreglando obligatorieda de campos en el trigra de firmas mensajes de regreso a CGOT - k_fecha_firma y el usuario up_responsable
                Dim m_FirmasDelDocumentoBAL As New CLS_FirmaDelDocumentoBAL
                ' Called once with 0 and once with 1, so the default trigger is created for both
                ' variants before the list is loaded.
                Call m_FirmasDelDocumentoBAL.CreateDefaultTrigger_A(0)
                Call m_FirmasDelDocumentoBAL.CreateDefaultTrigger_A(1)
                    ' Loading the list is the last step in the Try, so the grid is filled only
                    ' after all trigger setup calls have succeeded.
                    Call LoadConfiguration()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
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
    ''' Opens the DevExpress print preview of the grid as it is currently displayed, including any
    ''' filter set in the find panel.
    ''' </summary>
    Private Sub PreviewBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            SetProgramMessage("Generando vista previa")
            Try
                CicloDeFirmasGridView.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Hands the whole grid control to the shared Excel helper, which exports the grid and opens
    ''' the resulting file.
    ''' </summary>
    Private Sub Export2ExcelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles Export2ExcelBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            SetProgramMessage("Preparando para exportar informacion a excel.")
            Try
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(CicloDeFirmasGridControl)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Not guarded by bEnableEvents, because opening the find panel starts no data work.
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        CicloDeFirmasGridView.ShowFindPanel()
    End Sub
    ''' <summary>
    ''' Opens the edit dialog without a CicloDeFirmasInfo, which is the add path. The list is
    ''' reloaded afterwards even if the user cancels.
    ''' </summary>
    Private Sub AddBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            SetProgramMessage("Agregando nuevo...")
            Try
                Try
                    ' Reading the focus is wrapped in its own empty Try, so an error here cannot
                    ' stop the add dialog from opening; IndexEditSelected then keeps whatever
                    ' value it held before.
                    If CicloDeFirmasGridView.GetFocusedDataRow IsNot Nothing Then
                        IndexEditSelected = CicloDeFirmasGridView.FocusedRowHandle
                    End If
                Catch ex As Exception
                End Try
                ' ShowDialog blocks until the editor closes, so LoadConfiguration reads the data
                ' only after any save the editor made.
                Using frmEdicion As New xEBD270010()
                    frmEdicion.ShowDialog()
                    Call LoadConfiguration()
                End Using
                ' The grid is rebound by then, so focus is restored by handle position. If the
                ' reload changed the row order, focus lands on whatever row now has that handle.
                SetFocusRow(IndexEditSelected)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the grid runs the same code as the Edit button through PerformClick.
    ''' </summary>
    Private Sub CatalogGridControl_DoubleClick(sender As Object, e As EventArgs) Handles CicloDeFirmasGridControl.DoubleClick
        EditBarButtonItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Not guarded by bEnableEvents, and it has no Finally, so no flag or status message is changed
    ''' here.
    ''' </summary>
    Private Sub EditBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick

        Dim m_CicloBal As New CLS_CicloDeFirmasBAL
        Dim m_CicloInfo As New CLS_CicloDeFirmasInfo
        Try
        If CicloDeFirmasGridView.GetFocusedDataRow IsNot Nothing Then
            Dim ValueId As Integer = CInt(CicloDeFirmasGridView.GetFocusedRowCellValue(IdGridColumn))
            ' A non-positive Id is treated as no valid record, and nothing opens.
            If ValueId > 0 Then
                IndexEditSelected = CicloDeFirmasGridView.FocusedRowHandle
                m_CicloInfo = m_CicloBal.GetEntityObject(ValueId)
                Using FrmEdicion As New xEBD270010
                    With FrmEdicion
                        .CicloDeFirmasInfo = m_CicloInfo
                        ' The book and cycle-type editors are disabled while editing an existing
                        ' cycle, so in this dialog only the other fields of a saved cycle can
                        ' change.
                        .BookIdButtonEdit.Enabled = False
                        .TipodeCicloComboBoxEdit.Enabled = False
                        .ShowDialog()
                        Call LoadConfiguration()
                    End With
                End Using
                SetFocusRow(IndexEditSelected)
            End If
        End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation first. A record is removed only when the focused row's Id is positive
    ''' and the user answers Yes.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            SetProgramMessage("Eliminando registro seleccionado")
            Try
                If CicloDeFirmasGridView.GetFocusedRow IsNot Nothing Then
                    If MessageBox.Show("Confirma que desea eliminar el registro seleccionado", _
                                        "Informacion", _
                                        MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim ValueId As Integer = CInt(CicloDeFirmasGridView.GetFocusedRowCellValue(IdGridColumn))
                        If ValueId > 0 Then
                            Dim m_CatalogoBAL As New CLS_CicloDeFirmasBAL
                            Dim Result As Integer = m_CatalogoBAL.Delete(ValueId)
                            ' The success message and the reload happen only when Delete reports
                            ' at least one affected row. A result of 0 or less leaves the grid
                            ' unchanged and shows no message.
                            If Result > 0 Then
                                MessageBox.Show("Rigistro eliminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                ' The focus is not restored after a delete, because the deleted
                                ' row's handle may no longer exist.
                                Call LoadConfiguration()
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the process window xEBC670010 with a tree-structure configuration that is looked up
    ''' from the focused row.
    ''' </summary>
    Private Sub EjecutarBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EjecutarBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            SetProgramMessage("Ejecutar proceso...")
            Try
                If CicloDeFirmasGridView.GetFocusedDataRow IsNot Nothing Then
                    ' The key here comes from the TipoCiclo column, and it is passed to
                    ' CLS_BookTreeStructCfg.GetEntityObject; any value of 0 or less skips the
                    ' window.
                    Dim ValueId As Integer = CInt(CicloDeFirmasGridView.GetFocusedRowCellValue(TipoCicloGridColumn))
                    If ValueId > 0 Then
                        Dim m_BookTreeStructCfgInfo As New CLS_BookTreeStructCfgInfo
                        Dim m_BookTreeStructCfg As New CLS_BookTreeStructCfg
                        m_BookTreeStructCfgInfo = m_BookTreeStructCfg.GetEntityObject(ValueId)
                        Using m_Frm As New xEBC670010
                            With m_Frm
                                .TreeStructCfg = m_BookTreeStructCfgInfo
                                .ShowDialog()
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
        End If
    End Sub

    ''' <summary>
    ''' Builds the general-signatures report for the whole cycle, with no lookup of groups or steps
    ''' for the current user.
    ''' </summary>
    Private Sub FirmasGeneralesBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FirmasGeneralesBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            SetProgramMessage("Creando reporte de firmas generales...")
            Try
                Dim m_CicloDeFirmasBal = New CLS_CicloDeFirmasBAL
                Dim m_CicloDeFirmasInfo As New CLS_CicloDeFirmasInfo
                If Me.CicloDeFirmasGridView.GetFocusedDataRow IsNot Nothing Then
                    Dim ValueId As Integer = CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(Me.IdGridColumn))
                    If ValueId > 0 Then
                        m_CicloDeFirmasInfo = m_CicloDeFirmasBal.GetEntityObject(ValueId)
                        'Obtener el subset id   para el objeto 
                        Dim m_CicloIdSubSetGen As Integer
                        ' Gets the general subset id from a second GetEntityObject call for the
                        ' same Id rather than from m_CicloDeFirmasInfo.
                        m_CicloIdSubSetGen = m_CicloDeFirmasBal.CicloSubSetGen(m_CicloDeFirmasBal.GetEntityObject(ValueId))
                        Dim m_Subset As New LORVAVEX.MINETRA.WinForms.eBOOK.CLS_Subset
                        ' Passes 0 and False for the second and third arguments and 0 for the
                        ' group, so this report is not limited to one signing group.
                        m_Subset.PerformSubSetFirma(m_CicloIdSubSetGen, 0, False, TipoReport.FirmaGeneral, m_CicloDeFirmasInfo, 0, True)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds the completed-signatures report for the current user, who is identified by the
    ''' initials in PROCNASA.GLOBAL.gUsuario.
    ''' </summary>
    Private Sub FirmasRealizadasBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FirmasRealizadasBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            SetProgramMessage("Creando reporte de firmas realizadas...")
            Try
                'GlobalVar
                Dim m_dtGroupsByUser As DataTable = Nothing
                Dim m_BandGrupoPaso As Boolean = False
                Dim m_bGruposIdSameUser As Boolean = False
                Dim m_MsgInfo As String = String.Empty
                'inicio
                Dim m_CicloDeFirmasBal = New CLS_CicloDeFirmasBAL
                Dim m_CicloDeFirmasInfo As New CLS_CicloDeFirmasInfo
                If Me.CicloDeFirmasGridView.GetFocusedDataRow IsNot Nothing Then
                    Dim ValueId As Integer = CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(Me.IdGridColumn))
                    If ValueId > 0 Then
                        m_CicloDeFirmasInfo = m_CicloDeFirmasBal.GetEntityObject(ValueId)
                        ' TipoCiclo 2 is the step-based cycle, so the user's workflow steps are
                        ' looked up; any other type uses the user's signing groups instead.
                        ' m_BandGrupoPaso records which lookup was used so the picker title can
                        ' match.
                        If CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(TipoCicloGridColumn)) = 2 Then
                            m_BandGrupoPaso = True
                            Dim bl_PasosFlujoDeTrabajo As New CLS_PasosFlujoDeTrabajoBAL
                            m_dtGroupsByUser = bl_PasosFlujoDeTrabajo.GetWorkFlowStep(PROCNASA.GLOBAL.gUsuario.Iniciales, ValueId)
                            If m_dtGroupsByUser IsNot Nothing Then
                                ' More than one row means the user takes part in several steps or
                                ' groups, so one must be chosen before the report can run.
                                If m_dtGroupsByUser.Rows.Count > 1 Then
                                    m_bGruposIdSameUser = True
                                End If
                            End If
                            ' A Nothing table means the user has no place in this cycle, so the
                            ' message is built with the user's display name instead of the
                            ' initials.
                            If m_dtGroupsByUser Is Nothing Then
                                m_MsgInfo = String.Format("Se ha detectado que el usuario [{0}] no pertenece a ningún paso del flujo de trabajo del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        Else
                            Dim bl_PasosFlujoDeTrabajo As New CLS_PasosFlujoDeTrabajoBAL
                            m_dtGroupsByUser = bl_PasosFlujoDeTrabajo.GetGruposUsuario(PROCNASA.GLOBAL.gUsuario.Iniciales, ValueId)
                            If m_dtGroupsByUser IsNot Nothing Then
                                If m_dtGroupsByUser.Rows.Count > 1 Then
                                    m_bGruposIdSameUser = True
                                End If
                            End If
                            If m_dtGroupsByUser Is Nothing Then
                                m_MsgInfo = String.Format("Se ha detectado que el usuario [{0}] no pertenece a nungún grupo firmante del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        End If
                        ' Several rows lead to the selection dialog. Otherwise the code shows the
                        ' "no membership" message or, when the table came back, builds the report
                        ' with its first row.
                        If m_dtGroupsByUser IsNot Nothing AndAlso m_dtGroupsByUser.Rows.Count > 1 AndAlso m_bGruposIdSameUser Then
                            If Not String.IsNullOrWhiteSpace(m_MsgInfo) Then MessageBox.Show(m_MsgInfo, "Información", MessageBoxButtons.OK, MessageBoxIcon.Question)
                            ' xEBD420010 receives the cycle, the user, the candidate rows in dtWFS
                            ' and a TipoFirma code, and it returns the chosen id in
                            ' m_IdGrupoSelect.
                            Dim frmSeleccionGrupo As New xEBD420010
                            With frmSeleccionGrupo
                                .Text = If(m_BandGrupoPaso = True, "Selección de Paso", "Selección de Grupo")
                                .CicloDeFirmas = m_CicloDeFirmasInfo
                                .Iniciales = PROCNASA.GLOBAL.gUsuario.Iniciales
                                .CicloId = ValueId
                                .dtWFS = m_dtGroupsByUser
                                ' TipoFirma 2 makes ejecutaSubset build the completed-signatures
                                ' report. The "pending" handler uses 3 and the history handler
                                ' uses 4.
                                .TipoFirma = 2
                                .TipoCiclo = CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(TipoCicloGridColumn))
                                .ShowDialog()
                            End With
                            ' A selection of 0 or less, for example after closing the picker
                            ' without choosing, runs no report.
                            If frmSeleccionGrupo.m_IdGrupoSelect > 0 Then Call ejecutaSubset(frmSeleccionGrupo.TipoFirma, frmSeleccionGrupo.m_IdGrupoSelect, frmSeleccionGrupo.CicloDeFirmas)
                            ' The picker is not in a Using block, so it is disposed here, after
                            ' its results have been read.
                            frmSeleccionGrupo.Dispose()
                        Else
                            ' A non-empty message here can only mean the lookup returned Nothing,
                            ' so a report is never attempted without group data.
                            If Not String.IsNullOrEmpty(m_MsgInfo) Then
                                MessageBox.Show(m_MsgInfo, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                'Obtener el subset id   para el objeto 
                                Dim m_CicloIdSubSet As Integer
                                ' With a single row, the subset id is computed with group 0, while
                                ' the report call below is given that row's GrupoId.
                                m_CicloIdSubSet = m_CicloDeFirmasBal.CicloSubSetR(m_CicloDeFirmasBal.GetEntityObject(ValueId), 0)
                                Dim m_Subset As New LORVAVEX.MINETRA.WinForms.eBOOK.CLS_Subset
                                ' The GrupoId value from the first row is passed as an Object and
                                ' converted to the method's parameter type by the compiler.
                                m_Subset.PerformSubSetFirma(m_CicloIdSubSet, 0, True, TipoReport.FirmaRealizadas, m_CicloDeFirmasInfo, m_dtGroupsByUser(0).Item("GrupoId"), True)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same lookup and selection path as the completed-signatures report, but it produces the
    ''' pending-signatures report and uses TipoFirma 3.
    ''' </summary>
    Private Sub FirmasxRealizarBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FirmasxRealizarBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            SetProgramMessage("Creando reporte de firmas por realizar...")
            Try
                'GlobalVar
                Dim m_dtGroupsByUser As DataTable = Nothing
                Dim m_BandGrupoPaso As Boolean = False
                Dim m_bGruposIdSameUser As Boolean = False
                Dim m_MsgInfo As String = String.Empty
                'inicio
                Dim m_CicloDeFirmasBal = New CLS_CicloDeFirmasBAL
                Dim m_CicloDeFirmasInfo As New CLS_CicloDeFirmasInfo
                If Me.CicloDeFirmasGridView.GetFocusedDataRow IsNot Nothing Then
                    Dim ValueId As Integer = CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(Me.IdGridColumn))
                    If ValueId > 0 Then
                        m_CicloDeFirmasInfo = m_CicloDeFirmasBal.GetEntityObject(ValueId)
                        If CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(TipoCicloGridColumn)) = 2 Then
                            m_BandGrupoPaso = True
                            Dim bl_PasosFlujoDeTrabajo As New CLS_PasosFlujoDeTrabajoBAL
                            m_dtGroupsByUser = bl_PasosFlujoDeTrabajo.GetWorkFlowStep(PROCNASA.GLOBAL.gUsuario.Iniciales, ValueId)
                            If m_dtGroupsByUser IsNot Nothing Then
                                If m_dtGroupsByUser.Rows.Count > 1 Then
                                    m_bGruposIdSameUser = True
                                End If
                            End If
                            If m_dtGroupsByUser Is Nothing Then
                                m_MsgInfo = String.Format("Se ha detectado que el usuario [{0}] no pertenece a ningún paso del flujo de trabajo del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        Else
                            Dim bl_PasosFlujoDeTrabajo As New CLS_PasosFlujoDeTrabajoBAL
                            m_dtGroupsByUser = bl_PasosFlujoDeTrabajo.GetGruposUsuario(PROCNASA.GLOBAL.gUsuario.Iniciales, ValueId)
                            If m_dtGroupsByUser IsNot Nothing Then
                                If m_dtGroupsByUser.Rows.Count > 1 Then
                                    m_bGruposIdSameUser = True
                                End If
                            End If
                            If m_dtGroupsByUser Is Nothing Then
                                m_MsgInfo = String.Format("Se ha detectado que el usuario [{0}] no pertenece a nungún grupo firmante del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        End If
                        If m_dtGroupsByUser IsNot Nothing AndAlso m_dtGroupsByUser.Rows.Count > 1 AndAlso m_bGruposIdSameUser Then
                            If Not String.IsNullOrWhiteSpace(m_MsgInfo) Then MessageBox.Show(m_MsgInfo, "Información", MessageBoxButtons.OK, MessageBoxIcon.Question)
                            Dim frmSeleccionGrupo As New xEBD420010
                            With frmSeleccionGrupo
                                .Text = If(m_BandGrupoPaso = True, "Selección de Paso", "Selección de Grupo")
                                .CicloDeFirmas = m_CicloDeFirmasInfo
                                .Iniciales = PROCNASA.GLOBAL.gUsuario.Iniciales
                                .CicloId = ValueId
                                .dtWFS = m_dtGroupsByUser
                                .TipoFirma = 3
                                .TipoCiclo = CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(TipoCicloGridColumn))
                                .ShowDialog()
                            End With
                            If frmSeleccionGrupo.m_IdGrupoSelect > 0 Then Call ejecutaSubset(frmSeleccionGrupo.TipoFirma, frmSeleccionGrupo.m_IdGrupoSelect, frmSeleccionGrupo.CicloDeFirmas)
                            frmSeleccionGrupo.Dispose()
                        Else
                            If Not String.IsNullOrEmpty(m_MsgInfo) Then
                                MessageBox.Show(m_MsgInfo, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                'Obtener el subset id   para el objeto 
                                Dim m_CicloIdSubSet As Integer
                                ' Unlike the completed report, the pending subset is computed for
                                ' the first row's GrupoId, so the subset and the report are tied
                                ' to the same group.
                                m_CicloIdSubSet = m_CicloDeFirmasBal.CicloSubSetxR(m_CicloDeFirmasBal.GetEntityObject(ValueId), m_dtGroupsByUser(0).Item("GrupoId"))
                                Dim m_Subset As New LORVAVEX.MINETRA.WinForms.eBOOK.CLS_Subset
                                m_Subset.PerformSubSetFirma(m_CicloIdSubSet, 0, True, TipoReport.FirmasXRealizar, m_CicloDeFirmasInfo, m_dtGroupsByUser(0).Item("GrupoId"), True)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the signing-groups editor xEBD280010 for the focused cycle and hides one grid column
    ''' that depends on the cycle type.
    ''' </summary>
    Private Sub GruposFirmantesBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles GruposFirmantesBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Try


                If CicloDeFirmasGridView.GetFocusedRow IsNot Nothing Then


                    Dim ValueId As Integer = CInt(CicloDeFirmasGridView.GetFocusedRowCellValue(IdGridColumn))
                    Dim ValueTipo As Integer = CInt(CicloDeFirmasGridView.GetFocusedRowCellValue(TipoCicloGridColumn))

                    If ValueId > 0 Then

                        IndexEditSelected = CicloDeFirmasGridView.FocusedRowHandle

                        ' Step-based cycles (type 2) hide column index 4 and pass TipoCiclo. Other
                        ' types hide column index 7 and leave TipoCiclo unset. These are fixed
                        ' positions, so they depend on the column order of the editor's grid.
                        If ValueTipo = 2 Then
                            Using frmGrupos As New xEBD280010
                                frmGrupos.GruposFirmantesGridView.Columns(4).Visible = False
                                frmGrupos.CicloId = ValueId
                                frmGrupos.TipoCiclo = ValueTipo
                                frmGrupos.ShowDialog()
                                Call LoadConfiguration()
                            End Using
                        Else
                            Using frmGrupos As New xEBD280010
                                frmGrupos.GruposFirmantesGridView.Columns(7).Visible = False
                                frmGrupos.CicloId = ValueId
                                frmGrupos.ShowDialog()
                                Call LoadConfiguration()
                            End Using
                        End If
                        SetFocusRow(IndexEditSelected)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Workflow steps can only be edited for TipoCiclo 2; any other type shows a message and opens
    ''' nothing.
    ''' </summary>
    Private Sub WorkFlowBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles WorkFlowBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Try
                If Me.CicloDeFirmasGridView.GetFocusedRow IsNot Nothing Then
                    Dim ValueId As Integer = CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(Me.IdGridColumn))
                    Dim ValueTipo As Integer = CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(TipoCicloGridColumn))


                    If ValueTipo = 2 Then
                        Try
                            ' The handle is read in an empty Try, so a failure here still lets the
                            ' workflow editor open.
                            IndexEditSelected = Me.CicloDeFirmasGridView.FocusedRowHandle
                        Catch ex As Exception
                        End Try
                        Using frmWorkFlow As New xEBD400010
                            With frmWorkFlow
                                .CicloId = ValueId
                                .TipoCiclo = ValueTipo
                                .ShowDialog()
                                Call LoadConfiguration()
                            End With
                        End Using
                        SetFocusRow(IndexEditSelected)
                    Else
                        MessageBox.Show("Este tipo de ciclo no puede usar pasos", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same lookup and selection path as the other signature reports, but it builds the
    ''' signature-history report and uses TipoFirma 4.
    ''' </summary>
    Private Sub HistorialDeFirmasBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles HistorialDeFirmasBarButtonItem.ItemClick
        If bEnableEvents = True Then
            bEnableEvents = False
            SetProgramMessage("Creando reporte Historial de firmas...")
            Try
                'GlobalVar
                Dim m_dtGroupsByUser As DataTable = Nothing
                Dim m_BandGrupoPaso As Boolean = False
                Dim m_bGruposIdSameUser As Boolean = False
                Dim m_MsgInfo As String = String.Empty
                'inicio
                Dim m_CicloDeFirmasBal = New CLS_CicloDeFirmasBAL
                Dim m_CicloDeFirmasInfo As New CLS_CicloDeFirmasInfo
                If Me.CicloDeFirmasGridView.GetFocusedDataRow IsNot Nothing Then
                    Dim ValueId As Integer = CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(Me.IdGridColumn))
                    If ValueId > 0 Then
                        m_CicloDeFirmasInfo = m_CicloDeFirmasBal.GetEntityObject(ValueId)
                        If CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(TipoCicloGridColumn)) = 2 Then
                            m_BandGrupoPaso = True
                            Dim bl_PasosFlujoDeTrabajo As New CLS_PasosFlujoDeTrabajoBAL
                            m_dtGroupsByUser = bl_PasosFlujoDeTrabajo.GetWorkFlowStep(PROCNASA.GLOBAL.gUsuario.Iniciales, ValueId)
                            If m_dtGroupsByUser IsNot Nothing Then
                                If m_dtGroupsByUser.Rows.Count > 1 Then
                                    m_bGruposIdSameUser = True
                                End If
                            End If
                            If m_dtGroupsByUser Is Nothing Then
                                m_MsgInfo = String.Format("Se ha detectado que el usuario [{0}] no pertenece a ningún paso del flujo de trabajo del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        Else
                            Dim bl_PasosFlujoDeTrabajo As New CLS_PasosFlujoDeTrabajoBAL
                            m_dtGroupsByUser = bl_PasosFlujoDeTrabajo.GetGruposUsuario(PROCNASA.GLOBAL.gUsuario.Iniciales, ValueId)
                            If m_dtGroupsByUser IsNot Nothing Then
                                If m_dtGroupsByUser.Rows.Count > 1 Then
                                    m_bGruposIdSameUser = True
                                End If
                            End If
                            If m_dtGroupsByUser Is Nothing Then
                                m_MsgInfo = String.Format("Se ha detectado que el usuario [{0}] no pertenece a nungún grupo firmante del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        End If
                        If m_dtGroupsByUser IsNot Nothing AndAlso m_dtGroupsByUser.Rows.Count > 1 AndAlso m_bGruposIdSameUser Then
                            If Not String.IsNullOrWhiteSpace(m_MsgInfo) Then MessageBox.Show(m_MsgInfo, "Información", MessageBoxButtons.OK, MessageBoxIcon.Question)
                            Dim frmSeleccionGrupo As New xEBD420010
                            With frmSeleccionGrupo
                                .Text = If(m_BandGrupoPaso = True, "Selección de Paso", "Selección de Grupo")
                                .CicloDeFirmas = m_CicloDeFirmasInfo
                                .Iniciales = PROCNASA.GLOBAL.gUsuario.Iniciales
                                .CicloId = ValueId
                                .dtWFS = m_dtGroupsByUser
                                .TipoFirma = 4
                                .TipoCiclo = CInt(Me.CicloDeFirmasGridView.GetFocusedRowCellValue(TipoCicloGridColumn))
                                .ShowDialog()
                            End With
                            If frmSeleccionGrupo.m_IdGrupoSelect > 0 Then Call ejecutaSubset(frmSeleccionGrupo.TipoFirma, frmSeleccionGrupo.m_IdGrupoSelect, frmSeleccionGrupo.CicloDeFirmas)
                            frmSeleccionGrupo.Dispose()
                        Else
                            If Not String.IsNullOrEmpty(m_MsgInfo) Then
                                MessageBox.Show(m_MsgInfo, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                'Obtener el subset id   para el objeto 
                                Dim m_CicloIdSubSet As Integer
                                ' With a single row, the history subset is built for group 0 and
                                ' the report is called with False as its third argument. The
                                ' picker path in ejecutaSubset passes the chosen group and True.
                                m_CicloIdSubSet = m_CicloDeFirmasBal.HistorialFirmasSubSet(m_CicloDeFirmasBal.GetEntityObject(ValueId), 0)
                                Dim m_Subset As New LORVAVEX.MINETRA.WinForms.eBOOK.CLS_Subset
                                m_Subset.PerformSubSetFirma(m_CicloIdSubSet, 0, False, TipoReport.HistorialFirmas, m_CicloDeFirmasInfo, m_dtGroupsByUser(0).Item("GrupoId"), True)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh table on each call, which drops the current focus; callers that
    ''' need the focus back call SetFocusRow afterwards.
    ''' </summary>
    Private Sub LoadConfiguration()
        Dim m_CicloBal As New CLS_CicloDeFirmasBAL
        ' The overload without parameters returns every signature cycle as a DataTable.
        Dim dt As DataTable = m_CicloBal.GetEntityObject
        CicloDeFirmasGridControl.DataSource = GetBookName(dt)
    End Sub

    ''' <summary>
    ''' Adds a "Catalogo" string column to the given table itself and fills it with each row's book
    ''' name, found by BookId. It returns that same table, or Nothing when the table has no rows, in
    ''' which case the grid is bound to Nothing.
    ''' </summary>
    Private Function GetBookName(ByVal dt As DataTable) As DataTable
        If dt.Rows.Count <> 0 Then
            Dim m_Column As New DataColumn("Catalogo", GetType(System.String))
            dt.Columns.Add(m_Column)
            ' One GetBook call is made for each row, so a list of 50 cycles makes 50 book lookups
            ' on every load.
            For Each DR As DataRow In dt.Rows
                Dim oBook As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                Dim oBookInfo As New CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                Dim m_Id As Integer = CInt(DR.Item("BookId"))
                ' Rows whose BookId is 0 or negative are skipped, and their Catalogo cell stays
                ' empty (DBNull).
                If m_Id > 0 Then
                    oBookInfo = oBook.GetBook(m_Id)
                    ' For example, a row with BookId 7 whose book is named "Actas" gets "Actas";
                    ' if GetBook returns Nothing, the cell shows the not-found text instead.
                    DR.Item("Catalogo") = If(oBookInfo Is Nothing, "BOOK NO ENCONTRADO.", oBookInfo.Name)
                End If
            Next
            Return dt
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Builds the report chosen in xEBD420010. The TipoFirma code picks both the subset function
    ''' and the TipoReport value, and the chosen group is passed to both. Its own Try shows any
    ''' error, so the calling handler's Catch does not see it.
    ''' </summary>
    Public Sub ejecutaSubset(ByVal m_TipoFirma As Integer, ByVal GrupoIdSelect As Integer, ByVal m_CicloDeFirmasInfo As CLS_CicloDeFirmasInfo)
        Try
            Dim m_CicloDeFirmasBal = New CLS_CicloDeFirmasBAL
            Dim m_CicloIdSubSet As Integer
            Dim m_Subset As New LORVAVEX.MINETRA.WinForms.eBOOK.CLS_Subset
            ' TipoFirma 2 builds completed signatures, 3 builds pending signatures and 4 builds
            ' history. Case 1, and any other value, does nothing.
            Select Case m_TipoFirma
                Case 1
                Case 2
                    ' The entity is loaded again by the Id of the given info object, so the subset
                    ' is computed from stored data while the report is given the info object
                    ' passed in.
                    m_CicloIdSubSet = m_CicloDeFirmasBal.CicloSubSetR(m_CicloDeFirmasBal.GetEntityObject(m_CicloDeFirmasInfo.Id), GrupoIdSelect)
                    m_Subset.PerformSubSetFirma(m_CicloIdSubSet, 0, True, TipoReport.FirmaRealizadas, m_CicloDeFirmasInfo, GrupoIdSelect, True)
                Case 3
                    m_CicloIdSubSet = m_CicloDeFirmasBal.CicloSubSetxR(m_CicloDeFirmasBal.GetEntityObject(m_CicloDeFirmasInfo.Id), GrupoIdSelect)
                    m_Subset.PerformSubSetFirma(m_CicloIdSubSet, 0, True, TipoReport.FirmasXRealizar, m_CicloDeFirmasInfo, GrupoIdSelect, True)
                Case 4
                    m_CicloIdSubSet = m_CicloDeFirmasBal.HistorialFirmasSubSet(m_CicloDeFirmasBal.GetEntityObject(m_CicloDeFirmasInfo.Id), GrupoIdSelect)
                    m_Subset.PerformSubSetFirma(m_CicloIdSubSet, 0, True, TipoReport.HistorialFirmas, m_CicloDeFirmasInfo, GrupoIdSelect, True)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Restores focus from the IndexEditSelected field. The IndexRow parameter is not read.
    ''' </summary>
    Private Sub SetFocusRow(ByVal IndexRow As Integer)
        Try
            ' Only handles above 0 are restored. Handle 0, the first row, is left as the reload
            ' placed it, which on a freshly bound grid is normally that same first row.
            If IndexEditSelected > 0 Then
                CicloDeFirmasGridView.FocusedRowHandle = IndexEditSelected
                CicloDeFirmasGridView.SelectRow(IndexEditSelected)
                ' The field is reset so that a later call does not jump back to a stale row.
                IndexEditSelected = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
