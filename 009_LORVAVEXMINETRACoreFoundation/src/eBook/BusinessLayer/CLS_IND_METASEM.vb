' Defines the IND_METASEM book. Its name constant is available through a shared function and an
' instance property. A shared builder returns a new four-field template on every call. The
' template holds two mandatory CLAVE keys, a mandatory campus field and one optional NUMERO field,
' MetaSem, lettered A. All four sit in the first column at Coord_X 5, with Coord_Y rising by 20
' and TabIndex by 4.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer

Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Inherits CLS_InternalBook; its own members are only the name constant, its two accessors and
    ''' the template builder.
    ''' </summary>
    Public Class CLS_IND_METASEM
        Inherits CLS_InternalBook
        ''' ---------------------------------------------------------------------------- 
        ''' Class: CLS_IND_METASEM
        ''' 
        ''' <remarks>
        ''' Registro de MetaSemanal para el indicador de Prospección IND_METASEM
        ''' </remarks>
        ''' ----------------------------------------------------------------------------
        Public Const m_BookName As String = "IND_METASEM"

        ''' <summary>
        ''' Shared accessor returning the same constant as BookName, usable without an instance.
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
        ''' The layout matches IND_EXAMENES: there is no zona field, so campus sits at Coord_Y 45
        ''' with TabIndex 8, and the numeric field at Coord_Y 65 with TabIndex 12.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            ' Set to Nothing so it is assigned on every path to the Return; the Try replaces it
            ' immediately.
            Dim col_fields As CLS_Template_Field_Collection = Nothing
            Try
                col_fields = New CLS_Template_Field_Collection
                Dim field As CLS_Template_Fields

                '		hoja MetaSem
                field = New CLS_Template_Fields
                ' The keys come first and are mandatory; all four fields use SectionType "E" and
                ' Read_Only False.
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

                field = New CLS_Template_Fields
                With field
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Campus"
                    .FieldName = "campus"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                col_fields.Add(field)

                ' MetaSem is the only NUMERO field and so the only one with a Letter; it uses
                ' Length 50 like the keys.
                field = New CLS_Template_Fields
                With field
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Meta semanal"
                    .FieldName = "MetaSem"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                col_fields.Add(field)

            Catch ex As Exception
                ' Console log then rethrow; on failure the caller gets the exception, not a
                ' collection.
                Console.WriteLine("CLS_IND_METASEM.GetTemplateFieldStruct: " + ex.Message)
                Throw ex
            End Try
            ' Reached only after all four Add calls succeed.
            Return col_fields
        End Function

    End Class ' END class CLS_IND_METASEM
End Namespace
