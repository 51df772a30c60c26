Namespace eBook.BusinessLayer
    Public Interface IPolicy
        Sub ChangePermissionPolice(Enabled As Boolean)
    End Interface
End Namespace
Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_IntegratorPage_BAL
    End Class
    Public Class CLS_IntegratorSubset_BAL
    End Class
    Public Class CLS_ButtonsGroup_BAL
    End Class
    Public Class CLS_MenuVisualBAL
    End Class
    Public Class CLS_eLayoutConfig_BAL
    End Class
    Public Class CLS_eLayoutBookConfig_BAL
    End Class
    Public Class CLS_UsuariosFirmantesBAL
    End Class
    Public Class CLS_ActiveUsersBAL
    End Class
End Namespace
