' Describes one book as a set of stored settings: name, description, template, dates, folio
' counters, status, report and process strings, kind flags, partial names, task lists, folder and
' the names of its header and detail tables. Each property reads or writes one stored value with
' no validation, except projectId, which keeps its value as text and converts it on every access.
' Field initializers set the defaults for each instance, so a new object is already active, starts
' both folios at 1 and carries the day it was built. The nested eStatus enum and FieldName class
' supply the status values and three string keys.
Namespace eBook.EntityObjects
Public Class CLS_BookInfo

#Region "Local Methods"

    Private m_id As Integer
    Private m_Name As String = ""
    Private m_Description As String = ""
    Private m_TemplateId As Integer
    ''' <summary>
    ''' The three Date fields set to Today are evaluated when each instance is constructed, so they
    ''' hold that day at midnight, not the exact moment. An object kept past midnight still shows
    ''' the earlier day.
    ''' </summary>
    Private m_CreateDate As Date = Today
    Private m_CloseDate As Date = Today
    ''' <summary>
    ''' Both folio counters start at 1, and nothing here ties them together: setting InitialFolio
    ''' does not move ActualFolio, and neither is checked against the other or against zero.
    ''' </summary>
    Private m_InitialFolio As Integer = 1
    Private m_ActualFolio As Integer = 1
    ''' <summary>
    ''' eStatus.Active is the enum's zero value, so this initializer matches what an unassigned
    ''' eStatus would hold anyway.
    ''' </summary>
    Private m_Status As CLS_BookInfo.eStatus = eStatus.Active
    Private m_LastUser As String = ""
    Private m_LastModification As Date = Today
    ''' <summary>
    ''' Report1, Report2 and the process and parameter strings start as empty strings rather than
    ''' Nothing.
    ''' </summary>
    Private m_Report1 As String = ""
    Private m_Position As Integer
    Private m_isMonthly As Boolean = False
    Private m_Report2 As String = ""
    Private m_OptionalProcess As String = ""
    Private m_OptionalParameters As String = ""
    Private m_MandatoryProcess As String = ""
    Private m_MandatoryParameters As String = ""
    ''' <summary>
    ''' The four kind flags IsVirtualBook, IsWorkSpace, IsInternalBook and IsExcelBook are
    ''' independent Booleans, all False by default, and nothing here stops more than one from being
    ''' True at the same time.
    ''' </summary>
    Private m_IsVirtualBook As Boolean = False
    Private m_IsWorkSpace As Boolean = False
    ''' <summary>
    ''' Se migra todas las tablas de documentos 
    ''' a tablas INTERNAS PARA OPTIMIZAR EL ESPACIO
    ''' EN LA TABLA DE DOCUMENTOS, POR LO TANTO YA 
    ''' NO EXISTE LA TABLA FÍSICA DEL LIBRO.
    ''' </summary>
    Private m_IsInternalBook As Boolean = False
    Private m_IsExcelBook As Boolean = False
    ''' <summary>
    ''' PartialName1 to PartialName5 are five separate strings, each starting empty; this class does
    ''' not join or order them.
    ''' </summary>
    Private m_PartialName1 As String = ""
    Private m_PartialName2 As String = ""
    Private m_PartialName3 As String = ""
    Private m_PartialName4 As String = ""
    Private m_PartialName5 As String = ""
    Private m_TaskList1 As Integer
    Private m_TaskList2 As Integer
    Private m_Folder As String = ""
    Private m_HeaderTable As String = ""
    ''' <summary>
    ''' Unlike the other string fields above, these four fields have no initializer and start as
    ''' Nothing. DetailTableName, ModuleName and sobrenombre therefore return Nothing until set,
    ''' while HeaderTableName returns an empty string, so callers comparing them must handle both.
    ''' </summary>
    Private m_DetailTable As String
    Private m_ModuleName As String
    Private m_projectId As String
    Private m_sobrenombre As String

#End Region

#Region "Public Methods"
    Public Overloads Property Id() As Integer
        Get
            Return m_id
        End Get
        Set(ByVal Value As Integer)
            m_id = Value
        End Set
    End Property
    Public Overloads Property Name() As String
        Get
            Return m_Name
        End Get
        set(value As String)
            m_Name = value
        End Set
    End Property
    Public Overloads Property Description() As String
        Get
            Return m_Description
        End Get
        set(value As String)
            m_Description = value
        End Set
    End Property
    Public Overloads Property TemplateId() As Integer
        Get
            Return m_TemplateId
        End Get
        set(value As Integer)
            m_TemplateId = value
        End Set
    End Property
    Public Overloads Property CreateDate() As Date
        Get
            Return m_CreateDate
        End Get
        set(value As Date)
            m_CreateDate = value
        End Set
    End Property
    Public Overloads Property CloseDate() As Date
        Get
            Return m_CloseDate
        End Get
        set(value As Date)
            m_CloseDate = value
        End Set
    End Property
    Public Overloads Property InitialFolio() As Integer
        Get
            Return m_InitialFolio
        End Get
        set(value As Integer)
            m_InitialFolio = value
        End Set
    End Property
    ''' <summary>
    ''' Stores whatever is assigned, including values below InitialFolio or negative ones.
    ''' </summary>
    Public Overloads Property ActualFolio() As Integer
        Get
            Return m_ActualFolio
        End Get
        set(value As Integer)
            m_ActualFolio = value
        End Set
    End Property
    Public Overloads Property Status() As CLS_BookInfo.eStatus
        Get
            Return m_Status
        End Get
        set(value As CLS_BookInfo.eStatus)
            m_Status = value
        End Set
    End Property
    Public Overloads Property LastUser() As String
        Get
            Return m_LastUser
        End Get
        set(value As String)
            m_LastUser = value
        End Set
    End Property
    Public Overloads Property LastModification() As Date
        Get
            Return m_LastModification
        End Get
        set(value As Date)
            m_LastModification = value
        End Set
    End Property
    Public Overloads Property Report1() As String
        Get
            Return m_Report1
        End Get
        set(value As String)
            m_Report1 = value
        End Set
    End Property
    Public Overloads Property Position() As Integer
        Get
            Return m_Position
        End Get
        set(value As Integer)
            m_Position = value
        End Set
    End Property
    Public Overloads Property isMonthlyBook() As Boolean
        Get
            Return m_isMonthly
        End Get
        set(value As Boolean)
            m_isMonthly = value
        End Set
    End Property
    Public Overloads Property Report2() As String
        Get
            Return m_Report2
        End Get
        set(value As String)
            m_Report2 = value
        End Set
    End Property
    Public Overloads Property OptionalProcess() As String
        Get
            Return m_OptionalProcess
        End Get
        set(value As String)
            m_OptionalProcess = value
        End Set
    End Property
    Public Overloads Property OptionalParameters() As String
        Get
            Return m_OptionalParameters
        End Get
        set(value As String)
            m_OptionalParameters = value
        End Set
    End Property
    Public Overloads Property MandatoryProcess() As String
        Get
            Return m_MandatoryProcess
        End Get
        set(value As String)
            m_MandatoryProcess = value
        End Set
    End Property

    Public Overloads Property MandatoryParameters() As String
        Get
            Return m_MandatoryParameters
        End Get
        set(value As String)
            m_MandatoryParameters = value
        End Set
    End Property

    Public Overloads Property IsVirtualBook() As Boolean
        Get
            Return m_IsVirtualBook
        End Get
        set(value As Boolean)
            m_IsVirtualBook = value
        End Set
    End Property

    Public Overloads Property IsWorkSpace() As Boolean
        Get
            Return m_IsWorkSpace
        End Get
        set(value As Boolean)
            m_IsWorkSpace = value
        End Set
    End Property

    Public Overloads Property IsInternalBook() As Boolean
        Get
            Return m_IsInternalBook
        End Get
        set(value As Boolean)
            m_IsInternalBook = value
        End Set
    End Property
    Public Overloads Property IsExcelBook() As Boolean
        Get
            Return m_IsExcelBook
        End Get
        set(value As Boolean)
            m_IsExcelBook = value
        End Set
    End Property

    Public Overloads Property PartialName1() As String
        Get
            Return m_PartialName1
        End Get
        set(value As String)
            m_PartialName1 = value
        End Set
    End Property
    Public Overloads Property PartialName2() As String
        Get
            Return m_PartialName2
        End Get
        set(value As String)
            m_PartialName2 = value
        End Set
    End Property
    Public Overloads Property PartialName3() As String
        Get
            Return m_PartialName3
        End Get
        set(value As String)
            m_PartialName3 = value
        End Set
    End Property
    Public Overloads Property PartialName4() As String
        Get
            Return m_PartialName4
        End Get
        set(value As String)
            m_PartialName4 = value
        End Set
    End Property
    Public Overloads Property PartialName5() As String
        Get
            Return m_PartialName5
        End Get
        set(value As String)
            m_PartialName5 = value
        End Set
    End Property

    Public Overloads Property TaskList1() As Integer
        Get
            Return m_TaskList1
        End Get
        set(value As Integer)
            m_TaskList1 = value
        End Set
    End Property
    Public Overloads Property TaskList2() As Integer
        Get
            Return m_TaskList2
        End Get
        set(value As Integer)
            m_TaskList2 = value
        End Set
    End Property


    Public Overloads Property Folder() As String
        Get
            Return m_Folder
        End Get
        set(value As String)
            m_Folder = value
        End Set
    End Property

    Public Overloads Property HeaderTableName() As String
        Get
            Return m_HeaderTable
        End Get
        set(value As String)
            m_HeaderTable = value
        End Set
    End Property


    Public Overloads Property DetailTableName() As String
        Get
            Return m_DetailTable
        End Get
        set(value As String)
            m_DetailTable = value
        End Set
    End Property

    ''' <summary>
    ''' IsForModule is auto-implemented, so it starts as False and has no named field among those
    ''' above; FieldName.IsForModule gives its key.
    ''' </summary>
    Public Overloads Property IsForModule() As Boolean

    Public Overloads Property ModuleName() As String
        Get
            Return m_ModuleName
        End Get
        set(value As String)
            m_ModuleName = value
        End Set
    End Property

    ''' <summary>
    ''' IdObjetoObligatorio is auto-implemented and starts at 0; its key is
    ''' FieldName.IdObjetoObligatorio.
    ''' </summary>
    Public Overloads Property IdObjetoObligatorio() As Integer

    ''' <summary>
    ''' The value is kept as a string and converted in both directions. Assigning 42 stores "42"
    ''' through CStr, and reading it back parses "42" through CInt, giving 42 again, so any value
    ''' that arrives through the setter survives the round trip.
    ''' </summary>
    Public Overloads Property projectId() As Integer
        Get
            Return CInt(m_projectId)
        End Get

        set(value As Integer)
            m_projectId = CStr(value)
        End set
    End Property

    Public Overloads Property sobrenombre() As String
        Get
            Return m_sobrenombre
        End Get
        set(value As String)
            m_sobrenombre = value
        End set
    End Property
#End Region

    ''' <summary>
    ''' Active is 0 and Inactive is 1, and every name below is an alias for one of those two values,
    ''' so eStatus.Deleted = eStatus.Inactive and eStatus.Online = eStatus.Active are both True.
    ''' Comparisons work on the number, but turning a value back into a name cannot tell which alias
    ''' was used: a value set as Disabled may print as any name that shares 1.
    ''' </summary>
    Enum eStatus
        Active
        Inactive
        ' Other names the callers use for the same two states (estatus 'A' / 'D').
        Activo = Active
        ACT = Active
        eActivated = Active
        Online = Active
        Editable = Active
        Deleted = Inactive
        Disabled = Inactive
    End Enum


    ''' <summary>
    ''' Holds string keys whose text is exactly the matching property name. Only IsForModule,
    ''' ModuleName and IdObjetoObligatorio have keys here.
    ''' </summary>
    Public Class FieldName

        Public Const IsForModule = "IsForModule"
        Public Const ModuleName = "ModuleName"
        Public Const IdObjetoObligatorio = "IdObjetoObligatorio"

    End Class

End Class
End Namespace
