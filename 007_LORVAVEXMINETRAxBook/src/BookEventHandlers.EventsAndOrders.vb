' Shared, late-bound handlers for book forms. Each reads the form's fields through
' objDocumentUI.GetFieldValue. They fill a folio field, copy event header fields into related
' events, check permission to confirm or cancel an event, lock fields, set purchase-order
' statuses, and validate credit notes and detail folios. Each handler catches its own exceptions
' and shows the message. The Boolean ones return False when they reject the form or fail.
Imports System.Data

Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL


Partial Public Class BookEventHandlers

    ''' <summary>
    ''' Runs only while txtNumDoc is empty. InParameters names the source field through its "Campos"
    ''' key, and that field's value is passed to CLS_MatriculaBAL.GetFolio. A positive folio is
    ''' written into the header column named by OutParameters' "Campos". Only after at least one row
    ''' is updated is UpdateFol called with the same value. Returns True unless an exception occurs.
    ''' </summary>
    Public Shared Function UpdateMatriculaFol(ByVal eBookEdit As Object, _
                        ByVal InParameters As String, _
                        ByVal OutParameters As String) As Boolean

        Try

            With eBookEdit

                If .txtNumDoc.Text.Trim = String.Empty Then

                    Dim Campos As String
                    Dim hashParameters As Hashtable = New Hashtable
                    hashParameters = GetParameters(InParameters)
                    ' A missing "Campos" key makes ToString throw, so the method ends in the Catch
                    ' and returns False.
                    Campos = hashParameters("Campos").ToString()
                    Dim valor As String = .objDocumentUI.GetFieldValue(Campos)

                    If hashParameters IsNot Nothing AndAlso hashParameters.Count > 0 Then

                        Dim objMat As CLS_MatriculaBAL = New CLS_MatriculaBAL
                        Dim FolioAcad As Integer = objMat.GetFolio(valor)

                        If FolioAcad > 0 Then

                            hashParameters = GetParameters(OutParameters)

                            If hashParameters IsNot Nothing AndAlso hashParameters.Count > 0 Then

                                Campos = hashParameters("Campos")

                                Dim lBookId As Integer = .BookId

                                Dim xBook As CLS_Book = New CLS_Book
                                Dim xbook_ As Object = New Object

                                Dim xHeaderTableName As String = ""
                                xbook_ = xBook.GetBook(lBookId)

                                xHeaderTableName = xbook_.HeaderTableName
                                ' The target row is identified by the first header row of the
                                ' form's BookDataset, not by txtNumDoc.
                                Dim NumDoc As Integer = .BookDataset.dtEnc.Rows(0)("Num_Doc")

                                Dim ActualizaFolQuery As String

                                ' Placeholders are table {0}, column {3}, folio {1} and row {2}.
                                ' Example: table T, column Folio, folio 57 and Num_Doc 12 give
                                ' "Update T set Folio = 57 where num_doc = 12 select @@RowCount".
                                ' The trailing select returns the affected row count as the
                                ' scalar.
                                ActualizaFolQuery = String.Format("Update {0} set {3} = {1} where num_doc = {2} select @@RowCount", _
                                        xHeaderTableName, FolioAcad, NumDoc, Campos)

                                Dim iRtn As Integer
                                iRtn = CInt(SqlHelper.ExecuteScalar(ActualizaFolQuery, CONFIG.SystemConnectionString))

                                ' The matriculation folio is advanced only when the header row
                                ' actually changed. The result of UpdateFol overwrites iRtn and is
                                ' not checked.
                                If iRtn > 0 Then
                                    iRtn = objMat.UpdateFol(valor)
                                End If
                            End If
                        End If
                    End If

                End If

            End With

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' For a saved event, copies every header template field except NUM_DOC, FHAEVENTO and
    ''' EVENTOPADRE from this event. The copy goes first into its direct children, then into its
    ''' parent and siblings. Each related event keeps its own number, date and parent link. Returns
    ''' True unless an exception occurs.
    ''' </summary>
    Public Shared Function UpdateChildrenEvent(ByVal eBookEdit As Object) As Boolean

        Try

            With eBookEdit
                If .txtNumDoc.Text.Trim <> String.Empty Then

                    Dim xBook As CLS_Book = New CLS_Book
                    Dim j As CLS_BookInfo = xBook.GetBook("BANQ_EVENTOS")
                    Dim doc As New CLS_Book_Document(j)
                    doc.SetNumDocto(.txtNumDoc.Text.Trim)

                    If doc.dtEnc IsNot Nothing AndAlso doc.dtEnc.Rows.Count > 0 Then

                        Dim listEnc As CLS_Template_Field_Collection
                        listEnc = CLS_Template_Field_Collection.getTemplateFields(j.Id, "E")

                        ' The number is parsed with the invariant culture so the filter text holds
                        ' plain digits. Example: " 0042 " becomes "42". Non-numeric text throws
                        ' and ends in the Catch.
                        Dim lNumDoc As Long = Long.Parse(CStr(.txtNumDoc.Text).Trim, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture)
                        Dim sNumDoc As String = lNumDoc.ToString(System.Globalization.CultureInfo.InvariantCulture)

                        ''Los hijos directos
                        Dim oBookDataset As CLS_BookDataset = New CLS_BookDataset("BANQ_EVENTOS", String.Format("EVENTOPADRE = {0}", sNumDoc))

                        ' With no children, nothing is written, and the method goes on to the
                        ' sibling step.
                        If oBookDataset.HeaderTable IsNot Nothing AndAlso _
                        oBookDataset.HeaderTable.Rows.Count > 0 Then

                            For Each nRow As DataRow In oBookDataset.HeaderTable.Rows
                                For Each itemx As CLS_Template_Fields In listEnc
                                    If String.Compare(itemx.FieldName, "NUM_DOC", True) <> 0 AndAlso _
                                    String.Compare(itemx.FieldName, "FHAEVENTO", True) <> 0 AndAlso _
                                    String.Compare(itemx.FieldName, "EVENTOPADRE", True) <> 0 Then

                                        nRow.Item(itemx.FieldName) = doc.dtEnc.Rows(0).Item(itemx.FieldName)

                                    End If
                                Next
                            Next

                            ' Update writes the changed rows of this dataset back in one call.
                            oBookDataset.Update()

                        End If


                        ' The DBNull test comes first, and AndAlso stops the IsNumeric and CInt
                        ' checks from seeing a null. Only a positive parent number leads to the
                        ' sibling update.
                        If Not IsDBNull(doc.dtEnc.Rows(0).Item("EVENTOPADRE")) AndAlso IsNumeric(doc.dtEnc.Rows(0).Item("EVENTOPADRE")) AndAlso CInt(doc.dtEnc.Rows(0).Item("EVENTOPADRE")) > 0 Then
                            ' Actualizamos lops hermanos
                            oBookDataset = New CLS_BookDataset("BANQ_EVENTOS", _
                                        String.Format("(num_doc = {0}) or (EVENTOPADRE = {0} AND NUM_DOC <> {1})", _
                                                      CLng(doc.dtEnc.Rows(0).Item("EVENTOPADRE")).ToString(System.Globalization.CultureInfo.InvariantCulture), sNumDoc))

                            If oBookDataset.HeaderTable IsNot Nothing AndAlso _
                            oBookDataset.HeaderTable.Rows.Count > 0 Then

                                For Each nRow As DataRow In oBookDataset.HeaderTable.Rows
                                    For Each itemx As CLS_Template_Fields In listEnc
                                        If String.Compare(itemx.FieldName, "NUM_DOC", True) <> 0 AndAlso _
                                        String.Compare(itemx.FieldName, "FHAEVENTO", True) <> 0 AndAlso _
                                        String.Compare(itemx.FieldName, "EVENTOPADRE", True) <> 0 Then

                                            nRow.Item(itemx.FieldName) = doc.dtEnc.Rows(0).Item(itemx.FieldName)

                                        End If
                                    Next
                                Next

                                oBookDataset.Update()

                            End If
                        End If

                    End If
                End If

            End With

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Checks permissions only when Estatus is "Confirmado" or "Cancelado", compared
    ''' case-insensitively. Any other status returns True. The first flag of the current user's
    ''' permissions on the EVENTOS system entity decides. If the entity or the permissions are not
    ''' found, the method also returns True. On an exception the Catch has no Return, so the
    ''' function yields its default False.
    ''' </summary>
    Public Shared Function PuedeConfirmarOCancelarEvento(ByVal eBookEdit As Object) As Boolean
        Try
            With eBookEdit

                Dim valorEstatus As String _
                = .objDocumentUI.GetFieldValue("Estatus")

                If String.Compare(valorEstatus, "Confirmado", True) = 0 OrElse _
                    String.Compare(valorEstatus, "Cancelado", True) = 0 Then
                    ''vamos a ver si el usuario tiene permiso de PERMITIRCONFIRMAR O CANCELAR

                    Dim objSys As CLS_System = New CLS_System
                    Dim Sys As CLS_SystemInfo = objSys.GetEntityObject("EVENTOS")

                    If Sys IsNot Nothing AndAlso _
                        Sys.Id > 0 Then

                        Dim aPerms As CLS_PERMISOS = _
                            CLS_PERMISOS.GetAllPerms_(Sys.Id, _
                                                    gUsuario.ID, _
                                                    gUsuario.Puesto, _
                                                    gUsuario.GroupId)

                        If aPerms IsNot Nothing Then
                            ' Only element 0 of the permission set is consulted, and it covers
                            ' both confirming and cancelling.
                            If aPerms(0) = False Then
                                MessageBox.Show("Usted no tiene permiso para confirmar o cancelar un evento.")
                                Return False
                            End If
                        End If

                    End If


                End If

            End With
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("PermitirConfirmarOCancelar: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Locks the Clave header field on any form passed in; a null form is ignored.
    ''' </summary>
    Public Shared Sub InventariosDeshabilitarClaveArticulo(ByVal eBookForm As Object)
        Try
            If eBookForm IsNot Nothing Then
                With eBookForm
                    .objDocumentUI.ChangeHeaderControlReadOnlyProperty("Clave", True)
                End With
            End If
        Catch ex As Exception
            MessageBox.Show((String.Format("InventariosDeshabilitarClaveArticulo: {0}", ex.Message)))
        End Try
    End Sub
    ''' <summary>
    ''' If the COM_DocumentoGeneral block is active with a header table, two status updates on
    ''' purchase documents can run. When this form is not "C", order-type purchase documents whose
    ''' order number appears in any non-cancelled inventory document become 'A'. When this form has
    ''' an order number, that field is locked. Its purchase document then becomes 'N' unless that
    ''' document's FueFaltante is "S". Documents in status 'F' are never changed.
    ''' </summary>
    Public Shared Sub comprasdeshabilitaoc(ByVal eBookForm As Object)
        Try
            Dim Consulta As String
            Dim oDT As New DataTable
            Dim hayBloqueCompras As Boolean = False
            'buscar el tab_enc del bloque de documento general
            Consulta = ("select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'COM_DocumentoGeneral' and bloq.estatus = 'A' and bloq.fol_init > 0;")
            oDT = SqlHelper.ExecuteDatatable(Consulta, CONFIG.SystemConnectionString)
            ' ToString on the Estatus value runs before any null check on the form. A null form
            ' therefore throws here and is reported by the Catch.
            Dim lEstatus As String = eBookForm.objDocumentUI.GetFieldValue("Estatus").ToString.Trim
            If oDT IsNot Nothing AndAlso oDT.Rows.Count > 0 Then
                If oDT.Rows(0).Item("TAB_ENC").ToString.Trim <> String.Empty Then
                    'si hay tabla de compras
                    hayBloqueCompras = True
                End If
            End If
            If hayBloqueCompras = True And lEstatus <> "C" Then
                'si es el bloque de compras y la opcion de las facturas tambien esta habilitada
                Consulta = ("update  COM_DocumentoGeneralENC set estatus = 'A' where estatus <> 'F' and num_doc > 0 and tipodedocumento = (select top(1) ID_OC from COM_Config_GeneralENC where num_doc > 0) and ordendecompra in (select ordendecompra from INV_DocumentoGeneralENC where num_doc > 0 and isnull(ordendecompra,'') <> '' and estatus<>'C')")
                SqlHelper.ExecuteNonQuery(Consulta, CONFIG.SystemConnectionString)
            End If
            Dim OC As String
            OC = eBookForm.objDocumentUI.GetFieldValue("OrdendeCompra").ToString.Trim
            If eBookForm IsNot Nothing AndAlso _
              Not String.IsNullOrEmpty(OC) Then
                With eBookForm
                    .objDocumentUI.ChangeHeaderControlReadOnlyProperty("OrdendeCompra", True)
                End With
                If OC <> "" And hayBloqueCompras = True Then
                    Dim fin As Boolean = False
                    ' Single quotes in the order number are doubled so it stays inside the SQL
                    ' literal; O'K becomes O''K.
                    Consulta = String.Format("select FueFaltante from com_documentogeneralenc where num_doc>0 and ordendecompra='{0}' and estatus<>'C'", OC.Replace("'", "''"))
                    Dim oDT2 As New DataTable
                    oDT2 = SqlHelper.ExecuteDatatable(Consulta, CONFIG.SystemConnectionString)
                    If oDT2 IsNot Nothing AndAlso oDT2.Rows.Count > 0 Then
                        ' Only the first matching purchase document's FueFaltante is compared. A
                        ' value of "S" keeps that document's status unchanged.
                        If oDT2.Rows(0).Item(0).ToString = "S" Then
                            fin = True
                            With eBookForm
                            End With

                        End If
                    End If
                    If fin = False And lEstatus <> "C" Then
                        'buscamos si esta en estatus N
                        Consulta = String.Format("update COM_DocumentoGeneralENC set estatus = 'N' where estatus <> 'F' and OrdendeCompra = '{0}'", OC.Replace("'", "''"))
                        SqlHelper.ExecuteNonQuery(Consulta, CONFIG.SystemConnectionString)
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show((String.Format("comprasdeshabilitaoc: {0}", ex.Message)))
        End Try

    End Sub
    ''' <summary>
    ''' If the form has an order number and the purchase block is configured, the matching
    ''' non-cancelled purchase document is marked Estatus 'A' with ProcesadaOC 'S'. Documents
    ''' already in 'F' are left as they are.
    ''' </summary>
    Public Shared Sub inventariosafectaordencompra(ByVal eBookForm As Object)
        Try
            'si tiene una orden de compra, pasa a estatus Autorizado(A) y momentaneo hasta hacer la entrada
            Dim OC As String = eBookForm.objDocumentUI.GetFieldValue("OrdendeCompra").ToString.Trim
            If OC <> String.Empty AndAlso OC <> "" Then
                'buscamos si es el bloque de compras
                Dim Consulta As String
                Dim oDT As New DataTable
                Dim numdoc As Integer

                'buscar el tab_enc del bloque de documento general
                Consulta = ("select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'COM_DocumentoGeneral' and bloq.estatus = 'A' and bloq.fol_init > 0;")
                oDT = SqlHelper.ExecuteDatatable(Consulta, CONFIG.SystemConnectionString)
                If oDT IsNot Nothing AndAlso oDT.Rows.Count > 0 Then
                    If oDT.Rows(0).Item("TAB_ENC").ToString.Trim <> String.Empty Then
                        'si hay tabla de compras
                        'si es el bloque de compras y la opcion de las facturas tambien esta habilitada
                        Consulta = String.Format("select num_doc from COM_DocumentoGeneralENC where OrdenDeCompra = '{0}' and isnull(OrdenDeCompra,'') <> '' and Estatus <> 'C' ", OC.Replace("'", "''"))
                        ' Only the first column of the first matching row is used. A Nothing
                        ' result converts to 0, and the num_doc > 0 condition then matches no row.
                        numdoc = SqlHelper.ExecuteScalar(Consulta, CONFIG.SystemConnectionString)
                        Consulta = String.Format("update COM_DocumentoGeneralENC set Estatus='A', ProcesadaOC='S' where Estatus <> 'F' and num_doc > 0 and num_doc= {0}", numdoc)
                        SqlHelper.ExecuteNonQuery(Consulta, CONFIG.SystemConnectionString)

                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show((String.Format("comprasdeshabilitaoc: {0}", ex.Message)))
        End Try
    End Sub

    ''' <summary>
    ''' Rejects a credit note whose TotalAPagar exceeds that of the invoice it references. The
    ''' invoice is given by series Observaciones8 and number Extranumerico4. The lookup runs only
    ''' when the number is numeric and the series is not empty; otherwise the note passes. Empty
    ''' lookup results make Rows(0) throw, which returns False through the Catch.
    ''' </summary>
    Public Shared Function GarberexValidaNotaCredito(ByVal eBookForm As Object) As Boolean
        Dim Consulta As String = ""

        Try
            ' Assigning to the function name sets the result that is returned at the end.
            GarberexValidaNotaCredito = True

            Dim Serie As String = eBookForm.objDocumentUI.GetFieldValue("Observaciones8").ToString.Trim
            Dim Num_Doc As String = eBookForm.objDocumentUI.GetFieldValue("Extranumerico4").ToString.Trim
            Dim Total As String = eBookForm.objDocumentUI.GetFieldValue("TotalAPagar").ToString.Trim


            If eBookForm IsNot Nothing AndAlso _
               IsNumeric(Num_Doc) And Serie <> "" Then
                'buscar el libro de Facturas
                Consulta = ("SELECT dbMAESTRA.id, dbMAESTRA.CVE_BLOQ, dbMAESTRA.ID_DOC, dbMAESTRA.TAB_ENC, dbMAESTRA.TAB_DET FROM dbMAESTRA INNER JOIN dbCONF_BLOQ ON dbMAESTRA.CVE_BLOQ = dbCONF_BLOQ.CVE_BLOQ where dbCONF_BLOQ.des_bloq= 'EFACT_FOLIOS'")
                Dim DTFoliosFact As DataTable = SqlHelper.ExecuteDatatable(Consulta, CONFIG.SystemConnectionString)

                Consulta = String.Format("sELECT dbMAESTRA.id, dbMAESTRA.CVE_BLOQ, dbMAESTRA.ID_DOC, dbMAESTRA.TAB_ENC, dbMAESTRA.TAB_DET FROM DBMAESTRA WHERE dbMAESTRA.CVE_BLOQ IN (SELECT bOOKID FROM {0} WHERE SERIES = '{1}' AND ACTIVE = 1)", DTFoliosFact.Rows(0).Item("TAB_ENC").ToString, Serie.Replace("'", "''"))
                Dim DTFoliosSerie As DataTable = SqlHelper.ExecuteDatatable(Consulta, CONFIG.SystemConnectionString)

                ' Num_Doc goes into the SQL unquoted, and the IsNumeric check above is what guards
                ' that. Only generated, non-cancelled invoices match.
                Consulta = String.Format("select TotalAPagar from {0} WHERE FOLIOSERIE = '{1}' AND FOLIONUMBER ={2} AND ISGENERATED = 1 AND ISCANCELLED = 0", DTFoliosSerie.Rows(0).Item("TAB_ENC").ToString, Serie.Replace("'", "''"), Num_Doc)

                Dim DTFactura As DataTable = SqlHelper.ExecuteDatatable(Consulta, CONFIG.SystemConnectionString)

                ' Total is text compared late-bound with the database value, so it is converted to
                ' a number first. Example: "1500" against 1200 fails the note.
                If Total > DTFactura.Rows(0).Item("TotalAPagar") Then
                    GarberexValidaNotaCredito = False
                    MessageBox.Show(String.Format("El Total de esta nota es mayor a la Factura {0}-{1} : ${2} ", Serie, Num_Doc, DTFactura.Rows(0).Item("TotalAPagar").ToString))
                End If

            End If

            Return GarberexValidaNotaCredito

        Catch ex As Exception
            MessageBox.Show(String.Format("GarberexValidaNotaCredito: {0}", ex.Message))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Validates the detail grid's current rows; deleted rows are excluded by CurrentRows. Every
    ''' row with an empty folio in ObservacionesDET8 first has Extranumericodet10 reset to 0 and
    ''' ObservacionesDET10 to "". When NoDeOrden is filled, the form passes without folios.
    ''' Otherwise the first row without a folio shows a message and returns False. An exception
    ''' yields the default False.
    ''' </summary>
    Public Shared Function GarberexValidaFolioFactura(ByVal eBookForm As Object) As Boolean
        Try
            Dim dgvDet As DataGridView = eBookForm.dgvdetail
            Dim dtDet As DataTable = dgvDet.DataSource
            Dim rows() As DataRow = dtDet.Select("", "", DataViewRowState.CurrentRows)
            Dim Folio As String
            If rows IsNot Nothing AndAlso rows.Length > 0 Then
                For Each row As DataRow In rows
                    Try
                        ' A null value or missing column throws here and is treated as an empty
                        ' folio.
                        Folio = row.Item("ObservacionesDET8")
                    Catch ex As Exception
                        Folio = ""
                    End Try
                    If Folio = "" Then
                        row.Item("Extranumericodet10") = 0
                        row.Item("ObservacionesDET10") = ""
                    End If
                Next
            End If
            ' The reset above has already run even when this early return skips the folio
            ' requirement.
            Dim NumOrden As String = eBookForm.objDocumentUI.GetFieldValue("NoDeOrden").ToString.Trim
            If Not String.IsNullOrEmpty(NumOrden) Then
                Return True
            End If
            If rows IsNot Nothing AndAlso rows.Length > 0 Then
                For Each row As DataRow In rows
                    Try
                        Folio = row.Item("ObservacionesDET8")
                    Catch ex As Exception
                        Folio = ""
                    End Try
                    If Folio = "" Then
                        MessageBox.Show("Es necesario capturar el folio en cada registro.")
                        Return False
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            MsgBox(String.Format("GarberexValidaFolioFactura: {0}", ex.Message))
        End Try
    End Function

End Class
