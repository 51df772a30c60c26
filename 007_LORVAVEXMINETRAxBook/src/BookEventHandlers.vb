' Runs named form events against an eBook editing form, mostly to lock fields or the save button,
' hide detail columns or validate data. ExecuteHandler matches a text key to a shared routine and
' passes back that routine's Boolean result. GetAvailableHandlers lists the handlers a license may
' use, read from an embedded XML definition. The form arguments are typed Object, so members such
' as objDocumentUI, BookDataset and txtNumDoc are resolved at run time and fail only when called.
' Each handler shown catches its own exceptions and shows them in a message box instead of
' rethrowing.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports LORVAVEX.MINETRA.Framework.Security
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA
Partial Public Class BookEventHandlers

    ''' <summary>
    ''' Dispatches on the key after Trim and ToLower, so " DeshabilitaControles " matches
    ''' "deshabilitacontroles". Routines that return Boolean decide the result directly. Every other
    ''' routine falls through to the final Return True. InParameters and OutParameters reach only
    ''' the cases that pass them on.
    ''' </summary>
    Public Shared Function ExecuteHandler(ByVal eBookEditForm As Form, ByVal DelegateName As String, ByVal InParameters As String, ByVal OutParameters As String) As Boolean
        If Not String.IsNullOrEmpty(DelegateName) Then
            Select Case DelegateName.Trim.ToLower
                Case "deshabilitacontroles"
                    DisableEditControls(eBookEditForm)
                Case "aldeviadisableservicecontrols"
                    AldeviaDisableServiceControls(eBookEditForm)
                Case "validaimportescontrapagos"
                    Return ValidarImporteContraPagos(eBookEditForm)
                Case "enviacorreoproyectoterminado"
                    Return SendProjectFinishedEmail(eBookEditForm)
                Case "enviacorreoticketterminado"
                    Return SendTicketsEmail(eBookEditForm)
                Case "inventariosdeshabilitacontroles"
                    InventDisableEditControls(eBookEditForm)
                Case "actualizafoliomatricula"
                    Return UpdateMatriculaFol(eBookEditForm, InParameters, OutParameters)
                Case "actualizaeventoshijos"
                    Return UpdateChildrenEvent(eBookEditForm)
                Case "puedeconfirmarocancelarevento"
                    Return PuedeConfirmarOCancelarEvento(eBookEditForm)
                Case "inventariosvalidadocumentogeneral"
                    Return InventValidDocument(eBookEditForm)
                Case "inventariosvalidainventariofisico"
                    Return InventValidInventarioFisico(eBookEditForm)
                Case "comprasdeshabilitacontroles"
                    comprasDeshabilitaControles(eBookEditForm)
                Case "inventariosdeshabilitarclavearticulo"
                    InventariosDeshabilitarClaveArticulo(eBookEditForm)
                Case "comprasdeshabilitacontroles2"
                    ComprasDisableEditControls(eBookEditForm)
                Case "comprasvalidadocumentogeneral"
                    Return ComprasValidDocument(eBookEditForm)
                Case "comprasdeshabilitaoc"
                    comprasdeshabilitaoc(eBookEditForm)
                Case "inventariosafectaordencompra"
                    inventariosafectaordencompra(eBookEditForm)
                Case "hiltonvalidanotacredito"
                    Return GarberexValidaNotaCredito(eBookEditForm)
                Case "hiltonvalidafoliofactura"
                    Return GarberexValidaFolioFactura(eBookEditForm)
                Case "comprasenabledforreqcompra"
                    ComprasEnabledForReqCompra(eBookEditForm)
                Case "monyordeshabilitacontrolesrecibos"
                    MonyorDisableControlsRecibos(eBookEditForm)
                Case "memberdeshabilitacontrolesrecibos"
                    MemberDisableControlsRecibos(eBookEditForm)
                Case "deshabilitagrabarintegrador"
                    deshabilitaGrabarIntegrador(eBookEditForm)
                Case "integradordeshabilitarguardar"
                    IntegradorDeshabilitarGuardar(eBookEditForm, InParameters)
                Case "integradorocultarcamposconcondicion"
                    IntegradorOcultarMostrarCamposConCondicion(eBookEditForm, InParameters)
                Case "integradormostrarcamposconcondicion"
                    IntegradorOcultarMostrarCamposConCondicion(eBookEditForm, InParameters, True)
                Case "eventosnetabrireventocancelado"
                    ' With no condition supplied, this default condition string is used. The same
                    ' string then drives both disabling save and showing the fields it lists.
                    If InParameters Is Nothing OrElse String.IsNullOrEmpty(InParameters.Trim) Then
                        InParameters = "[ESTATUS] = Cancelado [MotivoCancelacion] [ViaCancelacion] [FechaCancelacion]"
                    End If
                    IntegradorDeshabilitarGuardar(eBookEditForm, InParameters)
                    IntegradorOcultarMostrarCamposConCondicion(eBookEditForm, InParameters, True)
                Case "eventosnetcancelarevento"
                    Return EventosNetCancelarEvento(eBookEditForm)
                Case "eventosnetnotificarcancelacion"
                    EventosNetNotificarCancelacion(eBookEditForm)
                Case "eventosnetllenarcamposdefault"
                    EventosNetLlenarCamposDefault(eBookEditForm)
                Case "desactivarsipedidoestafacturado"
                    DesactivarSiPedidoEstaFacturado(eBookEditForm)
                Case "enviarafacturasfijas"
                Case "combinadatosfront"
                    ' These two routines get the book connection string, while the routines shown
                    ' below query through SystemConnectionString.
                    combinadatosfront(eBookEditForm, InParameters, OutParameters, [GLOBAL].CONFIG.CONN_STRING_BOOK)
                Case "insertinfdes82"
                    insertinfdes82(eBookEditForm, InParameters, [GLOBAL].CONFIG.CONN_STRING_BOOK)
            End Select
        End If
        ' Reached for a null or empty key, for a key that matches no case, and after any routine
        ' that returns nothing.
        Return True
    End Function
    ''' <summary>
    ''' Returns Nothing if the resource cannot be read or parsed, after showing the error. The
    ''' caller must therefore check for Nothing before using the table.
    ''' </summary>
    Public Shared Function GetAvailableHandlers(ByVal LicenseCode As Integer) As DataTable
        Dim AvailableHandlers As DataTable = Nothing
        Try
            Dim ds As New DataSet
            Dim tr As New System.Xml.XmlTextReader(New System.IO.StringReader(My.Resources.eBookEditionEventHandlerDefinition))
            ds.ReadXml(tr)
            ' Clone copies only the schema, so the new table starts empty and receives just the
            ' rows imported below.
            Dim handlersTable As DataTable = ds.Tables(0).Clone
            ' Rows coded 0 are available under every license. For example, LicenseCode 7 yields
            ' the rows coded 0 plus the rows coded 7.
            Dim rows As DataRow() = ds.Tables(0).Select(String.Format("LicenseCode = 0 or LicenseCode = {0}", LicenseCode), "", DataViewRowState.CurrentRows)
            For Each row As DataRow In rows
                handlersTable.ImportRow(row)
            Next
            AvailableHandlers = handlersTable
        Catch ex As Exception
            MessageBox.Show(String.Format("GetAvailableHandlers: {0}", ex.Message))
        End Try
        Return AvailableHandlers
    End Function

    ''' <summary>
    ''' Does nothing for a Nothing form. Otherwise it hands the whole lock to
    ''' objDocumentUI.SetEditControlsAsReadonly.
    ''' </summary>
    Public Shared Sub DisableEditControls(ByVal eBookForm As Object)
        Try
            If Not eBookForm Is Nothing Then
                With eBookForm
                    .objDocumentUI.SetEditControlsAsReadonly()
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("DisableEditControls: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Locks an order that has already been invoiced. It makes three chained scalar queries. The
    ''' first finds the header table of the active eFact_Folios block. The second uses it to find
    ''' the header table of the book named by an active series 'A' row with NUM_DOC above zero. The
    ''' third reads isGenerated for this order number from that table.
    ''' </summary>
    Public Shared Sub DesactivarSiPedidoEstaFacturado(ByVal eBookForm As Object)
        Try
            If Not eBookForm Is Nothing Then
                If Not eBookForm.BookDataset Is Nothing AndAlso Not eBookForm.BookDataset.dtEnc Is Nothing Then
                    ' Only the first header row is inspected, so an empty dtEnc leaves the form
                    ' untouched.
                    If eBookForm.BookDataset.dtEnc.Rows.Count > 0 Then
                        With eBookForm
                            'Verificado si el registro esta generado
                            If Not String.IsNullOrEmpty(.BookDataset.dtEnc.Rows(0).Item("NUM_DOC").ToString.Trim) Then
                                ' A new, unsaved document has a blank, non-numeric or zero
                                ' NUM_DOC. Such a document skips every query and stays editable.
                                If IsNumeric(.BookDataset.dtEnc.Rows(0).Item("NUM_DOC")) Then
                                    If CInt(.BookDataset.dtEnc.Rows(0).Item("NUM_DOC")) > 0 Then
                                        'deshabilitar controles de documento
                                        Dim querycom As String = String.Format("SELECT TAB_ENC FROM DBMAESTRA WHERE CVE_BLOQ =( SELECT TOP 1 CVE_BLOQ FROM DBCONF_BLOQ WHERE DES_BLOQ='eFact_Folios' AND ESTATUS='A' )")
                                        Dim tableSeriesFolios As String = CStr(DataAccess.SqlHelper.ExecuteScalar(querycom, [GLOBAL].CONFIG.SystemConnectionString))
                                        ' A missing configuration raises an exception. The Catch
                                        ' below shows it, so the form is not locked.
                                        If String.IsNullOrEmpty(tableSeriesFolios) Then
                                            Throw New Exception("No se encontro tabla seriesFolios")
                                        End If
                                        'obtenemos la tabla para la serie A
                                        querycom = String.Format("SELECT TAB_ENC FROM DBMAESTRA WHERE id =( SELECT TOP 1 Bookid FROM {0} WHERE Series='A' AND Active=1 AND NUM_DOC>0 )", tableSeriesFolios)
                                        Dim tableSerieA As String = CStr(DataAccess.SqlHelper.ExecuteScalar(querycom, [GLOBAL].CONFIG.SystemConnectionString))
                                        If String.IsNullOrEmpty(tableSerieA) Then
                                            Throw New Exception("No se encontro tabla Serie A")
                                        End If
                                        ' The order number comes from the txtNumDoc text, not from
                                        ' NUM_DOC. CLng throws on non-numeric text, and that
                                        ' exception ends in the same Catch.
                                        Dim numPedido As Long = CLng(.txtNumDoc.Text.Trim)
                                        querycom = String.Format("select isGenerated from {0} where Pedido ={1} and NUM_DOC>0", tableSerieA, numPedido)
                                        Dim isFacturado As Object = DataAccess.SqlHelper.ExecuteScalar(querycom, [GLOBAL].CONFIG.SystemConnectionString)
                                        ' If no row matches, ExecuteScalar returns Nothing, and a
                                        ' NULL column gives DBNull. Both cases leave the form
                                        ' editable. Only a value that converts to True locks it
                                        ' and shows the notice.
                                        If Not isFacturado Is Nothing AndAlso Not IsDBNull(isFacturado) AndAlso isFacturado Then
                                            .objDocumentUI.SetEditControlsAsReadonly()
                                            'Mostramos un mensaje de que no se puede editar el pedido
                                            MessageBox.Show("No se puede editar el pedido, debido a que ya se a facturado", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If
                                    End If
                                End If
                            End If
                        End With

                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("DesactivarSiPedidoEstaTimbrado: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Locks the form and disables the save button when the Estatus field is "A", "R" or "I". Any
    ''' other status, including blank, leaves the form as it is.
    ''' </summary>
    Public Shared Sub InventDisableEditControls(ByVal eBookForm As Object)
        Try
            Dim sestatus As String = eBookForm.objDocumentUI.GetFieldValue("Estatus").ToString.Trim
            ' Or evaluates all three comparisons, but each one is cheap and none of them has side
            ' effects.
            If Not eBookForm Is Nothing AndAlso (sestatus = "A" Or sestatus = "R" Or sestatus = "I") Then
                With eBookForm
                    .objDocumentUI.SetEditControlsAsReadonly()
                    .SaveBarButtonItem.Enabled = False
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("DisableEditControls: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Enables manual item entry for a purchase requisition. It loads document 1 of the
    ''' COM_Config_General book and compares its ID_RC with the form's TipodeDocumento. On a match,
    ''' and only when DoctoOrigen is "0", it adjusts the detail grid and makes the Codigo detail
    ''' field editable.
    ''' </summary>
    Public Shared Sub ComprasEnabledForReqCompra(ByVal eBookForm As Object)
        Try
            If Not eBookForm Is Nothing Then
                Dim TipodeDocumento As String = eBookForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim
                Dim service As New CLS_Book_Document(New CLS_Book().GetBook("COM_Config_General"))
                service.SetNumDocto(1)
                ' AndAlso short-circuits, so Rows(0) is read only when the configuration document
                ' has at least one header row. The ID_RC comparison is late-bound between an
                ' Object and a String.
                If Not service.dtEnc Is Nothing AndAlso service.dtEnc.Rows.Count > 0 AndAlso service.dtEnc.Rows(0)("ID_RC") = TipodeDocumento Then
                    Dim campoValidar As String = eBookForm.objDocumentUI.GetFieldValue("DoctoOrigen").ToString.Trim
                    Dim dataGrid As New DataGridView
                    If campoValidar = "0" Then
                        ' The form's own dgvdetail grid replaces the local reference, so hiding
                        ' Cantidad and changing the header height apply directly to the visible
                        ' grid.
                        dataGrid = eBookForm.dgvdetail
                        dataGrid.Columns("Cantidad").Visible = False
                        dataGrid.ColumnHeadersHeight = 33
                        With eBookForm
                            ' Passing False clears the read-only flag, which lets the user type
                            ' the item code in the detail.
                            .objDocumentUI.ChangeDetailFieldReadOnlyProperty("Codigo", False)
                        End With
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ComprasEnabledForReqCompra: {0}", ex.Message))
        End Try
    End Sub
End Class
