' Builds the field layout for the book RH_Materia_Sist: five template field definitions, two
' mandatory keys, ClaveMateria and ClaveNivel, then two optional text fields and an optional
' ClaveArea key. The book name comes from one constant, returned by both the shared getBookName
' function and the instance BookName property. GetTemplateFieldStruct is shared and stateless;
' every call builds a new collection in a fixed order, with the fields in one column at X = 5, Y
' from 5 to 85 in steps of 20 and tab indexes from 0 to 16 in steps of 4. Errors while building
' are logged and rethrown.
Imports System.Data.SqlClient
Imports System.Windows
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
    '-------------------------------------------------------------------------------'
    ' Nombre del Archivo : CLS_RH_Materia.cls
    ' Descripción        : Catálogo de Materias
    ' Objetivos Generales: Permite administrar el catalogo de Materias.
    ' Fecha de Creación  : 19 de Julio de 2006
    '-------------------------------------------------------------------------------'

    Public Class CLS_RH_Materia
        Inherits CLS_InternalBook
        '------------------------------------------------------------------'
        Public Const m_BookName As String = "RH_Materia_Sist"
        '------------------------------------------------------------------'
        Public Sub New()
            ' Construction is left to CLS_InternalBook; nothing else is set up here.
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Shared counterpart of BookName; both read m_BookName, so the name can be read without an
        ''' instance.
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
            ' Stays Nothing until all five fields are added; because the Catch rethrows, no
            ' half-built collection is returned.
            Dim NewCollection As CLS_Template_Field_Collection = Nothing
            Try
                Dim TemplateFields As New CLS_Template_Field_Collection()
                Dim NewField As New CLS_Template_Fields()

                ' Definición de Campos Clave y llave compuesta
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Materia"
                    .FieldName = "ClaveMateria"
                    .FieldType = "CLAVE"
                    ' ClaveMateria and the ClaveNivel key that follows are the only mandatory
                    ' fields in this layout.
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
                    .Description = "Clave Nivel"
                    ' ClaveNivel is the same key name defined by CLS_RH_Nivel_Est, here with the
                    ' same CLAVE type and length of 50.
                    .FieldName = "ClaveNivel"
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
                    .Coord_Y = 45
                    .Description = "Nombre Corto"
                    .FieldName = "NombreCorto"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    ' Text fields allow 250 characters, against 50 for each of the key fields.
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Descripcion"
                    .FieldName = "Descripcion"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    ' Fifth field, n = 4: Y = 5 + 20 × 4 = 85 and TabIndex = 4 × 4 = 16.
                    .Coord_Y = 85
                    .Description = "Clave Area"
                    .FieldName = "ClaveArea"
                    .FieldType = "CLAVE"
                    ' ClaveArea is typed CLAVE like the keys above but is optional, so in these
                    ' layouts the CLAVE type alone does not make a field mandatory.
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 16
                End With
                TemplateFields.Add(NewField)

                NewCollection = TemplateFields

            Catch ex As Exception
                Console.WriteLine("CLS_RH_Materia.GetTemplateFieldStruct: " & ex.Message)
                ' Rethrowing after logging means the Return below is reached only when all five
                ' fields were built.
                Throw ex
            End Try

            Return NewCollection
        End Function
        '------------------------------------------------------------------'

    End Class

End Namespace
