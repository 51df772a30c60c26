' Describes one column shown in a book tree: its name, its caption and its position, plus a
' TreeCfgId for the tree it belongs to. FieldNames maps the properties to storage columns. The
' attributes keep every attributed property read-only in a property grid.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_BookTreeStructFieldInfo

    Public Class FieldNames
        ''' <summary>
        ''' Several storage column names differ from the property names: Id is "num_doc",
        ''' FieldDescription is "FieldDesc" and Order is "ColOrder".
        ''' </summary>
        Public Const Id As String = "num_doc"
        Public Const TreeCfgId As String = "TreeCfgId"
        Public Const FieldName As String = "FieldName"
        Public Const FieldDescription As String = "FieldDesc"
        Public Const Order As String = "ColOrder"
    End Class
    Private m_Id As Integer
    Private m_TreeCfgId As Integer
    ''' <summary>
    ''' The name and description start as empty strings and the integers start at 0, so a new entry
    ''' has Order 0 until one is assigned.
    ''' </summary>
    Private m_FieldName As String = ""
    Private m_FieldDescription As String = ""
    Private m_Order As Integer

#Region "Properties"
    ''' <summary>
    ''' Id has no attributes, so a property grid shows it with default, editable settings, unlike
    ''' the other properties.
    ''' </summary>
    Public Property Id As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property

    <Description("Indica el id del arbol al cual pertenece"),
    DisplayName("IdDelArbol"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property TreeCfgId As Integer
        Get
            Return m_TreeCfgId
        End Get
        Set(value As Integer)
            m_TreeCfgId = value
        End Set
    End Property

    <Description("Indica el nombre del campo."),
    DisplayName("Campo"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property FieldName As String
        Get
            Return m_FieldName
        End Get
        Set(value As String)
            m_FieldName = value
        End Set
    End Property
    <Description("Indica la descripción del campo."),
    DisplayName("Descripción"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property FieldDescription As String
        Get
            Return m_FieldDescription
        End Get
        Set(value As String)
            m_FieldDescription = value
        End Set
    End Property

    <Description("Indica el orden de este campo."),
    DisplayName("Orden"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property Order As Integer
        Get
            Return m_Order
        End Get
        Set(value As Integer)
            m_Order = value
        End Set
    End Property
#End Region

End Class
End Namespace
