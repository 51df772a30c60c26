' Holds the design settings of one template field and exposes them through the iField interface:
' identity, section, binding to another table or book, validation, screen position, formula and
' special-function details. Most members are plain auto-properties; the string ones with a backing
' field start as an empty string instead of Nothing. FieldType is normalised to trimmed upper
' case. Two instances count as equal when their FieldName matches, ignoring case.
Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects


Namespace eBook.EntityObjects

    ''' <summary>
    '''   Definición de los campos utilizados para el diseño.
    ''' </summary>
    Public Class CLS_TemplateFieldInfo
        Implements System.IEquatable(Of CLS_TemplateFieldInfo)
        Implements Interfaces.iField

        Public Property Id() As Integer Implements Interfaces.iField.Id
        ''' <summary>
        ''' Because the backing field starts as "", this returns an empty string until it is set,
        ''' while auto-implemented strings such as HelpName start as Nothing.
        ''' </summary>
        Public Property Description() As String Implements Interfaces.iField.Description
            Get
                Return m_description
            End Get
            Set(ByVal value As String)
                m_description = value
            End Set
        End Property
        Private m_description As String = ""

        Public Property SectionType() As Char Implements Interfaces.iField.SectionType
        Public Property IsMandatory() As Boolean Implements Interfaces.iField.IsMandatory
        Public Property HelpId() As Integer Implements Interfaces.iField.HelpId
        Public Property HelpName() As String Implements Interfaces.iField.HelpName
        ''' <summary>
        ''' ParentField, FilterField and BindingField all start as "", so callers can test them with
        ''' length or equality checks before any value is assigned.
        ''' </summary>
        Public Property ParentField() As String Implements Interfaces.iField.ParentField
            Get
                Return m_ParentField
            End Get
            Set(ByVal value As String)
                m_ParentField = value
            End Set
        End Property
        Private m_ParentField As String = ""
        Public Property FilterField() As String Implements Interfaces.iField.FilterField
            Get
                Return m_FilterField
            End Get
            Set(ByVal value As String)
                m_FilterField = value
            End Set
        End Property
        Private m_FilterField As String = ""
        Public Property BindingTable() As Integer Implements Interfaces.iField.BindingTable
        Public Property BindingBookName() As String Implements Interfaces.iField.BindingBookName
        Public Property BindingField() As String Implements Interfaces.iField.BindingField
            Get
                Return m_BindingField
            End Get
            Set(ByVal value As String)
                m_BindingField = value
            End Set
        End Property
        Private m_BindingField As String = ""

        Public Property IsKeyField() As Boolean Implements Interfaces.iField.IsKeyField
        Public Property TemplateId() As Integer Implements Interfaces.iField.TemplateId
        ''' <summary>
        ''' The setter trims and upper-cases the value, so " text " is stored as "TEXT". The value
        ''' must not be Nothing, because Trim is called on it.
        ''' </summary>
        Public Property FieldType() As String Implements Interfaces.iField.FieldType
            Get
                ' Normalising again on read keeps the result in upper case even though the field
                ' is only written here or by its initializer.
                Return m_FieldType.Trim().ToUpper()
            End Get
            Set(ByVal value As String)
                m_FieldType = value.Trim().ToUpper()
            End Set
        End Property
        Private m_FieldType As String = ""

        Public Property Hide() As Boolean Implements Interfaces.iField.Hide
        Public Property ActualizaChecka() As Boolean Implements Interfaces.iField.ActualizaChecka
        Public Property IsPassword() As Boolean Implements Interfaces.iField.IsPassword
        Public Property PasswordTable() As Integer Implements Interfaces.iField.PasswordTable
        ''' <summary>
        ''' The Integer value is narrowed into an Int16 field, so any value outside -32768..32767
        ''' raises an OverflowException on assignment.
        ''' </summary>
        Public Property Length() As Integer Implements Interfaces.iField.Length
            Get
                Return m_Length
            End Get
            Set(ByVal value As Integer)
                m_Length = value
            End Set
        End Property
        ''' <summary>
        ''' A field that never had Length assigned reports 50.
        ''' </summary>
        Private m_Length As Int16 = 50
        Public Property Validation() As String Implements Interfaces.iField.Validation
            Get
                Return m_Validation
            End Get
            Set(ByVal value As String)
                m_Validation = value
            End Set
        End Property
        Private m_Validation As String = ""
        Public Property TabIndex() As Integer Implements Interfaces.iField.TabIndex
        Public Property BaseField() As Integer Implements Interfaces.iField.BaseField
        Public Property WebService() As String Implements Interfaces.iField.WebService
            Get
                Return m_WebService
            End Get
            Set(ByVal value As String)
                m_WebService = value
            End Set
        End Property
        Private m_WebService As String = ""
        Public Property Unique() As Boolean Implements Interfaces.iField.Unique
        Public Property Multiple() As Boolean Implements Interfaces.iField.Multiple
        Public Property Formula() As String Implements Interfaces.iField.Formula
            Get
                Return m_Formula
            End Get
            Set(ByVal value As String)
                m_Formula = value
            End Set
        End Property
        Private m_Formula As String = ""
        Public Property Letter() As String Implements Interfaces.iField.Letter
            Get
                Return m_Letter
            End Get
            Set(ByVal value As String)
                m_Letter = value
            End Set
        End Property
        Private m_Letter As String = ""
        Public Property CalculationOrder() As Integer Implements Interfaces.iField.CalculationOrder
        ''' <summary>
        ''' The brackets are needed because ReadOnly is a Visual Basic keyword. The property is
        ''' still an ordinary read/write Boolean.
        ''' </summary>
        Public Property [ReadOnly]() As Boolean Implements Interfaces.iField.ReadOnly
        Public Property Definitive() As Boolean Implements Interfaces.iField.Definitive
        Public Property FieldName() As String Implements Interfaces.iField.FieldName
            Get
                Return m_FieldName
            End Get
            Set(ByVal value As String)
                m_FieldName = value
            End Set
        End Property
        Private m_FieldName As String = ""

        Public Property Documentation() As String Implements Interfaces.iField.Documentation
            Get
                Return m_Documentation
            End Get
            Set(ByVal value As String)
                m_Documentation = value
            End Set
        End Property
        Private m_Documentation As String = ""

        Public Property SpecialValidation() As String Implements Interfaces.iField.SpecialValidation
            Get
                Return m_SpecialValidation
            End Get
            Set(ByVal value As String)
                m_SpecialValidation = value
            End Set
        End Property
        Private m_SpecialValidation As String = ""

        Public Property SpecialFunction() As String Implements Interfaces.iField.SpecialFunction
            Get
                Return m_SpecialFunction
            End Get
            Set(ByVal value As String)
                m_SpecialFunction = value
            End Set
        End Property
        Private m_SpecialFunction As String = ""

        Public Property AutomaticSpecialFunction() As Boolean Implements Interfaces.iField.AutomaticSpecialFunction

        Public Property LinkToBook() As Integer Implements Interfaces.iField.LinkToBook
        Public Property UseColor() As Boolean Implements Interfaces.iField.UseColor
        Public Property LinkToBookName() As String Implements Interfaces.iField.LinkToBookName

        Public Property View() As Integer Implements Interfaces.iField.View
        Public Property DefaultValue() As String Implements Interfaces.iField.DefaultValue
            Get
                Return m_DefaultValue
            End Get
            Set(ByVal value As String)
                m_DefaultValue = value
            End Set
        End Property
        Private m_DefaultValue As String = ""

        Public Property HourType() As Boolean Implements Interfaces.iField.HourType
        Public Property PageIndex() As Integer Implements Interfaces.iField.PageIndex
        Public Property Coord_X() As Integer Implements Interfaces.iField.Coord_X
        Public Property Coord_Y() As Integer Implements Interfaces.iField.Coord_Y
        ''' <summary>
        ''' Unlike most properties here, Width is not part of iField. CShort narrows the value, so
        ''' setting 40000 throws an OverflowException. The default is 112.
        ''' </summary>
        Public Property Width() As Integer
            Get
                Return m_Width
            End Get
            Set(ByVal value As Integer)
                m_Width = CShort(value)
            End Set
        End Property
        Private m_Width As Int16 = 112

        Public Property IsTotalizable() As Boolean Implements Interfaces.iField.IsTotalizable

        Public Property MultiLine() As Boolean Implements Interfaces.iField.MultiLine
        Public Property IsEmail() As Boolean Implements Interfaces.iField.IsEmail
        ''' <summary>
        ''' Holds a member of the CLS_EnvironmentVariables.eVariable enumeration. Being a value
        ''' type, it defaults to that enum's zero value.
        ''' </summary>
        Public Property EnvironmentVariable() As CLS_EnvironmentVariables.eVariable Implements Interfaces.iField.EnvironmentVariable
        Public Property DisplayFormat() As String Implements Interfaces.iField.DisplayFormat
            Get
                Return m_DisplayFormat
            End Get
            Set(ByVal value As String)
                m_DisplayFormat = value
            End Set
        End Property
        Private m_DisplayFormat As String = ""

        ''' <summary>
        ''' FunctionInParameters and FunctionOutParameters are not part of iField. They are
        ''' initialised to "" directly on the auto-property.
        ''' </summary>
        Public Property FunctionInParameters() As String = ""
        Public Property FunctionOutParameters() As String = ""

        ''' <summary>
        ''' Implements IEquatable, so generic lookups that use EqualityComparer.Default, such as
        ''' List(Of T).Contains or IndexOf, match fields by name through this method.
        ''' </summary>
        Public Overloads Function Equals(ByVal other As CLS_TemplateFieldInfo) As Boolean Implements IEquatable(Of CLS_TemplateFieldInfo).Equals
            ' Is compares string references. The same string instance, or Nothing on both sides,
            ' returns True here without a text comparison.
            If (other IsNot Nothing AndAlso Me.FieldName Is other.FieldName) Then Return True
            If (Me Is Nothing OrElse other Is Nothing) Then Return False
            ' The ignore-case flag makes "Total" and "TOTAL" equal under the current culture. If
            ' exactly one name is Nothing, String.Compare does not return 0, so the result is
            ' False.
            If (String.Compare(Me.FieldName, other.FieldName, True) = 0) Then Return True
            Return False
        End Function
    End Class
End Namespace
