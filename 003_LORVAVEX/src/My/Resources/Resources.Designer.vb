Namespace My.Resources

    ''' <summary>
    ''' The images that eBOOK reads through My.Resources, kept in My\Resources\Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("LORVAVEX.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property MinetraDiseno() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MinetraDiseno"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
