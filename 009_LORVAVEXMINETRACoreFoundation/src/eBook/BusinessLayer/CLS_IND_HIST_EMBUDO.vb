' Supplies the IND_HIST_EMBUDO book definition. The name constant is available through a shared
' function and an instance property. A shared builder creates an 11-field template. The first
' seven fields (two CLAVE keys and five TEXTO descriptors) repeat the IND_EMBUDO layout: same
' names, positions, lengths, mandatory flags and tab stops. The last four are NUMERO counters
' lettered A to D in the second column. Each call allocates a new collection and new field
' objects, so nothing is shared between calls.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer

Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Inherits CLS_InternalBook and contributes only its name and its field template.
    ''' </summary>
    Public Class CLS_IND_HIST_EMBUDO
        Inherits CLS_InternalBook
        ''' ---------------------------------------------------------------------------- 
        ''' Class: CLS_IND_HIST_EMBUDO
        ''' ----------------------------------------------------------------------------
        Public Const m_BookName As String = "IND_HIST_EMBUDO"

        ''' <summary>
        ''' Returns the same constant as BookName, for callers without an instance.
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
        ''' Fields are added in ascending TabIndex order from 0 to 40 in steps of 4; eleven entries
        ''' end at 4 × 10 = 40.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            ' Assigned Nothing up front so the Return below compiles on every path; on success it
            ' always holds the built collection.
            Dim col_fields As CLS_Template_Field_Collection = Nothing
            Try
                col_fields = New CLS_Template_Field_Collection
                Dim field As CLS_Template_Fields

                ' The two CLAVE keys and the zona and campus descriptors are the mandatory fields;
                ' every field from nivel onward is optional.
                field = New CLS_Template_Fields
                With field
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave Semana"
                    .FieldName = "ClaveSemana"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    ' Length is 50 for keys and counters and 250 for TEXTO descriptors;
                    ' SectionType is "E" throughout.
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

                ' The second column starts at Coord_X 305 with Y reset to 5. It holds escuela
                ' followed by the four counters at Y 25, 45, 65 and 85.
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

                ' Counters take Letters A to D in tab order, while the keys and descriptors keep
                ' an empty Letter. Extending the pattern would give the next counter Letter E,
                ' TabIndex 44 and Coord_Y 105.
                field = New CLS_Template_Fields
                With field
                    .Coord_X = 305
                    .Coord_Y = 25
                    .Description = "Base de Datos"
                    .FieldName = "BaseDeDatos"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 28
                End With
                col_fields.Add(field)

                field = New CLS_Template_Fields
                With field
                    .Coord_X = 305
                    .Coord_Y = 45
                    .Description = "Admitidos"
                    .FieldName = "Admitidos"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 32
                End With
                col_fields.Add(field)

                field = New CLS_Template_Fields
                With field
                    .Coord_X = 305
                    .Coord_Y = 65
                    .Description = "Preinscritos"
                    .FieldName = "Preinscritos"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 36
                End With
                col_fields.Add(field)

                ' Total is an ordinary editable NUMERO field (Read_Only False); nothing in this
                ' builder derives it from the other three counters.
                field = New CLS_Template_Fields
                With field
                    .Coord_X = 305
                    .Coord_Y = 85
                    .Description = "Total"
                    .FieldName = "Total"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "D"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 40
                End With
                col_fields.Add(field)
            Catch ex As Exception
                ' Console log then rethrow, so a failure reaches the caller instead of a partial
                ' collection.
                Console.WriteLine("CLS_IND_HIST_EMBUDO.GetTemplateFieldStruct: " + ex.Message)
                Throw ex
            End Try
            ' Reached only after all eleven Add calls succeed.
            Return col_fields
        End Function
    End Class
End Namespace
