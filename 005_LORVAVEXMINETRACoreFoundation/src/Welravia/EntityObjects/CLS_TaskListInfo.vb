' Holds one task list: its id, code, name, description, enabled flag, creator and creation date,
' current step and a silent-mode flag. Each property wraps its private field and carries
' System.ComponentModel attributes for a PropertyGrid, and FieldName pairs each property with an
' external field name. The attributes mark every property read-only, yet every setter is public,
' so code can still change any value.
Imports System.ComponentModel

Namespace Welravia.EntityObjects
Public Class CLS_TaskListInfo

    Private m_Id As Integer
    ''' <summary>
    ''' Strings start empty rather than Nothing. CreationDate has no initializer and starts at
    ''' Date.MinValue, and CurrentStep starts at 0.
    ''' </summary>
    Private m_Code As String = ""
    Private m_Name As String = ""
    Private m_Description As String = ""
    Private m_EnabledStatus As Boolean
    Private m_CreationDate As Date
    Private m_CreationUser As String = ""
    Private m_CurrenStep As Integer
    ''' <summary>
    ''' This field is explicitly False, which is also the Boolean default, so silent mode is off for
    ''' a new instance until a caller sets it.
    ''' </summary>
    Private m_IsSilenceMode As Boolean = False

    ''' <summary>
    ''' Id uses TaskList_Id, the same string as CLS_TaskItemInfo.FieldName.TaskListId, while
    ''' Description uses the plain string Description. EnabledStatus, CreationDate and CurrentStep
    ''' map to underscore-separated names.
    ''' </summary>
    Public Class FieldName
        Public Const Id = "TaskList_Id"
        Public Const Code = "Code"
        Public Const Name = "TaskList_Name"
        Public Const Description = "Description"
        Public Const EnabledStatus = "Enabled_Status"
        Public Const CreationDate = "Create_Date"
        Public Const CreationUser = "Create_User"
        Public Const CurrentStep = "Current_Step"
        Public Const IsSilenceMode = "Silence_Mode"
    End Class

    ''' <summary>
    ''' ReadOnly(True) only stops a PropertyGrid from editing the value, and Bindable(True) marks
    ''' the property as suitable for data binding. Neither affects the public setter, and the same
    ''' set of attributes repeats on every property below.
    ''' </summary>
    <Description("Indica el id de la lista de tareas"),
    DisplayName("Id"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property

    <Description("Indica la clave de la tarea"),
    DisplayName("Clave"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property Code() As String
        Get
            Return m_Code
        End Get
        Set(ByVal value As String)
            m_Code = value
        End Set
    End Property

    <Description("Indica el nombre de la lista de tareas"),
    DisplayName("Nombre"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property
    <Description("Indica la descripción de la lista de tareas"),
    DisplayName("Descripcion"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property

    ''' <summary>
    ''' This property is a Boolean here, whereas CLS_TaskItemInfo.EnabledStatus is an Integer, so
    ''' copying one to the other needs a conversion.
    ''' </summary>
    <Description("Indica si la lista está habilitada o deshabilitada"),
    DisplayName("Activa"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property EnabledStatus() As Boolean
        Get
            Return m_EnabledStatus
        End Get
        Set(ByVal value As Boolean)
            m_EnabledStatus = value
        End Set
    End Property

    <Description("Indica la fecha de creación de la lista de tareas"),
    DisplayName("FechaCreacion"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property CreationDate() As Date
        Get
            Return m_CreationDate
        End Get
        Set(ByVal value As Date)
            m_CreationDate = value
        End Set
    End Property

    <Description("Indica el usuario que creó la lista de tareas"),
    DisplayName("UsuarioCreacion"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property CreationUser() As String
        Get
            Return m_CreationUser
        End Get
        Set(ByVal value As String)
            m_CreationUser = value
        End Set
    End Property
    ''' <summary>
    ''' CurrentStep is a plain integer with no range check, and nothing in this class moves it
    ''' forward, so it changes only when a caller assigns it.
    ''' </summary>
    <Description("Indica el paso en el cual se encuentra la ejecución de la lista de tareas"),
    DisplayName("PasoActual"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property CurrentStep() As Integer
        Get
            Return m_CurrenStep
        End Get
        Set(ByVal value As Integer)
            m_CurrenStep = value
        End Set
    End Property

    <Description("Indica si la lista de tareas debe ejecutarse sin la pantalla de interacción con el usuario."),
    DisplayName("ModoSilecionso"),
    Category("Data"),
    Browsable(True),
    [ReadOnly](True),
    Bindable(True),
    DesignOnly(False)>
    Public Property IsSilenceMode() As Boolean
        Get
            Return m_IsSilenceMode
        End Get
        Set(ByVal value As Boolean)
            m_IsSilenceMode = value
        End Set
    End Property

End Class
End Namespace
