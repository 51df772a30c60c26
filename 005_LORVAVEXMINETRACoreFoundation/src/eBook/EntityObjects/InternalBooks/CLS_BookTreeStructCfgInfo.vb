' Holds the settings that make a book display as a hierarchical tree: the owning book, its code
' and title, the parent column that links rows into a hierarchy, toolbar and editing permissions,
' the list of displayed columns, and accounting-catalog options. The ComponentModel attributes
' shape how each property appears in a property grid, and several are marked read-only there.
' FieldName maps each scalar property to its storage column. FieldCfg is a list of
' CLS_BookTreeStructFieldInfo entries and has no column constant of its own. The constructor
' switches every permission on and fills in defaults for the parent column and the account length.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_BookTreeStructCfgInfo
    Public Class FieldName
        ''' <summary>
        ''' Id is stored under the column "num_doc", not "Id", and AccountCaracterNumber is stored
        ''' under "CaracteresCuenta". Code that reads rows must use these constants rather than the
        ''' property names.
        ''' </summary>
        Public Const Id As String = "num_doc"
        Public Const BookId As String = "BookId"
        Public Const Code As String = "Code"
        Public Const Title As String = "Title"
        Public Const ParentFieldName As String = "ParentFieldName"
        Public Const AllowPrintPreview As String = "AllowPrintPreview"
        Public Const AllowExportExcel As String = "AllowExportExcel"
        Public Const AllowMoveTree As String = "AllowMoveTree"
        Public Const AllowAddNew As String = "AllowAddNew"
        Public Const AllowEdit As String = "AllowEdit"
        Public Const AllowDelete As String = "AllowDelete"
        Public Const BookCategoryId As String = "BookCategoryId"
        Public Const IsAccountingCatalog As String = "IsAccountingCatalog"
        Public Const AccountCaracterNumber As String = "CaracteresCuenta"
    End Class

#Region " - Propiedades -"
    Private m_Id As Integer
    Private m_BookId As Integer
    ''' <summary>
    ''' The string fields start as empty strings, so their getters return "" rather than Nothing
    ''' until a value is assigned.
    ''' </summary>
    Private m_Code As String = ""
    Private m_Title As String = ""
    Private m_ParentFieldName As String = ""
    Private m_AllowPrintPreview As Boolean
    Private m_AllowExportExcel As Boolean
    Private m_AllowMoveTree As Boolean
    Private m_AllowAddNew As Boolean
    Private m_AllowEdit As Boolean
    ''' <summary>
    ''' This field stays Nothing until FieldCfg is first read; the getter creates it then.
    ''' </summary>
    Private m_FieldCfg As List(Of CLS_BookTreeStructFieldInfo)
    Private m_AllowDelete As Boolean
    Private m_BookCategoryId As Integer
    Private m_IsAccountingCatalog As Boolean
    ''' <summary>
    ''' AccountCaracterNumber is auto-implemented and has no separate backing field. The constructor
    ''' sets it to 10, and a property grid allows editing it because ReadOnly is False.
    ''' </summary>
    <Description("Indica la cantidad de caracteres o dígitos asignados para la cuenta contable."),
    DisplayName("Caracteres Cuenta"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(True),
    DesignOnly(False)>
    Public Property AccountCaracterNumber As Integer

#End Region

#Region "Properties"
    Public Property Id As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property
    ''' <summary>
    ''' ReadOnly(True) stops a property grid from editing BookId, Code, Title, ParentFieldName and
    ''' AllowPrintPreview, while the other attributed properties stay editable. The attribute has no
    ''' effect on code that sets the properties directly.
    ''' </summary>
    <Description("Indica el book que tiene la caracteristica de comportarse como arbol."),
    DisplayName("IdDelBook"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property BookId As Integer
        Get
            Return m_BookId
        End Get
        Set(value As Integer)
            m_BookId = value
        End Set
    End Property
    <Description("Indica el la clave de este árbol jerarquico."),
    DisplayName("Clave"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property Code As String
        Get
            Return m_Code
        End Get
        Set(value As String)
            m_Code = value
        End Set
    End Property

    <Description("Indica el titulo que se utilizará para el árbol."),
    DisplayName("Título"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Property Title As String
        Get
            Return m_Title
        End Get
        Set(value As String)
            m_Title = value
        End Set
    End Property

    <Description("Indica el nombre del campo que se utilizará como campo padre para realizar la relacion jerarquica entre los elementos.."),
    DisplayName("CampoPadre"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Property ParentFieldName As String
        Get
            Return m_ParentFieldName
        End Get
        Set(value As String)
            m_ParentFieldName = value
        End Set
    End Property

    <Description("Indica si el botón de vista previa a la impresión deberá aparecer en el arbol."),
    DisplayName("MostrarBotonVistaPrevia"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Property AllowPrintPreview As Boolean
        Get
            Return m_AllowPrintPreview
        End Get
        Set(value As Boolean)
            m_AllowPrintPreview = value
        End Set
    End Property

    <Description("Indica si el botón de exportar a excel deberá aparecer en la pantalla de este arbol."),
    DisplayName("MostrarBotonExportarAExcel"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(True),
    DesignOnly(False)>
    Property AllowExportExcel As Boolean
        Get
            Return m_AllowExportExcel
        End Get
        Set(value As Boolean)
            m_AllowExportExcel = value
        End Set
    End Property

    <Description("Indica si los usuarios tendran la posibilidad de mover los nodos del arbol."),
    DisplayName("PermitirMoverNodos"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(True),
    DesignOnly(False)>
    Property AllowMoveTree As Boolean
        Get
            Return m_AllowMoveTree
        End Get
        Set(value As Boolean)
            m_AllowMoveTree = value
        End Set
    End Property

    <Description("Indica si el usuario podrá agregar nuevos elementos al arbol."),
    DisplayName("PermitirNuevos"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(True),
    DesignOnly(False)>
    Property AllowAddNew As Boolean
        Get
            Return m_AllowAddNew
        End Get
        Set(value As Boolean)
            m_AllowAddNew = value
        End Set
    End Property

    <Description("Indica si los usuarios podrán editar un elemento del árbol."),
    DisplayName("PermitirEditar"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(True),
    DesignOnly(False)>
    Property AllowEdit As Boolean
        Get
            Return m_AllowEdit
        End Get
        Set(value As Boolean)
            m_AllowEdit = value
        End Set
    End Property

    <Description("Indica los campos que se mostrarán en el arbol."),
    DisplayName("CamposDelArbol"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(True),
    DesignOnly(False)>
    Property FieldCfg As List(Of CLS_BookTreeStructFieldInfo)
        Get
            ' The getter never returns Nothing. A list that was never set, or was set to Nothing,
            ' is replaced by a new empty list on the next read, so callers can Add to FieldCfg
            ' without a null check.
            If m_FieldCfg Is Nothing Then m_FieldCfg = New List(Of CLS_BookTreeStructFieldInfo)
            Return m_FieldCfg
        End Get
        Set(value As List(Of CLS_BookTreeStructFieldInfo))
            m_FieldCfg = value
        End Set
    End Property

    <Description("Indica si los usuarios podrán eliminar un elemento del árbol."),
    DisplayName("PermitirEliminar"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](False),
    Bindable(True),
    DesignOnly(False)>
    Property AllowDelete As Boolean
        Get
            Return m_AllowDelete
        End Get
        Set(value As Boolean)
            m_AllowDelete = value
        End Set
    End Property

    ''' <summary>
    ''' BookCategoryId and IsAccountingCatalog carry no ComponentModel attributes, so a property
    ''' grid shows them with default settings, which leaves them editable.
    ''' </summary>
    Public Property BookCategoryId As Integer
        Get
            Return m_BookCategoryId
        End Get
        Set(value As Integer)
            m_BookCategoryId = value
        End Set
    End Property

    Public Property IsAccountingCatalog As Boolean
        Get
            Return m_IsAccountingCatalog
        End Get
        Set(value As Boolean)
            m_IsAccountingCatalog = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Every Allow flag starts True, so a new tree permits all actions until a caller turns them
    ''' off. ParentFieldName defaults to "ParentId" and AccountCaracterNumber to 10. Id, BookId and
    ''' BookCategoryId stay 0, Code and Title stay empty strings, and IsAccountingCatalog stays
    ''' False.
    ''' </summary>
    Sub New()
        AllowAddNew = True
        AllowEdit = True
        AllowDelete = True
        AllowExportExcel = True
        AllowMoveTree = True
        AllowPrintPreview = True
        ParentFieldName = "ParentId"
        AccountCaracterNumber = 10
    End Sub

End Class
End Namespace
