Namespace eBook.BusinessLayer
    ''' <summary>
    ''' A form that holds a policy (accounting entry) capture and lets it turn its permission
    ''' controls on or off.
    ''' </summary>
    Public Interface IPolicy
        Sub ChangePermissionPolice(Enabled As Boolean)
    End Interface
End Namespace
