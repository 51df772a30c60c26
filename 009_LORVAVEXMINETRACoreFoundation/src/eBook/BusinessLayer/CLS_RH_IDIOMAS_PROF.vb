' Builds the field layout for the book RH_IdiomaProf_Sist: six template field definitions, two
' mandatory keys, ClaveProfesor and ClaveIdioma, followed by four optional numeric fields. The
' book name lives in one constant, returned by both the shared getBookName function and the
' instance BookName property. Each call to the shared GetTemplateFieldStruct builds a new
' collection in a fixed order, with fields in one column at X = 5, Y from 5 to 105 in steps of 20
' and tab indexes from 0 to 20 in steps of 4. Errors while building are logged to the console and
' rethrown.
Imports System.Data.SqlClient
Imports System.Windows
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
    '-------------------------------------------------------------------------------'
    ' Nombre del Archivo : CLS_RH_IDIOMAS_PROF.cls
    ' Descripción        : Catálogo de Idiomas de Profesores
    ' Objetivos Generales: Permite administrar el catalogo de Idiomas de Profesores.
    ' Fecha de Creación  : 31 de Julio de 2006
    '-------------------------------------------------------------------------------'

    Public Class CLS_RH_IDIOMAS_PROF
        Inherits CLS_InternalBook
        '------------------------------------------------------------------'
        Public Const m_BookName As String = "RH_IdiomaProf_Sist"
        '------------------------------------------------------------------'
        Public Sub New()
            ' Construction is handed to CLS_InternalBook; nothing else is initialised here.
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Shared counterpart of BookName; both read m_BookName, so they always return the same
        ''' name.
        ''' </summary>
        Public Shared Function getBookName() As String
            Return m_BookName
        End Function
        Public ReadOnly Property BookName As String
            Get
                Return m_BookName
            End Get
        End Property
        '------------------------------------------------------------------'
        ' PROC:Sobrecarga la estructura de la plantilla
        '------------------------------------------------------------------'
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            ' Left as Nothing until every field is added; because the Catch rethrows, a caller
            ' never sees a half-built collection.
            Dim NewCollection As CLS_Template_Field_Collection = Nothing
            Try
                Dim TemplateFields As New CLS_Template_Field_Collection()
                Dim NewField As New CLS_Template_Fields()

                ' Definición de Campos Clave y llave compuesta
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Profesor"
                    .FieldName = "ClaveProfesor"
                    .FieldType = "CLAVE"
                    ' Both key fields are mandatory; every field after them is optional.
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Clave Idioma"
                    .FieldName = "ClaveIdioma"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    ' Y steps by 20 per field: field n counted from 0 is at 5 + 20n, so this third
                    ' field sits at 45 and the sixth at 105.
                    .Coord_Y = 45
                    .Description = "Porc. Habla"
                    .FieldName = "PorcHabla"
                    ' The four percentage fields are typed NUMERO and are the only fields in this
                    ' layout with a non-empty Letter.
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    ' Letter runs A, B, C, D across the four NUMERO fields in tab order, while
                    ' both key fields keep an empty Letter.
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Porc. Lee"
                    .FieldName = "PorcLee"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Porc. Escribe"
                    .FieldName = "PorcEscribe"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 16
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Porc. Otro"
                    .FieldName = "PorcOtro"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "D"
                    .Read_Only = False
                    .SectionType = "E"
                    ' Last field: TabIndex 20 = 4 × 5, continuing the step of 4 that started at 0.
                    .TabIndex = 20
                End With
                TemplateFields.Add(NewField)

                ' Assigned only after the sixth Add, so the result is all-or-nothing.
                NewCollection = TemplateFields

            Catch ex As Exception
                Console.WriteLine("CLS_RH_IDIOMAS_PROF.GetTemplateFieldStruct: " & ex.Message)
                ' Rethrown after logging, so the Return below is reached only when all six fields
                ' were built.
                Throw ex
            End Try

            Return NewCollection
        End Function
        '------------------------------------------------------------------'

    End Class

End Namespace
