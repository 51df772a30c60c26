Namespace eBook.Forms
''' <summary>
''' The wait form of the accounting-system screens (xEBD200010, xEBD220010) while they load or
''' process a period.
''' </summary>
Public Class xEBD230010

    Public Sub SetCaption(ByVal caption As String)
        ProgressPanel1.Caption = caption
    End Sub

    Public Sub SetDescription(ByVal description As String)
        ProgressPanel1.Description = description
    End Sub

End Class
End Namespace
