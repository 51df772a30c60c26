' Holds one ribbon configuration row: an Id, a ParentId, a description, a menu option id, an
' order, an item type and a program code, all as plain read/write properties. FieldName pairs each
' property with an external field name that mostly matches the property name.
Namespace Welravia.EntityObjects
Public Class CLS_RibbonConfigurationInfo
    Private m_Id As Integer
    Private m_ParentId As Integer
    Private m_Descripcion As String
    Private m_MenuOptionId As Integer
    Private m_Order As Integer
    Private m_ItemType As Integer

    ''' <summary>
    ''' FieldName.Description goes with the property Descripcion, so a search for either spelling
    ''' misses the other.
    ''' </summary>
    Public Class FieldName
        Public Const Id = "Id"
        Public Const ParentId = "ParentId"
        Public Const Description = "Description"
        Public Const MenuOptionId = "MenuOptionId"
        Public Const Order = "Order"
        Public Const ItemType = "ItemType"
        Public Const ProgramCode As String = "ProgramCode"
    End Class

    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property
    Public Property ParentId() As Integer
        Get
            Return m_ParentId
        End Get
        Set(ByVal value As Integer)
            m_ParentId = value
        End Set
    End Property
    Public Property Descripcion() As String
        Get
            Return m_Descripcion
        End Get
        Set(ByVal value As String)
            m_Descripcion = value
        End Set
    End Property
    Public Property MenuOptionId() As Integer
        Get
            Return m_MenuOptionId
        End Get
        Set(ByVal value As Integer)
            m_MenuOptionId = value
        End Set
    End Property
    Public Property Order() As Integer
        Get
            Return m_Order
        End Get
        Set(ByVal value As Integer)
            m_Order = value
        End Set
    End Property
    Public Property ItemType() As Integer
        Get
            Return m_ItemType
        End Get
        Set(ByVal value As Integer)
            m_ItemType = value
        End Set
    End Property
    ''' <summary>
    ''' This property is auto-implemented, so unlike the other properties it has no m_ field. It
    ''' starts as Nothing, while the Integer properties start at 0.
    ''' </summary>
    Public Property ProgramCode() As String

End Class
End Namespace
