' Stand-in for Oracle.ManagedDataAccess.Client (ODP.NET managed driver), see README.
' Only the types and members the suite calls. No Oracle server can be had here: opening a
' connection fails as it does against a machine where no Oracle listener answers.
Namespace Oracle.ManagedDataAccess.Client

    Public Enum OracleDbType
        Varchar2 = 126
    End Enum

    ''' <summary>
    ''' Carries only the message; unlike ODP.NET's OracleException, it has no Number or Errors, so
    ''' the ORA code can be read only from the text.
    ''' </summary>
    Public NotInheritable Class OracleException
        Inherits System.Data.Common.DbException

        Friend Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public NotInheritable Class OracleConnection
        Implements IDisposable

        Public Property ConnectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            If String.IsNullOrEmpty(ConnectionString) Then
                Throw New InvalidOperationException("ConnectionString property has not been initialized.")
            End If
            Throw New OracleException("ORA-12541: TNS:No listener")
        End Sub

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public NotInheritable Class OracleParameter
        Public Property ParameterName As String
        Public Property OracleDbType As OracleDbType = OracleDbType.Varchar2
        Public Property Value As Object

        ''' <summary>
        ''' Leaves OracleDbType at Varchar2 whatever the value is, whereas ODP.NET infers the type
        ''' from the value given.
        ''' </summary>
        Public Sub New(ByVal parameterName As String, ByVal obj As Object)
            Me.ParameterName = parameterName
            Value = obj
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal type As OracleDbType)
            Me.ParameterName = parameterName
            OracleDbType = type
        End Sub
    End Class

    Public NotInheritable Class OracleParameterCollection
        Inherits System.Collections.ObjectModel.Collection(Of OracleParameter)

        Public Overloads Function Add(ByVal param As OracleParameter) As OracleParameter
            MyBase.Add(param)
            Return param
        End Function

        Public Overloads Function Add(ByVal name As String, ByVal dbType As OracleDbType) As OracleParameter
            Return Add(New OracleParameter(name, dbType))
        End Function
    End Class

    Public NotInheritable Class OracleCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OracleConnection
        Public ReadOnly Property Parameters As New OracleParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal conn As OracleConnection)
            CommandText = cmdText
            Connection = conn
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Fill opens the command's connection first, so it fails the same way Open does.</summary>
    Public NotInheritable Class OracleDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OracleCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OracleConnection)
            SelectCommand = New OracleCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If SelectCommand.Connection Is Nothing Then
                Throw New InvalidOperationException("Fill: SelectCommand.Connection property has not been initialized.")
            End If
            SelectCommand.Connection.Open()
            Return 0
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
