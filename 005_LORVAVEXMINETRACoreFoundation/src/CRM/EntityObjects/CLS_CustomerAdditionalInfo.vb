' Holds the settings of one page tied to a BookId: its own Id, a name and description, how it
' relates to its parent (eRelationType), the field that carries that relation, and a ViewId.
' FieldName holds the column names. Every setter stores its value unchanged. Integers default to
' 0, RelationType to 0 (OneToOne) and strings to "".
Namespace CRM.EntityObjects
Public Class CLS_CustomerAdditionalInfo
    Private m_Id As Integer
    Private m_BookId As Integer
    Private m_PageName As String = ""
    Private m_PageDescription As String = ""
    Private m_RelationType As eRelationType
    Private m_RelationFieldName As String = ""
    Private m_ViewId As Integer


    ''' <summary>
    ''' Has only two distinct values. Header and eHeader equal OneToOne (0), and ChildTable and
    ''' eTable equal OneToMany (1). A comparison against any alias of the same number is True, and a
    ''' stored value cannot show which name set it.
    ''' </summary>
    Public Enum eRelationType As Integer
        OneToOne = 0
        OneToMany = 1
        ' Other names the callers use: a header book or a child (detail) table.
        Header = OneToOne
        eHeader = OneToOne
        ChildTable = OneToMany
        eTable = OneToMany
    End Enum

    

    Public Class FieldName
    	Public Const Id As String = "num_doc"
        Public Const BookId As String = "BookId"
        Public Const PageName As String = "PageName"
        Public Const PageDescription As String = "PageDescription"
        Public Const RelationType As String = "RelationType"
        ''' <summary>
        ''' The property is RelationFieldName, but the column is RelationField.
        ''' </summary>
        Public Const RelationFieldName As String = "RelationField"
        Public Const ViewId As String = "ViewId"
    End Class


    Public Property Id() As Integer
        Get
            Return m_Id
        End Get

        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property

    Public Property BookId() As Integer
        Get
            Return m_BookId
        End Get

        Set(ByVal value As Integer)
            m_BookId = value
        End Set
    End Property

    Public Property PageName() As String
        Get
            Return m_PageName
        End Get

        Set(ByVal value As String)
            m_PageName = value
        End Set
    End Property

    Public Property PageDescription() As String
        Get
            Return m_PageDescription
        End Get

        Set(ByVal value As String)
            m_PageDescription = value
        End Set
    End Property

    Public Property RelationType() As eRelationType
        Get
            Return m_RelationType
        End Get

        Set(ByVal value As eRelationType)
            m_RelationType = value
        End Set
    End Property

    Public Property RelationFieldName() As String
        Get
            Return m_RelationFieldName
        End Get

        Set(ByVal value As String)
            m_RelationFieldName = value
        End Set
    End Property

    Public Property ViewId() As Integer
        Get
            Return m_ViewId
        End Get

        Set(ByVal value As Integer)
            m_ViewId = value
        End Set
    End Property
End Class
End Namespace
