Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects


Namespace eBook.EntityObjects

    ''' <summary>
    '''   Definición de los campos utilizados para el diseño.
    ''' </summary>
    Public Class CLS_TemplateFieldInfo
        Implements System.IEquatable(Of CLS_TemplateFieldInfo)
        Implements Interfaces.iField

        Public Property Id() As Integer
        ''' <summary>
        ''' Starts as an empty string rather than Nothing. The setter stores whatever it is given,
        ''' Nothing included. The same holds for every property backed by a field initialised to "".
        ''' </summary>
        Public Property Description() As String
            Get
                Return m_description
            End Get
            Set(ByVal value As String)
                m_description = value
            End Set
        End Property
        Private m_description As String = ""

        Public Property SectionType() As Char
        Public Property IsMandatory() As Boolean
        Public Property HelpId() As Integer
        Public Property HelpName() As String
        Public Property ParentField() As String
            Get
                Return m_ParentField
            End Get
            Set(ByVal value As String)
                m_ParentField = value
            End Set
        End Property
        Private m_ParentField As String = ""
        Public Property FilterField() As String
            Get
                Return m_FilterField
            End Get
            Set(ByVal value As String)
                m_FilterField = value
            End Set
        End Property
        Private m_FilterField As String = ""
        Public Property BindingTable() As Integer
        Public Property BindingBookName() As String
        Public Property BindingField() As String
            Get
                Return m_BindingField
            End Get
            Set(ByVal value As String)
                m_BindingField = value
            End Set
        End Property
        Private m_BindingField As String = ""

        Public Property IsKeyField() As Boolean
        Public Property TemplateId() As Integer
        ''' <summary>
        ''' Stored and returned trimmed and upper-cased, so " text " reads back as "TEXT" and
        ''' comparisons need no case handling. The setter calls Trim on the value, so it must not be
        ''' Nothing.
        ''' </summary>
        Public Property FieldType() As String
            Get
                Return m_FieldType.Trim().ToUpper()
            End Get
            Set(ByVal value As String)
                m_FieldType = value.Trim().ToUpper()
            End Set
        End Property
        Private m_FieldType As String = ""

        Public Property Hide() As Boolean
        Public Property ActualizaChecka() As Boolean
        Public Property IsPassword() As Boolean
        Public Property PasswordTable() As Integer
        ''' <summary>
        ''' The backing field is Int16 and starts at 50, so values outside -32768..32767 do not fit.
        ''' </summary>
        Public Property Length() As Integer
            Get
                Return m_Length
            End Get
            Set(ByVal value As Integer)
                m_Length = value
            End Set
        End Property
        Private m_Length As Int16 = 50
        Public Property Validation() As String
            Get
                Return m_Validation
            End Get
            Set(ByVal value As String)
                m_Validation = value
            End Set
        End Property
        Private m_Validation As String = ""
        Public Property TabIndex() As Integer
        Public Property BaseField() As Integer
        Public Property WebService() As String
            Get
                Return m_WebService
            End Get
            Set(ByVal value As String)
                m_WebService = value
            End Set
        End Property
        Private m_WebService As String = ""
        Public Property Unique() As Boolean
        Public Property Multiple() As Boolean
        Public Property Formula() As String
            Get
                Return m_Formula
            End Get
            Set(ByVal value As String)
                m_Formula = value
            End Set
        End Property
        Private m_Formula As String = ""
        Public Property Letter() As String
            Get
                Return m_Letter
            End Get
            Set(ByVal value As String)
                m_Letter = value
            End Set
        End Property
        Private m_Letter As String = ""
        Public Property CalculationOrder() As Integer
        Public Property [ReadOnly]() As Boolean
        Public Property Definitive() As Boolean
        Public Property FieldName() As String
            Get
                Return m_FieldName
            End Get
            Set(ByVal value As String)
                m_FieldName = value
            End Set
        End Property
        Private m_FieldName As String = ""

        Public Property Documentation() As String
            Get
                Return m_Documentation
            End Get
            Set(ByVal value As String)
                m_Documentation = value
            End Set
        End Property
        Private m_Documentation As String = ""

        Public Property SpecialValidation() As String
            Get
                Return m_SpecialValidation
            End Get
            Set(ByVal value As String)
                m_SpecialValidation = value
            End Set
        End Property
        Private m_SpecialValidation As String = ""

        Public Property SpecialFunction() As String
            Get
                Return m_SpecialFunction
            End Get
            Set(ByVal value As String)
                m_SpecialFunction = value
            End Set
        End Property
        Private m_SpecialFunction As String = ""

        Public Property AutomaticSpecialFunction() As Boolean

        Public Property LinkToBook() As Integer
        Public Property UseColor() As Boolean
        Public Property LinkToBookName() As String

        Public Property View() As Integer
        Public Property DefaultValue() As String
            Get
                Return m_DefaultValue
            End Get
            Set(ByVal value As String)
                m_DefaultValue = value
            End Set
        End Property
        Private m_DefaultValue As String = ""

        Public Property HourType() As Boolean
        Public Property PageIndex() As Integer
        Public Property Coord_X() As Integer
        Public Property Coord_Y() As Integer
        ''' <summary>
        ''' Narrowed with CShort into an Int16 that starts at 112, so widths above 32767 do not fit.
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

        Public Property IsTotalizable() As Boolean

        Public Property MultiLine() As Boolean
        Public Property IsEmail() As Boolean
        Public Property EnvironmentVariable() As CLS_EnvironmentVariables.eVariable
        Public Property DisplayFormat() As String
            Get
                Return m_DisplayFormat
            End Get
            Set(ByVal value As String)
                m_DisplayFormat = value
            End Set
        End Property
        Private m_DisplayFormat As String = ""

        ''' <summary>
        ''' Initialised to an empty string, so an unset parameter list reads as "" rather than
        ''' Nothing.
        ''' </summary>
        Public Property FunctionInParameters() As String = ""
        Public Property FunctionOutParameters() As String = ""

        ''' <summary>
        ''' Two fields are equal when their FieldName matches ignoring case, e.g. "Total" and
        ''' "TOTAL". No other property is compared, and a Nothing argument gives False.
        ''' </summary>
        Public Overloads Function Equals(ByVal other As CLS_TemplateFieldInfo) As Boolean Implements IEquatable(Of CLS_TemplateFieldInfo).Equals
            ' The same string reference matches without a text comparison. This includes both
            ' names being Nothing.
            If (other IsNot Nothing AndAlso Me.FieldName Is other.FieldName) Then Return True
            If (Me Is Nothing OrElse other Is Nothing) Then Return False
            ' The True argument makes the comparison case-insensitive.
            If (String.Compare(Me.FieldName, other.FieldName, True) = 0) Then Return True
            Return False
        End Function
    End Class
End Namespace
