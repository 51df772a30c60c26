Namespace eBook.Forms

    ''' <summary>
    ''' Which documents of a signing cycle the subset screen (xEBC560013, through
    ''' CLS_Subset.PerformSubSetFirma) shows; the value is its TipoFirma. The numbers follow
    ''' xEBD260010, whose report choices 2, 3 and 4 open these three views, and xEBC560013: 1 is the
    ''' cycle's general view (no signing group, the cycle can be ended), 2 refuses to sign again
    ''' ("ya se encuentran firmados"), 3 signs the checked documents in a batch, 4 adds every
    ''' signing group's seen/signed columns from the signing history.
    ''' </summary>
    Public Enum TipoReport As Integer
        ''' <summary>The whole cycle, for its administrator.</summary>
        FirmaGeneral = 1
        ''' <summary>Documents the user's group already signed.</summary>
        FirmaRealizadas = 2
        ''' <summary>Documents the user's group still has to sign.</summary>
        FirmasXRealizar = 3
        ''' <summary>The signing history: when each group saw and signed each document.</summary>
        HistorialFirmas = 4
    End Enum
End Namespace
