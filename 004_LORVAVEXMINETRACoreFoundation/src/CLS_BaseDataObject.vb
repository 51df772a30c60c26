' Runs SQL text against SQL Server through ADO.NET and returns a row count, a single value or a
' filled DataTable. Each public call opens its own connection from ConnectionString, builds a
' command, binds the named parameters in pairs through SetCommandParameters, and executes it. The
' Finally block closes and disposes the connection, command and adapter even when the command
' throws, and the exception still reaches the caller. ConnectionString is seeded from the global
' config when the object is built, and callers may overwrite it before executing.
Imports System.Data.SqlClient
Imports System.Data
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes

Public Class CLS_BaseDataObject

    Public Property ConnectionString As String

    ''' <summary>
    ''' When the config is missing or its system string is empty, ConnectionString stays Nothing,
    ''' and the connection cannot open unless a caller assigns a string first.
    ''' </summary>
    Public Sub New()

        If (Not [GLOBAL].CONFIG Is Nothing) Then

            If (Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString)) Then

                Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString.ToString()

            End If

        End If

    End Sub

    Public Function ExecuteNonQuery(ByVal CommandText As String, _
                                ByVal ParamNames As String(), _
                                ByVal ParamValues As Object()) As Integer

        ' The connection is created before the Try, so a malformed connection string throws here
        ' and the Finally block never runs.
        Dim _Connection As New SqlConnection(Me.ConnectionString)
        Dim _Command As SqlCommand = Nothing

        Try
        _Connection.Open()
        _Command = New SqlCommand(CommandText, _Connection)
        ' The 120-second timeout is shared with ExecuteScalar; ExecuteDatatable allows 480.
        _Command.CommandTimeout = 120

        If Not ParamNames Is Nothing Then

            SetCommandParameters(_Command, ParamNames, ParamValues)

        End If

        ' Returns the rows affected by INSERT, UPDATE and DELETE statements, summed over a batch,
        ' or -1 when the text holds none of these.
        ExecuteNonQuery = _Command.ExecuteNonQuery()
        Finally
        _Connection.Close()

        If Not _Connection Is Nothing Then
            _Connection.Dispose()
        End If

        If Not _Command Is Nothing Then

            _Command.Dispose()

            _Command = Nothing

        End If
        End Try

    End Function


    Public Function ExecuteScalar(ByVal CommandText As String, _
                                ByVal ParamNames As String(), _
                                ByVal ParamValues As Object()) As Object

        Dim _Connection As New SqlConnection(Me.ConnectionString)
        Dim _Command As SqlCommand = Nothing

        Try
        _Connection.Open()
        _Command = New SqlCommand(CommandText, _Connection)
        _Command.CommandTimeout = 120

        If Not ParamNames Is Nothing Then
            SetCommandParameters(_Command, ParamNames, ParamValues)
        End If

        ' Returns the first column of the first row: Nothing when no row comes back, DBNull.Value
        ' when that cell is SQL NULL.
        ExecuteScalar = _Command.ExecuteScalar()
        Finally
        _Connection.Close()

        If Not _Connection Is Nothing Then
            _Connection.Dispose()
        End If

        If Not _Command Is Nothing Then

            _Command.Dispose()
            _Command = Nothing

        End If
        End Try

    End Function

    Public Function ExecuteDatatable(ByVal CommandText As String, _
                                ByVal ParamNames As String(), _
                                ByVal ParamValues As Object()) As Datatable

        Dim _DataTable As New DataTable
        Dim _Connection As New SqlConnection(Me.ConnectionString)
        Dim _Command As SqlCommand = Nothing
        Dim _DataAdapter As SqlDataAdapter = Nothing

        Try
        _Connection.Open()

        _Command = New SqlCommand(CommandText, _Connection)
        _Command.CommandTimeout = 480



        If Not ParamNames Is Nothing Then

            SetCommandParameters(_Command, ParamNames, ParamValues)

        End If

        _DataAdapter = New SqlDataAdapter(_Command)
        ' The connection is already open, so Fill leaves it open and the Finally block closes it;
        ' the table's columns come from the result's schema.
        _DataAdapter.Fill(_DataTable)

        Finally
        _Connection.Close()

        If Not _Connection Is Nothing Then
            _Connection.Dispose()
        End If

        If Not _Command Is Nothing Then

            _Command.Dispose()

            _Command = Nothing

        End If

        If Not _DataAdapter Is Nothing Then

            _DataAdapter.Dispose()

            _DataAdapter = Nothing

        End If
        End Try

        Return _DataTable

    End Function

    Private Sub SetCommandParameters(ByVal Command As SqlClient.SqlCommand, _
                             ByVal ParamNames As String(), _
                             ByVal ParamValues As Object())

        ' When the two arrays differ in length, no parameter is bound and any @name in the text
        ' fails at the server. A ParamValues of Nothing throws here.
        If ParamNames.Length = ParamValues.Length Then

            For i As Integer = 0 To ParamNames.Length - 1
                ' AddWithValue infers the SQL type from each value's runtime type. A Nothing value
                ' leaves the parameter unsent, so callers pass a non-Nothing value such as
                ' String.Empty.
                Command.Parameters.AddWithValue(ParamNames(i), ParamValues(i))
            Next

        End If

    End Sub

End Class
