' Abstract base that stores the shared settings of a template field (document key, section type,
' name, default value, environment variable number, uniqueness flag, display format, function
' parameter strings and an update flag) as plain read/write properties with no validation.
Namespace eBOOK.DataLayer
    Public MustInherit Class CLS_BaseTemplateField

        Protected m_Cve_Doc As Integer
        Protected m_Tipo_Sec As Char = ""
        Protected m_Nombre As String = ""
        ''' <summary>
        ''' Holds a value of any type and starts as Nothing; the setter stores whatever it is given,
        ''' without conversion.
        ''' </summary>
        Protected m_DefValue As Object
        Protected m_EnvironmentVariable As Integer
        ''' <summary>
        ''' Starts as the character "0"; the setter accepts any character, so no other values are
        ''' checked.
        ''' </summary>
        Protected m_Unico As Char = "0"
        Protected m_DisplayFormat As String = ""

        Public Property Cve_Doc() As Integer
            Get
                Return m_Cve_Doc
            End Get
            Set(ByVal value As Integer)
                m_Cve_Doc = value
            End Set
        End Property

        Public Property Tipo_Sec() As Char
            Get
                Return m_Tipo_Sec
            End Get
            Set(ByVal value As Char)
                m_Tipo_Sec = value
            End Set
        End Property

        Public Property Nombre() As String
            Get
                Return m_Nombre
            End Get
            Set(ByVal value As String)
                m_Nombre = value
            End Set
        End Property

        Public Property DefValue() As Object
            Get
                Return m_DefValue
            End Get
            Set(ByVal value As Object)
                m_DefValue = value
            End Set
        End Property

        Public Property EnvironmentVariable() As Integer
            Get
                Return m_EnvironmentVariable
            End Get
            Set(ByVal value As Integer)
                m_EnvironmentVariable = value
            End Set
        End Property

        Public Property Unico() As Char
            Get
                Return m_Unico
            End Get
            Set(ByVal value As Char)
                m_Unico = value
            End Set
        End Property

        Public Property DisplayFormat() As String
            Get
                Return m_DisplayFormat
            End Get
            Set(ByVal value As String)
                m_DisplayFormat = value
            End Set
        End Property


        Public Property FunctionInParameters As String = ""

        Public Property FunctionOutParameters As String = ""

        ''' <summary>
        ''' The string "true" converts to Boolean True at initialization, so every new instance
        ''' starts with this flag set.
        ''' </summary>
        Public Property ActualizaChecka As Boolean = "true"

    End Class
End Namespace
