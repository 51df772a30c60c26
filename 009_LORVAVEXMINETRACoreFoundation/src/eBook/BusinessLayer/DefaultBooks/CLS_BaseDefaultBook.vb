Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Base of the default books. CLS_Book.VerifyDefaultBookHelps creates every class derived
    ''' directly from it, and runs VerifyHelpinFields on the one whose Book_Name matches.
    ''' </summary>
    Public MustInherit Class CLS_BaseDefaultBook
        Public MustOverride ReadOnly Property Book_Name As String
        Public MustOverride Sub VerifyHelpinFields()
    End Class
End Namespace
