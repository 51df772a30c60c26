' Builds the field layout for the book RH_HorDisp_Sist: seven template field definitions keyed by
' professor and period, followed by a weekday, a date range and a time range. The book name is
' returned by both the shared getBookName function and the instance BookName property, each
' reading the same constant. GetTemplateFieldStruct is shared and keeps no state; every call
' builds a new collection in a fixed order, stacking the fields in one column at X = 5 with Y from
' 5 to 125 in steps of 20 and tab indexes from 0 to 24 in steps of 4. Failures while building are
' logged to the console and rethrown.
Imports System.Data.SqlClient
Imports System.Windows
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
    '-------------------------------------------------------------------------------'
    ' Nombre del Archivo : CLS_RH_HORARIO_DISP.cls
    ' Descripción        : Catálogo de Horario disponible de profesores
    ' Objetivos Generales: Permite administrar el catalogo de Horario disponible de profesores.
    ' Fecha de Creación  : 25 de Enero de 2010
    '-------------------------------------------------------------------------------'

    Public Class CLS_RH_HORARIO_DISP
        Inherits CLS_InternalBook
        '------------------------------------------------------------------'
        Public Const m_BookName As String = "RH_HorDisp_Sist"
        '------------------------------------------------------------------'
        Public Sub New()
            ' Construction is left to CLS_InternalBook; no state is added here beyond the constant
            ' book name.
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Shared counterpart of BookName; both read m_BookName, so the name is available without
        ''' creating an instance.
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
            ' Left as Nothing until all seven fields are in; since the Catch rethrows, a partial
            ' collection is never returned.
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
                    ' Y advances by 20 per field: field n counted from 0 sits at 5 + 20n, so this
                    ' second field is at 25 and the seventh, HoraFinal, at 5 + 20 × 6 = 125.
                    .Coord_Y = 25
                    .Description = "Clave Periodo"
                    .FieldName = "ClavePeriodo"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    ' TabIndex advances by 4 per field, giving 4n for field n; across the seven
                    ' fields the values run 0, 4, 8, 12, 16, 20, 24.
                    .TabIndex = 4
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Dia Semana"
                    .FieldName = "DiaSemana"
                    ' The weekday is a mandatory TEXTO field of length 50, not a CLAVE field like
                    ' the two before it.
                    .FieldType = "TEXTO"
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
                    .Description = "Fecha Inicial"
                    .FieldName = "FechaInicial"
                    .FieldType = "FECHA"
                    ' The date range is optional: FechaInicial and FechaFinal are the only fields
                    ' in this layout with isMandatory set to False.
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Fecha Final"
                    .FieldName = "FechaFinal"
                    .FieldType = "FECHA"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 16
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Hora Inicial"
                    .FieldName = "HoraInicial"
                    ' Times are typed TEXTO rather than FECHA, and both HoraInicial and HoraFinal
                    ' are mandatory even though the dates around them are not.
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 20
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Hora Final"
                    .FieldName = "HoraFinal"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 24
                End With
                TemplateFields.Add(NewField)

                ' Assigned only after the final Add, keeping the result all-or-nothing.
                NewCollection = TemplateFields

            Catch ex As Exception
                Console.WriteLine("CLS_RH_HORARIO_DISP.GetTemplateFieldStruct: " & ex.Message)
                ' Rethrown after logging, so the Return below runs only once all seven fields were
                ' added.
                Throw ex
            End Try

            Return NewCollection
        End Function
        '------------------------------------------------------------------'
    End Class

End Namespace
