' Defines the field template for the book whose name is the constant "RH_Apoyo_Sist". That value
' differs from the class name, and both getBookName and BookName return it. GetTemplateFieldStruct
' builds a new single-column collection of six fields on each call. The fields are three mandatory
' CLAVE keys, two optional FECHA dates and one optional NUMERO. Errors are logged to the console
' and rethrown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
Public Class CLS_RH_APOYO_CAMPUS
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Callers that look the book up by name must use this string, not the class name.
    ''' </summary>
    Public Const m_BookName As String = "RH_Apoyo_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Every call returns a freshly built collection, and nothing is cached between calls.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Try
            Dim fld_col As New CLS_Template_Field_Collection
            Dim fld As New CLS_Template_Fields
            ' All fields share Coord_X 5 and advance 20 units on Coord_Y (5, 25, 45, 65, 85, 105),
            ' with TabIndex advancing by 4 (0 to 20). A new field appended at the end would follow
            ' as Coord_Y 125, TabIndex 24.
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
                .Description = "Clave Campus"
                .FieldName = "ClaveCampus"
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
            With fld
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Clave Tipo Apoyo"
                .FieldName = "ClaveTipoApoyo"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 8

            End With
            fld_col.Add(fld)

            ' The two FECHA fields are the first optional ones; only the three CLAVE fields before
            ' them are mandatory.
            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Fecha Inicial"
                .FieldName = "FechaInicial"
                .FieldType = "FECHA"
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
                .Description = "Fecha Final"
                .FieldName = "FechaFinal"
                .FieldType = "FECHA"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 16

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Nivel Desempeno"
                .FieldName = "NivelDesempeno"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                ' This is the only NUMERO field and the only one given a Letter; all other fields
                ' leave Letter empty.
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 20

            End With
            fld_col.Add(fld)


            ' The return sits inside the Try, so a failure in any Add skips it and goes through
            ' the Catch instead.
            Return fld_col

        Catch ex As Exception
            ' The message is prefixed with the class and method name, then rethrown so callers
            ' still see the error.
            Console.WriteLine("CLS_RH_APOYO_CAMPUS.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
