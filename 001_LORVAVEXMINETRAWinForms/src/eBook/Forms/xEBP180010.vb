Namespace eBook.Forms
''' <summary>
''' Runs a task list: the task list runner of Welravia (SC240020), opened from eBook with the
''' documentation address of the option that starts it.
''' </summary>
Public Class xEBP180010
    Inherits LORVAVEX.MINETRA.WinForms.Welravia.SC240020

    Public Property UrlDocumentation As String

End Class
End Namespace
