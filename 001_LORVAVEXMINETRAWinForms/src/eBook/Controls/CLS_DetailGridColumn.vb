' Combines a DevExpress grid column with the field metadata described by iField, so a detail grid
' can treat each column and its field definition as one object. Most iField members are
' auto-properties with no logic. Four iField members and Width are stored in private fields
' instead. No property reads or sets another, so every value stays as assigned until a caller
' changes it.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Interfaces
Imports DevExpress.XtraGrid.Columns
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace eBook.Controls

    ''' <summary>
    ''' Column layout and display behaviour come from GridColumn; the iField half is plain storage
    ''' and does not drive that behaviour by itself.
    ''' </summary>
    Public Class CLS_DetailGridColumn
        Inherits GridColumn
        Implements iField

        ''' <summary>
        ''' Backing store for DisplayFormat; it holds only a string, kept apart from any format
        ''' object the grid column applies.
        ''' </summary>
        Private _DisplayFormatString As String
        ''' <summary>
        ''' Backing store for the FieldName declared here; the grid binds through the inherited
        ''' GridColumn.FieldName, which this value does not update.
        ''' </summary>
        Private _DBFieldName As String
        ''' <summary>
        ''' Backing store for the bracketed ReadOnly property below.
        ''' </summary>
        Private _IsReadOnly As Boolean
        Private _LinkToView As Integer
        ''' <summary>
        ''' Backing store for Width; nothing limits or checks the value, so zero or negative widths
        ''' are kept as given.
        ''' </summary>
        Private _MaxWidth As Integer

        ''' <summary>
        ''' The auto-properties from here on start at False, 0, Nothing or the zero Char until set;
        ''' no member validates or constrains what is assigned.
        ''' </summary>
        Public Property AutomaticSpecialFunction As Boolean Implements iField.AutomaticSpecialFunction
        Public Property BaseField As Integer Implements iField.BaseField
        Public Property BindingBookName As String Implements iField.BindingBookName
        Public Property BindingField As String Implements iField.BindingField
        Public Property BindingTable As Integer Implements iField.BindingTable
        Public Property CalculationOrder As Integer Implements iField.CalculationOrder
        Public Property Coord_X As Integer Implements iField.Coord_X
        Public Property Coord_Y As Integer Implements iField.Coord_Y
        Public Property DefaultValue As String Implements iField.DefaultValue
        Public Property Definitive As Boolean Implements iField.Definitive
        Public Property Description As String Implements iField.Description
        ''' <summary>
        ''' The name matches the inherited DisplayFormat, so code typed as this class sees this
        ''' string rather than the grid column's own format settings.
        ''' </summary>
        Public Property DisplayFormat As String Implements iField.DisplayFormat
            Get
                Return _DisplayFormatString
            End Get
            Set(value As String)
                _DisplayFormatString = value
            End Set
        End Property
        Public Property Documentation As String Implements iField.Documentation
        Public Property EnvironmentVariable As CLS_EnvironmentVariables.eVariable Implements iField.EnvironmentVariable
        Public Property FieldName As String Implements iField.FieldName
            Get
                Return _DBFieldName
            End Get
            Set(value As String)
                _DBFieldName = value
            End Set
        End Property
        Public Property FieldType As String Implements iField.FieldType
        Public Property FilterField As String Implements iField.FilterField
        Public Property Formula As String Implements iField.Formula
        Public Property HelpId As Integer Implements iField.HelpId
        Public Property HelpName As String Implements iField.HelpName
        Public Property Hide As Boolean Implements iField.Hide
        Public Property ActualizaChecka As Boolean Implements iField.ActualizaChecka
        Public Property HourType As Boolean Implements iField.HourType
        Public Property Id As Integer Implements iField.Id
        Public Property IsEmail As Boolean Implements iField.IsEmail
        Public Property IsKeyField As Boolean Implements iField.IsKeyField
        Public Property IsMandatory As Boolean Implements iField.IsMandatory
        Public Property IsPassword As Boolean Implements iField.IsPassword
        Public Property IsTotalizable As Boolean Implements iField.IsTotalizable
        Public Property Length As Integer Implements iField.Length
        Public Property Letter As String Implements iField.Letter
        Public Property LinkToBook As Integer Implements iField.LinkToBook
        Public Property UseColor As Boolean Implements iField.UseColor
        Public Property LinkToBookName As String Implements iField.LinkToBookName
        Public Property MultiLine As Boolean Implements iField.MultiLine
        Public Property Multiple As Boolean Implements iField.Multiple
        Public Property PageIndex As Integer Implements iField.PageIndex
        Public Property ParentField As String Implements iField.ParentField
        Public Property PasswordTable As Integer Implements iField.PasswordTable
        ''' <summary>
        ''' Bracketed because ReadOnly is a Visual Basic keyword; the value stays in _IsReadOnly and
        ''' is not copied into the column's editing options.
        ''' </summary>
        Public Property [ReadOnly] As Boolean Implements iField.ReadOnly
            Get
                Return _IsReadOnly
            End Get
            Set(value As Boolean)
                _IsReadOnly = value
            End Set
        End Property
        Public Property SectionType As Char Implements iField.SectionType
        Public Property SpecialFunction As String Implements iField.SpecialFunction
        Public Property SpecialValidation As String Implements iField.SpecialValidation
        Public Property TabIndex As Integer Implements iField.TabIndex
        Public Property TemplateId As Integer Implements iField.TemplateId
        Public Property Unique As Boolean Implements iField.Unique
        Public Property Validation As String Implements iField.Validation
        ''' <summary>
        ''' Returns the Integer kept in _LinkToView, not the grid view that owns this column.
        ''' </summary>
        Public Property View As Integer Implements iField.View
            Get
                Return _LinkToView
            End Get
            Set(value As Integer)
                _LinkToView = value
            End Set
        End Property
        Public Property WebService As String Implements iField.WebService
        ''' <summary>
        ''' Width is not part of iField. Declaring it here hides the inherited GridColumn.Width, so
        ''' code typed as this class reads and writes _MaxWidth, while the grid sizes the column
        ''' from the base width.
        ''' </summary>
        Public Property Width As Integer
            Get
                Return _MaxWidth
            End Get
            Set(value As Integer)
                _MaxWidth = value
            End Set
        End Property
    End Class

End Namespace
