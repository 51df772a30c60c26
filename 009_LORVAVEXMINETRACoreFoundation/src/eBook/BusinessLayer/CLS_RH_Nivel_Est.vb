' Builds the field layout for the book RH_Nivel_Est_Sist: four template field definitions, a
' mandatory ClaveNivel key followed by three optional text fields. Both the shared getBookName
' function and the instance BookName property return the same constant. GetTemplateFieldStruct is
' shared and keeps no state; each call creates a new collection in a fixed order, with the fields
' at X = 5, Y = 5, 25, 45, 65 and tab indexes 0, 4, 8, 12. Errors while building are written to
' the console and rethrown.
Imports System.Data.SqlClient
Imports System.Windows
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
    '-------------------------------------------------------------------------------'
    ' Nombre del Archivo : CLS_RH_Nivel_Est.cls
    ' Descripción        : Catálogo de Nivel Estudios
    ' Objetivos Generales: Permite administrar el catalogo de Nivel Estudios.
    ' Fecha de Creación  : 20 de Julio de 2006
    '-------------------------------------------------------------------------------'

    Public Class CLS_RH_Nivel_Est
        Inherits CLS_InternalBook
        '------------------------------------------------------------------'
        Public Const m_BookName As String = "RH_Nivel_Est_Sist"
        '------------------------------------------------------------------'
        Public Sub New()
            ' Construction is handed to CLS_InternalBook; the class adds only the constant book
            ' name.
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Shared counterpart of BookName; both return m_BookName, so callers need no instance.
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
            ' Left as Nothing until the fourth field is added; with the rethrow in the Catch, a
            ' partial collection is never returned.
            Dim NewCollection As CLS_Template_Field_Collection = Nothing
            Try
                Dim TemplateFields As New CLS_Template_Field_Collection()
                Dim NewField As New CLS_Template_Fields()

                ' Definición de Campos Clave y llave compuesta
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Nivel Estudios"
                    ' ClaveNivel is the same field name used as a key in CLS_RH_Materia,
                    ' CLS_RH_HIST_ACADEMICO and CLS_RH_POSIBILIDAD_IMPARTIR, each time typed CLAVE
                    ' with length 50.
                    .FieldName = "ClaveNivel"
                    .FieldType = "CLAVE"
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
                    .Description = "Nombre Corto"
                    .FieldName = "NombreCorto"
                    .FieldType = "TEXTO"
                    ' Only the key is mandatory; every field after it may be left empty.
                    .isMandatory = False
                    .Length = 250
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
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    ' Fourth field, n = 3: Y = 5 + 20 × 3 = 65 and TabIndex = 4 × 3 = 12.
                    .Coord_Y = 65
                    .Description = "Orden"
                    .FieldName = "Orden"
                    ' Orden is typed TEXTO rather than NUMERO and is limited to 50 characters,
                    ' unlike the 250 allowed for NombreCorto and Descripcion.
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                TemplateFields.Add(NewField)

                NewCollection = TemplateFields

            Catch ex As Exception
                Console.WriteLine("CLS_RH_Nivel_Est.GetTemplateFieldStruct: " & ex.Message)
                ' Rethrown after logging, so the Return below runs only on success.
                Throw ex
            End Try

            Return NewCollection
        End Function
        '------------------------------------------------------------------'
    End Class

End Namespace
