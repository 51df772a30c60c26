' Defines the internal book for the section catalog, with a fixed book name reachable from both a
' shared function and an instance property. Its shared builder creates a new collection of four
' field descriptors on every call. They are stacked in one column at X 5 and ordered by TabIndex
' in steps of four. Only the section key is mandatory; the short name, description and type are
' optional.
Imports LORVAVEX.MINETRA.CORE.Foundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CORE.Foundation.eBook.EntityObjects

Namespace eBook.BusinessLayer
Public Class CLS_RH_CAT_SECCIONES
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Single source of the book name, so the shared and instance accessors cannot disagree.
    ''' </summary>
    Public Const m_BookName = "RH_CatSecc_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Insertion order, Coord_Y (5, 25, 45, 65) and TabIndex (0, 4, 8, 12) all agree, so a new
    ''' field needs values that keep that order. Errors are logged with the class prefix and
    ''' rethrown.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim rtrn As CLS_Template_Field_Collection = Nothing

        Try
            Dim lista As New CLS_Template_Field_Collection

            Dim field_1 As New CLS_Template_Fields
            With field_1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Seccion"
                .FieldName = "ClaveSecc"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            lista.Add(field_1)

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

            ' Type is free text limited to 50 characters, shorter than the 250 allowed for the
            ' other text fields.
            Dim field_1b As New CLS_Template_Fields
            With field_1b
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Tipo"
                .FieldName = "Tipo"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            lista.Add(field_1b)

            rtrn = lista
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_RH_CAT_SECCIONES.GetTemplateFieldStruct: {0}", ex.Message))
            Throw ex
        End Try

        Return rtrn

    End Function

End Class
End Namespace
