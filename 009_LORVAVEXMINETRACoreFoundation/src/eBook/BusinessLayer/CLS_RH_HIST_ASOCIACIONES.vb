' Defines the field template for the book named "RH_Asociaciones_Sist", which getBookName and
' BookName both return. GetTemplateFieldStruct builds a new seven-field collection on each call.
' The collection holds a mandatory CLAVE key, a mandatory TEXTO name, an optional level, two
' optional FECHA dates and two optional TEXTO fields. No field has a Letter. Every field sits in
' one column at Coord_X 5, and errors are logged and rethrown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
Public Class CLS_RH_HIST_ASOCIACIONES
    Inherits CLS_InternalBook

    ''' <summary>
    ''' This string, not the class name, is what both accessors return to callers.
    ''' </summary>
    Public Const m_BookName As String = "RH_Asociaciones_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' The collection is rebuilt on every call, so callers never share an instance between calls.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Try
            Dim fld_col As New CLS_Template_Field_Collection
            Dim fld As New CLS_Template_Fields
            ' Fields advance 20 units on Coord_Y and 4 on TabIndex. The seventh field lands at
            ' Coord_Y 5 + 6 × 20 = 125 with TabIndex 6 × 4 = 24.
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
            ' NombreAsoc is the only TEXTO field marked mandatory in this template; together with
            ' ClaveProfesor it makes two required fields.
            With fld
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre Asociacion"
                .FieldName = "NombreAsoc"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 250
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
                .Description = "Nivel"
                .FieldName = "Nivel"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 8

            End With
            fld_col.Add(fld)

            fld = New CLS_Template_Fields
            ' FechaInicio and FechaFinal are optional FECHA fields of Length 50.
            With fld
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Fecha Inicio"
                .FieldName = "FechaInicio"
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
            ' Constancia allows Length 50, while ConstanciaDig below allows 250. Both are optional
            ' TEXTO fields.
            With fld
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Constancia S/N"
                .FieldName = "Constancia"
                .FieldType = "TEXTO"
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
                .Description = "Constancia Dig"
                .FieldName = "ConstanciaDig"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 24

            End With
            fld_col.Add(fld)

            ' This point is reached only after all seven Adds succeed; any failure goes through
            ' the Catch instead.
            Return fld_col

        Catch ex As Exception
            ' The message is prefixed with the class and method name, then rethrown so the failure
            ' still reaches the caller.
            Console.WriteLine("CLS_RH_HIST_ASOCIACIONES.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
