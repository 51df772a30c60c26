' Validates an article key just typed into an inventory grid row for three kinds of documents:
' physical count, warehouse transfer and requisition. Each validator casts the calling control to
' a DataGridView, rejects a key already present in another row, then fills price, stock or
' description cells from a product table. That table's name is not fixed; it is read at call time
' from dbmaestra, using the row whose dbconf_bloq block is 'eProduct', active and with fol_init
' above zero. A True result lets the form go on, False cancels the entry, and any unexpected
' exception shows a message and returns False.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.Windows.Forms

Imports Microsoft

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Imports MinetraCore
Imports MinetraData
Imports MinetraLogic


Partial Public Class xBook


    ''' <summary>
    ''' Funcion que permite validar claves capturadas en un DataGridView
    ''' </summary>
    ''' <param name="ClientForm">Forma que hace el llamado</param>
    ''' <param name="ClaveControl">Control que dispara el evento en la forma</param>
    ''' <returns>Bolean de si continua o se cancela el proceso.</returns>
    Private Shared Function Inventarios_ValidaClaveInvFisico(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        ' Stays False unless a path sets it, so an exception caught by the outer Try returns
        ' False.
        Dim RE_value As Boolean

        Dim V_grid As DataGridView
        ' When the control is not a DataGridView the check does not apply, so True is returned and
        ' the form proceeds.
        Try
            V_grid = CType(ClaveControl, DataGridView)
        Catch ex As Exception
            RE_value = True
            Return RE_value
        End Try

        Dim ClaveArticulo As String
        Dim CantidadArticulo As Double

        Dim V_CmDt13 As String = ""
        Try

            ' An empty or blank key skips every check and the method returns True.
            If Not String.IsNullOrEmpty(V_grid.CurrentRow.Cells("Articulo").Value) Then
                If V_grid.CurrentRow.Cells("Articulo").Value.ToString.Trim <> "" Then
                    ClaveArticulo = V_grid.CurrentRow.Cells("Articulo").Value
                    Try
                        ' Falls back to 0 when the Unidades cell is empty or not numeric.
                        CantidadArticulo = V_grid.CurrentRow.Cells("Unidades").Value
                    Catch ex As Exception
                        CantidadArticulo = 0
                    End Try
                    'buscar si existe repetido la clave del articulo
                    Try
                        ' Every row except the current one is compared, so re-editing a row with
                        ' its own key is not a duplicate.
                        For Each drFila As DataGridViewRow In V_grid.Rows
                            If drFila.Index <> V_grid.CurrentRow.Index Then
                                If Not IsDBNull(drFila.Cells("Articulo").Value) Then
                                    If drFila.Cells("Articulo").Value = ClaveArticulo Then
                                        MsgBox(String.Format("Codigo de Articulo ya fue capturado : {0} ", ClaveArticulo))
                                        ' The key is blanked before returning False, so the
                                        ' rejected duplicate does not stay in the row.
                                        V_grid.CurrentRow.Cells("Articulo").Value = ""
                                        Return False
                                    End If
                                End If

                            End If
                        Next
                    Catch Excep As Exception
                        MsgBox(String.Format("Inventarios_ValidaClaveInvFisico. Error al buscar clave repetida : {0}", Excep.Message))
                        Return False
                    End Try

                    'Validar que se encuentre el articulo
                    Dim ds_Det As DataTable

                    ' Finds the product table name; if no row matches or the name is blank, the
                    ' lookup below is skipped and the method still returns True.
                    V_CmDt13 = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"

                    ds_Det = SqlHelper.ExecuteDatatable(V_CmDt13, CONFIG.SystemConnectionString)

                    If Not ds_Det Is Nothing Then
                        If ds_Det.Rows.Count > 0 Then
                            If ds_Det.Rows(0).Item("TAB_ENC").ToString.Trim <> String.Empty Then
                                ' The table name is concatenated into the text while the key goes
                                ' in as a literal with single quotes doubled, so a key such as
                                ' AB'1 is sent as 'AB''1'.
                                V_CmDt13 = String.Format("select isnull(Ult_Prec,0) as Ult_Prec, isnull(Exis_TeorC,0) as Exis_TeorC , isnull(Exis_TeorU,0) as Exis_TeorU from " + ds_Det.Rows(0).Item("TAB_ENC").ToString.Trim() + " where num_doc > 0 and CLAVE = '{0}';", ClaveArticulo.Replace("'", "''"))

                                Dim dt_pedido As DataTable = SqlHelper.ExecuteDatatable(V_CmDt13, CONFIG.SystemConnectionString)

                                If Not dt_pedido Is Nothing Then
                                    If dt_pedido.Rows.Count > 0 Then
                                        ' Only the first matching row is used; the price starts as
                                        ' the last supplier price (Ult_Prec).
                                        Dim row_pedido As DataRow = dt_pedido.Rows(0)
                                        'carga el costo del ultimo proveedor
                                        V_grid.CurrentRow.Cells("PrecioPromedio").Value = CDbl(row_pedido("Ult_Prec").ToString())

                                        ' With stock on hand the average cost replaces it, for
                                        ' example Exis_TeorC 1250 and Exis_TeorU 400 give 1250 /
                                        ' 400 = 3.125, rounded to 5 decimals.
                                        If CDbl(row_pedido("Exis_TeorU")) > 0 Then
                                            V_grid.CurrentRow.Cells("PrecioPromedio").Value = Math.Round(row_pedido("Exis_TeorC") / row_pedido("Exis_TeorU"), 5)
                                        End If

                                        ' Reached when there is no stock and Ult_Prec is 0, or
                                        ' when the average rounds to 0; the user must then type a
                                        ' price.
                                        If V_grid.CurrentRow.Cells("PrecioPromedio").Value = 0 Then
                                            CapturoCero(V_grid)
                                        End If

                                        ' Shows theoretical units on hand, taken from the same row
                                        ' even when the price came from Ult_Prec.
                                        V_grid.CurrentRow.Cells("Existencia").Value = row_pedido("Exis_TeorU")
                                    Else
                                        ' An article key not found in the product table cancels
                                        ' the entry.
                                        Return False
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Also reached when the key was blank or the product table name could not be found.
            RE_value = True
        Catch Excep As Exception
            MsgBox(String.Format("Inventarios_ValidaClaveInvFisico. Error : {0}", Excep.Message))
        End Try

        Return RE_value

    End Function

    ''' <summary>
    ''' Keeps asking for an average price until the user types a value above zero, then writes it to
    ''' the current row's PrecioPromedio cell.
    ''' </summary>
    Private Shared Sub CapturoCero(ByVal grd As DataGridView)
        ' The current cell value is offered as the default text of the prompt.
        Dim CostoStr = InputBox("Precio Promedio o Existencia es 0 favor de capturar precio promedio: ", "Precio Promedio", grd.CurrentRow.Cells("PrecioPromedio").Value)

        ' InputBox returns an empty string on Cancel as well, so cancelling also repeats the
        ' prompt.
        If CostoStr = "" Then
            MsgBox("El precio promedio no puede ser vacio")
            CapturoCero(grd)
            Exit Sub
        End If

        Dim CostoDbl = CDbl(CostoStr)

        ' Rejects 0 and negative amounts; each rejection opens a new prompt by calling this method
        ' again, and Exit Sub stops the outer call from writing a value.
        If CostoDbl <= 0 Then
            MsgBox("El precio promedio no puede ser 0")
            CapturoCero(grd)
            Exit Sub
        End If

        grd.CurrentRow.Cells("PrecioPromedio").Value = CostoDbl
    End Sub


    ''' <summary>
    ''' Funcion que permite validar claves capturadas en un DataGridView
    ''' </summary>
    ''' <param name="ClientForm">Forma que hace el llamado</param>
    ''' <param name="ClaveControl">Control que dispara el evento en la forma</param>
    ''' <returns>Bolean de si continua o se cancela el proceso.</returns>
    Private Shared Function Inventarios_ValidaClaveTraspaso(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        ' Follows the same flow as the physical count check, but requires stock above zero and
        ' reports available stock net of pending transfers.
        Dim RE_value As Boolean

        Dim V_grid As DataGridView
        Try
            ' A control that is not a DataGridView lets the form continue with True.
            V_grid = CType(ClaveControl, DataGridView)
        Catch ex As Exception
            RE_value = True
            Return RE_value
        End Try

        Dim ClaveArticulo As String

        Dim V_CmDt15 As String = ""

        Try

            ' A blank key returns True without any lookup.
            If Not String.IsNullOrEmpty(V_grid.CurrentRow.Cells("Articulo").Value) Then
                If V_grid.CurrentRow.Cells("Articulo").Value.ToString.Trim <> "" Then
                    ClaveArticulo = V_grid.CurrentRow.Cells("Articulo").Value
                    'buscar si existe repetido la clave del articulo
                    Try
                        ' Duplicate scan over every row other than the current one; a match clears
                        ' the key and returns False.
                        For Each drFila As DataGridViewRow In V_grid.Rows
                            If drFila.Index <> V_grid.CurrentRow.Index Then
                                If Not IsDBNull(drFila.Cells("Articulo").Value) Then
                                    If drFila.Cells("Articulo").Value = ClaveArticulo Then
                                        MsgBox(String.Format("Codigo de Articulo ya fue capturado : {0} ", ClaveArticulo))
                                        V_grid.CurrentRow.Cells("Articulo").Value = ""
                                        Return False
                                    End If
                                End If

                            End If
                        Next
                    Catch Excep As Exception
                        MsgBox(String.Format("Inventarios_ValidaClaveTraspaso. Error al buscar clave repetida : {0}", Excep.Message))
                        Return False
                    End Try

                    'Validar que se encuentre el articulo
                    Dim ds_Det As DataTable

                    ' Same product table name lookup as the physical count check; if it fails the
                    ' method returns True without filling cells.
                    V_CmDt15 = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"

                    ds_Det = SqlHelper.ExecuteDatatable(V_CmDt15, CONFIG.SystemConnectionString)

                    If Not ds_Det Is Nothing Then
                        If ds_Det.Rows.Count > 0 Then
                            If ds_Det.Rows(0).Item("TAB_ENC").ToString.Trim <> String.Empty Then
                                ' Reads cost, units and description for the key, with single
                                ' quotes doubled in the literal.
                                V_CmDt15 = String.Format("select isnull(Exis_TeorC,0) as Exis_TeorC , isnull(Exis_TeorU,0) as Exis_TeorU, Descripcion from " + ds_Det.Rows(0).Item("TAB_ENC").ToString.Trim() + " where num_doc > 0 and CLAVE = '{0}';", ClaveArticulo.Replace("'", "''"))

                                Dim dt_pedido As DataTable = SqlHelper.ExecuteDatatable(V_CmDt15, CONFIG.SystemConnectionString)

                                If Not dt_pedido Is Nothing Then
                                    If dt_pedido.Rows.Count > 0 Then
                                        Dim row_pedido As DataRow = dt_pedido.Rows(0)

                                        ' Only articles with positive theoretical units can be
                                        ' transferred; anything else shows its stock and cancels.
                                        If row_pedido("Exis_TeorU") > 0 Then
                                            V_grid.CurrentRow.Cells("Descripcion").Value = row_pedido("Descripcion")
                                            ' Average cost, for example 900 / 300 = 3 rounded to 5
                                            ' decimals; the division is only reached when units
                                            ' are above zero.
                                            V_grid.CurrentRow.Cells("PrecioPromedio").Value = Math.Round(row_pedido("Exis_TeorC") / row_pedido("Exis_TeorU"), 5)
                                            ' Sums the units of this article across transfer lines
                                            ' whose header has num_doc above 0 and Estatus 0; the
                                            ' group by yields no row when no such line exists.
                                            V_CmDt15 = String.Format("Select sum(ISNULL(td.Unidades, 0)) " &
                                                                     "from {0} td inner join {1} te On td.CVE_ENC = te.CVE_ENC " &
                                                                     "where te.num_doc>0 And td.Articulo= '{2}' and te.Estatus=0 " &
                                                                     "group by td.Articulo", "INV_TraspasoAlmacenDET", "INV_TraspasoAlmacenENC", ClaveArticulo.Replace("'", "''"))

                                            Dim unidadesTraspaso As Double
                                            unidadesTraspaso = SqlHelper.ExecuteScalar(V_CmDt15, CONFIG.SystemConnectionString)

                                            ' Available stock is theoretical units minus units
                                            ' already committed in those transfers, for example 50
                                            ' - 12 = 38.
                                            V_grid.CurrentRow.Cells("Existencia").Value = row_pedido("Exis_TeorU") - unidadesTraspaso
                                        Else
                                            ' Shows the key and its stock (0 or negative) before
                                            ' cancelling.
                                            MsgBox(String.Format("Codigo de Articulo:  {0} Existencia: {1}", ClaveArticulo, row_pedido("Exis_TeorU").ToString))
                                            Return False
                                        End If
                                    Else
                                        ' A key missing from the product table cancels the entry.
                                        Return False
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
            End If

            ' Also reached when the product table name is blank or its lookup returns Nothing.
            RE_value = True
        Catch Excep As Exception
            MsgBox(String.Format("Inventarios_ValidaClaveTraspaso. Error : {0}", Excep.Message))
        End Try

        Return RE_value

    End Function

    ''' <summary>
    ''' Funcion que permite validar claves capturadas en un DataGridView
    ''' </summary>
    ''' <param name="ClientForm">Forma que hace el llamado</param>
    ''' <param name="ClaveControl">Control que dispara el evento en la forma</param>
    ''' <returns>Bolean de si continua o se cancela el proceso.</returns>
    Private Shared Function Inventarios_ValidaClaveRequisicion(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        ' False unless set, so the null-form branch and caught exceptions both return False.
        Dim RE_value As Boolean

        Dim ClaveArticulo As String
        Dim CantidadArticulo As Double = 0.0
        Dim CantidadAlmacen As Double = 0.0
        Dim cantidadRequisicion As Double = 0.0
        Dim Descripcion As String = ""
        Dim V_grid As DataGridView
        Try
            ' A control that is not a DataGridView lets the form continue with True.
            V_grid = CType(ClaveControl, DataGridView)
        Catch ex As Exception
            RE_value = True
            Return RE_value
        End Try

        Dim V_CmDt As String = ""
        Dim Tab_enc As String = ""
        Dim objectBook As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook("INV_Config_General"))
        objectBook.SetNumDocto(1)
        Dim Val_TipoDoc As String = Nothing
        ' The form is accessed through late binding; without a document UI the document type stays
        ' Nothing and the check below is skipped.
        If ClientForm.objDocumentUI IsNot Nothing Then
            Val_TipoDoc = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim()
        End If

        ' A missing header document type ("" or "0") stops validation with True, so the user is
        ' told to fill it first without the row being rejected.
        If Val_TipoDoc IsNot Nothing AndAlso (Val_TipoDoc = "" Or Val_TipoDoc = "0") Then
            System.Windows.Forms.MessageBox.Show("Primero debe capturar Tipo de Documento", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        End If

        Try

            ' This grid keys articles in the Codigo column, not Articulo; a blank code returns
            ' False because RE_value was never set.
            If Not String.IsNullOrEmpty(V_grid.CurrentRow.Cells("Codigo").Value) Then
                If V_grid.CurrentRow.Cells("Codigo").Value.ToString.Trim <> "" Then
                    ClaveArticulo = V_grid.CurrentRow.Cells("Codigo").Value
                    Try
                        ' Falls back to 0 when the Cantidad cell is empty or not numeric.
                        cantidadRequisicion = V_grid.CurrentRow.Cells("Cantidad").Value
                    Catch ex As Exception
                        cantidadRequisicion = 0
                    End Try
                    If ClientForm.objDocumentUI IsNot Nothing Then
                        'El detalle no tiene EntradaSalida, se debe utilizar el del encabezado
                        Dim IdTipoDoc As String = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim()
                        ' An unsaved document has an empty number, replaced by "0" so the
                        ' parameterized query still gets a value.
                        Dim Documento As String = ClientForm.objDocumentUI.GetFieldValue("Documento").ToString.Trim()
                        Dim EntradaSalida As String
                        ' Builds a filter such as TipodeDocumento = 5 to load the document type
                        ' record.
                        Dim FilterString As String = String.Format("{0} = {1}", "TipodeDocumento", IdTipoDoc)
                        If Documento = "" Then
                            Documento = "0"
                        End If
                        Try
                            Dim _TipoDoc As New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset("INV_TipoDocumento", FilterString)
                            ' Fails when the filter matches no row, which shows the filter text
                            ' and cancels the entry.
                            EntradaSalida = _TipoDoc.HeaderTable.Rows(0).Item("EntradaSalida")
                        Catch ex As Exception
                            MsgBox(String.Format("Inventarios_ValidaClaveRequisicion. Error al obtener tipo de documento : {0} Filtro: {1}", ex.Message, FilterString))
                            Return False
                        End Try

                        ' Product table name lookup; when it fails Tab_enc stays empty and the
                        ' later product queries use an empty table name.
                        V_CmDt = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"

                        Dim ds_det As DataTable = SqlHelper.ExecuteDatatable(V_CmDt, CONFIG.SystemConnectionString)

                        If Not ds_det Is Nothing Then
                            If ds_det.Rows.Count > 0 Then
                                If ds_det.Rows(0).Item("TAB_ENC").ToString.Trim <> String.Empty Then
                                    Tab_enc = ds_det.Rows(0).Item("TAB_ENC").ToString.Trim()
                                End If
                            End If
                        End If

                        'Obtiene la cantidad que ya se ingreso en el documento
                        V_CmDt = "SELECT isnull(INV_DOCUMENTOGENERALDET.Cantidad,0) as cantidad " &
                                 " FROM INV_DOCUMENTOGENERALENC " &
                                 "INNER JOIN  INV_DOCUMENTOGENERALDET ON INV_DOCUMENTOGENERALENC.CVE_ENC = INV_DOCUMENTOGENERALDET.CVE_ENC " &
                                 " WHERE(INV_DOCUMENTOGENERALENC.Documento = @Documento) " _
                                 & " and INV_DOCUMENTOGENERALDET.codigo = @Codigo " &
                                 " AND INV_DOCUMENTOGENERALENC.TIPODEDOCUMENTO = @TipoDocumento "

                        ' Parameterized query for the quantity already stored for this code in the
                        ' same document number and type; the connection and command are disposed
                        ' when the Using blocks end.
                        Using cnCantidad As New SqlConnection(CONFIG.SystemConnectionString)
                            Using cmdCantidad As New SqlCommand(V_CmDt, cnCantidad)
                                cmdCantidad.Parameters.AddWithValue("@Documento", Documento)
                                cmdCantidad.Parameters.AddWithValue("@Codigo", ClaveArticulo)
                                cmdCantidad.Parameters.AddWithValue("@TipoDocumento", IdTipoDoc)
                                cnCantidad.Open()
                                CantidadArticulo = cmdCantidad.ExecuteScalar()
                            End Using
                        End Using

                        'Obtiene la existencia del articulo
                        V_CmDt = String.Format("select isnull(Exis_TeorU,0) as Exis_TeorU from " + Tab_enc + " where num_doc > 0 and CLAVE = '{0}';", ClaveArticulo.Replace("'", "''"))

                        ' Theoretical units on hand for the key, then its description, each a
                        ' separate query on the product table.
                        CantidadAlmacen = SqlHelper.ExecuteScalar(V_CmDt, CONFIG.SystemConnectionString)

                        V_CmDt = String.Format("select descripcion from " + Tab_enc + " where num_doc > 0 and CLAVE = '{0}';", ClaveArticulo.Replace("'", "''"))
                        Descripcion = SqlHelper.ExecuteScalar(V_CmDt, CONFIG.SystemConnectionString)
                        ' The description is written before the duplicate check, so a duplicate
                        ' row still gets its description filled.
                        V_grid.CurrentRow.Cells("descripcion").Value = Descripcion

                        'buscar si existe repetido la clave del articulo
                        Try
                            ' Unlike the other validators, a duplicate here is rejected without
                            ' clearing the code cell.
                            For Each drFila As DataGridViewRow In V_grid.Rows
                                If drFila.Index <> V_grid.CurrentRow.Index Then
                                    If Not IsDBNull(drFila.Cells("Codigo").Value) Then
                                        If drFila.Cells("Codigo").Value = ClaveArticulo Then
                                            MsgBox(String.Format("Codigo de Articulo ya fue capturado : {0} ", ClaveArticulo))
                                            Return False
                                        End If
                                    End If

                                End If
                            Next
                        Catch Excep As Exception
                            MsgBox(String.Format("Inventarios_ValidaClaveRequisicion. Error al buscar clave repetida : {0} sql: {1}", Excep.Message, V_CmDt))
                            Return False
                        End Try

                        ' Loads the whole product row to choose the unit price.
                        V_CmDt = String.Format("select * from " + Tab_enc + " where num_doc > 0 and CLAVE = '{0}';", ClaveArticulo.Replace("'", "''"))
                        Dim dt_item As DataTable = SqlHelper.ExecuteDatatable(V_CmDt, CONFIG.SystemConnectionString)

                        If Not dt_item Is Nothing Then
                            If dt_item.Rows.Count > 0 Then
                                Dim row_item As DataRow = dt_item.Rows(0)
                                ' With stock the price is average cost, for example 1250 / 400 =
                                ' 3.125; otherwise the last supplier price is used, both rounded
                                ' to 5 decimals.
                                If (CDbl(row_item("Exis_TeorU")) > 0) Then
                                    V_grid.CurrentRow.Cells("PrecioUnitario").Value = Math.Round(CDbl(row_item("Exis_TeorC")) / CDbl(row_item("Exis_TeorU")), 5)
                                    ' Row totals are recalculated right after the price is set,
                                    ' using the same form and grid.
                                    Inventarios_ValidaTotalesDet(ClientForm, ClaveControl)
                                Else
                                    V_grid.CurrentRow.Cells("PrecioUnitario").Value = Math.Round(CDbl(row_item("Ult_Prec")), 5)
                                    Inventarios_ValidaTotalesDet(ClientForm, ClaveControl)
                                End If
                            Else
                                ' A code missing from the product table cancels the entry.
                                Return False
                            End If


                        End If

                        ' True is returned after a price was set, or when the product row query
                        ' returned Nothing.
                        RE_value = True
                    Else
                        ' Without a document UI no lookup is possible; the message is shown and
                        ' the method returns False.
                        System.Windows.Forms.MessageBox.Show(String.Format("Inventarios_ValidaClaveRequisicion: {0}", "No se puede evaluar Valor Null"))
                    End If
                End If
            End If

        Catch Excep As Exception
            ' The message includes the last SQL text built, which identifies the step that failed.
            MsgBox(String.Format("Inventarios_ValidaClaveRequisicion. Error : {0}: {1}", Excep.Message, V_CmDt))
        End Try

        Return RE_value

    End Function


End Class
