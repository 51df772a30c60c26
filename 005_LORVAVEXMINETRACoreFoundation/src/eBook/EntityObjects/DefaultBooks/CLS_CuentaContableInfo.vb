' One accounting account, with its key, description, type and SAT codes, plus eight Nivel and
' eight TextoNivel properties that hold the key and name split by level. Because there are exactly
' eight pairs, a split of this kind has room for at most eight levels. Strings start empty,
' integers at 0 and EsDolares at False.
Namespace eBook.EntityObjects.DefaultBooks

    ''' <summary>
    ''' An account of the chart of accounts; Nivel1..8 and TextoNivel1..8 are its key and name split by level.
    ''' </summary>
    Public Class CLS_CuentaContableInfo

        Public Property Id As Integer
        Public Property CveCtaContable As String = ""
        Public Property Descripcion As String = ""
        Public Property TipoCuenta As Integer
        ''' <summary>
        ''' An Integer, 0 on a new instance.
        ''' </summary>
        Public Property NivelSum As Integer
        Public Property CategoriaCuenta As String = ""
        Public Property CveCtaEquivalencia As String = ""
        Public Property CveCtaComplementaria As String = ""
        Public Property CodAgrupacionSAT As String = ""
        Public Property CodigoBancoSAT As String = ""
        Public Property CtaBeneficiario As String = ""
        ''' <summary>
        ''' An Integer, 0 when unset.
        ''' </summary>
        Public Property IdCuentaPadre As Integer
        Public Property EsDolares As Boolean
        ''' <summary>
        ''' Level slots are filled from Nivel1 upward, each paired with the TextoNivel of the same
        ''' number.
        ''' </summary>
        Public Property Nivel1 As String = ""
        Public Property Nivel2 As String = ""
        Public Property Nivel3 As String = ""
        Public Property Nivel4 As String = ""
        Public Property Nivel5 As String = ""
        Public Property Nivel6 As String = ""
        Public Property Nivel7 As String = ""
        Public Property Nivel8 As String = ""
        Public Property TextoNivel1 As String = ""
        Public Property TextoNivel2 As String = ""
        Public Property TextoNivel3 As String = ""
        Public Property TextoNivel4 As String = ""
        Public Property TextoNivel5 As String = ""
        Public Property TextoNivel6 As String = ""
        Public Property TextoNivel7 As String = ""
        Public Property TextoNivel8 As String = ""

    End Class
End Namespace
