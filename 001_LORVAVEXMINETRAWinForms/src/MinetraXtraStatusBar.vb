' Presents a form name, version, user name and message in a status bar by reading and writing the
' captions of its bar items directly. On Load it replaces the version with the application's
' product version and shows gUsuario's name when one exists.
Imports DevExpress.Utils
Imports LORVAVEX.EVRERA.[GLOBAL]
Public Class MinetraXtraStatusBar

#Region "Propiedades"
    ''' <summary>
    ''' None of these properties keeps its own field, so reading one returns whatever caption is
    ''' currently displayed.
    ''' </summary>
    Public Property FormName As String
        Get
            Return FormNameBarStaticItem.Caption
        End Get
        Set(value As String)
            FormNameBarStaticItem.Caption = value
        End Set
    End Property
    Public Property Version As String
        Get
            Return VersionBarStaticItem.Caption
        End Get
        Set(value As String)
            VersionBarStaticItem.Caption = value
        End Set
    End Property
    Public Property UserName As String
        Get
            Return UserNameBarStaticItem.Caption
        End Get
        Set(value As String)
            UserNameBarStaticItem.Caption = value
        End Set
    End Property
    Public Property ProgramMessage As String
        Get
            Return ProgramMessageBarStaticItem.Caption
        End Get
        Set(value As String)
            ProgramMessageBarStaticItem.Caption = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' A Version assigned before Load is overwritten here.
    ''' </summary>
    Private Sub MinetraXtraStatusBar_Load(sender As Object, e As EventArgs) Handles Me.Load
        VersionBarStaticItem.Caption = Application.ProductVersion
        ' With gUsuario missing or its Nombre empty, any UserName assigned earlier is kept.
        If gUsuario IsNot Nothing AndAlso Not String.IsNullOrEmpty(gUsuario.Nombre) Then
            UserNameBarStaticItem.Caption = gUsuario.Nombre
        End If
    End Sub
End Class
