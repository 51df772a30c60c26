''' <summary>
''' Process-wide state of the framework: the project settings, the corporate settings and the user
''' who signed in. Programs read the settings file into CONFIG at startup.
''' </summary>
Public Module [GLOBAL]

    ''' <summary>
    ''' Settings of the open project (Lorvavex.sys). Created unread, so its strings are empty until
    ''' Read() runs.
    ''' </summary>
    Public CONFIG As New BusinessLayer.CLS_Config99("Lorvavex")

    ''' <summary>
    ''' Settings of the corporate database (dbMINETRA), kept in MinetraCorp.sys.
    ''' </summary>
    Public CONFIG_CORP As New BusinessLayer.CLS_ConfigCorp("MinetraCorp")

    ''' <summary>
    ''' The signed-in user; Nothing until a login succeeds.
    ''' </summary>
    Public gUsuario As Classes.CLS_USUARIO

    ''' <summary>
    ''' Name and version of the satellite program shown in the ribbon's status bar.
    ''' </summary>
    Public ReadOnly Property SateliteProductName As String
        Get
            Return Application.ProductName
        End Get
    End Property
    Public ReadOnly Property SateliteProductVersion As String
        Get
            Return Application.ProductVersion
        End Get
    End Property

End Module
