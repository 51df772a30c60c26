' Gives the eBank book a connection string, copied at construction from the global system
' configuration when available.
Imports LORVAVEX.EVRERA
Namespace eBOOK.DataLayer.DefaultBooks
Public Class CLS_BankDAL
    Public Property ConnectionString As String
    Public Sub New()
        ' With no configuration or an empty string, ConnectionString stays Nothing until a caller
        ' sets it.
        If Not [GLOBAL].CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub
    Public Const BookName As String = "eBank"
End Class
End Namespace
