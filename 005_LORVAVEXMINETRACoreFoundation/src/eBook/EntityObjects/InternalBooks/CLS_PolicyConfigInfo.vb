Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' One policy capture configuration. Status is Active when the stored Estatus is 1.
    ''' </summary>
    Public Class CLS_PolicyConfigInfo

        Public Enum eStatus
            Active = 1
            Activo = 1
        End Enum

        Public Property Id As Integer
        Public Property Code As String = ""
        Public Property Name As String = ""
        Public Property BookId As Integer
        Public Property TemplateId As Integer
        Public Property AccountingSystemId As Integer
        Public Property ActualFolio As Integer
        Public Property Status As eStatus

    End Class
End Namespace
