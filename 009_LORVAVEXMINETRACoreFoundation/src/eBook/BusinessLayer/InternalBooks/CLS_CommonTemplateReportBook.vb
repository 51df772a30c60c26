' Describes a fixed internal book whose layout has nine mandatory, read-only fields in section
' "E". GetTemplateFieldStruct builds them in this order: IdReport, IdBook, Prompt1 to Prompt5 and
' Anterior, all numeric with letters A through H, followed by a text field Prompt with no letter.
' Name, description and version are constants exposed through IInternalBook. Each call to
' GetTemplateFieldStruct returns a newly built collection, so callers may change it freely.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_CommonTemplateReportBook
    Inherits CLS_InternalBook
    Implements IInternalBook

    Private Const m_BookName As String = "Sist_Config_Varbooks"
    Private Const m_BookDescription As String = "Configuracion Plantillas comunes"
    Private Const m_Version As String = "3.6.5.3"

    ''' <summary>
    ''' Public constant True; FixedHeaderTable returns the same value as a literal.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

    ''' <summary>
    ''' Runs only the base CLS_InternalBook constructor; this class adds no instance state.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return m_BookName
        End Get
    End Property

    Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property

    Public ReadOnly Property Version() As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Places every field in one column at X = 5. Starting from 5 and 0, each field steps Y by 20
    ''' and tab index by 4, so the ninth field, Prompt, lands at Y = 5 + 8 × 20 = 165 with tab index
    ''' 8 × 4 = 32. Any exception is written to the console and rethrown.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim fields As CLS_Template_Field_Collection = Nothing
        Dim Field As CLS_Template_Fields

        Try
            fields = New CLS_Template_Field_Collection
            Field = New CLS_Template_Fields

            'Valores fijos para los campos del libro tipo
            With Field
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Id Reporte"
                .FieldName = "IdReport"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                ' Letters run A to H across the eight numeric fields in the order they are added;
                ' the trailing text field Prompt gets an empty letter instead.
                .Letter = "A"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 0
            End With
            fields.Add(Field)

            Field = New CLS_Template_Fields

            'Valores fijos para los campos del libro tipo
            With Field
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Id Book"
                .FieldName = "IdBook"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "B"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 4
            End With
            fields.Add(Field)

            Field = New CLS_Template_Fields

            'Valores fijos para los campos del libro tipo
            With Field
                .Coord_X = 5
                .Coord_Y = 45
                ' Prompt1 through Prompt5 differ only in name, description, letter, Y and tab
                ' index. Inserting a field between them means shifting the Y, tab index and letter
                ' of every later field to keep the steps of 20, 4 and one letter.
                .Description = "Prompt 1"
                .FieldName = "Prompt1"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "C"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 8
            End With
            fields.Add(Field)

            Field = New CLS_Template_Fields

            'Valores fijos para los campos del libro tipo
            With Field
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Prompt 2"
                .FieldName = "Prompt2"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "D"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 12
            End With
            fields.Add(Field)

            Field = New CLS_Template_Fields

            'Valores fijos para los campos del libro tipo
            With Field
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Prompt 3"
                .FieldName = "Prompt3"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "E"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 16
            End With
            fields.Add(Field)

            Field = New CLS_Template_Fields

            'Valores fijos para los campos del libro tipo
            With Field
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Prompt 4"
                .FieldName = "Prompt4"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "F"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 20
            End With
            fields.Add(Field)

            Field = New CLS_Template_Fields

            'Valores fijos para los campos del libro tipo
            With Field
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Prompt 5"
                .FieldName = "Prompt5"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "G"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 24
            End With
            fields.Add(Field)

            Field = New CLS_Template_Fields

            'Valores fijos para los campos del libro tipo
            With Field
                .Coord_X = 5
                .Coord_Y = 145
                ' Anterior continues the numeric run as the eighth field, at Y = 145 with tab
                ' index 28 and letter H.
                .Description = "Anterior"
                .FieldName = "Anterior"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "H"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 28
            End With
            fields.Add(Field)

            Field = New CLS_Template_Fields

            'Valores fijos para los campos del libro tipo
            With Field
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Prompt"
                .FieldName = "Prompt"
                ' Prompt is the only text field in this book and the only one without a letter;
                ' like the numeric fields, it declares a length of 50.
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 32
            End With
            fields.Add(Field)

            Return fields

        Catch ex As Exception
            ' The message carries the class name, so the console shows which book's layout failed
            ' before the exception propagates to the caller.
            Console.WriteLine("CLS_CommonTemplateReportBook.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try

    End Function
End Class
End Namespace
