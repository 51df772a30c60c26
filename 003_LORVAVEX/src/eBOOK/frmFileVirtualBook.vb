Namespace eBOOK
''' <summary>
''' Creates a virtual book over a sheet of an Excel file: EC290030 over an Excel source.
''' </summary>
Public Class frmFileVirtualBook
    Inherits MINETRA.WinForms.eBook.EC290030

    Public Sub New()
        MyBase.New(MINETRA.WinForms.eBook.CLS_VirtualBook.eSourceType.Excel)
    End Sub

End Class
End Namespace
