' Shared enumerations for the help lookup mode, the kinds of field and whether a section is a
' header or a detail.
Namespace eBOOK.DataLayer
Public Module ModEnums

    Public Enum HelpType
        Unique
        Multiple
    End Enum

    Public Enum FieldType
        Texto
        Fecha
        Clave
        Numero
        SiNo
    End Enum

    Public Enum eSectionType
        Header
        Detail
    End Enum

End Module
End Namespace
