' Defines the internal book named IND_AN_POS and the fixed layout of its eight template fields.
' The name lives in one constant that a shared function and an instance property both return, so
' code can read it with or without an instance. GetTemplateFieldStruct builds a new field
' collection on each call, in a two-column layout: key and text fields on the left, optional
' numeric fields on the right. The collection has the type that VerifyBookStruct takes when it
' creates or updates an internal book's template.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Clase para la verificación y creación del libro interno IND_AN_POS
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CLS_IND_AN_POS
        Inherits CLS_InternalBook
        ''' <summary>
        ''' Public constant, so other code can also read it directly as CLS_IND_AN_POS.m_BookName;
        ''' all three access paths return the same text.
        ''' </summary>
        Public Const m_BookName As String = "IND_AN_POS"

        ''' <summary>
        ''' Shared counterpart of BookName for callers that have no instance.
        ''' </summary>
        Public Shared Function getBookName() As String
            getBookName = m_BookName
        End Function

        Public ReadOnly Property BookName As String
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Builds the fields in tab order, each from a fresh object. On success the whole
        ''' collection is returned, and any exception is logged and rethrown, so a caller receives
        ''' either all eight fields or an exception, never Nothing.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            GetTemplateFieldStruct = Nothing

            Try
                Dim Template_Fiel_Collection As New CLS_Template_Field_Collection
                Dim Template_Field As CLS_Template_Fields

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    ' Left column at X 5 with rows stepping down by 20 (Y 5, 25, 45, 65); the
                    ' right column repeats the same rows at X 305, so fields with equal Y sit side
                    ' by side.
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Semana"
                    .FieldName = "ClaveSemana"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    ' CLAVE and NUMERO fields get length 50, and the two TEXTO fields get 250.
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    ' Tab indexes rise by 4 (0, 4, … 28), running down the left column and then
                    ' down the right, which leaves unused values between neighbours.
                    .TabIndex = 0
                End With
                Template_Fiel_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Clave Anio"
                    .FieldName = "ClaveAnio"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 4
                End With
                Template_Fiel_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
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
                Template_Fiel_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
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
                Template_Fiel_Collection.Add(Template_Field)

                ' The right column holds the admitted and enrolled counts for the previous and
                ' current year: numeric, not mandatory, and the only fields with a Letter, A to D
                ' in tab order.
                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 305
                    .Coord_Y = 5
                    .Description = "Admitidos anio anterior"
                    .FieldName = "AdmAnt"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 16
                End With
                Template_Fiel_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 305
                    .Coord_Y = 25
                    .Description = "Admitidos anio actual"
                    .FieldName = "AdmAct"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 20
                End With
                Template_Fiel_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 305
                    .Coord_Y = 45
                    .Description = "Inscritos anio anterior"
                    .FieldName = "InsAnt"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 24
                End With
                Template_Fiel_Collection.Add(Template_Field)

                Template_Field = New CLS_Template_Fields
                With Template_Field
                    .Coord_X = 305
                    .Coord_Y = 65
                    .Description = "Inscritos anio actual"
                    .FieldName = "InsAct"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "D"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 28
                End With
                Template_Fiel_Collection.Add(Template_Field)

                ' Assigned only after all eight Add calls have succeeded.
                GetTemplateFieldStruct = Template_Fiel_Collection
            Catch ex As Exception
                ' The error is written to the console with the method name and then rethrown to
                ' the caller.
                Console.WriteLine("CLS_IND_AN_POS.GetTemplateFieldStruct: " & ex.Message)
                Throw ex
            End Try

        End Function

    End Class

End Namespace
