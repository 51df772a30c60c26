Imports System.Data.SqlClient

Namespace DataAccess
''' <summary>
''' A connected data adapter over one SELECT: SetDataAdapter_ builds the SqlDataAdapter with a
''' SqlCommandBuilder, so that Fill reads the rows and Update writes the changes back. Without a
''' connection string the eBook database of the open project is used.
''' </summary>
Public Class CLS_SQL_DATA

    Private m_ConnectionString As String
    Private m_Connection As SqlConnection
    Private m_DataAdapter As SqlDataAdapter
    Private m_CommandBuilder As SqlCommandBuilder
    Private ReadOnly m_Command As New SqlCommand

    Public Sub New()
    End Sub
    Public Sub New(ByVal ConnectionString As String)
        m_ConnectionString = ConnectionString
    End Sub

    Public ReadOnly Property Connection As SqlConnection
        Get
            Return m_Connection
        End Get
    End Property
    ''' <summary>
    ''' The adapter of the last SetDataAdapter_; before one, an adapter on the connection string
    ''' whose SelectCommand text the caller sets.
    ''' </summary>
    Public ReadOnly Property DataAdapter As SqlDataAdapter
        Get
            If m_DataAdapter Is Nothing Then SetDataAdapter_("")
            Return m_DataAdapter
        End Get
    End Property
    Public ReadOnly Property Command As SqlCommand
        Get
            Return m_Command
        End Get
    End Property

    Private ReadOnly Property ConnectionString As String
        Get
            Return If(m_ConnectionString, [GLOBAL].CONFIG.SystemConnectionString)
        End Get
    End Property

    ''' <summary>
    ''' Creates the Connection (closed) from the connection string given to the constructor.
    ''' </summary>
    Public Sub SetConnection_()
        m_Connection = New SqlConnection(ConnectionString)
    End Sub
    Public Sub SetConnection_(ByVal ConnectionString As String)
        m_ConnectionString = ConnectionString
        SetConnection_()
    End Sub

    Public Sub SetDataAdapter_(ByVal Sql As String)
        SetDataAdapter_(Sql, If(m_Connection, New SqlConnection(ConnectionString)))
    End Sub
    Public Sub SetDataAdapter_(ByVal Sql As String, ByVal ConnectionString As String)
        m_ConnectionString = ConnectionString
        SetDataAdapter_(Sql, New SqlConnection(ConnectionString))
    End Sub
    Public Sub SetDataAdapter_(ByVal Sql As String, ByVal Connection As SqlConnection)
        m_DataAdapter = New SqlDataAdapter(Sql, Connection)
        m_CommandBuilder = New SqlCommandBuilder(m_DataAdapter)
        ' The adapter holds the builder's commands, which callers read and rewrite; those that the
        ' SELECT gives no base for (no single table, no key) stay Nothing.
        Try
            m_DataAdapter.InsertCommand = m_CommandBuilder.GetInsertCommand
            m_DataAdapter.UpdateCommand = m_CommandBuilder.GetUpdateCommand
            m_DataAdapter.DeleteCommand = m_CommandBuilder.GetDeleteCommand
        Catch NoCommands As Exception
        End Try
    End Sub

End Class

''' <summary>
''' The data adapter wrapper as most callers name it.
''' </summary>
Public Class CLS_DATA
    Inherits CLS_SQL_DATA

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal ConnectionString As String)
        MyBase.New(ConnectionString)
    End Sub
End Class
End Namespace
