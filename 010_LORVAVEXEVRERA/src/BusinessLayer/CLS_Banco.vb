Namespace BusinessLayer
Public Class CLS_Banco
    Public Function EsDigitoVerificadorClabeCorrecto(ByVal CuentaClabe() As Char) As Boolean
    'Devuelve true si el digito verificador coincide con el contenido en la cuenta clabe
    'Un digito verificador en la cuenta clave debe ser un entero positivo del 0 al 9
    Dim DigitoVerificador As Integer
        If CuentaClabe Is Nothing OrElse CuentaClabe.Length <> 18 Then Throw New ArgumentException(String.Format("La cuenta clave especificada [{0}] no es de 18 caracteres", New String(If(CuentaClabe, New Char() {}))))
        ' Val reads a character that is not a digit as 0.
        DigitoVerificador = Val(CuentaClabe(17))
        Return DigitoVerificador = DigitoVerificadorClabeRGSP(CuentaClabe)
    End Function
    Public Function DigitoVerificadorClabeRGSP(ByVal CuentaClabe() As Char) As Integer
    'Devuelve el DigitoVerificador: mod(10 - mod(sum(mod([Primeros 17 Digitos De La Cuenta Clabe]*[37137137137137137].Chars(), 10)), 10), 10)
        Dim Indice As Integer
        Dim ProductoDeDosDigitos As Integer
        Dim DigitosVerificadores As Char() = "37137137137137137".ToCharArray
        ' Only the first 17 entries are filled and summed.
        Dim ProductosDeDosDigitos(0 To 17) As Char
        Dim Suma As Integer
        If CuentaClabe Is Nothing OrElse CuentaClabe.Length <> 18 Then Throw New ArgumentException(String.Format("La cuenta clave especificada [{0}] no es de 18 caracteres", New String(If(CuentaClabe, New Char() {}))))
        For Indice = 0 To 16
            ' Each digit is multiplied by weights 3, 7, 1 in turn and only the last digit of the
            ' product is kept: 7 × 7 = 49 keeps 9.
            ProductoDeDosDigitos = Val(CuentaClabe(Indice)) * Val(DigitosVerificadores(Indice))
            ProductosDeDosDigitos(Indice) = Microsoft.VisualBasic.Right(ProductoDeDosDigitos.ToString(), 1)
        Next
        Suma = 0
        For Indice = 0 To 16
            Suma = Suma + Val(ProductosDeDosDigitos(Indice))
        Next
        ' The result is ten minus the sum mod 10, then mod 10, always 0 to 9.
        Return (10 - (Suma Mod 10)) Mod 10
    End Function
    Public Function HideCreditCardDigits(ByVal CreditCardNumber As String) As String
    Dim TarjetaConAsteriscos As String
        TarjetaConAsteriscos = CreditCardNumber
        ' Null values and values shorter than 4 characters come back unchanged. Otherwise only the
        ' last four stay, so "4111111111111111" becomes "************1111".
        If String.IsNullOrEmpty(CreditCardNumber) OrElse (CreditCardNumber.Length < 4) Then Else TarjetaConAsteriscos = CreditCardNumber.Substring(CreditCardNumber.Length - 4).PadLeft(CreditCardNumber.Length, "*")
        Return TarjetaConAsteriscos
    End Function
End Class
End Namespace
