Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Always written qualified (Mod_Enums.eSectionType), so a class keeps eSectionType from
    ''' hiding DataLayer.ModEnums.eSectionType in this namespace.
    ''' </summary>
    Public NotInheritable Class Mod_Enums

        ''' <summary>
        ''' Section of a template: header ("E"), detail ("D"), both, or none.
        ''' </summary>
        Public Enum eSectionType
            NoSectionType = -1
            Encabezado = 0
            Detalle = 1
            All = 2
        End Enum

    End Class
End Namespace
