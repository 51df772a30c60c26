' Defines the IND_LLAMADAS book: a name constant exposed by a shared function and an instance
' property, plus a shared builder that returns a new ten-field template on each call. The first
' seven fields match the key and descriptor layout of IND_EMBUDO in names, coordinates, lengths
' and tab stops. The last three describe the call with TEXTO fields rather than counters. This
' template has no NUMERO fields, so every Letter in it is empty.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer

Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Inherits CLS_InternalBook and adds only the book name and the field template.
    ''' </summary>
    Public Class CLS_IND_LLAMADAS
        Inherits CLS_InternalBook
        ''' ---------------------------------------------------------------------------- 
        ''' Class: CLS_IND_LLAMADAS
        ''' ----------------------------------------------------------------------------
        Public Const m_BookName As String = "IND_LLAMADAS"

        ''' <summary>
        ''' Shared form of BookName; both return the same constant.
        ''' </summary>
        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Ten fields added in ascending TabIndex order, 0 to 36 by 4; the tenth field gets 4 × 9 =
        ''' 36.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            ' Starts as Nothing so it is assigned before the Try; it is replaced by a new
            ' collection on the first statement inside it.
            Dim col_fields As CLS_Template_Field_Collection = Nothing
            Try
                col_fields = New CLS_Template_Field_Collection
                Dim field As CLS_Template_Fields

                ' The two CLAVE keys come first and are mandatory, with Length 50 and an empty
                ' Letter.
                field = New CLS_Template_Fields
                With field
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Semana"
                    .FieldName = "ClaveSemana"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                col_fields.Add(field)

                field = New CLS_Template_Fields
                With field
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Clave Anio"
                    .FieldName = "ClaveAnio"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                col_fields.Add(field)

                ' zona and campus are the mandatory TEXTO fields at Length 250.
                field = New CLS_Template_Fields
                With field
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Zona"
                    .FieldName = "zona"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                col_fields.Add(field)

                field = New CLS_Template_Fields
                With field
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Campus"
                    .FieldName = "campus"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                col_fields.Add(field)

                ' Every field from nivel onward is optional.
                field = New CLS_Template_Fields
                With field
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Nivel Educ"
                    .FieldName = "nivel"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 16
                End With
                col_fields.Add(field)

                field = New CLS_Template_Fields
                With field
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Programa"
                    .FieldName = "programa"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 20
                End With
                col_fields.Add(field)

                ' The second column starts at Coord_X 305 with Coord_Y reset to 5; escuela heads
                ' it, followed by the three call fields at Y 25, 45 and 65.
                field = New CLS_Template_Fields
                With field
                    .Coord_X = 305
                    .Coord_Y = 5
                    .Description = "Escuela"
                    .FieldName = "escuela"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 24
                End With
                col_fields.Add(field)

                ' The call fields are TEXTO like the descriptors above but use Length 50 instead
                ' of 250. They carry no Letter, matching the other non-NUMERO fields.
                field = New CLS_Template_Fields
                With field
                    .Coord_X = 305
                    .Coord_Y = 25
                    .Description = "Tipo Llamada"
                    .FieldName = "TipoLlamada"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 28
                End With
                col_fields.Add(field)

                field = New CLS_Template_Fields
                With field
                    .Coord_X = 305
                    .Coord_Y = 45
                    .Description = "Estatus Llamada"
                    .FieldName = "EstatusLlamada"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 32
                End With
                col_fields.Add(field)

                ' Here Description and FieldName differ more than in the other fields ("Estatus
                ' Oficial Llamada" against OficialLlamada), so the two values cannot be swapped
                ' for each other.
                field = New CLS_Template_Fields
                With field
                    .Coord_X = 305
                    .Coord_Y = 65
                    .Description = "Estatus Oficial Llamada"
                    .FieldName = "OficialLlamada"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 36
                End With
                col_fields.Add(field)

            Catch ex As Exception
                ' Logs the message to the console and rethrows, so no partial collection is
                ' returned.
                Console.WriteLine("CLS_IND_LLAMADAS.GetTemplateFieldStruct: " + ex.Message)
                Throw ex
            End Try
            ' Reached only after all ten Add calls succeed.
            Return col_fields
        End Function
    End Class ' END class CLS_IND_LLAMADAS
End Namespace
