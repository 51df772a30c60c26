Namespace eBOOK
''' <summary>
''' Book virtual de Oracle: CLS_BookVirtual saves no Oracle connection (protocol, port, service name), so the screen holds only its window.
''' </summary>
Public Class EC500010
    Inherits frmPlainOption

    Public Sub New()
        Me.Text = "Book virtual de Oracle"
    End Sub
End Class
End Namespace
