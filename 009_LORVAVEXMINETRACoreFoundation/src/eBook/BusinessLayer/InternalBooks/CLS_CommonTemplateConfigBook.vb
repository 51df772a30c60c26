' Describes a fixed internal book whose layout has four mandatory, read-only fields in section
' "E": TemplateId, ListOrder, Prompt and HelpId. Name, description and version are constants
' returned through the IInternalBook properties. GetTemplateFieldStruct builds new field objects
' on every call, so one caller changing its collection does not affect what another caller
' receives.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_CommonTemplateConfigBook
    Inherits CLS_InternalBook
    Implements IInternalBook

    Private Const m_BookName As String = "ConfigImportExcel"
    Private Const m_BookDescription As String = "Configuracion de Importación de Excel"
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
    ''' Lays the fields out in one column at X = 5. Each field steps Y by 20 and tab index by 4,
    ''' starting from 5 and 0, so the fourth field, HelpId, sits at Y = 65 with tab index 12. Any
    ''' exception is written to the console and rethrown.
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
                .Description = "Plantilla"
                .FieldName = "TemplateId"
                .FieldType = "TEXTO"
                .isMandatory = True
                ' Every field in this layout declares a length of 50, including the numeric
                ' ListOrder.
                .Length = 50
                .Letter = ""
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
                .Description = "Order"
                ' ListOrder is the only numeric field here and the only one given letter "A"; the
                ' three text fields leave Letter empty.
                .FieldName = "ListOrder"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "A"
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
                .Description = "Prompt"
                .FieldName = "Prompt"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 50
                .Letter = ""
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
                .Description = "Ayuda"
                .FieldName = "HelpId"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 12
            End With
            fields.Add(Field)

            Return fields

        Catch ex As Exception
            Console.WriteLine("CLS_CommonTemplateConfigBook.GetTemplateFieldStruct: " & ex.Message)
            Throw ex
        End Try

    End Function
End Class
End Namespace
