' Defines the field template for the book named "RH_Periodos_Sist", which is exposed through
' getBookName and BookName. GetTemplateFieldStruct builds a new collection on each call. It holds
' a mandatory CLAVE key, two optional TEXTO fields and two mandatory FECHA dates, all in one
' column at Coord_X 5. Errors are logged to the console and rethrown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer
Public Class CLS_RH_CAT_PERIODOS
    Inherits CLS_InternalBook

    Public Const m_BookName As String = "RH_Periodos_Sist"

    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Each call rebuilds the collection from scratch, so changes a caller makes to one result do
    ''' not carry into the next.
    ''' </summary>
    Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Try
            Dim fld_col As New CLS_Template_Field_Collection
            Dim fld As New CLS_Template_Fields
            ' Coord_Y rises by 20 (5, 25, 45, 65, 85) and TabIndex by 4 (0, 4, 8, 12, 16) in the
            ' order the fields are added.
            With fld
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave Periodo"
                .FieldName = "ClavePeriodo"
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
                .Description = "Nombre Corto"
                .FieldName = "NombreCorto"
                .FieldType = "TEXTO"
                .isMandatory = False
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
                .Description = "Descripcion"
                .FieldName = "Descripcion"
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
            ' FechaInicial and FechaFinal are both mandatory, unlike the optional text fields
            ' before them. In this template both dates use Length 250.
            With fld
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Fecha Inicial"
                .FieldName = "FechaInicial"
                .FieldType = "FECHA"
                .isMandatory = True
                .Length = 250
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
                .isMandatory = True
                .Length = 250
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 16

            End With
            fld_col.Add(fld)


            ' The return sits inside the Try, so a failure in any Add reaches the Catch instead of
            ' returning a collection.
            Return fld_col

        Catch ex As Exception
            ' The message is prefixed with the class and method name before the exception is
            ' rethrown to the caller.
            Console.WriteLine("CLS_RH_CAT_PERIODOS.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
