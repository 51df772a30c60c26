Imports Microsoft.VisualBasic

Imports System

Namespace Welravia.EntityObjects
''' <summary>
''' Clase contenedora de la informacion de la opciones del menu.
''' </summary>
''' <remarks></remarks>
Public Class CLS_MenuInfo

    ''' <summary>
    ''' Nombres de campos a recuperar de la tabla Menu.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FieldName
        ''' <summary>
        ''' Menu table column names carry the "00" suffix, while the option table uses "01". Code
        ''' reads Claves00, and Description reads Descri00 through OptionDescription.
        ''' </summary>
        Public Const Id = "Id"
        Public Const ParentId = "IdPadre00"
        Public Const Code = "Claves00"
        Public Const OptionName = "Opcion00"
        Public Const OptionDescription = "Descri00"
        Public Const IsActive = "Activa00"
        ''' <summary>
        ''' Declared As String explicitly. It is "ProgramCode00" here but plain "ProgramCode" in
        ''' CLS_MenuOptionInfo and CLS_RibbonConfigurationInfo, so the names are not
        ''' interchangeable.
        ''' </summary>
        Public Const ProgramCode As String = "ProgramCode00"
    End Class
    ''' <summary>
    '''Identificador del registro
    ''' </summary>
    Private m_Id As Integer
    ''' <summary>
    '''Identificador de la opcion del menu padre
    ''' </summary>
    Private m_ParentId As Integer
    ' Clave utilizada para identificar una determinada opción de menú en forma única. 
    ' Para identificarla, su carácter inicial ha de ser numérico y el resto alfanumérico. 
    ' La clave debe ser igual o menor de 5 caracteres. Evidentemente, cada registro ha de 
    ' tener una clave única; 
    ' La clave se compone de 2 caracteres + 3 números: Los tres últimos números indica la posición en el menú, 
    ' mientras que los dos primeros se utilizan para reflejar jerárquicamente un movimiento en el menú.
    ' Por ejemplo, la clave 2B330 es utilizada para la opción de menú que debe escribirse después de la opción 2B230. 
    ' Si nos referimos a alguna de estas opciones con anterioridad a la 2B230, el cambio está en B2.
    ' La primera posición de la clave indica el grado de profundidad del menú para esa opción. 
    ' Por ejemplo, para la clave 2B330 , el menú se sitúa en el segundo peldaño para B230 y B330,
    ''' <summary>
    ''' Codigo utilizado para identificar la opcion como necesaria para la navegabilidad del menu
    ''' </summary>
    Private m_Code As String = ""

    ''' <summary>
    '''Nombre del menu 
    ''' </summary>
    Private m_OptionName As String = ""
    ''' <summary>
    '''Descripcion del menu
    ''' </summary>
    Private m_Description As String = ""
    ''' <summary>
    ''' Indica si la opción de menú está activa (es posible su actuación) 
    ''' o inactiva (anulada temporalmente).
    ''' </summary>
    ''' <remarks></remarks>
    Private m_IsActive As Boolean
    ''' <summary>
    '''Indica que la opcion es un botón en los menus contextuales 
    ''' </summary>
    Private m_IsShortcut As Boolean
    ''' <summary>
    ''' Permiso que controla la visualizacion de los menus o botones a un tipo de usuario en especifico
    ''' </summary>
    Private m_Permit As Integer
    ''' <summary>
    '''Identificador del sistema asociado al menu
    ''' </summary>
    Private m_SystemId As Integer
    ''' <summary>
    ''' Codigo de programa al que pertenece
    ''' </summary>
    Private m_ProgramCode As String

    ''' <summary>
    ''' <br>Identificador del registro</br> 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Id() As Integer
        Get
            ' Maps to the Id column; it is 0 until a row is loaded.
            Return m_Id
        End Get
        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property
    ''' <summary>
    '''Identificador de la opcion del menu padre 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ParentId() As Integer
        Get
            Return m_ParentId
        End Get
        Set(ByVal value As Integer)
            m_ParentId = value
        End Set
    End Property
    ''' <summary>
    ''' Clave dentro de la estructura jerarquizada del menu
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Code() As String
        Get
            ' The setter stores the value as given. The key format described above is not enforced
            ' in this class, so any length or character mix is kept.
            Return m_Code
        End Get
        Set(ByVal value As String)
            m_Code = value
        End Set
    End Property

    ''' <summary>
    ''' Nombre de la opcion del  menu 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OptionName() As String
        Get
            Return m_OptionName
        End Get
        Set(ByVal value As String)
            m_OptionName = value
        End Set
    End Property
    ''' <summary>
    '''Descripcion del menu
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property
    ''' <summary>
    ''' Indica si la opción de menú está activa (es posible su actuación) 
    ''' o inactiva (anulada temporalmente).
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsActive() As Boolean
        Get
            ' A new instance starts inactive (False) until IsActive is set.
            Return m_IsActive
        End Get
        Set(ByVal value As Boolean)
            m_IsActive = value
        End Set
    End Property
    ''' <summary>
    '''Indica que la opcion es un botón en los menus contextuales 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsShortcut() As Boolean
        Get
            ' IsShortcut, Permit and SystemId have no FieldName constant, so nothing that reads
            ' columns through FieldName fills them. They stay False or 0 unless set directly.
            Return m_IsShortcut
        End Get
        Set(ByVal value As Boolean)
            m_IsShortcut = value
        End Set
    End Property
    ''' <summary>
    ''' Permiso que controla la visualizacion de los menus o botones a un tipo de usuario en especifico
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Permit() As Integer
        Get
            Return m_Permit
        End Get
        Set(ByVal value As Integer)
            m_Permit = value
        End Set
    End Property
    ''' <summary>
    '''Identificador del sistema asociado al menu
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SystemId() As Integer
        Get
            Return m_SystemId
        End Get
        Set(ByVal value As Integer)
            m_SystemId = value
        End Set
    End Property
    ''' <summary>
    ''' Codigo de programa al que pertenece
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ProgramCode() As String
        Get
            ' The backing field has no initializer, so this returns Nothing until set. Code,
            ' OptionName and Description, by contrast, start as empty strings.
            Return m_ProgramCode
        End Get
        Set(ByVal value As String)
            m_ProgramCode = value
        End Set
    End Property
End Class
End Namespace
