' Defines the three-field template for the book named "RH_Campus_Sist", which is exposed through
' getBookName and BookName. GetTemplateFieldStruct returns a new collection on each call: a
' mandatory CLAVE key followed by two optional TEXTO fields. Errors are logged to the console and
' rethrown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
Public Class CLS_RH_CAT_CAMPUS
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_Campus_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Try
            Dim fld_col As New CLS_Template_Field_Collection
            Dim fld As New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Campus"
                .FieldName = "ClaveCampus"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            ' NombreCorto and Descripcion both allow Length 250, while the key allows only 50.
            ' They sit 20 units apart on Coord_Y (25, 45) with TabIndex 4 and 8.
            With fld
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre Corto"
                .FieldName = "NombreCorto"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 4

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripcion"
                .FieldName = "Descripcion"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 8

            End With
            fld_col.Add(fld)

            Return fld_col

        Catch ex As Exception
            ' The message is prefixed with the class and method name before the exception is
            ' rethrown.
            Console.WriteLine("CLS_RH_CAT_CAMPUS.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
