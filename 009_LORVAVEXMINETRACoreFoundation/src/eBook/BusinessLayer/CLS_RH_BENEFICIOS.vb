' Defines the field template for the book named "RH_Beneficios_Sist", which getBookName and
' BookName both return. GetTemplateFieldStruct builds a new ten-field collection on each call.
' Only the two leading CLAVE keys are mandatory. The rest are two lettered NUMERO fields, two
' FECHA dates and four TEXTO fields. Every field sits in one column at Coord_X 5, and any error is
' logged to the console and rethrown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
Public Class CLS_RH_BENEFICIOS
    Inherits CLS_InternalBook

    ''' <summary>
    ''' This string, not the class name, is the name returned by both accessors.
    ''' </summary>
    Public Const m_BookName As String = "RH_Beneficios_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' The collection is rebuilt on each call, so a caller can change the result without affecting
    ''' what later calls return.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Try
            Dim fld_col As New CLS_Template_Field_Collection
            Dim fld As New CLS_Template_Fields
            ' Fields stack at Coord_X 5 with Coord_Y rising by 20 and TabIndex by 4. The tenth
            ' field therefore lands at Coord_Y 5 + 9 × 20 = 185 with TabIndex 9 × 4 = 36.
            With fld
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Profesor"
                .FieldName = "ClaveProfesor"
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
            With fld
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Clave Tipo Beneficio"
                .FieldName = "ClaveTipoBen"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 4

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            ' PorcentajeBeca takes Letter A, and PagoExtra further down takes B. These two NUMERO
            ' fields are the only ones with a Letter.
            With fld
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Porcentaje Beca"
                .FieldName = "PorcentajeBeca"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 8

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            ' ProgramaBeca, OtorgadaPor and Beneficiario are optional TEXTO fields limited to
            ' Length 50.
            With fld
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Programa Beca"
                .FieldName = "ProgramaBeca"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 12

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Beca Otorgada por"
                .FieldName = "OtorgadaPor"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 16

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            ' FechaInicioBeca and FechaFinBeca are both optional FECHA fields.
            With fld
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Fecha Inicio Beca"
                .FieldName = "FechaInicioBeca"
                .FieldType = "FECHA"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 20

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Fecha Fin Beca"
                .FieldName = "FechaFinBeca"
                .FieldType = "FECHA"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 24

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Porcentaje Pago Extra"
                .FieldName = "PagoExtra"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "B"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 28

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Beneficiario Beca"
                .FieldName = "Beneficiario"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 32

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            ' Comentario is the only field in this template with Length 250; every other field
            ' here uses 50.
            With fld
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "Comentario"
                .FieldName = "Comentario"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 36

            End With
            fld_col.Add(fld)

            ' The return sits inside the Try, so it is reached only when all ten Adds succeed.
            Return fld_col

        Catch ex As Exception
            ' The message is prefixed with the class and method name, then rethrown so the failure
            ' still reaches the caller.
            Console.WriteLine("CLS_RH_BENEFICIOS.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
