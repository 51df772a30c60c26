Namespace eBOOK.DataLayer.InternalBooks

    ''' <summary>
    ''' Column names of the alerts configuration book (CLS_AlertasConfigDAL); ToString gives the name.
    ''' </summary>
    Public Enum EnumAlertaConfig
        Num_Doc
        Titulo
        Valor
        Instrucciones
        IdProceso
        Activo
    End Enum

    ''' <summary>
    ''' Column names of the years book (CLS_AniosDAL).
    ''' </summary>
    Public Enum EnumAnios
        NumeroAnio
    End Enum

End Namespace
