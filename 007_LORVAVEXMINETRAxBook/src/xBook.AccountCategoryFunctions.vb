' Shared handlers for the late-bound Book object and a sender read values from the document
' editors, query the database and adjust fields or grid cells. One looks up the detail line's
' account in eCuentaContable, switches the mandatory and read-only state of three header fields by
' the account's CategoriaCuenta when a general setting allows it, and writes CveDepartamento for
' account types 1 to 3. Another copies CveBusqueda1 into CveBusqueda2. A third gets the balance
' for an account and reference through a database function and passes it to frmPagosAfacturas. The
' last prices the current grid row from eProduct by price list A, B or C.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.MINETRA

Partial Public Class xBook
    ''' <summary>
    ''' Book is typed Object, so HeaderDetail_Editor and everything reached through it are resolved
    ''' at run time, and a missing member lands in the Catch. lRes is never assigned, so the result
    ''' is False on every path.
    ''' </summary>
    Private Shared Function SINF_CategoriaCuenta(ByVal Book As Object, ByVal Sender As Object) As Boolean
        Dim lRes As Boolean
        Try

            Dim Cta As String = ""


            ' Without a detail editor Cta stays empty and nothing below runs.
            If Book.HeaderDetail_Editor.objDocumentUI_Det IsNot Nothing Then
                Cta = Book.HeaderDetail_Editor.objDocumentUI_Det.GetFieldValue("cveCtaContable").ToString.Trim()
            End If

            If Not String.IsNullOrEmpty(Cta) Then
                Dim sSql As String = ""
                Dim dtCta As DataTable = Nothing

                sSql = "SELECT * FROM eCuentaContable"
                ' Doubling single quotes stops a quote inside the account code from closing the
                ' SQL literal, so O'X is sent as O''X.
                sSql = sSql & " WHERE (CveCtaContable = '" & Cta.Replace("'", "''") & "')"
                ' Only rows with num_Doc above zero count, and only the first returned row is used
                ' below.
                sSql = sSql & " And num_Doc > 0"

                dtCta = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sSql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                If Not dtCta Is Nothing Then

                    If dtCta.Rows.Count > 0 Then
                        Dim lCategoriaCta As String = ""
                        ' Defaults to "S", so the category rules still apply when eConfigGral
                        ' returns no rows.
                        Dim strlFuncionamientoPantallaDOS As String = "S"
                        Dim dtConfigGral As DataTable = Nothing


                        sSql = ""
                        sSql = "SELECT * FROM eConfigGral"
                        sSql = sSql & " WHERE num_Doc > 0"

                        dtConfigGral = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sSql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                        If dtConfigGral IsNot Nothing Then
                            If dtConfigGral.Rows.Count > 0 Then
                                ' Only the first eConfigGral row is read; any value other than "S"
                                ' skips the whole category switch but not the account-type step.
                                strlFuncionamientoPantallaDOS = dtConfigGral.Rows.Item(0).Item("lFuncionamientoPantallaDOS").ToString.Trim()
                            End If
                        End If


                        If strlFuncionamientoPantallaDOS = "S" Then

                            lCategoriaCta = ""
                            ' A blank category is treated as "N". A value other than N, B or C
                            ' matches no Case and leaves all three fields as they were.
                            lCategoriaCta = dtCta.Rows.Item(0).Item("CategoriaCuenta").ToString.Trim()

                            If lCategoriaCta.ToString.Trim = "" Then
                                lCategoriaCta = "N"
                            End If

                            Select Case lCategoriaCta

                                Case "N"

                                    ' Category N makes all three header fields optional and locks
                                    ' them.
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlMandatoryProperty("NumReferencia", False)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlMandatoryProperty("FechaDocumento", False)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlMandatoryProperty("CveFlujo", False)


                                    'LAS HAGO DE SOLO LECTURA
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlReadOnlyProperty("NumReferencia", True)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlReadOnlyProperty("FechaDocumento", True)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlReadOnlyProperty("CveFlujo", True)

                                Case "B"

                                    ' Category B leaves only CveFlujo required and editable; the
                                    ' reference and date are optional and locked.
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlMandatoryProperty("NumReferencia", False)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlMandatoryProperty("FechaDocumento", False)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlMandatoryProperty("CveFlujo", True)


                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlReadOnlyProperty("NumReferencia", True)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlReadOnlyProperty("FechaDocumento", True)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlReadOnlyProperty("CveFlujo", False)

                                Case "C"

                                    ' Category C requires and unlocks NumReferencia and
                                    ' FechaDocumento and locks CveFlujo. This is the same category
                                    ' for which SINF_MuestraPagosAfacturas opens the payments
                                    ' form.
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlMandatoryProperty("NumReferencia", True)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlMandatoryProperty("FechaDocumento", True)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlMandatoryProperty("CveFlujo", False)


                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlReadOnlyProperty("NumReferencia", False)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlReadOnlyProperty("FechaDocumento", False)
                                    Book.HeaderDetail_Editor.objDocumentUI_Det.ChangeHeaderControlReadOnlyProperty("CveFlujo", True)


                            End Select
                        End If

                        ' Runs whenever the account row was found, whatever the eConfigGral
                        ' setting.
                        Dim lTipoCuenta As String = ""

                        lTipoCuenta = dtCta.Rows.Item(0).Item("TipoCuenta").ToString.Trim()

                        If lTipoCuenta = "1" Or lTipoCuenta = "2" Or lTipoCuenta = "3" Then
                            ' Account types "1", "2" or "3" write "50" into CveDepartamento; any
                            ' other type leaves the field unchanged.
                            Book.HeaderDetail_Editor.objDocumentUI_Det.WriteinHeaderField("CveDepartamento", "50")
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so the caller still gets False.
            MessageBox.Show(String.Format("SINF_CategoriaCuenta: {0}", ex.Message))
        End Try

        Return lRes
    End Function

    ''' <summary>
    ''' Copies the header's CveBusqueda1 into CveBusqueda2 only when it is non-empty; an empty value
    ''' leaves CveBusqueda2 untouched. Like the method above, it returns the default False.
    ''' </summary>
    Private Shared Function SINF_CveBusqueda2(ByVal Book As Object, ByVal Sender As Object) As Boolean
        Dim lRes As Boolean
        Try

            Dim cveBusqueda1 As String = ""

            If Book.HeaderDetail_Editor.objDocumentUI_Enc IsNot Nothing Then
                cveBusqueda1 = Book.HeaderDetail_Editor.objDocumentUI_Enc.GetFieldValue("CveBusqueda1").ToString.Trim()
            End If

            If Not String.IsNullOrEmpty(cveBusqueda1) Then
                Book.HeaderDetail_Editor.objDocumentUI_Enc.WriteinHeaderField("CveBusqueda2", cveBusqueda1)
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("SINF_CveBusqueda2: {0}", ex.Message))
        End Try

        Return lRes
    End Function

    ''' <summary>
    ''' Returns True on every path that finishes without an exception, whether or not the form was
    ''' opened, and False only when the Catch runs.
    ''' </summary>
    Private Shared Function SINF_MuestraPagosAfacturas(ByVal Book As Object, ByVal sender As Object) As Boolean
        Dim lRes As Boolean
        Try

            Dim cuenta As String = ""
            Dim numReferencia As String = ""
            Dim saldo As String = "0"
            ' The current date and time is the date handed to the payments form.
            Dim fecha As DateTime = Now

            If Book.HeaderDetail_Editor.objDocumentUI_Det IsNot Nothing Then
                cuenta = Book.HeaderDetail_Editor.objDocumentUI_Det.GetFieldValue("cveCtaContable").ToString.Trim()
                numReferencia = Book.HeaderDetail_Editor.objDocumentUI_Det.GetFieldValue("NumReferencia").ToString.Trim()
            End If

            ' Both the account and the reference must be present; either one empty skips straight
            ' to returning True.
            If Not String.IsNullOrEmpty(cuenta) And Not String.IsNullOrEmpty(numReferencia) Then
                Dim sSql As String = ""
                Dim dtCta As DataTable = Nothing

                sSql = "SELECT * FROM eCuentaContable"
                sSql = sSql & " WHERE (CveCtaContable = '" & cuenta.Replace("'", "''") & "')"
                sSql = sSql & " And num_Doc > 0"

                dtCta = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sSql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                If Not dtCta Is Nothing Then

                    If dtCta.Rows.Count > 0 Then
                        Dim lCategoriaCta As String = ""
                        Dim lTipoCuenta As String = ""

                        lCategoriaCta = dtCta.Rows.Item(0).Item("CategoriaCuenta").ToString.Trim()
                        lTipoCuenta = dtCta.Rows.Item(0).Item("TipoCuenta").ToString.Trim()


                        ' Only category "C" goes on to the balance lookup. Other categories fall
                        ' through to lRes = True without opening the form.
                        If lCategoriaCta = "C" Then

                            Dim dtFactura As DataTable = Nothing

                            ' Type 1 and type 2 use different database functions. Any other type
                            ' in category C keeps saldo at "0" and still opens the form.
                            If lTipoCuenta = "1" Then 'CLIENTES
                                ' TOP(1) against ePoliza only serves to evaluate the scalar
                                ' function once. If ePoliza has no row with num_Doc above zero, no
                                ' row comes back and saldo stays "0".
                                sSql = "SELECT TOP(1) DBO.FNT_SEMAFOROSALDOCXCFACTURA('" & cuenta.Replace("'", "''") & "','" & numReferencia.Replace("'", "''") & "') AS SALDO FROM ePoliza WHERE num_Doc>0"

                                dtFactura = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sSql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                                If dtFactura IsNot Nothing Then
                                    If dtFactura.Rows.Count > 0 Then
                                        saldo = dtFactura.Rows.Item(0).Item("SALDO").ToString.Trim()
                                    End If
                                End If
                            End If


                            If lTipoCuenta = "2" Then 'PROVEEDOR
                                sSql = "SELECT TOP(1) DBO.fnt_CXP_SaldoXFactura('" & cuenta.Replace("'", "''") & "','" & numReferencia.Replace("'", "''") & "') AS SALDO FROM ePoliza WHERE num_Doc>0"

                                dtFactura = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sSql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                                If dtFactura IsNot Nothing Then
                                    If dtFactura.Rows.Count > 0 Then
                                        saldo = dtFactura.Rows.Item(0).Item("SALDO").ToString.Trim()
                                    End If
                                End If
                            End If

                            ' A NULL function result becomes "" through DBNull.ToString and is
                            ' reset to "0" here.
                            If saldo.ToString.Trim = "" Then
                                saldo = "0"
                            End If

                            ' Receives the account, reference, balance as text and the current
                            ' time.
                            frmPagosAfacturas(cuenta, numReferencia, saldo, fecha, True)

                            lRes = True
                            Return lRes

                        End If
                    End If

                End If

            End If

            lRes = True

        Catch ex As Exception
            MessageBox.Show("xBook: SINF_Valida_MuestraPagosAfacturas: " + ex.Message)
            Return lRes
        End Try

        Return lRes
    End Function


    ''' <summary>
    ''' sender is expected to be the details DataGridView. The price list comes from
    ''' Book.objDocumentUI rather than from HeaderDetail_Editor. lRes is never set, so the result is
    ''' False.
    ''' </summary>
    Private Shared Function Clinica_ListaDePrecio(ByVal Book As Object, ByVal sender As Object) As Boolean
        Dim lRes As Boolean
        Try

            Dim dgvDetails As DataGridView = Nothing
            Dim ListaDePrecio As String = ""
            Dim CodigoPrincipal As String = ""
            Dim idProducto As String = ""
            Dim PrecioUnitario As Double = 0.0

            If Not Book.objDocumentUI Is Nothing Then
                Try
                    ' If the cast fails, a message is shown and dgvDetails stays Nothing. The
                    ' CurrentRow access below then raises, and the outer Catch shows a second
                    ' message.
                    dgvDetails = CType(sender, DataGridView)
                Catch ex As Exception
                    MessageBox.Show(String.Format("Clinica_ListaDePrecio: {0}", ex.Message))
                End Try

                ListaDePrecio = Book.objDocumentUI.GetFieldValue("ListaPrecios").ToString.Trim()

                ' A row with no current cell value or no current row raises here and ends in the
                ' outer Catch without touching the grid.
                If dgvDetails.CurrentRow.Cells("CodigoPrincipal").Value.ToString.Trim <> "" Then
                    CodigoPrincipal = dgvDetails.CurrentRow.Cells("CodigoPrincipal").Value.ToString.Trim
                End If


            End If

            If Not String.IsNullOrEmpty(CodigoPrincipal) Then

                ' An empty price list defaults to "A", so a document without ListaPrecios prices
                ' from ValorUnitario.
                If String.IsNullOrEmpty(ListaDePrecio) Then
                    ListaDePrecio = "A"
                End If

                idProducto = dgvDetails.CurrentRow.Cells("idProducto").Value.ToString.Trim

                Dim sSql As String = ""
                Dim dtArt As DataTable = Nothing

                ' The product is matched on num_doc against the row's idProducto, not against
                ' CodigoPrincipal.
                sSql = "SELECT * FROM eProduct WHERE num_doc = '" & idProducto.Replace("'", "''") & "'"
                dtArt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sSql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                If Not dtArt Is Nothing Then

                    If dtArt.Rows.Count > 0 Then

                        ' A reads ValorUnitario, B reads PrecioDeVenta2 and C reads
                        ' PrecioDeVenta3. Another list code leaves PrecioUnitario at 0.0, which is
                        ' still written to the row. A blank price column makes CDbl raise, so
                        ' neither cell is updated.
                        Select Case ListaDePrecio
                            Case "A"
                                PrecioUnitario = CDbl(dtArt.Rows.Item(0).Item("ValorUnitario").ToString.Trim)
                            Case "B"
                                PrecioUnitario = CDbl(dtArt.Rows.Item(0).Item("PrecioDeVenta2").ToString.Trim)
                            Case "C"
                                PrecioUnitario = CDbl(dtArt.Rows.Item(0).Item("PrecioDeVenta3").ToString.Trim)
                        End Select

                        ' The row records which list priced it, for example "B" together with that
                        ' product's PrecioDeVenta2.
                        dgvDetails.CurrentRow.Cells.Item("ListaPrecioDet").Value = ListaDePrecio
                        dgvDetails.CurrentRow.Cells.Item("PrecioUnitario").Value = PrecioUnitario
                    End If
                End If

            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("Clinica_ListaDePrecio: {0}", ex.Message))
        End Try

        Return lRes
    End Function


End Class
