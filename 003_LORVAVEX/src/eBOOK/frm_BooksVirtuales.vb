Namespace eBOOK
''' <summary>
''' Creates a virtual book over a table of a SQL Server database: EC290030 over a SQL source.
''' </summary>
Public Class frm_BooksVirtuales
    Inherits MINETRA.WinForms.eBook.EC290030

    Public Sub New()
        MyBase.New(MINETRA.WinForms.eBook.CLS_VirtualBook.eSourceType.SQL)
    End Sub

End Class
End Namespace
