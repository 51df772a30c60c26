' Holds one currency record in memory: an integer Id, a name, a currency text and an exchange
' rate. Each property stores and returns its backing field with no checks, and the nested
' FieldName class names the stored field for each property.
#Region "Imports"
Imports System
#End Region

Namespace eBook.EntityObjects.DefaultBooks

    Public Class CLS_CurrencyInfo

#Region "Class_Fields"

        Private m_Id As Integer
        ''' <summary>
        ''' String fields start as empty strings, so a new object returns an empty string rather
        ''' than Nothing until a caller assigns Nothing.
        ''' </summary>
        Private m_Name As String = ""
        Private m_Currency As String = ""
        ''' <summary>
        ''' A rate of 0 is the default and the setter accepts it, as it accepts any other Double.
        ''' </summary>
        Private m_ExchangeRate As Double = 0

#End Region

#Region "Class_Properties"

        Public Property Id As Integer
            Get
                Return m_Id
            End Get
            Set(ByVal Value As Integer)
                m_Id = Value
            End Set
        End Property

        Public Property Name As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
            End Set
        End Property

        Public Property Currency As String
            Get
                Return m_Currency
            End Get
            Set(ByVal Value As String)
                m_Currency = Value
            End Set
        End Property

        Public Property ExchangeRate As Double
            Get
                Return m_ExchangeRate
            End Get
            Set(ByVal Value As Double)
                m_ExchangeRate = Value
            End Set
        End Property

#End Region

#Region "Class_FieldNames"

        ''' <summary>
        ''' Id maps to num_doc here, in lower case.
        ''' </summary>
        Public Class FieldName

            Public Const Id As String = "num_doc"
            Public Const Name As String = "Name05"
            Public Const Currency As String = "Currency05"
            Public Const ExchangeRate As String = "ExchangeRate05"

        End Class

#End Region

#Region "Class_Constructors"

#End Region

    End Class

End Namespace
