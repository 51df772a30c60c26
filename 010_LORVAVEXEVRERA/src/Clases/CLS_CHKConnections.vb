Imports System.Data.SqlClient

Namespace Clases
''' <summary>
''' One open connection and transaction per connection string, shared by every SqlHelper call
''' while it is set as SqlHelper.CHKConnections, so that a save touching several tables commits or
''' rolls back as a whole.
''' </summary>
Public Class CLS_CHKConnections

    Private ReadOnly m_Connections As New Dictionary(Of String, Tuple(Of SqlConnection, SqlTransaction))(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Starts with no connection open; each connection string gets its connection and transaction
    ''' the first time it is asked for.
    ''' </summary>
    Public Sub StartConnectionsAndTransactions()
        EndAll(False)
    End Sub

    Public Function GetConnection(ByVal ConnectionString As String) As Tuple(Of SqlConnection, SqlTransaction)
        Dim pair As Tuple(Of SqlConnection, SqlTransaction) = Nothing
        If Not m_Connections.TryGetValue(ConnectionString, pair) Then
            Dim cnx As New SqlConnection(ConnectionString)
            cnx.Open()
            pair = Tuple.Create(cnx, cnx.BeginTransaction(IsolationLevel.ReadCommitted))
            m_Connections.Add(ConnectionString, pair)
        End If
        Return pair
    End Function

    ''' <summary>
    ''' Commits every transaction, closes the connections and stops the sharing.
    ''' </summary>
    Public Sub CloseWithCommit()
        Try
            EndAll(True)
        Finally
            StopSharing()
        End Try
    End Sub

    ''' <summary>
    ''' Rolls back every transaction, closes the connections and stops the sharing.
    ''' </summary>
    Public Sub CloseWithRollBack()
        Try
            EndAll(False)
        Finally
            StopSharing()
        End Try
    End Sub

    Private Sub EndAll(ByVal Commit As Boolean)
        Try
            For Each pair In m_Connections.Values
                ' A transaction that the server already ended has no connection any more.
                If pair.Item2.Connection IsNot Nothing Then
                    If Commit Then pair.Item2.Commit() Else pair.Item2.Rollback()
                End If
                pair.Item1.Close()
            Next
        Finally
            m_Connections.Clear()
        End Try
    End Sub

    Private Sub StopSharing()
        If DataAccess.SqlHelper.CHKConnections Is Me Then DataAccess.SqlHelper.CHKConnections = Nothing
    End Sub

End Class
End Namespace
