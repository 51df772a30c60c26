Imports Microsoft.VisualBasic
Imports System

Namespace Welravia.EntityObjects
''' <summary>
''' Clase contenedora de la informacion del tipo de opciones de menu.
''' </summary>
''' <remarks></remarks>
Public Class CLS_OptionTypeInfo


    ''' <summary>
    ''' Nombres de campos a recuperar de la tabla OptionType.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FieldName
        ''' <summary>
        ''' OptionType table columns use the "02" suffix; Name fills the OptionType property.
        ''' </summary>
        Public Const Id = "Id"
        Public Const Name = "tipo02"
        Public Const Path = "ruta02"
        Public Const IconPath = "icon02"
    End Class

    'Tipos de elemento de las opciones del menu
    '1=Libros
    '2=Vistas
    '3=Reportes
    Public Enum eMinetraElement
        ''' <summary>
        ''' Members after None number from 1: Book=1, Vista=2, Reporte=3, CuboDeDatos=4, through
        ''' ListaDeTareas=8. Reordering or inserting members changes those numbers.
        ''' </summary>
        None = 0
        Book
        Vista
        Reporte
        CuboDeDatos
        Subconjunto
        Integrador
        Procedimiento
        ListaDeTareas
        ''' <summary>Control panel (Tablero); it and the members after it number from 9 on.</summary>
        Tablero
        ''' <summary>A book opened with the values of the button's Minetra parameters (BookFile, Template, Plantilla).</summary>
        BookFile
        Template
        Plantilla
        EXE
        SqlExec
        ProcessBook
        ZOOM
        DESCARGAS
    End Enum

    Private m_Id As Integer
    Private m_OptionType As String = ""
    Private m_Path As String = ""
    Private m_Icon As String = ""

    ''' <summary>
    ''' Identificador del registro
    ''' </summary>
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property

    ''' <summary>
    ''' Nombre del Tipo 
    ''' </summary>
    Public Property OptionType() As String
        Get
            Return m_OptionType
        End Get
        Set(ByVal value As String)
            m_OptionType = value
        End Set
    End Property

    Public Property Path() As String
        Get
            Return m_Path
        End Get
        Set(ByVal value As String)
            m_Path = value
        End Set
    End Property

    ''' <summary>
    ''' Icon here is text read from icon02, not image bytes as in CLS_MenuOptionInfo.Icon.
    ''' </summary>
    Public Property Icon() As String
        Get
            Return m_Icon
        End Get
        Set(ByVal value As String)
            m_Icon = value
        End Set
    End Property
End Class
End Namespace
