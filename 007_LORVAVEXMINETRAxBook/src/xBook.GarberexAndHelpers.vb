' Checks order references entered on an xBook document against existing invoices and pre-invoices,
' fills product-driven fields in the detail grid, and provides small editor-formatting helpers.
' The header check reads the order from an editor, and the detail check reads it from the grid's
' current row. Each gets the book's header and detail table names through CLS_Book.GetBook, then
' queries generated invoices before ungenerated ones, and returns False with a message when the
' order is already used. A pre-invoice blocks the order only when its NUM_DOC differs from the
' number in Book.txtnumdoc, so reopening that same document passes. Book and Sender are Object, so
' their members are bound at run time.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Partial Public Class xBook
#Region "Garberex Functions"

    ''' <summary>
    ''' Returns True to accept the order typed in Sender.Editor and False to reject it. Only on the
    ''' accepting path after both queries does it also write the order into the header field
    ''' NoControl.
    ''' </summary>
    Private Shared Function Garberex_BuscaFactura(ByVal Book As Object, ByVal Sender As Object) As Boolean
        Try
            Dim sNodeOrden = CType(Sender.Editor.Text, String)
            Dim lNumdoc = 0
            ' An empty or non-integer document number becomes 0, which no stored NUM_DOC can equal
            ' because the queries require NUM_DOC > 0, so any pre-invoice match then rejects.
            Try
                lNumdoc = Convert.ToInt32(Book.txtnumdoc.text.trim)
            Catch ex As Exception
                lNumdoc = 0
            End Try
            Try
                ' Or evaluates both sides, so a Nothing text throws on Trim and the Catch below
                ' accepts it. Empty text, "0", and text starting with FG or GRUPO in any case are
                ' accepted without querying.
                If sNodeOrden = "" Or sNodeOrden.Trim = "0" Then
                    Return True
                End If
                If sNodeOrden.ToUpper.StartsWith("FG") Then
                    Return True
                End If
                If sNodeOrden.ToUpper.StartsWith("GRUPO") Then
                    Return True
                End If
            Catch ex As Exception
                Return True
            End Try

            Dim Oblk = New BusinessLayer.CLS_Book
            ' Table names come from the book definition, so the same queries serve any book.
            Dim BookInfo = CType(Oblk.GetBook(Book.BookId), eBook.EntityObjects.CLS_BookInfo)

            Dim sSQL As String
            'veo si ya está facturado, una o más veces.
            If Microsoft.VisualBasic.IsNumeric(sNodeOrden.Substring(0, 1)) Then
                sSQL = String.Format("SELECT top(1) ENC.folioserie, ENC.folionumber FROM {0} ENC INNER JOIN {1} DET ON ENC.CVE_ENC = DET.CVE_ENC WHERE (ENC.NUM_DOC > 0) AND (ISNULL(ENC.IsGenerated,0) = 1) AND (ISNULL(ENC.IsCancelled,0) = 0) and (ENC.nodeorden = '{2}' or DET.extranumericodet10 = '{3}')  ORDER BY ENC.NUM_DOC DESC", BookInfo.HeaderTableName, BookInfo.DetailTableName, sNodeOrden.Replace("'", "''"), sNodeOrden.ToString.Replace("'", "''"))
            Else
                sSQL = String.Format("SELECT top(1) ENC.folioserie, ENC.folionumber FROM {0} ENC INNER JOIN {1} DET ON ENC.CVE_ENC = DET.CVE_ENC WHERE (ENC.NUM_DOC > 0) AND (ISNULL(ENC.IsGenerated,0) = 1) AND (ISNULL(ENC.IsCancelled,0) = 0) and ((ENC.nodeorden = '{2}') or (DET.extranumericodet10 = '{3}' AND DET.OBSERVACIONESDET10 = '{4}')) ORDER BY ENC.NUM_DOC DESC", BookInfo.HeaderTableName, BookInfo.DetailTableName, sNodeOrden.Replace("'", "''"), sNodeOrden.Substring(1).Replace("'", "''"), sNodeOrden.Substring(0, 1).Replace("'", "''"))
            End If

            Dim tResultado As New DataTable
            tResultado = ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)
            ' Generated, non-cancelled invoices reject regardless of document number, and the one
            ' with the highest NUM_DOC is shown.
            If tResultado.Rows.Count > 0 Then
                MessageBox.Show(String.Format("Este folio ya está facturado en el Folio :  {0}-{1}", tResultado.Rows(0)("FolioSerie").ToString, tResultado.Rows(0)("FolioNumber").ToString))
                Return False
            End If
            'veo si ya está en pre, una sola vez
            Dim strsql As String
            ' A numeric order is compared whole, as the detail grid stores it. Otherwise the first
            ' character and the rest are compared. The header nodeorden match still applies.
            If Microsoft.VisualBasic.IsNumeric(sNodeOrden) Then
                strsql = String.Format("SELECT top(1) ENC.NUM_DOC, ENC.folioserie, ENC.folionumber FROM {0} ENC INNER JOIN {1} DET ON ENC.CVE_ENC = DET.CVE_ENC WHERE (ENC.NUM_DOC > 0) and (ISNULL(ENC.IsGenerated,0) = 0) and (ISNULL(ENC.IsCancelled,0) = 0) and ((ENC.nodeorden = '{2}') or (DET.extranumericodet10 = '{3}')) ORDER BY ENC.NUM_DOC DESC", BookInfo.HeaderTableName, BookInfo.DetailTableName, sNodeOrden.Replace("'", "''"), sNodeOrden.Replace("'", "''"))
            Else
                strsql = String.Format("SELECT top(1) ENC.NUM_DOC, ENC.folioserie, ENC.folionumber FROM {0} ENC INNER JOIN {1} DET ON ENC.CVE_ENC = DET.CVE_ENC WHERE (ENC.NUM_DOC > 0) and (ISNULL(ENC.IsGenerated,0) = 0) and (ISNULL(ENC.IsCancelled,0) = 0) and ((ENC.nodeorden = '{2}') or (DET.extranumericodet10 = '{3}' AND DET.OBSERVACIONESDET10 = '{4}')) ORDER BY ENC.NUM_DOC DESC", BookInfo.HeaderTableName, BookInfo.DetailTableName, sNodeOrden.Replace("'", "''"), sNodeOrden.Substring(1).Replace("'", "''"), sNodeOrden.Substring(0, 1).Replace("'", "''"))
            End If

            Dim tPreFactura As New DataTable
            tPreFactura = ExecuteDatatable(strsql, CONFIG.SystemConnectionString)

            ' Example: txtnumdoc holds "15" and the match has NUM_DOC 15, so this is the same
            ' pre-invoice being edited and it passes; NUM_DOC 20 would reject.
            If tPreFactura.Rows.Count > 0 Then
                If lNumdoc <> Convert.ToInt32(tPreFactura.Rows(0)("NUM_DOC").ToString) Then
                    MessageBox.Show(String.Format("Este folio ya está en la pre factura :  {0}", tPreFactura.Rows(0)("NUM_DOC").ToString))
                    Return False
                End If
            End If

            ' Reached only when neither query blocked the order.
            Book.objDocumentUI.WriteinHeaderField("NoControl", sNodeOrden)


            Return True


        Catch ex As Exception
            ' Any unexpected error, including a failed query, rejects the edit after the message.
            MsgBox(String.Format("Garberex_BuscaFactura. Error : {0}", ex.Message))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same duplicate check as the header version, but for the grid's current row: the order in
    ''' ObservacionesDet8 is split into ObservacionesDet10 and ExtraNumericoDet10, checked, and then
    ''' passed to the product lookup.
    ''' </summary>
    Private Shared Function Garberex_BuscaFactura_Det(ByVal Book As Object, ByVal Sender As Object) As Boolean
        Try
            Dim dgv_Det As DataGridView
            Try
                ' A Sender that is not a DataGridView throws here, and the row is accepted
                ' unchecked.
                dgv_Det = CType(Sender, DataGridView)
            Catch ex As Exception
                Return True
            End Try

            Dim sNodeOrden = CType(IIf(IsDBNull(dgv_Det.CurrentRow.Cells("ObservacionesDet8").Value), "", dgv_Det.CurrentRow.Cells("ObservacionesDet8").Value), String)
            ' Resetting first keeps split values from a previous order from remaining; DBNull was
            ' turned into "", which is not numeric and skips both branches below.
            dgv_Det.CurrentRow.Cells("ObservacionesDet10").Value = ""
            dgv_Det.CurrentRow.Cells("ExtraNumericoDet10").Value = 0

            If Microsoft.VisualBasic.IsNumeric(sNodeOrden) Then
                dgv_Det.CurrentRow.Cells("ExtraNumericoDet10").Value = sNodeOrden
            ElseIf sNodeOrden.Length > 0 Then
                dgv_Det.CurrentRow.Cells("ObservacionesDet10").Value = sNodeOrden.Substring(0, 1)
                dgv_Det.CurrentRow.Cells("ExtraNumericoDet10").Value = sNodeOrden.Substring(1)
            End If

            ' The number cell is read back as text, so the reset 0 becomes "0" and a lone letter
            ' gives "", and both accept the row below without querying.
            Dim sNodeDetOrden = CType(dgv_Det.CurrentRow.Cells("ExtraNumericoDet10").Value, String)
            Dim lNumdoc = 0
            Try
                lNumdoc = Convert.ToInt32(Book.txtnumdoc.text.trim)
            Catch ex As Exception
                lNumdoc = 0
            End Try

            If sNodeDetOrden = "" Or sNodeDetOrden.Trim = "0" Then
                Return True
            End If

            Dim Oblk = New BusinessLayer.CLS_Book
            Dim BookInfo = CType(Oblk.GetBook(Book.BookId), eBook.EntityObjects.CLS_BookInfo)

            ' Placeholder {4} holds the whole order for header nodeorden, and {2} and {3} hold the
            ' split number and prefix for the detail row. For a numeric order the prefix is "", so
            ' the detail match needs an empty ObservacionesDET10.
            Dim sSQL As String
            'veo si ya está facturado, una o más veces.
            sSQL = String.Format("SELECT top(1) ENC.folioserie, ENC.folionumber FROM {0} ENC INNER JOIN {1} DET ON ENC.CVE_ENC = DET.CVE_ENC WHERE (ENC.NUM_DOC > 0) AND (ISNULL(ENC.IsGenerated,0) = 1) AND (ISNULL(ENC.IsCancelled,0) = 0) and ((ENC.nodeorden = '{4}') or (DET.extranumericodet10 = '{2}' and DET.ObservacionesDET10 = '{3}')) ORDER BY ENC.NUM_DOC DESC", BookInfo.HeaderTableName, BookInfo.DetailTableName, sNodeDetOrden.Replace("'", "''"), dgv_Det.CurrentRow.Cells("ObservacionesDet10").Value.ToString.Replace("'", "''"), sNodeOrden.Replace("'", "''"))

            Dim tResultado As New DataTable
            tResultado = ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)
            If tResultado.Rows.Count > 0 Then
                MessageBox.Show(String.Format("Este folio ya está facturado en el Folio :  {0}-{1}", tResultado.Rows(0)("FolioSerie").ToString, tResultado.Rows(0)("FolioNumber").ToString))
                Return False
            End If

            Dim strsql As String
            'veo si ya está en pre, una sola vez
            strsql = String.Format("SELECT top(1) ENC.NUM_DOC, ENC.folioserie, ENC.folionumber FROM {0} ENC INNER JOIN {1} DET ON ENC.CVE_ENC = DET.CVE_ENC WHERE (ENC.NUM_DOC > 0)  AND (ISNULL(ENC.IsGenerated,0) = 0) AND (ISNULL(ENC.IsCancelled,0) = 0) and ((ENC.nodeorden = '{4}') or (DET.extranumericodet10 = '{2}' and DET.ObservacionesDET10 = '{3}')) ORDER BY ENC.NUM_DOC DESC", BookInfo.HeaderTableName, BookInfo.DetailTableName, sNodeDetOrden.Replace("'", "''"), dgv_Det.CurrentRow.Cells("ObservacionesDet10").Value.ToString.Replace("'", "''"), sNodeOrden.Replace("'", "''"))
            Dim tPreFactura As New DataTable
            tPreFactura = ExecuteDatatable(strsql, CONFIG.SystemConnectionString)

            ' As in the header check, a pre-invoice match rejects only when it belongs to another
            ' document.
            If tPreFactura.Rows.Count > 0 Then
                If lNumdoc <> Convert.ToInt32(tPreFactura.Rows(0)("NUM_DOC").ToString) Then
                    MessageBox.Show(String.Format("Este folio ya está en la Pre Factura :  {0}", tPreFactura.Rows(0)("NUM_DOC").ToString))
                    Return False
                End If
            End If

            ' Runs the product lookup on the same row; its result is ignored, so an unknown
            ' product does not reject here.
            Garberex_ValidaEditable_Det(Book, Sender)

            Return True

        Catch ex As Exception
            MsgBox(String.Format("Garberex_BuscaFactura_DET. Error : {0}", ex.Message))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks up the current row's ClaveProducto in the product catalog and sets the row's
    ''' desglozaiva and GeneraISH, whether Descripcion is editable, and its text. Returns True for a
    ''' blank key or a found product, and False when it is not found or anything throws.
    ''' </summary>
    Private Shared Function Garberex_ValidaEditable_Det(ByVal Book As Object, ByVal Sender As Object) As Boolean
        Try

            Dim dgv_Det As DataGridView
            Try
                dgv_Det = CType(Sender, DataGridView)
            Catch ex As Exception
                Return True
            End Try

            Dim sClave = CType(IIf(IsDBNull(dgv_Det.CurrentRow.Cells("ClaveProducto").Value), "", dgv_Det.CurrentRow.Cells("ClaveProducto").Value), String)

            If sClave.Trim <> "" Then

                '--Obtiene el Bloque de eProductos activo y que ya ha tomado folio.
                Dim SqlChkFolio As String = String.Concat("select m.tab_enc from dbmaestra m ", _
                                            "inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq ", _
                                            "where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;")
                Dim dtChkFolio = ExecuteDatatable(SqlChkFolio, CONFIG.SystemConnectionString)
                Dim strTab_Enc As String = ""
                '--- obtiene el Tab_Enc por si hubiera cambio.
                If Not dtChkFolio Is Nothing AndAlso dtChkFolio.Rows.Count > 0 AndAlso dtChkFolio.Rows(0).Item("TAB_ENC").ToString.Trim <> String.Empty Then
                    strTab_Enc = dtChkFolio.Rows(0).Item("TAB_ENC").ToString.Trim
                End If

                Dim sSQL As String = String.Format("Select top(1) PrecioDeVenta4, desglozaiva,GeneraISH,Descripcion from {0} where clave = '{1}'", strTab_Enc, sClave.Replace("'", "''"))
                Dim t As DataTable
                Dim bCampoEditable As Boolean
                t = ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)
                If t.Rows.Count > 0 Then
                    ' PrecioDeVenta4 serves as the editability flag: only the trimmed text "1"
                    ' unlocks Descripcion.
                    bCampoEditable = (t.Rows(0)("PrecioDeVenta4").ToString.Trim = "1")

                    dgv_Det.CurrentRow.Cells("Descripcion").ReadOnly = Not bCampoEditable

                    dgv_Det.CurrentRow.Cells("desglozaiva").Value = t.Rows(0)("desglozaiva").ToString.Trim
                    dgv_Det.CurrentRow.Cells("GeneraISH").Value = t.Rows(0)("GeneraISH").ToString.Trim

                    ' Locked descriptions are always rebuilt from the catalog, prefixed by the
                    ' order in ObservacionesDet8 and " - " when that order is not blank.
                    If Not bCampoEditable Then
                        dgv_Det.CurrentRow.Cells("Descripcion").Value = IIf(dgv_Det.CurrentRow.Cells("ObservacionesDet8").Value.ToString.Trim <> "", dgv_Det.CurrentRow.Cells("ObservacionesDet8").Value.ToString.Trim & " - ", "") & t.Rows(0)("Descripcion").ToString.Trim
                    ElseIf IIf(IsDBNull(dgv_Det.CurrentRow.Cells("Descripcion").Value), "", dgv_Det.CurrentRow.Cells("Descripcion").Value) = "" Then
                        dgv_Det.CurrentRow.Cells("Descripcion").Value = IIf(dgv_Det.CurrentRow.Cells("ObservacionesDet8").Value.ToString.Trim <> "", dgv_Det.CurrentRow.Cells("ObservacionesDet8").Value.ToString.Trim & " - ", "") & t.Rows(0)("Descripcion").ToString.Trim
                    Else
                        ' Keeps the user's text but swaps the order prefix: "A1 - Camisa roja"
                        ' with order "B2" splits into "A1 " and " Camisa roja" and becomes "B2 -
                        ' Camisa roja". Text without a hyphen just gains the prefix, and with
                        ' several hyphens only the second piece is kept.
                        Dim arrdesc() As String = dgv_Det.CurrentRow.Cells("Descripcion").Value.ToString.Trim.Split("-"c)
                        If IsNothing(arrdesc) Then
                            dgv_Det.CurrentRow.Cells("Descripcion").Value = ""
                        ElseIf arrdesc.Count = 1 Then
                            dgv_Det.CurrentRow.Cells("Descripcion").Value = IIf(dgv_Det.CurrentRow.Cells("ObservacionesDet8").Value.ToString.Trim <> "", dgv_Det.CurrentRow.Cells("ObservacionesDet8").Value.ToString.Trim & " - ", "") & arrdesc(0).Trim
                        Else
                            dgv_Det.CurrentRow.Cells("Descripcion").Value = IIf(dgv_Det.CurrentRow.Cells("ObservacionesDet8").Value.ToString.Trim <> "", dgv_Det.CurrentRow.Cells("ObservacionesDet8").Value.ToString.Trim & " - ", "") & arrdesc(1).Trim
                        End If
                    End If
                Else
                    ' An unknown product key rejects.
                    Return False
                End If
            End If
            Return True

        Catch ex As Exception
            MsgBox(String.Format("Garberex_ValidaEditable_Det. Error : {0}", ex.Message))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows a fixed message and returns True.
    ''' </summary>
    Private Shared Function General_FuncionPrueba1() As Boolean
        MsgBox("Esta es una función de prueba1")
        Return True
    End Function

    ''' <summary>
    ''' Writes the fixed text "10.55" into the sender's editor; on error, Exit Function returns the
    ''' default False.
    ''' </summary>
    Private Shared Function General_FuncionPrueba2(ByVal sender As Object) As Boolean
        Try
            MsgBox("El tipo de cambio es de 10.55")
            sender.Editor.Text = "10.55"  ' método para cambiar el valor de una propiedad 
            Return True
        Catch ex As Exception
            MessageBox.Show("General_FuncionPrueba2: " & ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Upper-cases the sender's editor text in place. A null sender does nothing and still returns
    ''' True, and an error returns False through Exit Function.
    ''' </summary>
    Private Shared Function ConvierteAMayusculas(ByVal sender As Object) As Boolean
        Try
            If Not sender Is Nothing Then
                sender.Editor.Text = sender.Editor.Text.ToUpper
            End If
            Return True

        Catch ex As Exception
            MessageBox.Show("ConvierteAMayusculas: " & ex.Message)
            Exit Function
        End Try

    End Function

    Private Shared Function Sinf_FormatoDecimal(ByVal Book As Object, ByVal sender As Object) As Boolean

        Try
            If Not sender Is Nothing Then
                ' With a period as the culture's decimal separator, adding decimal 0.00 gives at
                ' least two decimal places, and Decimal.Round caps them at two with banker's
                ' rounding: "5" gives 5.00, "2.345" gives 2.34, and "2.355" gives 2.36.
                ' Non-numeric text throws, shows the message, and returns False.
                Dim dcmal As Decimal = Decimal.Round(System.Convert.ToDecimal(sender.Editor.Text) + System.Convert.ToDecimal("0.00"), 2)

                sender.Editor.Text = dcmal.ToString
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("sinf_FormatoDecimal: " & ex.Message)
            Exit Function
        End Try

    End Function

    Private Shared Sub InfoBox(ByVal s As String)
        Dim bMsg As Boolean = False
    End Sub
#End Region
End Class
