' Defines the field template for the book whose name is the constant below. Both the shared
' getBookName and the instance BookName return that constant. GetTemplateFieldStruct builds a new
' collection of six field definitions on every call. Four fields sit in a left column at Coord_X
' 5, and two NUMERO fields sit in a second column at Coord_X 305. Any error is written to the
' console and rethrown, so callers get either the whole collection or an exception.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
Public Class CLS_IND_META_ANUAL
    Inherits CLS_InternalBook

    ''' <summary>
    ''' This constant, not the class name, is what both accessors return, so editing it changes the
    ''' name seen by shared and instance callers alike.
    ''' </summary>
    Public Const m_BookName As String = "IND_META_ANUAL"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        ' This stays Nothing until every Add has run, and the Catch rethrows, so Nothing is never
        ' actually returned.
        Dim fld_col As CLS_Template_Field_Collection = Nothing
        Try
            Dim fld_col_1 As New CLS_Template_Field_Collection
            Dim fld As New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Clave Anio"
                .FieldName = "ClaveAnio"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                ' The left column is stacked 20 units apart on Coord_Y (25, 45, 65, 85), with
                ' TabIndex rising by 4 (4, 8, 12, 16). ClaveAnio, zona and campus are mandatory;
                ' nivel is not.
                .SectionType = "E"c
                .TabIndex = 4
            End With
            fld_col_1.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Zona"
                .FieldName = "zona"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 8

            End With
            fld_col_1.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Campus"
                .FieldName = "campus"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 12

            End With
            fld_col_1.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Nivel Educ"
                .FieldName = "nivel"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 16

            End With
            fld_col_1.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                ' Coord_X 305 puts Admitidos beside zona (both Coord_Y 45) and Inscritos beside
                ' campus (both 65). TabIndex jumps to 32 and 36, so tabbing visits these after the
                ' whole left column.
                .Coord_X = 305
                .Coord_Y = 45
                .Description = "Admitidos"
                .FieldName = "Admitidos"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                ' Letter is set only on the two NUMERO fields, A here and B on Inscritos; the
                ' other fields leave it empty.
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 32

            End With
            fld_col_1.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 305
                .Coord_Y = 65
                .Description = "Inscritos"
                .FieldName = "Inscritos"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "B"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 36

            End With
            fld_col_1.Add(fld)

            ' The result is published only after the last Add, so fld_col never holds a partly
            ' filled collection.
            fld_col = fld_col_1

        Catch ex As Exception
            ' The message is prefixed with the class and method name, then rethrown so the failure
            ' still reaches the caller.
            Console.WriteLine("CLS_IND_META_ANUAL.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
        Return fld_col
    End Function

End Class
End Namespace
