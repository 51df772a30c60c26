Namespace eBOOK
''' <summary>
''' Creates a virtual book over a table of an Oracle database: EC290030 over an Oracle source.
''' </summary>
Public Class EC500010
    Inherits MINETRA.WinForms.eBook.EC290030

    Public Sub New()
        MyBase.New(MINETRA.WinForms.eBook.CLS_VirtualBook.eSourceType.Oracle)
    End Sub

End Class
End Namespace
