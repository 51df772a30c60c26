' Prepares data access for the EnvironmentVariables book. When a system connection string is
' configured, the constructor stores it and looks up the book's header table name through
' CLS_MAESTRA.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace Common.DataLayer
Public Class CLS_EnvironmentVariablesDAL
    Public Const BookName As String = "EnvironmentVariables"

    Public MaestraDAL As CLS_MAESTRA
    Private HeaderTableName As String

    ''' <summary>
    ''' Requires [GLOBAL].CONFIG to exist. With an empty connection string, MaestraDAL and
    ''' HeaderTableName stay Nothing.
    ''' </summary>
    Public Sub New()
        If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            MaestraDAL = New CLS_MAESTRA
            HeaderTableName = MaestraDAL.GetHeaderTableName(BookName)
        End If
    End Sub

    Property ConnectionString As String

End Class
End Namespace
