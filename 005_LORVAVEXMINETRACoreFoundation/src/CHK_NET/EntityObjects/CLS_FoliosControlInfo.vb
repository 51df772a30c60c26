Namespace CHK_NET.EntityObjects

    ''' <summary>
    ''' A movement of the electronic-invoice folios of a licence, as the licence service's SetFoliosLicense takes it.
    ''' </summary>
    Public Class CLS_FoliosControlInfo
    End Class
End Namespace
