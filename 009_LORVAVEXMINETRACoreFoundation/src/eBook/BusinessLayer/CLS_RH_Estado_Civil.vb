' Describes a marital-status catalog entry through three template fields: a mandatory status key,
' a short name and a description. GetTemplateFieldStruct creates a new collection per call. The
' book name constant is exposed through both the shared getBookName and the instance BookName.
Namespace eBook.BusinessLayer
Public Class CLS_RH_Estado_Civil
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_Estado_Civil_Sist"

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
    ''' Uses the same three-row layout as the other catalog books: X 5, Y stepping 5, 25, 45 and
    ''' TabIndex stepping 0, 4, 8, with length 50 for the key and 250 for the two TEXTO fields.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection
        Dim local_return As CLS_Template_Field_Collection = Nothing
        Try
            Dim collection As New CLS_Template_Field_Collection
            ' ClaveEstadoCivil is the only field with isMandatory set to True.
            Dim aTemplateField_1 As New CLS_Template_Fields
            With aTemplateField_1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Estado Civil"
                .FieldName = "ClaveEstadoCivil" : .FieldType = "CLAVE"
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
            ' The console line names the class before the message, and the exception is then
            ' rethrown, so the initial Nothing never reaches a caller.
            Console.WriteLine("CLS_RH_Estado_Civil.GetTemplateFieldStruct: " & ex.Message)
            Throw (ex)
        End Try
        Return local_return
    End Function

End Class
End Namespace
