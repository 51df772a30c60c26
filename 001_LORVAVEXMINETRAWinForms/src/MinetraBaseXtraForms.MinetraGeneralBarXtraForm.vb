' Base form that shows the form name, a fixed version, the user's name and a program message in
' bar items.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.[GLOBAL]
Public Class xCRC200010
    Inherits MinetraBaseXtraForm1

    Public Property FormName As String
        Set(ByVal Value As String)
            FormNameBarStaticItem.Caption = Value
        End Set
        Get
            Return FormNameBarStaticItem.Caption
        End Get
    End Property

    Private Sub MinetraGeneralBarXtraForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VersionBarStaticItem.Caption = "5.2.0.7"
        ' The caption stays unchanged when there is no user or the name is empty.
        If Not gUsuario Is Nothing AndAlso Not String.IsNullOrEmpty(gUsuario.Nombre) Then UserNameBarStaticItem.Caption = gUsuario.Nombre
    End Sub

    Public Sub SetProgramMessage(ByVal Message As String)
        ProgramMessageBarStaticItem.Caption = Message
        ' Lets the new message repaint while the calling code is still busy on the UI thread.
        Application.DoEvents()
    End Sub
End Class
