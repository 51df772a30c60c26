Imports System

Namespace Welravia.EntityObjects
''' <summary>
''' Clase contenedora de la informacion del menu de Welravia.
''' </summary>
''' <remarks></remarks>
Public Class CLS_MenuOptionInfo
    ''' <summary>
    ''' Nombres de campos a recuperar de la tabla ModuleMenuOption (tabla temporal de la vista ViewMenu).
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FieldName
        ''' <summary>
        ''' Values are ModuleMenuOption column names, not property names. MenuId reads IdPadre01,
        ''' ItemType reads Tipo01 through TypeId, and FileFullPath reads archivo01. Changing a value
        ''' breaks every lookup that uses the constant.
        ''' </summary>
        Public Const Id = "Id"
        Public Const MenuId = "IdPadre01"
        Public Const TypeId = "Tipo01"
        Public Const ShortDescription = "DescCt01"
        Public Const LongDescription = "DescLg01"
        Public Const Parameters = "Param01"
        Public Const UrlDocumentation = "UrlDocumentation"
        Public Const FileFullPath = "archivo01"
        ''' <summary>
        ''' ProgramCode and Clave are declared As String; the other constants take String from their
        ''' literal. Here the column is "ProgramCode", while CLS_MenuInfo uses "ProgramCode00".
        ''' </summary>
        Public Const ProgramCode As String = "ProgramCode"
        Public Const Clave As String = "Clave01"
    End Class
    ''' <summary>
    '''Identificador del registro
    ''' </summary>
    Private m_Id As Integer
    ''' <summary>
    '''Identificador del Menu
    ''' </summary>
    Private m_MenuId As Integer
    ''' <summary>
    '''Identificador del tipo de Welravia *
    ''' </summary>
    Private m_ItemType As Integer

    ''' <summary>
    ''' Path de acceso al documento
    ''' </summary>
    Private m_FileFullPath As String = ""
    ''' <summary>
    ''' Descripcion corta de la opcion para mnenu
    ''' </summary>
    Private m_ShortDescription As String = ""
    ''' <summary>
    '''Descripcion larga del menu
    ''' </summary>
    Private m_LongDescription As String = ""
    ''' <summary>
    ''' Indica los parámetros de ejecución
    ''' </summary>
    ''' <remarks>No se utilizan en la versión 4.0</remarks>
    Private m_Parameters As String = ""
    ''' <summary>
    '''Datos relacionados con el icono del menu
    ''' </summary>
    Private m_Icon() As Byte
    ''' <summary>
    '''Fecha de creacion del registro
    ''' </summary>
    Private m_CreationDate As Date = Today
    ''' <summary>
    '''Fecha de modificacion del registro 
    ''' </summary>
    Private m_ModificationDate As Date = Today
    ''' <summary>
    '''Usuario que creo el registro 
    ''' </summary>
    Private m_CreationUser As String = ""
    ''' <summary>
    '''Usuario que modifico el registro 
    ''' </summary>
    Private m_ModificationUser As String = ""
    ''' <summary>
    ''' Fecha de creacion del archivo en disco
    ''' </summary>
    Private m_FileDate As Date = Today
    ''' <summary>
    '''Tamaño de archivo de Libro 
    ''' </summary>
    Private m_FileSize As Integer
    ''' <summary>
    ''' Datos relacionados con el documento
    ''' </summary>
    Private m_FileData As Byte()

    ''' <summary>
    ''' URL que guarda la direccion para abrir la documentacion
    ''' </summary>
    ''' <remarks>Este campo se agrego para la version 2.1 incluyendo la modificacion de las tablas y procedimientos almacenados</remarks>
    Private m_UrlDocumentation As String = ""
    ''' <summary>
    ''' Identificador del registro que se recupera de la base de datos.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Id() As Integer
        Get
            ' Maps to the Id column; it is 0 on a new instance, before any row is loaded.
            Return m_Id
        End Get
        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property
    ''' <summary>
    ''' Identificador del menu al que pertenece la opcion.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MenuId() As Integer
        Get
            Return m_MenuId
        End Get
        Set(ByVal value As Integer)
            m_MenuId = value
        End Set
    End Property
    ''' <summary>
    '''Identificador del tipo de Welravia *
    ''' </summary>
    ''' <value></value>
    ''' <returns>Los valores válidos son:0=Seleccione, 1=Libro, 2=Vista, 3=Reporte </returns>
    ''' <remarks></remarks>
    Public Property ItemType() As Integer
        Get
            ' The setter stores any Integer without checking it against the values listed above.
            Return m_ItemType
        End Get
        Set(ByVal value As Integer)
            m_ItemType = value
        End Set
    End Property

    ''' <summary>
    '''Path de acceso al documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FileFullPath() As String
        Get
            Return m_FileFullPath
        End Get
        Set(ByVal value As String)
            m_FileFullPath = value
        End Set
    End Property
    ''' <summary>
    '''Descripcion corta de la opcion para mnenu
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ShortDescription() As String
        Get
            Return m_ShortDescription
        End Get
        Set(ByVal value As String)
            m_ShortDescription = value
        End Set
    End Property
    ''' <summary>
    ''' Descripcion larga del menu
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LongDescription() As String
        Get
            Return m_LongDescription
        End Get
        Set(ByVal value As String)
            m_LongDescription = value
        End Set
    End Property
    ''' <summary>
    ''' Indica los parámetros de ejecución
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>No se utilizan en la versión 4.0</remarks>
    Public Property Parameters() As String
        Get
            Return m_Parameters
        End Get
        Set(ByVal value As String)
            m_Parameters = value
        End Set
    End Property
    ''' <summary>
    '''Datos relacionados con el icono del menu
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Icon() As Byte()
        Get
            ' Nothing until assigned, since the field has no initializer. The getter hands back
            ' the stored array itself, so changing its bytes changes this instance.
            Return m_Icon
        End Get
        Set(ByVal value As Byte())
            m_Icon = value
        End Set
    End Property
    ''' <summary>
    '''Fecha de creacion del registro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CreationDate() As Date
        Get
            ' Starts as Today, the current date at midnight, not Date.MinValue. An instance that
            ' was never loaded still shows a plausible date; the same holds for ModificationDate
            ' and FileDate.
            Return m_CreationDate
        End Get
        Set(ByVal value As Date)
            m_CreationDate = value
        End Set
    End Property
    ''' <summary>
    '''Fecha de modificacion del registro 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ModificationDate() As Date
        Get
            Return m_ModificationDate
        End Get
        Set(ByVal value As Date)
            m_ModificationDate = value
        End Set
    End Property
    ''' <summary>
    '''Usuario que creo el registro 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CreationUser() As String
        Get
            Return m_CreationUser
        End Get
        Set(ByVal value As String)
            m_CreationUser = value
        End Set
    End Property
    ''' <summary>
    '''Usuario que modifico el registro 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ModificationUser() As String
        Get
            Return m_ModificationUser
        End Get
        Set(ByVal value As String)
            m_ModificationUser = value
        End Set
    End Property
    ''' <summary>
    ''' Fecha de creacion del archivo en disco
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FileDate() As Date
        Get
            Return m_FileDate
        End Get
        Set(ByVal value As Date)
            m_FileDate = value
        End Set
    End Property
    ''' <summary>
    '''Tamaño de archivo de Libro 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FileSize() As Integer
        Get
            ' An Integer caps the size at 2,147,483,647, so a larger file cannot be held here.
            Return m_FileSize
        End Get
        Set(ByVal value As Integer)
            m_FileSize = value
        End Set
    End Property
    ''' <summary>
    ''' Datos relacionados con el documento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FileData() As Byte()
        Get
            ' Nothing until set. As with Icon, the stored array is returned and replaced by
            ' reference, not copied.
            Return m_FileData
        End Get
        Set(ByVal value As Byte())
            m_FileData = value
        End Set
    End Property
    ''' <summary>
    ''' URL que guarda la direccion para abrir la documentacion
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Este campo se agrego para la version 2.1 incluyendo la modificacion de las tablas y procedimientos almacenados</remarks>
    Public Property UrlDocumentation() As String
        Get
            Return m_UrlDocumentation
        End Get
        Set(ByVal value As String)
            m_UrlDocumentation = value
        End Set
    End Property
    ''' <summary>
    ''' Has no initializer, so it is Nothing on a new instance, while Clave below starts as an empty
    ''' string. Code that compares or concatenates it must allow for Nothing.
    ''' </summary>
    Public Property ProgramCode() As String

    ''' <summary>
    ''' Maps to Clave01; the empty default keeps it from being Nothing before loading.
    ''' </summary>
    Public Property Clave() As String = ""
End Class
End Namespace
