' Defines the internal book for the area catalog, with a fixed book name that a shared function
' and an instance property both read from one constant. Its shared builder creates a new
' collection of five field descriptors on each call, laid out in one column at X 5. The area key
' and the parent area key are mandatory, so each area row must name its parent. The level key,
' short name and description are optional.
Imports LORVAVEX.MINETRA.CORE.Foundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CORE.Foundation.eBook.EntityObjects

Namespace eBook.BusinessLayer
Public Class CLS_RH_CAT_AREAS
    Inherits CLS_InternalBook

    Public Const m_BookName = "RH_CatArea_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Insertion order, Coord_Y (5 to 85 in steps of 20) and TabIndex (0 to 16 in steps of 4)
    ''' agree, so a new field needs values that keep that order. Any failure is logged with the
    ''' class prefix and rethrown, so a normal return always carries the list.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim rtrn As CLS_Template_Field_Collection = Nothing

        Try
            Dim lista As New CLS_Template_Field_Collection

            Dim field_1 As New CLS_Template_Fields
            With field_1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Area"
                .FieldName = "ClaveArea"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            lista.Add(field_1)

            ' Text fields allow 250 characters and key fields allow 50.
            Dim field_3 As New CLS_Template_Fields
            With field_3
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre Corto"
                .FieldName = "NombreCorto"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
            End With
            lista.Add(field_3)

            Dim field_4 As New CLS_Template_Fields
            With field_4
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripcion"
                .FieldName = "Descripcion"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            lista.Add(field_4)

            ' The level key is a CLAVE field like the area key, but it is optional.
            Dim field_1b As New CLS_Template_Fields
            With field_1b
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Clave Nivel"
                .FieldName = "ClaveNivel"
                .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            lista.Add(field_1b)

            ' Placed last, at Coord_Y 85 and TabIndex 16, and mandatory, unlike the level key.
            Dim field_2 As New CLS_Template_Fields
            With field_2
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Clave Area Padre"
                .FieldName = "ClavePadre"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With
            lista.Add(field_2)

            rtrn = lista
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_RH_CAT_AREAS.GetTemplateFieldStruct: {0}", ex.Message))
            Throw ex
        End Try

        Return rtrn

    End Function

End Class
End Namespace
