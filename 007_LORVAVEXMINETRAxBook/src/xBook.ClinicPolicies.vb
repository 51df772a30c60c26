' Field handlers for a clinic document editor that read values from the header and detail document
' UIs, look up related rows in the database through SqlHelper and write derived values back into
' fields: a line price, a patient's price list, the beneficiary, the age, an authorization number
' taken from an XML file and an invoice total. One handler starts an external program and uses
' QuoteArgument to build its command line. Each Boolean handler catches its own exceptions and
' shows them in a message box. None of them assigns its result, so each returns False.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA

Partial Public Class xBook

    ''' <summary>
    ''' Sets the detail line's Precio from the product row, choosing the column by the header's
    ''' price list: A gives ValorUnitario, B gives PrecioDeVenta2 and C gives PrecioDeVenta3.
    ''' </summary>
    Private Shared Function Clinica_ListaDePrecio_Polizas(Book, sender) As Boolean
        Try
            Dim vListaDePrecios As String = ""
            Dim vCveCtaContable As String = ""
            Dim ValorUnitarioPA As Double = 0

            If (Not Book.HeaderDetail_Editor.objDocumentUI_Enc Is Nothing And Not Book.HeaderDetail_Editor.objDocumentUI_Det Is Nothing) Then
                vListaDePrecios = Book.HeaderDetail_Editor.objDocumentUI_Enc.GetFieldValue("ListaDePrecios").ToString().Trim()
                ' The product key comes from the idProducto field, whatever the variable is
                ' called.
                vCveCtaContable = Book.HeaderDetail_Editor.objDocumentUI_Det.GetFieldValue("idProducto").ToString().Trim()
            End If

            If Not String.IsNullOrEmpty(vCveCtaContable) Then
                ' An empty price list falls back to A, the base unit price.
                If (String.IsNullOrEmpty(vListaDePrecios)) Then vListaDePrecios = "A"

                Dim dtDTB As DataTable = Nothing

                Dim sqlQuery As String = ""
                ' Parsing and printing with the invariant culture embeds the key as a plain
                ' number, so "0012" becomes 12. A non-numeric key throws before any query runs,
                ' and the catch reports it.
                sqlQuery = "SELECT * FROM eProduct WHERE num_doc = " & Decimal.Parse(vCveCtaContable, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)

                dtDTB = SqlHelper.ExecuteDatatable(sqlQuery, [GLOBAL].CONFIG.SystemConnectionString)
                If dtDTB IsNot Nothing AndAlso dtDTB.Rows.Count() > 0 Then

                    ' Any list other than A, B or C matches no case, so ValorUnitarioPA stays 0
                    ' and a price of 0 is still written.
                    Select Case vListaDePrecios
                        Case Is = "A"
                            ' CDbl converts the column text with the current culture.
                            ValorUnitarioPA = CDbl(dtDTB.Rows(0)("ValorUnitario").ToString().Trim())
                        Case Is = "B"
                            ValorUnitarioPA = CDbl(dtDTB.Rows(0)("PrecioDeVenta2").ToString().Trim())
                        Case Is = "C"
                            ValorUnitarioPA = CDbl(dtDTB.Rows(0)("PrecioDeVenta3").ToString().Trim())
                    End Select

                    Book.HeaderDetail_Editor.objDocumentUI_Det.WriteinHeaderField("Precio", ValorUnitarioPA)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Clinica_ListaDePrecio_Polizas: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Fills an empty header ListaDePrecios from the dbEnc157 row of the patient account on the
    ''' detail line. A list that is already set is never overwritten. Clinica_ListaDePrecio_Polizas
    ''' treats an empty list as A, so a price taken before this runs comes from list A.
    ''' </summary>
    Private Shared Function Clinica_PolizasPacientes_CampoEncabezado_ListaDePrecio(Book, sender) As Boolean
        Try
            Dim vListaDePrecios As String = ""
            Dim vCtaPaciente As String = ""

            If (Not Book.HeaderDetail_Editor.objDocumentUI_Enc Is Nothing And Not Book.HeaderDetail_Editor.objDocumentUI_Det Is Nothing) Then
                vListaDePrecios = Book.HeaderDetail_Editor.objDocumentUI_Enc.GetFieldValue("ListaDePrecios").ToString().Trim()
                vCtaPaciente = Book.HeaderDetail_Editor.objDocumentUI_Det.GetFieldValue("CveCtaContable").ToString().Trim()

                If (String.IsNullOrEmpty(vListaDePrecios) And Not String.IsNullOrEmpty(vCtaPaciente)) Then
                    Dim dtCONFIG As DataTable = Nothing

                    Dim sqlQuery As String = ""
                    ' Doubling single quotes keeps the account text inside the SQL string literal.
                    sqlQuery = "SELECT * FROM dbEnc157 WHERE CuentaPaciente = '" & vCtaPaciente.Replace("'", "''") & "'"

                    dtCONFIG = SqlHelper.ExecuteDatatable(sqlQuery, [GLOBAL].CONFIG.SystemConnectionString)
                    If dtCONFIG IsNot Nothing AndAlso dtCONFIG.Rows.Count() > 0 Then

                        Dim ProtocoloDe As String = ""
                        ' If the account has several rows, only the first row's list is used.
                        ProtocoloDe = dtCONFIG.Rows(0)("ListaDePrecios").ToString().Trim()

                        Book.HeaderDetail_Editor.objDocumentUI_Enc.WriteinHeaderField("ListaDePrecios", ProtocoloDe)
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Clinica_PolizasPacientes_CampoEncabezado_ListaDePrecio: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' When dependiente is "N" in any letter case, the affiliate is their own beneficiary, so the
    ''' affiliate's ID and name are copied. Any other value leaves the beneficiary fields untouched.
    ''' </summary>
    Private Shared Function Clinica_DependienteBeneficiario(Book, sender) As Boolean
        Try
            If (Not Book.BookHeaderXtraUserControlPrincipal.objDocumentUI Is Nothing) Then
                Dim vDependiente As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("dependiente").ToString().Trim()
                Dim vAfiliado As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("idAfiliado").ToString().Trim()
                Dim vBeneNombre As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("NombreAfiliado").ToString().Trim()

                If Not String.IsNullOrEmpty(vDependiente) Then
                    If vDependiente.ToString.ToUpper = "N" Then
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.WriteinHeaderField("IdBeneficiario", vAfiliado)
                        Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.WriteinHeaderField("NombreBeneficia", vBeneNombre)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Clinica_DependienteBeneficiario: {0}", ex.Message))
        End Try
    End Function

    Private Shared Function Clinica_CalcularEdad(Book, sender) As Boolean
        Try
            If (Not Book.BookHeaderXtraUserControlPrincipal.objDocumentUI Is Nothing) Then
                ' CDate throws on an empty or unparsable date; the catch reports it and Edad is
                ' not written.
                Dim vFhaNacimiento As Date = CDate(Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("FhaNacimiento"))
                Dim dblAno As Double = 0
                ' DateDiff with "m" counts calendar month boundaries crossed and ignores the day,
                ' so one month is taken off while the day of the birth is not yet reached. Example:
                ' 125 months / 12 = 10.41, which Fix truncates to 10.
                dblAno = (DateDiff("m", vFhaNacimiento, Date.Now) + If(Date.Now.Day < vFhaNacimiento.Day, -1, 0)) / 12

                ' Fix truncates toward zero, so a birth date less than a year in the future gives
                ' 0 rather than -1: -5 / 12 = -0.41, which becomes 0.
                Dim intAno As Integer = CInt(Fix(dblAno))
                Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.WriteinHeaderField("Edad", intAno)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Clinica_CalcularEdad: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Loads the XML file whose path is in AdjuntarXML and copies the text of
    ''' /autorizacion/numeroAutorizacion into AutorizacionSRI.
    ''' </summary>
    Private Shared Function Clinica_SINF_ExtraerNumAutorizacionXML(Book, sender) As Boolean
        Try
            Dim vXMLEmail As String = Book.objDocumentUI.GetFieldValue("AdjuntarXML").ToString().Trim()

            If Not String.IsNullOrEmpty(vXMLEmail) Then
                If Not Microsoft.VisualBasic.FileIO.FileSystem.FileExists(vXMLEmail) Then
                    MessageBox.Show("No existe el archivo: " & vXMLEmail, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Stops after the notice and writes nothing.
                    Exit Function
                End If

                Dim xmlFacturacion As New Xml.XmlDocument
                xmlFacturacion.Load(vXMLEmail)

                ' The XPath is absolute, so the root element must be autorizacion. If the node is
                ' absent, SelectSingleNode returns Nothing, InnerText throws and the catch shows
                ' the message.
                Dim xnzAutorizacionSRI As Xml.XmlNode = xmlFacturacion.DocumentElement.SelectSingleNode("/autorizacion/numeroAutorizacion")
                Dim vAutorizacionSRI As String = xnzAutorizacionSRI.InnerText
                Book.objDocumentUI.WriteinHeaderField("AutorizacionSRI", vAutorizacionSRI)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Clinica_SINF_ExtraerNumAutorizacionXML: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Starts SINF.exe on its PANTALLAPOLIZAS screen for the document's FolioPoliza, passing the
    ''' current user's login and password.
    ''' </summary>
    Private Shared Function Clinica_AccesoDirectoPoliza(Book, sender) As Boolean
        Try
            If Not Book.objDocumentUI Is Nothing Then
                Dim vFolioPoliza As String = Book.objDocumentUI.GetFieldValue("FolioPoliza").ToString().Trim()

                If Not (String.IsNullOrEmpty(vFolioPoliza)) Then
                    Dim strExe As String = ""

                    ' Arguments go in the order login, password, screen name, "1", folio. Each
                    ' user-supplied value is quoted so that spaces or quotes inside it stay within
                    ' one argument.
                    strExe = QuoteArgument([GLOBAL].gUsuario.Login) & " " & QuoteArgument([GLOBAL].gUsuario.Password) & " " & "PANTALLAPOLIZAS" & " " &
                        "1" & " " & QuoteArgument(vFolioPoliza)
                    ' Shell starts the process and returns without waiting for it.
                    Shell("SINF.exe " & strExe, AppWinStyle.NormalFocus)
                Else
                    MessageBox.Show("No se puede mandar llamar la pantalla de Asientos Contables, sin FolioPoliza asignado.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Clinica_AccesoDirectoPoliza: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Wraps a value in double quotes using the usual Windows argument escaping. Backslashes are
    ''' counted and are doubled only when a quote follows them. For example, a"b becomes "a\"b" and
    ''' C:\dir\ becomes "C:\dir\\". Nothing becomes "".
    ''' </summary>
    Private Shared Function QuoteArgument(value As String) As String
        Dim sb As New System.Text.StringBuilder("""")
        Dim backslashes As Integer = 0
        For Each c As Char In If(value, "")
            If c = "\"c Then
                backslashes += 1
            ElseIf c = """"c Then
                ' n backslashes before an embedded quote become 2n+1: 2n stand for the backslashes
                ' and one escapes the quote.
                sb.Append("\"c, backslashes * 2 + 1)
                backslashes = 0
                sb.Append(c)
            Else
                ' Backslashes not followed by a quote are copied unchanged.
                sb.Append("\"c, backslashes)
                backslashes = 0
                sb.Append(c)
            End If
        Next
        ' Trailing backslashes are doubled so they do not escape the closing quote.
        sb.Append("\"c, backslashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Reads an invoice number laid out as 3 digits, separator, 3 digits, separator and a 9-digit
    ''' folio, finds the matching invoice and writes its TOT_Importe into TotalFactura.
    ''' </summary>
    Private Shared Function Clinica_cxcRetencion_DatosFactura(Book, sender) As Boolean
        Try
            If Not Book.objDocumentUI Is Nothing Then
                Dim vNumFactura As String = Book.objDocumentUI.GetFieldValue("NumFactura").ToString().Trim()

                If Not String.IsNullOrEmpty(vNumFactura) Then
                    Dim TotalFactura As Double
                    ' Mid is 1-based, so "001-002-000000123" gives "001", "002" and folio 123. The
                    ' separator characters are never checked.
                    Dim vCodigoEstablecimiento As String = Mid(vNumFactura, 1, 3)
                    Dim vCodigoPuntoEmision As String = Mid(vNumFactura, 5, 3)
                    ' Converting the text to Long throws if it is not numeric, and the catch
                    ' reports it.
                    Dim vFolio As Long = Mid(vNumFactura, 9, 9)

                    Dim sqlQuery As String = ""
                    sqlQuery = "SELECT TOT_Importe FROM ECFACTURA "
                    ' Long.Parse turns "001" into 1, and only parsed numbers reach the SQL text.
                    sqlQuery = sqlQuery & " WHERE CodigoEstablecimiento= " & Long.Parse(vCodigoEstablecimiento) &
                        " AND CodigoPuntoEmision= " & Long.Parse(vCodigoPuntoEmision) & " AND Folio=" & vFolio
                    ' Only invoices with NUM_DOC above 0, ISGENERATED = 1 and AMBIENTE = 2 can
                    ' match.
                    sqlQuery = sqlQuery & " AND NUM_DOC > 0 And ISGENERATED = 1 And AMBIENTE = 2"

                    Dim dtDTB As DataTable = SqlHelper.ExecuteDatatable(sqlQuery, [GLOBAL].CONFIG.SystemConnectionString)

                    If dtDTB IsNot Nothing AndAlso dtDTB.Rows.Count() > 0 Then

                        ' If several invoices match, the first row's total is used.
                        TotalFactura = CDbl(dtDTB.Rows(0)("TOT_Importe"))

                        Book.objDocumentUI.WriteinHeaderField("TotalFactura", TotalFactura)
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Clinica_cxcRetencion_DatosFactura: {0}", ex.Message))
        End Try
    End Function

End Class
