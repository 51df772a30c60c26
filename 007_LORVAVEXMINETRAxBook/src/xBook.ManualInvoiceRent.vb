' Event handlers for the partial xBook class that fill in or adjust header fields on a document
' form when a field changes. Each handler takes the book as a late-bound Object plus the control
' that raised the event. Each one works through an objDocumentUI, reading with GetFieldValue,
' writing with WriteinHeaderField and switching mandatory and read-only flags. Each returns True
' when it finishes, while an exception is shown in a message box and the function then returns
' False. The handlers load preprinted-invoice authorization data and the next folio from two setup
' books, lock or unlock two frequency fields by rent type, and compute a line amount.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.ExtensionMethods
Imports LORVAVEX.MINETRA.ReportsFoundation
Imports LORVAVEX.MINETRA.CoreFoundation

Partial Public Class xBook

    ''' <summary>
    ''' Fills the manual-invoice header fields from the ecFacturasManuales setup book, then the
    ''' current folio from ecFact_Folios. A blank TipoComprobante makes it return True without
    ''' touching any field.
    ''' </summary>
    Private Shared Function Ecuador_DatosFacturaManual(Book As Object, sender As Object) As Boolean
        Try
            If Book.objDocumentUI IsNot Nothing Then
                Dim TipoComprobante As String = Book.objDocumentUI.GetFieldValue("TipoComprobante").ToString.Trim
                Dim Serie As String = Book.objDocumentUI.GetFieldValue("Serie").ToString.Trim

                If Not String.IsNullOrEmpty(TipoComprobante) Then
                    Dim BookName As String = "ecFacturasManuales"

                    Dim ClsBook As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                    ' GetBook returns the book's metadata, and its HeaderTableName is the table
                    ' queried below. Nothing means the book is not configured.
                    Dim InfoBook As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = ClsBook.GetBook(BookName)

                    If InfoBook IsNot Nothing Then
                        ' Cargamos los datos
                        Dim Consulta As String = String.Concat("SELECT * FROM ", InfoBook.HeaderTableName)
                        ' Only records with NUM_DOC > 0 are read, and of those only the first
                        ' returned row is used.
                        Consulta &= " WHERE NUM_DOC > 0"

                        Dim dtDatos As DataTable = SqlHelper.ExecuteDatatable(Consulta, [GLOBAL].CONFIG.SystemConnectionString)

                        If dtDatos IsNot Nothing AndAlso dtDatos.Rows.Count > 0 Then
                            Dim A_Autorizacion As String = ""
                            Dim A_SerieManual As String = ""
                            Dim A_Impresor As String = ""
                            Dim A_VigenciaDe As DateTime
                            Dim A_VigenciaHasta As DateTime
                            Dim A_FolioInicial As String = ""
                            Dim A_FolioFinal As String = ""

                            ' Only type 1 copies the setup values. Any other numeric type still
                            ' writes empty strings and the default DateTime below, which clears
                            ' what the fields held. Non-numeric text makes CDbl throw, so control
                            ' goes to Catch and the folio lookup never runs.
                            If CDbl(TipoComprobante) = 1 Then
                                A_Autorizacion = dtDatos.Rows(0)("AutorizacionSRI").ToString.Trim
                                A_SerieManual = dtDatos.Rows(0)("Serie").ToString.Trim
                                A_Impresor = dtDatos.Rows(0)("AutorizacinImpr").ToString.Trim
                                ' CDate parses the cell's text, so an empty or unparsable date
                                ' cell throws here.
                                A_VigenciaDe = CDate(dtDatos.Rows(0)("VigenciaDe").ToString.Trim)
                                A_VigenciaHasta = CDate(dtDatos.Rows(0)("VigenciaHasta").ToString.Trim)
                                A_FolioInicial = dtDatos.Rows(0)("FolioInicial").ToString.Trim
                                A_FolioFinal = dtDatos.Rows(0)("FolioFinal").ToString.Trim
                            End If

                            ' These writes happen whenever the setup table has rows, whatever the
                            ' comprobante type.
                            Book.objDocumentUI.WriteinHeaderField("AutorizacionManual", A_Autorizacion)
                            Book.objDocumentUI.WriteinHeaderField("SerieManual", A_SerieManual)
                            Book.objDocumentUI.WriteinHeaderField("AutImpresorManual", A_Impresor)
                            Book.objDocumentUI.WriteinHeaderField("VigenciaDe", A_VigenciaDe)
                            Book.objDocumentUI.WriteinHeaderField("VigenciaHasta", A_VigenciaHasta)
                            Book.objDocumentUI.WriteinHeaderField("FolioInicial", A_FolioInicial)
                            Book.objDocumentUI.WriteinHeaderField("FolioFinal", A_FolioFinal)
                        End If
                    Else
                        MessageBox.Show(String.Format("No existe book: [{0}], para obtener información de Facturas PreImpresas.", BookName), "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        ' Exit Function leaves the Boolean at its default False and skips the
                        ' folio lookup.
                        Exit Function
                    End If

                    InfoBook = Nothing

                    BookName = "ecFact_Folios"
                    ' The second setup book holds the next folio per operation type and series.
                    InfoBook = ClsBook.GetBook(BookName)

                    If InfoBook IsNot Nothing AndAlso IsNumeric(TipoComprobante) Then
                        ' Cargamos los datos
                        Dim Consulta As String = String.Concat("SELECT * FROM ", InfoBook.HeaderTableName)
                        ' Single quotes in Serie are doubled for the SQL literal. TipoComprobante
                        ' goes in without quotes and only after IsNumeric has accepted it.
                        Consulta &= " WHERE OperationType=" & TipoComprobante & " AND Series='" & Serie.Replace("'", "''") & "' AND NUM_DOC > 0"

                        Dim dtDatos As DataTable = SqlHelper.ExecuteDatatable(Consulta, [GLOBAL].CONFIG.SystemConnectionString)

                        If dtDatos IsNot Nothing AndAlso dtDatos.Rows.Count > 0 Then
                            ' If no row matches this type and series, FolioActual keeps its
                            ' current value.
                            Dim A_FolioActual As String = dtDatos.Rows(0)("NextFolio").ToString.Trim

                            Book.objDocumentUI.WriteinHeaderField("FolioActual", A_FolioActual)
                        End If
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            ' Errors are only shown, never rethrown. The caller gets False on this path and
            ' when the setup book is missing.
            MessageBox.Show(String.Format("Ecuador_DatosFacturaManual: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Switches the two frequency fields by TipoDeRenta. For "RF" they become optional, read-only
    ''' and blank. For any other non-blank value they become mandatory and editable. A blank value
    ''' changes nothing.
    ''' </summary>
    Private Shared Function GSM_Contratos_TipoDeRenta(Book As Object, sender As Object) As Boolean
        Try
            If Book.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then
                Dim UnidadNegocio As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("TipoDeRenta").ToString.Trim
                If Not String.IsNullOrEmpty(UnidadNegocio) Then
                    ' The comparison is exact and case-sensitive on the trimmed value.
                    If UnidadNegocio = "RF" Then

                        ' Estatutos
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.ChangeHeaderControlMandatoryProperty("FrecuenciaClcul", False)
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.ChangeHeaderControlMandatoryProperty("FrecuenciaPagoC", False)

                        ' Propiedades
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.ChangeHeaderControlReadOnlyProperty("FrecuenciaClcul", True)
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.ChangeHeaderControlReadOnlyProperty("FrecuenciaPagoC", True)

                        ' Valor predeterminado
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.WriteinHeaderField("FrecuenciaClcul", "")
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.WriteinHeaderField("FrecuenciaPagoC", "")

                    Else

                        ' Estatutos
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.ChangeHeaderControlMandatoryProperty("FrecuenciaClcul", True)
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.ChangeHeaderControlMandatoryProperty("FrecuenciaPagoC", True)

                        ' Propiedades
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.ChangeHeaderControlReadOnlyProperty("FrecuenciaClcul", False)
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.ChangeHeaderControlReadOnlyProperty("FrecuenciaPagoC", False)

                    End If
                End If

            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("GSM_Contratos_TipoDeRenta: {0}", ex.Message))
        End Try
    End Function

    Private Shared Function GSM_ContratosRentas_CalculaImporte(Book As Object, sender As Object) As Boolean
        Try
            ' Renglon is the control two parent levels above the sender. Its objDocumentUI and
            ' BookDataset are reached by late binding, so a different nesting fails at run time
            ' and ends in Catch.
            Dim Renglon As Object = sender.Parent.Parent

            ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
            ' Importante!!! [sender=Usercontrol que disparo la funcion PERO puede variar segun la ubicación de los campos]
            ' //////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

            If Renglon IsNot Nothing Then
                ' A blank field counts as 0. Otherwise the raw value is converted to Double on
                ' assignment, so non-numeric text throws.
                Dim Cantidad As Double = IIf(Renglon.objDocumentUI.GetFieldValue("Cantidad").ToString.Trim = "", 0, Renglon.objDocumentUI.GetFieldValue("Cantidad"))
                Dim Moneda As Double = IIf(Renglon.objDocumentUI.GetFieldValue("PrecioXUnidad").ToString.Trim = "", 0, Renglon.objDocumentUI.GetFieldValue("PrecioXUnidad"))
                Dim Importe As Double = 0

                Dim TipoDeCargo As String = Renglon.objDocumentUI.GetFieldValue("TipoDeCargo")
                Dim TipoDeConcepto As String = Renglon.objDocumentUI.GetFieldValue("TipoDeConcepto")
                Dim Unidades As String = Renglon.objDocumentUI.GetFieldValue("Unidades")

                ' With no unit chosen, neither the amount nor any flags are touched.
                If Unidades <> "" Then
                    ' For the percentage unit, PrecioXUnidad becomes a derived field: it is
                    ' locked, set to 0, and filled below only for the fixed fee case.
                    If Unidades = "PCTE%" Then
                        Renglon.objDocumentUI.ChangeHeaderControlMandatoryProperty("PrecioXUnidad", False)
                        Renglon.objDocumentUI.ChangeHeaderControlReadOnlyProperty("PrecioXUnidad", True)
                        Renglon.objDocumentUI.WriteinHeaderField("PrecioXUnidad", 0)

                        ' Only a FIJO/CUOTA line gets a percentage base. Any other PCTE% line ends
                        ' with Importe 0.
                        If TipoDeCargo = "FIJO" And TipoDeConcepto = "CUOTA" Then
                            Dim Anterior As Double = 0

                            Dim dtRenglonAnterior As DataTable = Renglon.BookDataset.HeaderTable
                            If dtRenglonAnterior IsNot Nothing Then
                                ' The base is the Importe of the first FIJO/RENTA row in the
                                ' book's header table. If no such row exists, the base stays 0.
                                Dim drRenglonAnterior As DataRow() = dtRenglonAnterior.Select("TipoDeCargo='FIJO' AND TipoDeConcepto='RENTA'")
                                If drRenglonAnterior IsNot Nothing AndAlso drRenglonAnterior.Length > 0 Then
                                    Anterior = drRenglonAnterior(0)("Importe")
                                End If

                                Renglon.objDocumentUI.WriteinHeaderField("PrecioXUnidad", Anterior)
                                ' Cantidad is read as a percentage of the rent. For example,
                                ' Cantidad 5 on a rent Importe of 12000 gives 5 * 12000 / 100 =
                                ' 600.
                                Importe = Cantidad * Anterior / 100
                            End If
                        End If
                    Else
                        Renglon.objDocumentUI.ChangeHeaderControlMandatoryProperty("PrecioXUnidad", True)
                        Renglon.objDocumentUI.ChangeHeaderControlReadOnlyProperty("PrecioXUnidad", False)

                        ' Plain price times quantity, so 3 units at 250 gives 750. PrecioXUnidad
                        ' is unlocked and made mandatory again for this case.
                        Importe = Cantidad * Moneda
                    End If

                    ' Importe is overwritten on every call that has a unit and is kept read-only,
                    ' so the user cannot edit it by hand.
                    Renglon.objDocumentUI.WriteinHeaderField("Importe", Importe)

                    Renglon.objDocumentUI.ChangeHeaderControlReadOnlyProperty("Importe", True)
                End If
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("GSM_ContratosRentas_CalculaImporte: {0}", ex.Message))
        End Try
    End Function

End Class
