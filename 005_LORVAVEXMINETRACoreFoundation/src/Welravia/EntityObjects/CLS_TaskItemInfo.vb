' Holds one item of a task list: the list it belongs to, its own id, description, type, parameter
' text, order, two follow-on item ids, enabled and run status, last run date, and input and output
' variable text. Each property only reads or writes its private field, and FieldName pairs each
' property with an external field name. Nothing here links the follow-on ids to other items; they
' are plain integers.
Namespace Welravia.EntityObjects
Public Class CLS_TaskItemInfo

    Private m_TasklistId As Integer
    Private m_ItemId As Integer
    ''' <summary>
    ''' String fields start as an empty string rather than Nothing, so callers reading them need no
    ''' null check unless someone assigns Nothing.
    ''' </summary>
    Private m_ItemDescription As String = ""
    Private m_ItemTypeId As Integer
    Private m_ItemParam As String = ""
    Private m_ItemOrder As Integer
    Private m_NextItemSucc As Integer
    Private m_NextItemFail As Integer
    ''' <summary>
    ''' EnabledStatus is an Integer here, whereas CLS_TaskListInfo keeps its EnabledStatus as a
    ''' Boolean, so one cannot be assigned to the other without a conversion.
    ''' </summary>
    Private m_EnabledStatus As Integer
    Private m_ExecutionStatus As Integer
    ''' <summary>
    ''' Every new item starts with the date it was constructed, at midnight, rather than
    ''' Date.MinValue, so an item that has never run still shows a date.
    ''' </summary>
    Private m_LastExecution As Date = Today
    Private m_InputVariables As String = ""
    Private m_OutputVariables As String = ""

    ''' <summary>
    ''' Several names differ from their property: ExecutionStatus goes with Run_Status,
    ''' LastExecution with Last_Run, InputVariables with Pre_Proc and OutputVariables with
    ''' Post_Proc. TaskListId uses the same string, TaskList_Id, as CLS_TaskListInfo.FieldName.Id.
    ''' </summary>
    Public Class FieldName
        Public Const TaskListId = "TaskList_Id"
        Public Const ItemId = "Item_Id"
        Public Const ItemDescription = "Item_Desc"
        Public Const ItemTypeId = "ItemTypeId"
        Public Const ItemParam = "ItemParam"
        Public Const ItemOrder = "Item_Order"
        Public Const NextItemSucc = "Next_Item_Succ"
        Public Const NextItemFail = "Next_Item_Fail"
        Public Const EnabledStatus = "EnabledStatus"
        Public Const RunStatus = "Run_Status"
        Public Const InputVariables = "Pre_Proc"
        Public Const OutputVariables = "Post_Proc"
        Public Const LastExecution = "Last_Run"
    End Class

    Public Property TaskListId() As Integer
        Get
            Return m_TasklistId
        End Get
        Set(ByVal value As Integer)
            m_TasklistId = value
        End Set
    End Property
    Public Property ItemId() As Integer
        Get
            Return m_ItemId
        End Get
        Set(ByVal value As Integer)
            m_ItemId = value
        End Set
    End Property
    Public Property ItemDescription() As String
        Get
            Return m_ItemDescription
        End Get
        Set(ByVal value As String)
            m_ItemDescription = value
        End Set
    End Property
    Public Property ItemTypeId() As Integer
        Get
            Return m_ItemTypeId
        End Get
        Set(ByVal value As Integer)
            m_ItemTypeId = value
        End Set
    End Property
    Public Property ItemParam() As String
        Get
            Return m_ItemParam
        End Get
        Set(ByVal value As String)
            m_ItemParam = value
        End Set
    End Property
    Public Property ItemOrder() As Integer
        Get
            Return m_ItemOrder
        End Get
        Set(ByVal value As Integer)
            m_ItemOrder = value
        End Set
    End Property
    Public Property NextItemSucc() As Integer
        Get
            Return m_NextItemSucc
        End Get
        Set(ByVal value As Integer)
            m_NextItemSucc = value
        End Set
    End Property
    Public Property NextItemFail() As Integer
        Get
            Return m_NextItemFail
        End Get
        Set(ByVal value As Integer)
            m_NextItemFail = value
        End Set
    End Property
    Public Property EnabledStatus() As Integer
        Get
            Return m_EnabledStatus
        End Get
        Set(ByVal value As Integer)
            m_EnabledStatus = value
        End Set
    End Property
    Public Property ExecutionStatus() As Integer
        Get
            Return m_ExecutionStatus
        End Get
        Set(ByVal value As Integer)
            m_ExecutionStatus = value
        End Set
    End Property

    Public Property LastExecution() As Date
        Get
            Return m_LastExecution
        End Get
        Set(ByVal value As Date)
            m_LastExecution = value
        End Set
    End Property
    Public Property InputVariables() As String
        Get
            Return m_InputVariables
        End Get
        Set(ByVal value As String)
            m_InputVariables = value
        End Set
    End Property
    Public Property OutputVariables() As String
        Get
            Return m_OutputVariables
        End Get
        Set(ByVal value As String)
            m_OutputVariables = value
        End Set
    End Property


End Class
End Namespace
