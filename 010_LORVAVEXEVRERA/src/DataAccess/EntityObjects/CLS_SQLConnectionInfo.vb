Namespace DataAccess.EntityObjects
''' <summary>
''' Server, login and database of one SQL Server database.
''' </summary>
Public Class CLS_SQLConnectionInfo
    Public Sub New()
    End Sub
    Public Sub New(ByVal Server As String, ByVal UserName As String, ByVal Password As String, ByVal Database As String)
        Me.Server = Server
        Me.UserName = UserName
        Me.Password = Password
        Me.Database = Database
    End Sub
    Public Property Server As String
    Public Property UserName As String
    Public Property Password As String
    Public Property Database As String
End Class
End Namespace
