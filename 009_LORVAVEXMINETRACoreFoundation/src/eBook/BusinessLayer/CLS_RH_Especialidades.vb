' Describes a specialty catalog entry as three template fields: a mandatory specialty key, a short
' name and a description. Each call to GetTemplateFieldStruct builds a new collection. The book
' name constant is returned by both the shared function and the instance property.
Namespace eBook.BusinessLayer
Public Class CLS_RH_Especialidades
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_Esp_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Fields go down one column at X 5 with Y 5, 25, 45 and TabIndex 0, 4, 8. Only the key is
    ''' mandatory, and both text fields allow length 250.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection
        Dim local_return As CLS_Template_Field_Collection = Nothing
        Try
            Dim collection As New CLS_Template_Field_Collection
            ' ClaveEsp is the same FieldName used by the optional Especialidad field of
            ' CLS_RH_FORMACION_ACADEMICA.
            Dim aTemplateField_1 As New CLS_Template_Fields
            With aTemplateField_1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Especialidad"
                .FieldName = "ClaveEsp" : .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 0
            End With
            collection.Add(aTemplateField_1)

            Dim aTemplateField_2 As New CLS_Template_Fields
            With aTemplateField_2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre Corto"
                .FieldName = "NombreCorto" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 4
            End With
            collection.Add(aTemplateField_2)

            Dim aTemplateField_3 As New CLS_Template_Fields
            With aTemplateField_3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripcion"
                .FieldName = "Descripcion" : .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E" : .TabIndex = 8
            End With
            collection.Add(aTemplateField_3)

            local_return = collection
        Catch ex As Exception
            ' Any failure is printed and rethrown, so the method never returns Nothing.
            Console.WriteLine("CLS_RH_Especialidades.GetTemplateFieldStruct: " & ex.Message)
            Throw (ex)
        End Try
        Return local_return
    End Function

End Class
End Namespace
