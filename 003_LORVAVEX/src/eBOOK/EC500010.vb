Namespace eBOOK
''' <summary>
''' Book virtual de Oracle: CLS_BookVirtual saves no Oracle connection (protocol, port, service name), so the screen holds only its window.
''' </summary>
Public Class EC500010
End Class
End Namespace
