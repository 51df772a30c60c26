' The contract for one template field as the designer sees it, with properties for storage,
' display position, validation, formulas, helps and links. It declares properties only and no
' defaults, so every starting value comes from the implementing class.
Namespace eBook.Interfaces
    ''' <summary>
    ''' A field of a book template as the designer edits it. CLS_TemplateFieldInfo holds one;
    ''' the designer's field controls and grid columns show one.
    ''' </summary>
    Public Interface iField
        Property Id() As Integer
        Property Description() As String
        ''' <summary>
        ''' A Char, not a String, so a section is identified by a single character.
        ''' </summary>
        Property SectionType() As Char
        Property IsMandatory() As Boolean
        ''' <summary>
        ''' HelpId and HelpName are separate properties, and nothing in the interface keeps them in
        ''' step; BindingTable with BindingBookName and LinkToBook with LinkToBookName are the same.
        ''' </summary>
        Property HelpId() As Integer
        Property HelpName() As String
        Property ParentField() As String
        Property FilterField() As String
        Property BindingTable() As Integer
        Property BindingBookName() As String
        Property BindingField() As String
        Property IsKeyField() As Boolean
        Property TemplateId() As Integer
        Property FieldType() As String
        Property Hide() As Boolean
        Property ActualizaChecka() As Boolean
        Property IsPassword() As Boolean
        Property PasswordTable() As Integer
        Property Length() As Integer
        Property Validation() As String
        Property TabIndex() As Integer
        Property BaseField() As Integer
        Property WebService() As String
        Property Unique() As Boolean
        Property Multiple() As Boolean
        ''' <summary>
        ''' Formula comes with CalculationOrder, which is a plain Integer the interface does not
        ''' constrain.
        ''' </summary>
        Property Formula() As String
        Property Letter() As String
        Property CalculationOrder() As Integer
        Property [ReadOnly]() As Boolean
        Property Definitive() As Boolean
        Property FieldName() As String
        Property Documentation() As String
        Property SpecialValidation() As String
        Property SpecialFunction() As String
        Property AutomaticSpecialFunction() As Boolean
        Property LinkToBook() As Integer
        Property UseColor() As Boolean
        Property LinkToBookName() As String
        Property View() As Integer
        Property DefaultValue() As String
        Property HourType() As Boolean
        ''' <summary>
        ''' PageIndex, Coord_X and Coord_Y together place the field, as whole numbers.
        ''' </summary>
        Property PageIndex() As Integer
        Property Coord_X() As Integer
        Property Coord_Y() As Integer
        Property IsTotalizable() As Boolean
        Property MultiLine() As Boolean
        Property IsEmail() As Boolean
        ''' <summary>
        ''' Typed by an enum from the Common library, not by a string.
        ''' </summary>
        Property EnvironmentVariable() As Common.EntityObjects.CLS_EnvironmentVariables.eVariable
        Property DisplayFormat() As String
    End Interface
End Namespace
