' Checks identification and supplier invoice fields on a document header against SRI rules before
' the document is accepted. Each check returns True to let the caller go on, or False after a
' message box tells the user what is wrong. The RUC, cédula and passport checks read the
' identification type and the matching field from Book's header control. The RUC check sends a
' 13-digit number to one of three check-digit routines picked by its third digit, and shares the
' cédula routine with the cédula check. The invoice check looks for the same supplier invoice on
' other documents, then tests the folio range and validity dates.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.[GLOBAL]

Partial Public Class xBook

#Region "Events"


    ''' <summary>
    ''' Book is untyped, so every member access on it is late-bound. Checks are made in this order:
    ''' a required RUC for type 04, then digits only, then length 13, then the third-digit
    ''' algorithm. The first failure shows its message and returns False. Any exception is shown and
    ''' the function ends without a Return, which yields the default False.
    ''' </summary>
    Private Shared Function Clinica_RUC_validaSRI(ByVal Book, ByVal Sender) As Boolean
        Try
            ' Segun SRI
            'https://declaraciones.sri.gob.ec/tuportal-internet/descargas/itemsFrecuentes.jspa#c7

            If Book.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then
                ' Both values are trimmed, so a field holding only spaces counts as empty below.
                Dim numRUC As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("RUC").ToString.Trim
                Dim TipoIdentificacion As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("TipoIdentificacion").ToString.Trim

                ' Only identification type 04 makes the RUC mandatory. With any other type an
                ' empty RUC skips all checks and returns True.
                If Not String.IsNullOrEmpty(TipoIdentificacion) Then
                    If TipoIdentificacion = "04" Then
                        If String.IsNullOrEmpty(numRUC) Then ' Si es Tipo de Identificacion 04 debe capturar el RUC
                            MessageBox.Show("Tipo de Identificación 04, debe capturar el RUC; favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False
                        End If
                    End If
                End If
                If Not String.IsNullOrEmpty(numRUC) Then

                    ' The length test comes after this one, so a non-numeric value is reported as
                    ' letters even when its length is also wrong.
                    If Not IsNumeric(numRUC) Then
                        MessageBox.Show("El RUC capturado debe ser solo dígitos, no permite letras.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If

                    If Not numRUC.Trim.Length() = 13 Then
                        MessageBox.Show("La longitud del RUC debe ser 13 dígitos.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If

                    Dim thirdDigit As String = "" 'Verificar si el tercer dígito es 6 o 9
                    ' Mid is 1-based, so this takes the third character of the 13-digit string.
                    thirdDigit = Mid(numRUC, 3, 1) 'obtener el tercer dígito
                    ' thirdDigit is a String compared with a number, so VB converts it first and
                    ' "0" to "5" take this branch. Only the first ten characters go to the cédula
                    ' routine, which also requires a 01–24 province prefix and a matching tenth
                    ' digit.
                    If thirdDigit < 6 Then ' Si es Persona Natural
                        Dim Resp As Boolean = validacionSRI_Cedula(Mid(numRUC, 1, 10))
                        If Not Resp Then
                            MessageBox.Show("El RUC ingresado NO es válido, según algoritmo SRI, Persona Natural.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False
                        End If
                    End If

                    ' Digit 6 and digit 9 each run their own weighted mod-11 routine. Both
                    ' routines read only the digits up to the check digit.
                    If thirdDigit = "6" Then ' Si es Sociedades Públicas SRI
                        Dim Resp As Boolean = validacionSRI_RUC_digito6(numRUC)
                        If Not Resp Then
                            MessageBox.Show("El RUC ingresado NO es válido, según algoritmo SRI, Empresa Pública.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False
                        End If
                    ElseIf thirdDigit = "9" Then ' Si es Sociedades Privadas SRI
                        Dim Resp As Boolean = validacionSRI_RUC_digito9(numRUC)
                        If Not Resp Then
                            MessageBox.Show("El RUC ingresado NO es válido, según algoritmo SRI, Empresa Privada.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False
                        End If
                    End If

                    ' Reaching this test with a third digit of 7 or 8 is the only way to get this
                    ' message, since those digits match none of the branches above.
                    If thirdDigit < 6 Or thirdDigit = 6 Or thirdDigit = 9 Then ' es sociedad pública, privada; o Personas Naturales
                        'continua
                    Else
                        MessageBox.Show("El RUC ingresado no tiene un 0-5, 6 o 9 en el tercer dígito. Favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If

                End If
            End If
            ' Also reached when the header control has no document UI, in which case nothing is
            ' checked.
            Return True
        Catch ex As Exception
            MsgBox("Clinica_RUC_validaSRI: " & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Multiplies digits 1–8 by the weights 3,2,7,6,5,4,3,2 and compares the ninth digit with 11
    ''' minus the sum mod 11. Digits 10–13 are not read. Example: "116000008…" gives 3+2+42 = 47,
    ''' and 47 mod 11 = 3, so the check is 8, which matches digit 9.
    ''' </summary>
    Private Shared Function validacionSRI_RUC_digito6(ByVal RUCcapturado As String) As Boolean ' el tercer dígito del RUC = 6
        Try
            'Entidades públicas: En cuanto a ellos, el SRI expresa que el RUC estará compuesto por 13 dígitos 
            'que serán la siguiente estructura: Tercer dígito 6, 
            'luego 7 y 8 serán los códigos de la provincia, 

            Dim multiply1 As Integer = Mid(RUCcapturado, 1, 1) * 3
            Dim multiply2 As Integer = Mid(RUCcapturado, 2, 1) * 2
            Dim multiply3 As Integer = Mid(RUCcapturado, 3, 1) * 7
            Dim multiply4 As Integer = Mid(RUCcapturado, 4, 1) * 6
            Dim multiply5 As Integer = Mid(RUCcapturado, 5, 1) * 5
            Dim multiply6 As Integer = Mid(RUCcapturado, 6, 1) * 4
            Dim multiply7 As Integer = Mid(RUCcapturado, 7, 1) * 3
            Dim multiply8 As Integer = Mid(RUCcapturado, 8, 1) * 2
            Dim lastDigit As Integer = Mid(RUCcapturado, 9, 1)
            Dim sum = (multiply1 + multiply2 + multiply3 + multiply4 + multiply5 + multiply6 + multiply7 + multiply8)
            ' A remainder of 0 gives 11, which is mapped to 0. A remainder of 1 gives 10, which no
            ' single digit can equal, so such numbers always fail.
            Dim mod11 = sum Mod 11
            Dim check = 11 - mod11
            If check = 11 Then
                check = 0
            End If

            ' Mid returns a String, and assigning it to an Integer converts it. A non-digit
            ' character raises an error and ends in the Catch with False.
            If lastDigit = check Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("validacionSRI_RUC_digito6: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Uses the same scheme over digits 1–9 with the weights 4,3,2,7,6,5,4,3,2, and the check digit
    ''' is the tenth. Example: "0190000001…" gives 0+3+18 = 21, and 21 mod 11 = 10, so the check is
    ''' 11−10 = 1, which matches digit 10.
    ''' </summary>
    Private Shared Function validacionSRI_RUC_digito9(ByVal RUCcapturado As String) As Boolean ' el tercer dígito del RUC = 9
        Try
            'SOCIEDADES PRIVADAS: Por último, las sociedades privadas 
            'serán incorporadas en el Registro Único de Contribuyentes 
            'con el número de RUC, cuya estructura se conformará con 13 dígitos
            'Tercer dígito será: 9, 
            'luego 4 y 5 se regirán por los códigos de la provincia, 

            Dim multiply1 As Integer = Mid(RUCcapturado, 1, 1) * 4
            Dim multiply2 As Integer = Mid(RUCcapturado, 2, 1) * 3
            Dim multiply3 As Integer = Mid(RUCcapturado, 3, 1) * 2
            Dim multiply4 As Integer = Mid(RUCcapturado, 4, 1) * 7
            Dim multiply5 As Integer = Mid(RUCcapturado, 5, 1) * 6
            Dim multiply6 As Integer = Mid(RUCcapturado, 6, 1) * 5
            Dim multiply7 As Integer = Mid(RUCcapturado, 7, 1) * 4
            Dim multiply8 As Integer = Mid(RUCcapturado, 8, 1) * 3
            Dim multiply9 As Integer = Mid(RUCcapturado, 9, 1) * 2
            Dim lastDigit As Integer = Mid(RUCcapturado, 10, 1)
            Dim sum = (multiply1 + multiply2 + multiply3 + multiply4 + multiply5 + multiply6 + multiply7 + multiply8 + multiply9)
            Dim mod11 = sum Mod 11
            Dim check = 11 - mod11
            ' As in the digit-6 routine, a remainder of 0 maps to check 0, and a remainder of 1
            ' yields 10, which cannot match.
            If check = 11 Then
                check = 0
            End If

            If lastDigit = check Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("validacionSRI_RUC_digito9: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Follows the same pattern as the RUC check. Identification type 05 makes the cédula
    ''' mandatory, and a non-empty cédula must be numeric, exactly 10 long, and pass the SRI cédula
    ''' algorithm. An empty cédula with any other type returns True.
    ''' </summary>
    Private Shared Function Clinica_cedula_validaSRI(ByVal Book, ByVal Sender) As Boolean
        Try
            ' Segun SRI
            'https://declaraciones.sri.gob.ec/tuportal-internet/descargas/itemsFrecuentes.jspa#c7

            If Book.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then
                Dim Cedula As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("cedula").ToString.Trim
                Dim TipoIdentificacion As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("TipoIdentificacion").ToString.Trim

                If Not String.IsNullOrEmpty(TipoIdentificacion) Then
                    If TipoIdentificacion = "05" Then
                        If String.IsNullOrEmpty(Cedula) Then ' Si es Tipo de Identificacion es 05 debe capturar la cédula
                            MessageBox.Show("Tipo de Identificación 05, debe capturar la cédula; favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False
                        End If
                    End If
                End If
                If Not String.IsNullOrEmpty(Cedula) Then
                    If Not IsNumeric(Cedula) Then
                        MessageBox.Show("La Cédula capturada debe ser solo dígitos, no permite letras.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                    If Not Cedula.Trim.Length() = 10 Then
                        MessageBox.Show("La longitud de la Cédula debe ser 10 dígitos.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If

                    ' Uses the same routine that validates the first ten digits of a
                    ' natural-person RUC.
                    Dim Resp As Boolean = validacionSRI_Cedula(Cedula)
                    If Not Resp Then
                        MessageBox.Show("La Cédula ingresada NO es válida, según algoritmo SRI.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If

                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox("Clinica_cedula_validaSRI: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Doubles the digits in odd positions 1,3,5,7,9, subtracting 9 from any product over 9, and
    ''' adds the digits in positions 2,4,6,8 unchanged. The tenth digit must equal the distance from
    ''' that total up to the next multiple of ten. Returns False for a length other than 10 or a bad
    ''' prefix.
    ''' </summary>
    Private Shared Function validacionSRI_Cedula(ByVal NumCedula As String) As Boolean
        Try
            Dim intValorProvincia As Integer
            Dim intSumarPares, intSumarImpares As Integer
            Dim intBandera As Integer
            Dim intResiduo As Integer
            Dim intTotal As Integer
            Dim intDigitoVerificador As Integer

            If Len(Trim(NumCedula)) = 10 Then
                ' Val reads the two-character prefix as a number, so "07" becomes 7.
                intValorProvincia = Val(Mid(NumCedula, 1, 2))
                intSumarPares = 0
                intSumarImpares = 0

                ' The first two digits must be 01 to 24. Both 00 and anything from 25 up return
                ' False before any sums are made.
                If intValorProvincia > 0 And intValorProvincia < 25 Then
                    intBandera = 1

                    ' intBandera steps by 2 from 1, visiting positions 1,3,5,7,9. A 7 doubles to
                    ' 14 and counts as 5.
                    While intBandera <= 9

                        Dim intRetorno As Integer = Val(Mid(NumCedula, intBandera, 1))
                        Dim intResultado As Integer = intRetorno * 2

                        If intResultado > 9 Then
                            intResultado = intResultado - 9
                        End If
                        intSumarImpares = intSumarImpares + intResultado

                        intBandera = intBandera + 2

                    End While

                    ' The second pass reuses the same counter for positions 2,4,6,8.
                    intBandera = 2

                    Do While intBandera <= 8

                        intSumarPares = intSumarPares + Val(Mid(NumCedula, intBandera, 1))
                        intBandera = intBandera + 2

                    Loop

                    intTotal = intSumarPares + intSumarImpares
                    ' Fix(total/10)*10 is the total rounded down to a multiple of ten, and adding
                    ' 10 then subtracting the total gives the gap to the next multiple. Example:
                    ' "0102030400" has odd-position digits that sum to 0 and even-position digits
                    ' that sum to 1+2+3+4 = 10. That gives 10+10−10 = 10, which becomes 0 and
                    ' matches the last digit.
                    intDigitoVerificador = Fix(intTotal / 10) * 10 + 10 - intTotal

                    If intDigitoVerificador = 10 Then
                        intDigitoVerificador = 0
                    End If

                    If intDigitoVerificador = Val(Mid(NumCedula, 10, 1)) Then
                        Return True
                    Else
                        Return False
                    End If

                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("validacionSRI_RUC_Cedula: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Only checks that a passport is present when the identification type is 06. The passport's
    ''' format and content are not checked.
    ''' </summary>
    Private Shared Function Clinica_pasaporte_validaSRI(ByVal Book, ByVal Sender) As Boolean
        Try
            ' Segun SRI
            'https://declaraciones.sri.gob.ec/tuportal-internet/descargas/itemsFrecuentes.jspa#c7

            If Book.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then
                Dim Pasaporte As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("Pasaporte").ToString.Trim
                Dim TipoIdentificacion As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("TipoIdentificacion").ToString.Trim

                If Not String.IsNullOrEmpty(TipoIdentificacion) Then
                    If TipoIdentificacion = "06" Then
                        If String.IsNullOrEmpty(Pasaporte) Then ' Si es Tipo de Identificacion es 06 debe capturar el Pasaporte
                            MessageBox.Show("Tipo de Identificación 06, debe capturar el Pasaporte; favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False
                        End If
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox("Clinica_pasaporte_validaSRI: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Unlike the identification checks, this method reads objDocumentUI directly from Book, not
    ''' from its header control. The duplicate test runs before the range and date tests, so a
    ''' duplicate invoice is reported first.
    ''' </summary>
    Private Shared Function Clinica_ValidaFacturaProveedor(ByVal Book, ByVal Sender) As Boolean
        Try
            If Book.objDocumentUI IsNot Nothing Then
                Dim num_doc As String = CType(Book.txtnumdoc.text.trim, String)
                Dim IdProveedor As String = Book.objDocumentUI.GetFieldValue("IdProveedor").ToString.Trim
                Dim NumFactura As String = Book.objDocumentUI.GetFieldValue("NumFactura").ToString.Trim
                ' The duplicate lookup needs both a supplier and an invoice number. If either is
                ' blank it is skipped.
                If IdProveedor <> "" And NumFactura <> "" Then
                    ' Validar que no se duplique la factura del mismo proveedor
                    Dim SqlS As String = ""
                    Dim Dt As DataTable = Nothing
                    ' Single quotes are doubled so each value stays inside its SQL string literal.
                    ' Only rows with a positive num_Doc are considered.
                    SqlS = "SELECT num_Doc FROM dbEnc334 WHERE IdProveedor= '" & IdProveedor.Replace("'", "''") & "' AND NumFactura='" & NumFactura.Replace("'", "''") & "' AND num_Doc>0"
                    Dt = DataAccess.SqlHelper.ExecuteDatatable(SqlS, CONFIG.SystemConnectionString)
                    If Not Dt Is Nothing Then
                        For Each Row As DataRow In Dt.Rows
                            Dim NumDocTmp As String = Row("num_Doc").ToString.Trim
                            ' A match on this document's own number is not a duplicate, so saving
                            ' an existing document again passes. Each row returned is compared.
                            If num_doc <> NumDocTmp Then
                                MessageBox.Show("La Factura [#" & NumFactura & "], del proveedor IdProveedor[#" & IdProveedor & "]; ya ha sido capturada en el Documento " & NumDocTmp, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' Clearing the invoice number makes the user enter it again before
                                ' the next attempt.
                                Book.objDocumentUI.WriteinHeaderField("NumFactura", "")
                                Return False
                            End If
                        Next
                    End If

                End If
            End If
            If Book.objDocumentUI IsNot Nothing Then
                Dim NumFactura As String = Book.objDocumentUI.GetFieldValue("NumFactura").ToString.Trim
                ' CDate and CInt raise an error on an empty or unparsable field. When an invoice
                ' number exists, a missing date, folio or validity date therefore ends in the
                ' Catch and returns False.
                Dim FechaFactura As DateTime
                ' The date is converted only when an invoice number exists, so an invoice-less
                ' header skips every range and date test and returns True.
                If NumFactura <> "" Then FechaFactura = CDate(Book.objDocumentUI.GetFieldValue("FechaFactura").ToString.Trim)
                If NumFactura <> "" And Not String.IsNullOrEmpty(FechaFactura) Then

                    Dim FolioIni As Integer = CInt(Book.objDocumentUI.GetFieldValue("FolioIni").ToString.Trim)
                    Dim FolioFin As Integer = CInt(Book.objDocumentUI.GetFieldValue("FolioFin").ToString.Trim)
                    Dim caducidadIni As DateTime = CDate(Book.objDocumentUI.GetFieldValue("caducidadIni").ToString.Trim)
                    Dim caducidadFin As DateTime = CDate(Book.objDocumentUI.GetFieldValue("caducidadFin").ToString.Trim)

                    ' NumFactura is a String compared with Integers, so VB converts it to a
                    ' number. For example, "150" against folios 100–200 passes, while a
                    ' non-numeric invoice number raises an error and returns False through the
                    ' Catch.
                    If NumFactura < FolioIni Or NumFactura > FolioFin Then
                        MessageBox.Show("Número de Factura [#" & NumFactura & "] está fuera del rango de Facturas del Proveedor. (" & FolioIni & "-" & FolioFin & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If

                    If FechaFactura < caducidadIni Then
                        MessageBox.Show("Fecha de Factura [" & FechaFactura & "] es menor al rango de Facturas del Proveedor. (" & caducidadIni & "-" & caducidadFin & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' The invoice date is reset to today without its time part, so the user
                        ' starts from a fresh value.
                        Book.objDocumentUI.WriteinHeaderField("FechaFactura", Now.Date)
                        Return False
                    End If

                    ' The validity range is inclusive: a date equal to caducidadIni or
                    ' caducidadFin passes both tests.
                    If FechaFactura > caducidadFin Then
                        MessageBox.Show("Fecha de Factura [" & FechaFactura & "] es mayor al rango de Facturas del Proveedor. (" & caducidadIni & "-" & caducidadFin & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Book.objDocumentUI.WriteinHeaderField("FechaFactura", Now.Date)
                        Return False
                    End If

                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox("Clinica_ValidaFacturaProveedor: " & ex.Message)
        End Try
    End Function

#End Region

End Class
