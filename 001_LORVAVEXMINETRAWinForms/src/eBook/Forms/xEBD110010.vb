Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Shows a book tree whose configuration has a book category; the tree is shown as xEBC670010
''' shows the others.
''' </summary>
Public Class xEBD110010
    Inherits LORVAVEX.MINETRA.WinForms.eBook.xEBC670010

    Public Property TreeConfg As CLS_BookTreeStructCfgInfo
        Get
            Return TreeStructCfg
        End Get
        Set(value As CLS_BookTreeStructCfgInfo)
            TreeStructCfg = value
        End Set
    End Property

End Class
End Namespace
