' Builds the field layout for the book named by the constant RH_HistAcad_Sist: four template field
' definitions, keyed by professor, campus, start date and level. The book name is read from that
' one constant by both the shared getBookName function and the instance BookName property, so it
' is available with or without an instance. GetTemplateFieldStruct is shared and keeps no state;
' each call creates a new collection in a fixed order, with all four fields mandatory, placed in
' one column at Y = 5, 25, 45, 65 with tab indexes 0, 4, 8, 12. Any exception while building is
' written to the console and rethrown.
Imports System.Data.SqlClient
Imports System.Windows
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
    '-------------------------------------------------------------------------------'
    ' Nombre del Archivo : CLS_RH_HIST_ACADEMICO.cls
    ' Descripción        : Catálogo de Historial Académico de profesores
    ' Objetivos Generales: Permite administrar el catalogo de Historial Académico de profesores.
    ' Fecha de Creación  : 7 de Abril de 2010
    '-------------------------------------------------------------------------------'

    Public Class CLS_RH_HIST_ACADEMICO
        Inherits CLS_InternalBook
        '------------------------------------------------------------------'
        Public Const m_BookName As String = "RH_HistAcad_Sist"
        '------------------------------------------------------------------'
        Public Sub New()
            ' Construction is handed entirely to CLS_InternalBook; the class adds no instance
            ' state beyond the constant book name.
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Shared counterpart of the BookName property; both return m_BookName, so the two can
        ''' never disagree.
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
            ' Stays Nothing until the last field has been added; because the Catch rethrows, a
            ' caller never receives a half-built collection.
            Dim NewCollection As CLS_Template_Field_Collection = Nothing
            Try
                Dim TemplateFields As New CLS_Template_Field_Collection()
                Dim NewField As New CLS_Template_Fields()

                ' Definición de Campos Clave y llave compuesta
                With NewField
                    ' Every field in this layout shares X = 5; only Y and TabIndex change from one
                    ' field to the next.
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Profesor"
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
                    ' Y grows by 20 and TabIndex by 4 per field, so field n (counting from 0) sits
                    ' at Y = 5 + 20n with TabIndex 4n; this second field gets Y = 25 and TabIndex
                    ' 4.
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
                    .Coord_Y = 45
                    .Description = "Fecha Inicio"
                    .FieldName = "FechaInicio"
                    ' FechaInicio is typed FECHA rather than CLAVE but is still mandatory, so
                    ' every one of the four fields must be filled.
                    .FieldType = "FECHA"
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
                    .Description = "Clave Nivel"
                    .FieldName = "ClaveNivel"
                    .FieldType = "CLAVE"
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
                Console.WriteLine("CLS_RH_HIST_ACADEMICO.GetTemplateFieldStruct: " & ex.Message)
                ' Rethrowing after logging means the Return below is reached only when all four
                ' fields were added.
                Throw ex
            End Try

            Return NewCollection
        End Function
        '------------------------------------------------------------------'
    End Class

End Namespace
