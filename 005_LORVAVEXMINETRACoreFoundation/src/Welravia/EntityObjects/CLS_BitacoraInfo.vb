' Holds one log entry: who (UserId), when (CreationDate), what kind (LogType), the message text
' and the station, each behind a plain get/set property over a private field. The nested eType
' enum lists the kinds, and FieldName pairs each property with an external field name. Nothing is
' validated or computed, so whatever a caller assigns is returned unchanged.
Imports System

Namespace Welravia.EntityObjects
Public Class CLS_BitacoraInfo
    Private m_Id As Integer
    Private m_UserId As Integer
    Private m_CreationDate As Date
    ''' <summary>
    ''' Starts at 0, and no eType member has that value because Login is 1, so LogType reads 0 until
    ''' a caller assigns it.
    ''' </summary>
    Private m_LogType As eType
    Private m_Message As String
    Private m_Station As String

    ''' <summary>
    ''' Only Login has an explicit value, and every later member is the previous one plus 1, so
    ''' FirmaDeDocumento is 8 and libro is 38. Adding or removing a member anywhere but the end
    ''' changes the number of every member after it.
    ''' </summary>
    Public Enum eType
        'LogType 1=Login, 2=Logout, 3=Entrada Opcion Menu, 4=Salida Opcion Menu, 5=Configuracion, 6=Proceso, 7=Error
        Login = 1
        Logout
        EnterMenuOption
        ExitMenuOption
        SystemConfiguration
        Process
        GeneralError
        FirmaDeDocumento
        ClickABoton
        Execute
        Backup
        Satellites
        Chk_Version
        ValidacionDeProcesos
        ResDaBac
        eEdit
        EjecutaListas
        ABCP
        Activity
        Books
        Create
        EJECUCION_Y_MUESTREO_DE_REPORTES
        ENTER_DISK
        Inicia_ejecucion_de_tarea
        LICENSE
        LecturaLogica
        Log
        MENU_CONF
        MODIFICACION
        MODIFICACION_DE_CONTENIDO
        OPTIONS
        PERFORMDASHBOARD
        Warning
        abrir
        eBookTraces
        eBook_Accion
        eBook_Operacion
        libro
    End Enum

    ''' <summary>
    ''' Each constant pairs a property with a differently spelled field name, for example
    ''' CreationDate with FhaBita and Station with NetBita. Renaming a property does not change
    ''' these strings.
    ''' </summary>
    Public Class FieldName
        Public Const Id = "Id"
        Public Const UserId = "UserBita"
        Public Const CreationDate = "FhaBita"
        Public Const LogType = "TipoBita"
        Public Const Message = "DescBita"
        Public Const Station = "NetBita"
    End Class

    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property
    Public Property UserId() As Integer
        Get
            Return m_UserId
        End Get
        Set(ByVal value As Integer)
            m_UserId = value
        End Set
    End Property
    Public Property CreationDate() As Date
        Get
            Return m_CreationDate
        End Get
        Set(ByVal value As Date)
            m_CreationDate = value
        End Set
    End Property
    'LogType 1=Login, 2=Logout, 3=Entrada Opcion Menu, 4=Salida Opcion Menu, 5=Configuracion, 6=Proceso, 7=Error
    Public Property LogType() As eType
        Get
            Return m_LogType
        End Get
        Set(ByVal value As eType)
            m_LogType = value
        End Set
    End Property
    Public Property Message() As String
        Get
            Return m_Message
        End Get
        Set(ByVal value As String)
            m_Message = value
        End Set
    End Property
    Public Property Station() As String
        Get
            Return m_Station
        End Get
        Set(ByVal value As String)
            m_Station = value
        End Set
    End Property
End Class
End Namespace
