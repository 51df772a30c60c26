Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Section letters of a template field (CLS_Template_Fields.SectionType).
    ''' </summary>
    Public Class Template_SectionTypes
        Public Const E As Char = "E"c
        Public Const D As Char = "D"c
    End Class

    ''' <summary>
    ''' Search order (BaseField) of the fields of the accounting-system and alerts books; 0 is not
    ''' a search field.
    ''' </summary>
    Public Enum BaseFields
        NoBaseField = 0
        CLAVE = 1
        NOMBRE = 2
        DESCRIPCION = 3
        TITULO = 1
        VALOR = 2
        INSTRUCCIONES = 3
    End Enum

    ''' <summary>
    ''' Search order (BaseField) of the fields of the schedule configuration book.
    ''' </summary>
    Public Enum CampoBase
        Nulo = 0
        Clave = 1
        Nombre = 2
        Descripcion = 3
        ClaveLocalizacion = 4
        Foraneo = 5
    End Enum

End Namespace
