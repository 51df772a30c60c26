Imports System.Threading

Namespace BackgroundTask
''' <summary>
''' Runs a long task on a worker thread and brings its step reports back to the thread that created
''' it (the form's), where GralCallBack is raised for each FireEvent of the worker.
''' </summary>
Public Class CLS_BackgroundCallBack

    Public Event GralCallBack(ByVal sender As Object, ByVal e As CLS_BackgroundResponse)

    Private ReadOnly m_Context As SynchronizationContext = SynchronizationContext.Current
    Private m_CancellationPending As Boolean

    Public ReadOnly Property ThreadToRun As Thread
    Public ReadOnly Property CancellationPending As Boolean
        Get
            Return m_CancellationPending
        End Get
    End Property

    ''' <summary>
    ''' Starts the worker thread.
    ''' </summary>
    Public Sub RunMethod(ByVal Worker As Thread)
        m_CancellationPending = False
        _ThreadToRun = Worker
        Worker.Start()
    End Sub

    ''' <summary>
    ''' Reports a step; the handlers run on the creating thread, in the order of the reports.
    ''' </summary>
    Public Sub FireEvent(ByVal Info As CLS_BackgroundResponseInfo)
        Dim args As New CLS_BackgroundResponse(Info)
        If m_Context Is Nothing OrElse SynchronizationContext.Current Is m_Context Then
            RaiseEvent GralCallBack(Me, args)
        Else
            m_Context.Post(Sub(state) RaiseEvent GralCallBack(Me, args), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Asks the worker to stop; it reads CancellationPending.
    ''' </summary>
    Public Sub CancelTask()
        m_CancellationPending = True
    End Sub

    ''' <summary>
    ''' Stops the worker thread at once.
    ''' </summary>
    Public Sub Abort()
        If _ThreadToRun IsNot Nothing AndAlso _ThreadToRun.IsAlive Then _ThreadToRun.Abort()
    End Sub

End Class

''' <summary>
''' Arguments of GralCallBack.
''' </summary>
Public Class CLS_BackgroundResponse
    Inherits EventArgs

    Public Sub New(ByVal Response As CLS_BackgroundResponseInfo)
        Me.Response = Response
    End Sub
    Public ReadOnly Property Response As CLS_BackgroundResponseInfo
End Class

''' <summary>
''' One step report of a background task. StepCustom names the step (SHOWLOADING, ERROR,
''' FINISHED ...); the other members carry its data.
''' </summary>
Public Class CLS_BackgroundResponseInfo
    Public Property StepCustom As String
    Public Property StrValue As String
    Public Property MssgGral As String
    Public Property MssgDet As String
    Public Property MssgError As String
    Public Property Str As String
    Public Property SatelliteName As String
    Public Property IntValue As Integer
    Public Property Id As Integer
    Public Property I As Integer
    Public Property DecimalValue As Double
    Public Property BoolValue As Boolean
    Public Property TableValue As DataTable
    Public Property dtMenu As DataTable
    Public Property dtRibbon As DataTable
    Public Property Obj As Object
    Public Property Status As Object
    Public Property GridCol As Object
    Public Property GeneralBook As Object
    Public Property DockPanels As Object
    Public Property dtResult As Object
End Class
End Namespace
