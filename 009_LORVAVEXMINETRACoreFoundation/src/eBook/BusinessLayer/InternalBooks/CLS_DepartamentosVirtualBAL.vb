Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' The book of virtual departments (DepartamentosVirtual): each groups real departments in its
    ''' detail, which the trial balance script reads (XDEPTOVIRTUALDETALLE).
    ''' </summary>
    Public Class CLS_DepartamentosVirtualBAL

        Public Const m_BookName As String = "DepartamentosVirtual"

        ''' <summary>
        ''' Id of the help over the virtual departments (Clave, Descripcion), created on first use; 0
        ''' when the book is not registered.
        ''' </summary>
        Public Shared Function GetHelp_DeptoVirtual() As Integer
            Return GetOrCreateHelp(m_BookName, "Clave", "Descripcion")
        End Function

    End Class

End Namespace
