Namespace eBook.Forms
''' <summary>
''' Runs a task list: the task list runner of Welravia (SC240020), opened from eBook with the
''' documentation address of the option that starts it.
''' </summary>
Public Class xEBP180010
    Inherits LORVAVEX.MINETRA.WinForms.Welravia.SC240020

    Public Property UrlDocumentation As String

    ''' <summary>The task list is given afterwards through TaskList_Id (CLS_EXEC_MENU_OPTIONS does so).</summary>
    Public Sub New()
        MyBase.New(0)
    End Sub

    Public Sub New(ByVal TaskList_Id As Integer)
        MyBase.New(TaskList_Id)
    End Sub

End Class
End Namespace
