Namespace eBook.Forms

    ''' <summary>
    ''' How the groups of a signing cycle sign, as xEBC560013.TipoFirma compares it: with Secuencial
    ''' signing each view of a document is recorded in the signing history. The code names only this
    ''' member and never its number, so it takes 1, the first TipoFirma value (0 stays the value of a
    ''' screen opened without one).
    ''' </summary>
    Public Enum TiposDeFirma As Integer
        Secuencial = 1
    End Enum
End Namespace
