Imports System.Data.SqlClient

Namespace DataAccess
''' <summary>
''' One open connection with one transaction, for a sequence of statements that must be saved
''' together. The caller ends it with CommitTransaction or RollBackTransaction.
''' </summary>
Public Class CLS_SqlCommandWithTransaction

    Private ReadOnly m_Connection As SqlConnection
    Private ReadOnly m_Transaction As SqlTransaction

    Public Sub New(ByVal ConnectionString As String)
        m_Connection = New SqlConnection(ConnectionString)
        m_Connection.Open()
        m_Transaction = m_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
    End Sub

    Public ReadOnly Property Connection As SqlConnection
        Get
            Return m_Connection
        End Get
    End Property
    Public ReadOnly Property Transaction As SqlTransaction
        Get
            Return m_Transaction
        End Get
    End Property

    Public Function ExecuteScalar(ByVal Sql As String) As Object
        Using cmd As New SqlCommand(Sql, m_Connection, m_Transaction)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function ExecuteNonQuery(ByVal Sql As String) As Integer
        Using cmd As New SqlCommand(Sql, m_Connection, m_Transaction)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Function ExecuteDatable(ByVal Sql As String) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlCommand(Sql, m_Connection, m_Transaction)
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    Public Sub CommitTransaction()
        m_Transaction.Commit()
        m_Connection.Close()
    End Sub

    Public Sub RollBackTransaction()
        If m_Transaction.Connection IsNot Nothing Then m_Transaction.Rollback()
        m_Connection.Close()
    End Sub

End Class
End Namespace
