' Holds a catalog's configuration: its Id, Name, Code and Description, the tree configuration and
' catalog it refers to, an account digit count, and an account flag. DataBaseFieldName gives the
' column name for each property. Every property reads or writes its backing field directly, with
' no checks.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_CatalogoConfigInfo
#Region "Propiedades"
    Private m_Id As Integer
    Private m_Name As String
    Private m_Code As String
    Private m_Description As String
    ' Fields Id Query Search
    Private m_IdTreeConfig As Integer
    Private m_IdCatalog As Integer
    Private m_DigitosCta As Integer
    ''' <summary>
    ''' IsCuentaContable is typed Double, not Boolean, so callers store and compare a number here. A
    ''' new instance holds 0.
    ''' </summary>
    Private m_IsCuentaContable As Double
#End Region
    Public Class DataBaseFieldName
        ''' <summary>
        ''' The Id column is spelled "Num_Doc"; the other properties use their own names as column
        ''' names.
        ''' </summary>
        Public Const Id As String = "Num_Doc"
        Public Const Name As String = "Name"
        Public Const Code As String = "Code"
        Public Const Description As String = "Description"
        ' Fields Id Query Search
        Public Const IdTreeConfig As String = "IdTreeConfig"
        Public Const IdCatalog As String = "IdCatalog"
        Public Const DigitosCta As String = "DigitosCta"
        Public Const IsCuentaContable As String = "IsCuentaContable"
    End Class

#Region "ComponentModel"

    ''' <summary>
    ''' Properties declared without an access modifier are Public in a Visual Basic class.
    ''' </summary>
    Property Id As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property

    Property Name As String
        Get
            Return m_Name
        End Get
        Set(value As String)
            m_Name = value
        End Set
    End Property

    Property Code As String
        Get
            Return m_Code
        End Get
        Set(value As String)
            m_Code = value
        End Set
    End Property

    Property Description As String
        Get
            Return m_Description
        End Get
        Set(value As String)
            m_Description = value
        End Set
    End Property

    Property IdTreeConfig As Integer
        Get
            Return m_IdTreeConfig
        End Get
        Set(value As Integer)
            m_IdTreeConfig = value
        End Set
    End Property

    Property IdCatalog As Integer
        Get
            Return m_IdCatalog
        End Get
        Set(value As Integer)
            m_IdCatalog = value
        End Set
    End Property

    Property DigitosCta As Integer
        Get
            Return m_DigitosCta
        End Get
        Set(value As Integer)
            m_DigitosCta = value
        End Set
    End Property

    Property IsCuentaContable As Double
        Get
            Return m_IsCuentaContable
        End Get
        Set(value As Double)
            m_IsCuentaContable = value
        End Set
    End Property

#End Region
End Class
End Namespace
