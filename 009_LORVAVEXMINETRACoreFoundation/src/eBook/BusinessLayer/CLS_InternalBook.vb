' Abstract base, with no members, that internal book classes inherit.
Namespace eBook.BusinessLayer
    Public MustInherit Class CLS_InternalBook

    End Class
End Namespace
