' Builds the field layout for the book RH_ProfDom_Sist: exactly two mandatory key fields,
' ClaveProfesor and ClaveDomicilio. The book name comes from one constant, read by both the shared
' getBookName function and the instance BookName property. The shared GetTemplateFieldStruct
' creates a fresh collection on each call, placing the keys at X = 5, Y = 5 and 25, with tab
' indexes 0 and 4; errors are logged and rethrown.
Imports System.Data.SqlClient
Imports System.Windows
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
    '-------------------------------------------------------------------------------'
    ' Nombre del Archivo : CLS_RH_Prof_Domicilio.cls
    ' Descripción        : Catálogo de Domicilio de Profesor
    ' Objetivos Generales: Permite administrar el catalogo de Domicilio de Profesor.
    ' Fecha de Creación  : 31 de Julio de 2006
    '-------------------------------------------------------------------------------'

    Public Class CLS_RH_PROF_DOMICILIO
        Inherits CLS_InternalBook
        '------------------------------------------------------------------'
        Public Const m_BookName As String = "RH_ProfDom_Sist"
        '------------------------------------------------------------------'
        Public Sub New()
            ' Construction is handed to CLS_InternalBook; this class adds only the constant book
            ' name.
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Shared counterpart of BookName; both return m_BookName, so the name is available without
        ''' an instance.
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
            ' Left as Nothing until both keys are added; with the rethrow below, no partial
            ' collection is returned.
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
                    ' Same layout as CLS_RH_INST_DOMICILIO with ClaveProfesor in place of
                    ' ClaveInst: the second key sits 20 lower at Y = 25 and takes TabIndex 4.
                    .Coord_Y = 25
                    .Description = "Clave Domicilio"
                    .FieldName = "ClaveDomicilio"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                TemplateFields.Add(NewField)

                NewCollection = TemplateFields

            Catch ex As Exception
                Console.WriteLine("CLS_RH_Prof_Domicilio.GetTemplateFieldStruct: " & ex.Message)
                ' Rethrown after logging, so the Return below runs only on success.
                Throw ex
            End Try

            Return NewCollection
        End Function
        '------------------------------------------------------------------'

    End Class

End Namespace
