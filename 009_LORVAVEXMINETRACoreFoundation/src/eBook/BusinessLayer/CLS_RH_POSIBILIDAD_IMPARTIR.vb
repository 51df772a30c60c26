' Builds the field layout for the book RH_PosImp_Sist: four template field definitions, all
' mandatory, made of three keys, ClaveProfesor, ClaveCampus and ClaveNivel, and a text field named
' Posibilidad. The book name is held in one constant, returned by both the shared getBookName
' function and the instance BookName property. GetTemplateFieldStruct is shared and stateless;
' every call builds a new collection in a fixed order, with fields at X = 5, Y = 5, 25, 45, 65 and
' tab indexes 0, 4, 8, 12. Errors while building are logged to the console and rethrown.
Imports System.Data.SqlClient
Imports System.Windows
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
    '-------------------------------------------------------------------------------'
    ' Nombre del Archivo : CLS_RH_POSIBILIDAD_IMPARTIR.cls
    ' Descripción        : Catálogo de Posibilidad de Impartir de profesores
    ' Objetivos Generales: Permite administrar el catalogo de Posibilidad de Impartir de profesores.
    ' Fecha de Creación  : 18 de Febrero de 2010
    '-------------------------------------------------------------------------------'

    Public Class CLS_RH_POSIBILIDAD_IMPARTIR
        Inherits CLS_InternalBook
        '------------------------------------------------------------------'
        Public Const m_BookName As String = "RH_PosImp_Sist"
        '------------------------------------------------------------------'
        Public Sub New()
            ' Construction is left to CLS_InternalBook; no further state is set up here.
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
            ' Stays Nothing until all four fields are added; because the Catch rethrows, a caller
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
                    ' The three keys share their names with CLS_RH_HIST_ACADEMICO, but there
                    ' ClaveNivel is the fourth field, while here it is the third.
                    .FieldName = "ClaveProfesor"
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
                    .Description = "Clave Campus"
                    .FieldName = "ClaveCampus"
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
                    ' Third field, n = 2: Y = 5 + 20 × 2 = 45 and TabIndex = 4 × 2 = 8.
                    .Coord_Y = 45
                    .Description = "Clave Nivel"
                    .FieldName = "ClaveNivel"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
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
                    .Description = "Posibilidad Impartir S/N"
                    .FieldName = "Posibilidad"
                    ' Posibilidad is a mandatory TEXTO field of length 50; apart from the S/N in
                    ' its description, nothing here limits what it may hold.
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                TemplateFields.Add(NewField)

                NewCollection = TemplateFields

            Catch ex As Exception
                Console.WriteLine("CLS_RH_POSIBILIDAD_IMPARTIR.GetTemplateFieldStruct: " & ex.Message)
                ' Rethrowing after logging means the Return below is reached only when the
                ' collection is complete.
                Throw ex
            End Try

            Return NewCollection
        End Function
        '------------------------------------------------------------------'
    End Class

End Namespace
