' Holds a configuration record with several groups of settings. The first group is its Clave,
' Nombre and Descripcion. The agenda group picks a book, view and schedule, plus a flag saying
' whether to use them. Each of the add, edit, delete, tracing and tools features has a pair of
' integer settings, and two flags cover an email button and automatic summaries. FieldName pairs
' every property with its storage column, and the properties read and write their fields without
' validation.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_IntegradorConfigInfo
#Region "Propiedades"
    ' Atributos basicos
    Private m_Id As Integer
    ''' <summary>
    ''' The text fields are not initialized, so Clave, Nombre and Descripcion return Nothing until
    ''' set. The integer fields start at 0 and the Boolean fields at False.
    ''' </summary>
    Private m_Clave As String
    Private m_Nombre As String
    Private m_Descripcion As String
    ' Atributos de la agenda
    Private m_UsarAgenda As Boolean
    ''' <summary>
    ''' BookId, ViewId and ScheduleId sit beside the UsarAgenda flag, but the class does not link
    ''' them, so they keep their values whether the flag is True or False.
    ''' </summary>
    Private m_BookId As Integer
    Private m_ViewId As Integer
    Private m_ScheduleId As Integer
    ''' <summary>
    ''' ShowEmailButton is auto-implemented among the backing fields, so it has no m_ field of its
    ''' own. It is still listed in FieldName.
    ''' </summary>
    Public Property ShowEmailButton As Boolean
    ' Atributos de Funcionalidades
    Private m_SysAdd As Integer
    Private m_NoAdd As Integer
    Private m_SysEdit As Integer
    Private m_NoEdit As Integer
    Private m_SysDelete As Integer
    Private m_NoDelete As Integer
    Private m_SysTracing As Integer
    Private m_NoTracing As Integer
    Private m_SysTools As Integer
    Private m_NoTools As Integer
    ' Atributos Automaticos
    Public Property AutoSummaryTypeNum As Boolean
#End Region

    Public Class FieldName
        ''' <summary>
        ''' Id maps to "num_doc". Every other constant equals its property name, so Id is the only
        ''' column whose name differs.
        ''' </summary>
        Public Const Id As String = "num_doc"
        Public Const Clave As String = "Clave"
        Public Const Nombre As String = "Nombre"
        Public Const Descripcion As String = "Descripcion"
        ' Atributos de la agenda
        Public Const UsarAgenda As String = "UsarAgenda"
        Public Const BookId As String = "BookId"
        Public Const ViewId As String = "ViewId"
        Public Const ScheduleId As String = "ScheduleId"
        Public Const ShowEmailButton As String = "ShowEmailButton"
        ' Funcionalidades
        Public Const SysAdd As String = "SysAdd"
        Public Const NoAdd As String = "NoAdd"
        Public Const SysEdit As String = "SysEdit"
        Public Const NoEdit As String = "NoEdit"
        Public Const SysDelete As String = "SysDelete"
        Public Const NoDelete As String = "NoDelete"
        Public Const SysTracing As String = "SysTracing"
        Public Const NoTracing As String = "NoTracing"
        Public Const SysTools As String = "SysTools"
        Public Const NoTools As String = "NoTools"
        ' Atributos Automaticos
        Public Const AutoSummaryTypeNum As String = "AutoSummaryTypeNum"
    End Class

#Region "Properties"
    Public Property Id As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property
    ' Info Basica
    Public Property Clave As String
        Get
            Return m_Clave
        End Get
        Set(value As String)
            m_Clave = value
        End Set
    End Property

    Public Property Nombre As String
        Get
            Return m_Nombre
        End Get
        Set(value As String)
            m_Nombre = value
        End Set
    End Property

    Public Property Descripcion As String
        Get
            Return m_Descripcion
        End Get
        Set(value As String)
            m_Descripcion = value
        End Set
    End Property
    ' Info De La Agenda
    Public Property UsarAgenda As Boolean
        Get
            Return m_UsarAgenda
        End Get
        Set(value As Boolean)
            m_UsarAgenda = value
        End Set
    End Property

    Public Property BookId As Integer
        Get
            Return m_BookId
        End Get
        Set(value As Integer)
            m_BookId = value
        End Set
    End Property

    Public Property ViewId As Integer
        Get
            Return m_ViewId
        End Get
        Set(value As Integer)
            m_ViewId = value
        End Set
    End Property

    Public Property ScheduleId As Integer
        Get
            Return m_ScheduleId
        End Get
        Set(value As Integer)
            m_ScheduleId = value
        End Set
    End Property
    ' Funcionalidades
    Public Property SysAdd As Integer
        Get
            Return m_SysAdd
        End Get
        Set(value As Integer)
            m_SysAdd = value
        End Set
    End Property

    Public Property NoAdd As Integer
        Get
            Return m_NoAdd
        End Get
        Set(value As Integer)
            m_NoAdd = value
        End Set
    End Property

    Public Property SysEdit As Integer
        Get
            Return m_SysEdit
        End Get
        Set(value As Integer)
            m_SysEdit = value
        End Set
    End Property

    Public Property NoEdit As Integer
        Get
            Return m_NoEdit
        End Get
        Set(value As Integer)
            m_NoEdit = value
        End Set
    End Property

    Public Property SysDelete As Integer
        Get
            Return m_SysDelete
        End Get
        Set(value As Integer)
            m_SysDelete = value
        End Set
    End Property

    Public Property NoDelete As Integer
        Get
            Return m_NoDelete
        End Get
        Set(value As Integer)
            m_NoDelete = value
        End Set
    End Property

    Public Property SysTracing As Integer
        Get
            Return m_SysTracing
        End Get
        Set(value As Integer)
            m_SysTracing = value
        End Set
    End Property

    Public Property NoTracing As Integer
        Get
            Return m_NoTracing
        End Get
        Set(value As Integer)
            m_NoTracing = value
        End Set
    End Property

    Public Property SysTools As Integer
        Get
            Return m_SysTools
        End Get
        Set(value As Integer)
            m_SysTools = value
        End Set
    End Property

    Public Property NoTools As Integer
        Get
            Return m_NoTools
        End Get
        Set(value As Integer)
            m_NoTools = value
        End Set
    End Property
#End Region
End Class
End Namespace
