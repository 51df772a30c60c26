' Validation handlers for inventory document headers; each receives the client form, reaches its
' header through the late-bound objDocumentUI, and returns True to accept or False to reject. The
' totals handler reads subtotal, discount, IEPS and tax fields, derives the discount, tax, general
' total and grand total, and writes them back into the header. The entry and return handlers find
' the referenced document in INV_DocumentoGeneral, using document-type ids read from document 1 of
' the INV_Config_General book, and copy supplier or department data from it. The status handler
' compares the new Estatus with the new-document value or the stored one, and asks for
' confirmation before a change. These functions keep no state of their own; everything flows
' through the form's header fields.
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.eFramework
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.BusinessLayer


Partial Public Class xBook

#Region "Inventarios_Validaciones"

    ''' <summary>
    ''' Evento que ejecuta la validacion de todos los totales del documento despues de calcularlo 
    ''' </summary>
    Private Shared Function Inventarios_ValidaTotalesEnc(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        ' Any exception in the calculation is shown in a message box and execution falls through
        ' to End Function, so the handler then returns False.
        Try
            Dim dblSubTotal As Double = 0
            Dim dblTotalDesc As Double = 0
            Dim dblTotalGeneral As Double = 0
            Dim dblTotalIva As Double = 0
            Dim dblPorIva As Double = 0
            Dim dblTotalIEPS As Double = 0
            Dim strTipoDescuento As String = ClientForm.objDocumentUI.GetFieldValue("TipoDescuento").ToString.Trim
            Dim dblDescuento As Double = 0
            Try
                ' Each numeric field is read inside its own Try, so a blank or non-numeric value
                ' becomes 0 instead of aborting the whole calculation.
                dblDescuento = ClientForm.objDocumentUI.GetFieldValue("Descuento").ToString.Trim
            Catch ex As Exception
                dblDescuento = 0
            End Try
            Dim strTipoIva As String = ClientForm.objDocumentUI.GetFieldValue("TipodeIVA").ToString.Trim

            '*************** Totales *****************
            Try
                dblSubTotal = ClientForm.objDocumentUI.GetFieldValue("TotalSubTotal").ToString.Trim
            Catch ex As Exception
                dblSubTotal = 0
            End Try
            Try
                dblTotalIEPS = ClientForm.objDocumentUI.GetFieldValue("IEPS").ToString.Trim
            Catch ex As Exception
                dblTotalIEPS = 0
            End Try
            Try
                dblPorIva = ClientForm.objDocumentUI.GetFieldValue("PorImpuestos").ToString.Trim
            Catch ex As Exception
                dblPorIva = 0
            End Try
            Try
                dblTotalIva = ClientForm.objDocumentUI.GetFieldValue("TotalImpuestos").ToString.Trim
            Catch ex As Exception
                dblTotalIva = 0
            End Try

            ' "1" treats Descuento as a percentage of the subtotal (subtotal 1000, Descuento 10
            ' gives 100), "2" as a fixed amount, and any other code leaves the discount at 0.
            Select Case strTipoDescuento
                Case "0"
                    dblTotalDesc = 0
                Case "1"
                    dblTotalDesc = (dblSubTotal * (dblDescuento / 100))
                Case "2"
                    dblTotalDesc = dblDescuento
            End Select

            ' With type "1" the tax is recomputed on the discounted subtotal and the field is
            ' locked (1000 - 100 = 900, at 16 percent gives 144). Type "3" unlocks the field and
            ' keeps the amount the user typed. Other codes keep the stored amount and leave the
            ' lock state unchanged.
            Select Case strTipoIva
                Case "1"
                    dblTotalIva = (dblSubTotal - dblTotalDesc) * (dblPorIva / 100)
                    ClientForm.objDocumentUI.ChangeHeaderControlReadOnlyProperty("TotalImpuestos", True)
                Case "3"
                    ClientForm.objDocumentUI.ChangeHeaderControlReadOnlyProperty("TotalImpuestos", False)
                Case Else
            End Select

            ' Continuing the example with IEPS 0: 1000 + 144 - 100 + 0 = 1044.
            dblTotalGeneral = dblSubTotal + dblTotalIva - dblTotalDesc + dblTotalIEPS

            ' Values are rounded to 5 decimals only when written, so the grand total below starts
            ' from the rounded TotalGeneral.
            ClientForm.objDocumentUI.WriteinHeaderField("TotalSubTotal", Math.Round(dblSubTotal, 5).ToString)
            ClientForm.objDocumentUI.WriteinHeaderField("TotalDescuentos", Math.Round(dblTotalDesc, 5).ToString)
            ClientForm.objDocumentUI.WriteinHeaderField("TotalImpuestos", Math.Round(dblTotalIva, 5).ToString)
            ClientForm.objDocumentUI.WriteinHeaderField("TotalGeneral", Math.Round(dblTotalGeneral, 5).ToString)


            '*************** Gran Total *****************
            Dim dblTotalGeneralEspecial As Double = ClientForm.objDocumentUI.GetFieldValue("TotalGeneral")
            ' The grand total reads TotalGeneral back from the header just written. Empty
            ' retention fields count as 0. With TotalGeneral 1044 and only RetIVA 96 filled in,
            ' GranTotal is 948.
            Dim dblRetenidoIva As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetIVA")), 0, ClientForm.objDocumentUI.GetFieldValue("RetIVA"))
            Dim dblRetenidoISR As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetISR")), 0, ClientForm.objDocumentUI.GetFieldValue("RetISR"))
            Dim dblRetenidoFlete As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetFlete")), 0, ClientForm.objDocumentUI.GetFieldValue("RetFlete"))
            Dim dblRetenidoIvaArren As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetIVAxArren")), 0, ClientForm.objDocumentUI.GetFieldValue("RetIVAxArren"))
            Dim dblRetenidoISROtros As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetISRxArren")), 0, ClientForm.objDocumentUI.GetFieldValue("RetISRxArren"))
            Dim dblGranTotal As Double = dblTotalGeneralEspecial - dblRetenidoIva - dblRetenidoISR - dblRetenidoFlete - dblRetenidoIvaArren - dblRetenidoISROtros

            ClientForm.objDocumentUI.WriteinHeaderField("GranTotal", dblGranTotal.ToString)

            Return True
        Catch ex As Exception
            MsgBox(String.Format("Inventarios_ValidaTotalesEnc. Error : {0}", ex.Message))
        End Try


    End Function
    ''' <summary>
    ''' Evento que ejecuta la validacion para debe exitir un documento de entrada en el header
    ''' </summary>
    Private Shared Function Inventarios_ValidaDocEntrada(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Try
            ' An empty entry-document field is accepted without any lookup.
            Dim docStr As String = ClientForm.objDocumentUI.GetFieldValue("DocumentoEntrad").ToString.Trim
            If docStr <> "" Then
                Dim clsBook As New CLS_Book
                ' Document 1 of INV_Config_General holds the general configuration; its ID_EC
                ' column supplies the document type used for entry documents.
                Dim BookAux As eBOOK.EntityObjects.CLS_BookInfo = clsBook.GetBook("INV_Config_General")
                Dim objDoc As New CLS_Book_Document(BookAux)
                objDoc.SetNumDocto(1)
                Dim idDocEntrada As Integer = objDoc.dtEnc.Rows(0).Item("ID_EC")

                ' Parsing to Long with the invariant culture means only an integer value reaches
                ' the filter text. Anything else throws, which is reported by the Catch block, and
                ' the handler returns False.
                Dim numDocEntrada As Long = Long.Parse(docStr, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture)
                ' The match needs both the typed number and the entry document type, so a document
                ' of another type with the same number is not accepted.
                Dim objBook As New CLS_BookDataset("INV_DocumentoGeneral", String.Format("documento = {0} and tipodedocumento = {1}", numDocEntrada.ToString(System.Globalization.CultureInfo.InvariantCulture), idDocEntrada.ToString))
                If objBook.HeaderTable IsNot Nothing AndAlso objBook.HeaderTable.Rows.Count > 0 Then
                    ClientForm.objDocumentUI.WriteinHeaderField("ClaveProveedor", objBook.HeaderTable.Rows(0).Item("ClaveProveedor"))
                    ClientForm.objDocumentUI.WriteinHeaderField("NombreProveedor", objBook.HeaderTable.Rows(0).Item("NombreProveedor"))
                    ClientForm.objDocumentUI.WriteinHeaderField("Factura", objBook.HeaderTable.Rows(0).Item("Factura"))
                    ClientForm.objDocumentUI.WriteinHeaderField("OrdendeCompra", objBook.HeaderTable.Rows(0).Item("OrdendeCompra"))
                    ' PorImpuestos is the same field that Inventarios_ValidaTotalesEnc reads as
                    ' the tax percentage.
                    ClientForm.objDocumentUI.WriteinHeaderField("PorImpuestos", objBook.HeaderTable.Rows(0).Item("PorImpuestos"))
                    Return True
                Else
                    ' An unknown document number rejects the edit, so the field cannot keep a
                    ' reference to a missing entry.
                    MsgBox("Favor de captura un documento de Entrada ")
                    Return False
                End If
            Else
                Return True
            End If

        Catch ex As Exception
            MsgBox(String.Format("Inventarios_ValidaDocEntrada. Error : {0}", ex.Message))
        End Try

    End Function
    ''' <summary>
    ''' Evento que ejecuta la validacion para debe exitir un documento de entrada en el header
    ''' </summary>
    Private Shared Function Inventarios_ValidaDocDevolucion(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Try
            Dim docStr As String = ClientForm.objDocumentUI.GetFieldValue("DocDevolucion").ToString.Trim()
            ' The department is read before the lookup so that a value already on the form is
            ' never overwritten.
            Dim departamentoCve As String = ClientForm.objDocumentUI.GetFieldValue("ClaveDepartamen").ToString.Trim
            If docStr <> "" Then

                Dim clsBook As New CLS_Book
                Dim BookAux As eBOOK.EntityObjects.CLS_BookInfo = clsBook.GetBook("INV_Config_General")
                Dim objDoc As New CLS_Book_Document(BookAux)
                objDoc.SetNumDocto(1)
                ' ID_SC from the same configuration row is the document type for exit documents,
                ' which is the only type a return may reference.
                Dim idDocSalida As Integer = objDoc.dtEnc.Rows(0).Item("ID_SC")
                Dim numDocSalida As Long = Long.Parse(docStr, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture)
                Dim objBook As New CLS_BookDataset("INV_DocumentoGeneral", String.Format("documento = {0} and tipodedocumento = {1};", numDocSalida.ToString(System.Globalization.CultureInfo.InvariantCulture), idDocSalida))
                If objBook.HeaderTable IsNot Nothing AndAlso objBook.HeaderTable.Rows.Count > 0 Then
                    ' Department data is copied from the exit document only when the form has
                    ' none, so a department the user entered takes precedence.
                    If departamentoCve.Trim = "" Then
                        ClientForm.objDocumentUI.WriteinHeaderField("ClaveDepartamen", objBook.HeaderTable.Rows(0).Item("ClaveDepartamen"))
                        ClientForm.objDocumentUI.WriteinHeaderField("NombreDepartame", objBook.HeaderTable.Rows(0).Item("NombreDepartame"))
                    End If
                    Return True
                Else
                    MsgBox("Favor de captura un documento de Salida")
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(String.Format("Inventarios_ValidaDocDevolucion. Error : {0} ", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Accepts every supplier value unconditionally.
    ''' </summary>
    Private Shared Function Inventarios_ValidaProveedor(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' There is no Try here: a non-numeric Id or a database error propagates to the caller instead
    ''' of being shown in a message box.
    ''' </summary>
    Private Shared Function Inventarios_ValidaEstatusDocumento(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean


        Dim sentencia As String = ""
        Dim dt As New DataTable

        Dim EstatusNuevo As String = ClientForm.objDocumentUI.GetFieldValue("Estatus").ToString.Trim
        '===========================
        '0.- Primera vez
        '     pueden cambiarse libremente
        '1.- Sólo autorización

        Dim valorId As Object = ClientForm.objDocumentUI.GetFieldValue("Id")
        Dim idDocumento As Integer = 0

        ' A missing Id is treated like a new document.
        If valorId Is Nothing Then
            idDocumento = 0
        Else
            idDocumento = Integer.Parse(valorId.ToString)
        End If
        ' A new document has no stored status, so any status other than "N" counts as a change
        ' that needs confirmation.
        If idDocumento = 0 Then 'Documento Nuevo, No se buscaria -valio directo
            If (EstatusNuevo <> "N") Then
                If MsgBox(String.Format("El cambio de Estatus de Documento podría afectar la integridad de la información. ¿Continuar?"), vbYesNo) = vbYes Then
                    ' Users at level 1 pass on confirmation alone. Other users must also satisfy
                    ' ClaveCorrecta, whose result becomes the handler's result.
                    If gUsuario.Nivel <> 1 Then
                        Return ClaveCorrecta(ClientForm)
                    Else
                        Return True
                    End If
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Else
            Dim EstatusGuardado As String = ""
            ' idDocumento is an Integer, so only digits are placed between the quotes. The
            ' NUM_DOC>0 condition excludes non-positive keys.
            sentencia = String.Format("select Estatus from INV_DocumentoGeneralENC where NUM_DOC>0 and NUM_DOC='{0}';", idDocumento)

            dt = SqlHelper.ExecuteDatatable(sentencia, CONFIG.SystemConnectionString)
            ' If no row is found or the stored status is NULL, there is nothing to compare against
            ' and the change is allowed.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                If (Not IsDBNull(dt.Rows(0)(0))) Then
                    EstatusGuardado = dt.Rows(0)(0).ToString
                    ' Only a status that differs from the saved one triggers the prompt; saving
                    ' again with the same status passes silently.
                    If (EstatusGuardado <> EstatusNuevo) Then
                        If MsgBox(String.Format("El cambio de Estatus de Documento podría afectar la integridad de la información. ¿Continuar?"), vbYesNo) = vbYes Then
                            If gUsuario.Nivel <> 1 Then
                                Return ClaveCorrecta(ClientForm)
                            Else
                                Return True
                            End If
                        Else
                            Return False
                        End If
                    End If
                End If
            End If
        End If
        ' Reached when the status did not change or no stored status exists.
        Return True


    End Function
#End Region

End Class
