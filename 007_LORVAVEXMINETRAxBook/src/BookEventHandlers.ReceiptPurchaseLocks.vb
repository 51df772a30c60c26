' Decides, when a receipt or purchase document is shown, whether its edit controls are locked and
' its save button is enabled. For purchase documents it also adjusts the detail grid and fills row
' values from a product catalogue. Each routine takes the form as a late-bound Object, so members
' such as txtNumDoc, objDocumentUI, SaveBarButtonItem and dgvdetail are resolved at run time, and
' a missing member raises an exception. Each routine catches every exception and shows it in a
' message box prefixed with its own name, so a failure ends that routine's remaining work without
' reaching the caller.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.Classes

Partial Public Class BookEventHandlers
    ''' <summary>
    ''' Locks an existing receipt once it carries a positive payment key or folio number. Otherwise,
    ''' and for a form without a numeric document number, the lock depends on the user's permission
    ''' for the "INMOB" system entity. The unlocking branches only re-enable save and do not reverse
    ''' an earlier read-only state.
    ''' </summary>
    Public Shared Sub MonyorDisableControlsRecibos(ByVal eBookForm As Object)
        Try
            If eBookForm IsNot Nothing Then
                Dim _sbusinessSystem As New CoreFoundation.ABCP.BusinessLayer.CLS_System
                Dim systemInfoMonitor = _sbusinessSystem.GetEntityObject("INMOB")
                ' The id stays 0 when no "INMOB" entity is found. With id 0 the permission test at
                ' both decision points below is False, so the permission never locks the form.
                Dim systemid = 0
                If systemInfoMonitor IsNot Nothing Then systemid = systemInfoMonitor.Id
                ' Permissions are fetched for the current global user before the document number
                ' is checked, because both branches below read index 1 of this object.
                Dim UserRoles As CLS_PERMISOS = CLS_PERMISOS.GetPermisosByUserAndSystem_(systemid, EVRERA.GLOBAL.gUsuario.ID)
                ' A non-empty numeric document number takes the payment and folio checks; anything
                ' else takes the permission-only branch at the bottom.
                If Not String.IsNullOrEmpty(eBookForm.txtNumDoc.Text.trim()) AndAlso IsNumeric(eBookForm.txtNumDoc.Text.Trim) Then
                    Dim Pago As String = eBookForm.objDocumentUI.GetFieldValue("k_Pago")
                    Dim FolNumber As String = eBookForm.objDocumentUI.GetFieldValue("FolioNumber")
                    Dim validDisable As Boolean
                    ' Val runs only after IsNumeric passes, so text such as "12a" counts as no
                    ' payment. Example: k_Pago "0" and FolioNumber "15" give Val 15 > 0, so the
                    ' form locks whatever the user's permissions.
                    If String.IsNullOrEmpty(Pago) OrElse Not IsNumeric(Pago) OrElse Val(Pago) <= 0 Then
                        If String.IsNullOrEmpty(FolNumber) OrElse Not IsNumeric(FolNumber) OrElse Val(FolNumber) <= 0 Then
                            ' Reached only when neither value is a positive number. Example:
                            ' systemid 7 with index 1 of the permissions False locks the form,
                            ' while systemid 0 leaves it editable with save enabled.
                            validDisable = (systemid > 0 AndAlso Not UserRoles(1))
                        Else
                            validDisable = True
                        End If
                    Else
                        validDisable = True
                    End If
                    If validDisable Then
                        With eBookForm
                            .objDocumentUI.SetEditControlsAsReadonly()
                            .SaveBarButtonItem.Enabled = False
                        End With
                    Else
                        With eBookForm
                            .SaveBarButtonItem.Enabled = True
                        End With
                    End If
                Else
                    ' Same permission rule as the no-payment case above, applied when the document
                    ' number is empty or not numeric.
                    If (systemid > 0 AndAlso Not UserRoles(1)) Then
                        With eBookForm
                            .objDocumentUI.SetEditControlsAsReadonly()
                            .SaveBarButtonItem.Enabled = False
                        End With
                    Else
                        With eBookForm
                            .SaveBarButtonItem.Enabled = True
                        End With
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("MonyorDisableControlsRecibos: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Locks a receipt when any PagoDocumento row references its number as NumeroRemision with a
    ''' positive num_doc. When the document number is empty or not numeric nothing is changed, so
    ''' the save button keeps whatever state it had.
    ''' </summary>
    Public Shared Sub MemberDisableControlsRecibos(ByVal eBookForm As Object)
        Try
            If eBookForm IsNot Nothing Then
                If Not String.IsNullOrEmpty(eBookForm.txtNumDoc.Text.trim()) AndAlso IsNumeric(eBookForm.txtNumDoc.Text.Trim) Then
                    ' The number is placed in the SQL unquoted, and only text that passed the
                    ' IsNumeric test above gets here. The batch selects a single 1 or 0, so
                    ' ExecuteScalar has one value to read.
                    Dim SQL As String = String.Format("if exists(select num_doc from PagoDocumento where NumeroRemision = {0} and num_doc > 0) select 1 else select 0", eBookForm.txtNumDoc.Text.Trim)
                    Dim Resultado As String = EVRERA.DataAccess.SqlHelper.ExecuteScalar(SQL, EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    ' The scalar is handled as text: "1" locks the form, while Nothing,
                    ' non-numeric text or "0" re-enable save.
                    If Resultado IsNot Nothing AndAlso IsNumeric(Resultado) AndAlso CInt(Resultado) > 0 Then
                        eBookForm.objDocumentUI.SetEditControlsAsReadonly()
                        eBookForm.SaveBarButtonItem.Enabled = False
                    Else
                        eBookForm.SaveBarButtonItem.Enabled = True
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("MemberDisableControlsRecibos: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Applies purchase rules in stages: a status-based lock first, then three independent blocks
    ''' keyed to the document type. Each block compares TipodeDocumento with one id column of the
    ''' first header row of the "COM_Config_General" book. A type matching several id columns gets
    ''' every matching block, in the order ID_RC, ID_REQ, ID_OC.
    ''' </summary>
    Public Shared Sub ComprasDisableEditControls(ByVal eBookForm As Object)
        Try
            ' Both values are read through ToString, so a field returning Nothing throws here and
            ' the catch reports it.
            Dim estatus As String = eBookForm.objDocumentUI.GetFieldValue("Estatus").ToString.Trim
            Dim editado As String = eBookForm.objDocumentUI.GetFieldValue("DoctoOrigen").ToString.Trim
            Dim Sql As String
            Dim dt_TABS_ENC As DataTable, dt_TABS_DET As DataTable, TipoDocto As String
            ' Statuses A, SP, ST, AC and F lock the form. Other statuses leave the controls as
            ' they were, and the grid work below runs in every case.
            If eBookForm IsNot Nothing AndAlso (estatus = "A" Or estatus = "SP" Or estatus = "ST" Or estatus = "AC" Or estatus = "F") Then

                With eBookForm
                    .objDocumentUI.SetEditControlsAsReadonly()
                    .SaveBarButtonItem.Enabled = False
                End With

            End If
            dt_TABS_ENC = New DataTable
            dt_TABS_DET = New DataTable
            TipoDocto = eBookForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim
            ' SetNumDocto(1) is called before dtEnc is read. The first row of dtEnc then supplies
            ' ID_RC, ID_REQ and ID_OC for the three type comparisons below.
            Dim BusinessComprasTable As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document((New CoreFoundation.eBOOK.BusinessLayer.CLS_Book).GetBook("COM_Config_General"))
            BusinessComprasTable.SetNumDocto(1)
            If BusinessComprasTable.dtEnc IsNot Nothing AndAlso BusinessComprasTable.dtEnc.Rows.Count > 0 AndAlso BusinessComprasTable.dtEnc.Rows(0).Item("ID_RC") = TipoDocto Then
                Dim dgv As New DataGridView
                dgv = eBookForm.dgvdetail
                ' When CantAutCompra is visible the grid gets a taller header and no row adding or
                ' deleting. The DoctoOrigen check below can turn adding and deleting back on.
                If dgv.Columns("CantAutCompra").Visible Then
                    dgv.ColumnHeadersHeight = 33
                    dgv.AllowUserToAddRows = False
                    dgv.AllowUserToDeleteRows = False
                End If

                ' A DoctoOrigen of "0" opens the grid for editing: rows can be added and removed,
                ' Cantidad is hidden and the four listed detail fields become writable. Any other
                ' value instead makes the ClaveDepartamen header control read-only.
                If editado = "0" Then
                    dgv.AllowUserToAddRows = True
                    dgv.AllowUserToDeleteRows = True
                    dgv.Columns.Item("Cantidad").Visible = False
                    dgv.ColumnHeadersHeight = 33
                    With eBookForm
                        .objDocumentUI.ChangeDetailFieldReadOnlyProperty("Codigo", False)
                        .objDocumentUI.ChangeDetailFieldReadOnlyProperty("CantAutCompra", False)
                        .objDocumentUI.ChangeDetailFieldReadOnlyProperty("FolioProveedor", False)
                        .objDocumentUI.ChangeDetailFieldReadOnlyProperty("PrecioUnitario", False)
                    End With
                Else
                    eBookForm.objDocumentUI.ChangeHeaderControlReadOnlyProperty("ClaveDepartamen", True)
                End If

                ' Select with an empty filter and sort returns the table's current rows in table
                ' order, skipping deleted ones. The loop pairs each row with grid row i, so it
                ' relies on the grid showing rows in that same order.
                Dim myTbl As DataTable = CType(dgv.DataSource, DataTable)
                Dim returnedRows() As DataRow = myTbl.Select("", "", DataViewRowState.CurrentRows)
                If returnedRows IsNot Nothing AndAlso returnedRows.Length > 0 Then
                    Dim i As Integer = 0
                    For Each row As DataRow In returnedRows
                        ' A row's Autorizado flag makes its CantAutCompra, FolioProveedor and
                        ' PrecioUnitario cells read-only, and a null flag leaves them editable.
                        ' Example: Autorizado True on the third table row locks those three cells
                        ' of grid row 2.
                        dgv.Rows.Item(i).Cells("CantAutCompra").ReadOnly = IIf(IsDBNull(row.Item("Autorizado")), False, row.Item("Autorizado"))
                        dgv.Rows.Item(i).Cells("FolioProveedor").ReadOnly = IIf(IsDBNull(row.Item("Autorizado")), False, row.Item("Autorizado"))
                        dgv.Rows.Item(i).Cells("PrecioUnitario").ReadOnly = IIf(IsDBNull(row.Item("Autorizado")), False, row.Item("Autorizado"))
                        i += 1
                        ' Zero values are replaced by nulls, so these cells show blank instead of
                        ' 0.
                        If row.Item("FolioProveedor").ToString = "0" Then
                            row.Item("FolioProveedor") = DBNull.Value
                        End If
                        If row.Item("PrecioUnitario").ToString = "0" Then
                            row.Item("PrecioUnitario") = DBNull.Value
                        End If
                        ' Only for status "N" are tax rates pulled from the product catalogue for
                        ' each line.
                        If estatus = "N" Then
                            Dim CVE_PRO As String = row.Item("Codigo").ToString
                            ' The catalogue table's name comes from the active 'eProduct' block
                            ' with a positive fol_init, and this lookup is repeated for every row.
                            ' If it returns no rows, Rows(0) throws and the catch ends the whole
                            ' routine.
                            Sql = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"
                            dt_TABS_ENC = EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                            ' The table name is concatenated into the SQL as returned. The product
                            ' code is quoted with its single quotes doubled, so a code like AB'C
                            ' stays one literal.
                            Sql = String.Format("select * from " & dt_TABS_ENC.Rows(0).Item("TAB_ENC").ToString.Trim & " where num_doc > 0 and CLAVE = '{0}';", CVE_PRO.Replace("'", "''"))
                            dt_TABS_DET = EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                            ' With no matching catalogue row the line's rates are left unchanged;
                            ' with several matches only the first is used.
                            If dt_TABS_DET IsNot Nothing AndAlso dt_TABS_DET.Rows.Count > 0 Then
                                'PorcIVA
                                If IsDBNull(row.Item("PorcIVA")) OrElse row.Item("PorcIVA") = 0 Then
                                    ' Rates are filled only when the line's PorcIVA is 0 or null, so a
                                    ' nonzero rate already on the line is kept. A null catalogue
                                    ' value gives 0.
                                    If Not IsDBNull(dt_TABS_DET.Rows(0).Item("Impuesto")) Then
                                        ' CDbl parses the catalogue value from its text form, so
                                        ' the conversion follows the current culture's number
                                        ' format.
                                        row.Item("PorcIVA") = CDbl(dt_TABS_DET.Rows(0).Item("Impuesto").ToString)
                                    Else
                                        row.Item("PorcIVA") = 0
                                    End If
                                End If

                                If IsDBNull(row.Item("PorcIEPS")) OrElse row.Item("PorcIEPS") = 0 Then
                                    If Not IsDBNull(dt_TABS_DET.Rows(0).Item("IEPS")) Then
                                        row.Item("PorcIEPS") = CDbl(dt_TABS_DET.Rows(0).Item("IEPS").ToString)
                                    Else
                                        row.Item("PorcIEPS") = 0
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If

            End If
            ' Here the grid loses row adding and deleting only when CantSurtir is visible.
            ' Catalogue values are filled only when that column is visible and the status is "PS".
            If BusinessComprasTable.dtEnc IsNot Nothing AndAlso BusinessComprasTable.dtEnc.Rows.Count > 0 AndAlso BusinessComprasTable.dtEnc.Rows(0).Item("ID_REQ") = TipoDocto Then
                Dim dgv As New DataGridView
                dgv = eBookForm.dgvdetail
                If dgv.Columns("CantSurtir").Visible Then
                    dgv.ColumnHeadersHeight = 33
                    dgv.AllowUserToAddRows = False
                    dgv.AllowUserToDeleteRows = False
                    If estatus = "PS" Then
                        Dim myTbl As DataTable = CType(dgv.DataSource, DataTable)
                        Dim returnedRows() As DataRow = myTbl.Select("", "", DataViewRowState.CurrentRows)
                        If returnedRows IsNot Nothing AndAlso returnedRows.Length > 0 Then
                            For Each row As DataRow In returnedRows
                                If row.Item("FolioProveedor").ToString = "0" Then
                                    row.Item("FolioProveedor") = DBNull.Value
                                End If
                                Dim CVE_PRO As String = row.Item("Codigo").ToString
                                Sql = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"
                                dt_TABS_ENC = EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                                Sql = String.Format("select * from " & dt_TABS_ENC.Rows(0).Item("TAB_ENC").ToString.Trim & " where num_doc > 0 and CLAVE = '{0}';", CVE_PRO.Replace("'", "''"))
                                dt_TABS_DET = EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                                If dt_TABS_DET IsNot Nothing AndAlso dt_TABS_DET.Rows.Count > 0 Then
                                    ' Unlike the tax rates, Existencia, Minimo and Maximo are
                                    ' always overwritten from the first catalogue match, with 0
                                    ' for a null catalogue value. Example: exis_teoru null and
                                    ' CantidadMaxima 40 give Existencia 0 and Maximo 40.
                                    If Not IsDBNull(dt_TABS_DET.Rows(0).Item("exis_teoru")) Then
                                        row.Item("Existencia") = CDbl(dt_TABS_DET.Rows(0).Item("exis_teoru").ToString)
                                    Else
                                        row.Item("Existencia") = 0
                                    End If
                                    If Not IsDBNull(dt_TABS_DET.Rows(0).Item("CantidadMinima")) Then
                                        row.Item("Minimo") = CDbl(dt_TABS_DET.Rows(0).Item("CantidadMinima").ToString)
                                    Else
                                        row.Item("Minimo") = 0
                                    End If
                                    If Not IsDBNull(dt_TABS_DET.Rows(0).Item("CantidadMaxima")) Then
                                        row.Item("Maximo") = CDbl(dt_TABS_DET.Rows(0).Item("CantidadMaxima").ToString)
                                    Else
                                        row.Item("Maximo") = 0
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            End If
            ' Status "F" reveals the CantFaltante column. Zero supplier folios are blanked for
            ' every status, as in the other blocks.
            If BusinessComprasTable.dtEnc IsNot Nothing AndAlso BusinessComprasTable.dtEnc.Rows.Count > 0 AndAlso BusinessComprasTable.dtEnc.Rows(0).Item("ID_OC") = TipoDocto Then
                Dim dgv As New DataGridView
                dgv = eBookForm.dgvdetail
                If estatus = "F" Then
                    dgv.Columns("CantFaltante").Visible = True
                    dgv.ColumnHeadersHeight = 33
                End If

                Dim myTbl As DataTable = CType(dgv.DataSource, DataTable)
                Dim returnedRows() As DataRow = myTbl.Select("", "", DataViewRowState.CurrentRows)
                If returnedRows IsNot Nothing AndAlso returnedRows.Length > 0 Then
                    For Each row As DataRow In returnedRows
                        If row.Item("FolioProveedor").ToString = "0" Then
                            row.Item("FolioProveedor") = DBNull.Value
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ComprasDisableEditControls: {0}", ex.Message))
        End Try
    End Sub

End Class
