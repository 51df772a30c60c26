Namespace eBook.Forms
''' <summary>
''' Shows the findings of the closing validation of an accounting period (xEBD220010).
''' </summary>
Public Class frmCierreValidacResult

    Public Property msjeValidacion As String
        Get
            Return txtMensaje.Text
        End Get
        Set(ByVal value As String)
            txtMensaje.Text = value
        End Set
    End Property

End Class
End Namespace
