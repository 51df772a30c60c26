' Holds module-wide helpers: mail server settings kept as public fields, data-table loaders that
' check their arguments before delegating to the shared data-access Functions, and a
' character-stripping routine. Each helper writes any error to the console with its own name and
' then rethrows it, so callers still receive the exception.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace Common.BusinessLayer
    Public Module ModCommonFunctions


        ''' <summary>
        ''' Public module fields are shared by the whole process, and any caller can change them at
        ''' run time.
        ''' </summary>
        Public LorvavexSmtpServer As String = "smtp.gmail.com"
        Public LorvavexSmtpPort As Integer = 587
        Public LorvavexSmtpLogin As String = "smtp.sender@mail.example"
        Public LorvavexSmtpPass As String = "<SMTP_PASSWORD>"


#Region "Common"

        Public Enum Systems
            eBook
            Welravia
            Password
        End Enum


        ''' <summary>
        ''' The ByRef progress values are passed on so the data-access call can update the caller's
        ''' variables while it loads.
        ''' </summary>
        Public Function GetDataTable(ByVal SQLStatement As String, ByVal ConnectionString As String, ByRef ProgressValue As Integer, ByRef ProgressMaximum As Integer) As DataTable
            Dim resultDataTable As DataTable = Nothing
            Try
                ' Null or whitespace-only SQL or connection strings are refused. The exception
                ' raised here is caught by the handler below, logged and rethrown like any other
                ' failure.
                If Not SQLStatement Is Nothing AndAlso SQLStatement.Trim() <> "" AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim() <> "" Then
                    resultDataTable = Functions.GetDataTable(SQLStatement, ConnectionString, ProgressValue, ProgressMaximum)
                Else
                    Throw New Exception("No recibí los parámetros completos.")
                End If
            Catch ex As Exception
                Console.WriteLine("ModCommonFunctions.GetDataTable: " & ex.Message)
                Throw ex
            End Try
            Return resultDataTable
        End Function

        Public Function GetDataTable(ByVal SQLStatement As String, ByVal ConnectionString As String) As DataTable
            Dim resultDataTable As DataTable = Nothing
            Try
                If Not SQLStatement Is Nothing AndAlso SQLStatement.Trim() <> "" AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim() <> "" Then
                    resultDataTable = Functions.GetDataTable(SQLStatement, ConnectionString)
                Else
                    Throw New Exception("No recibí los parámetros completos.")
                End If
            Catch ex As Exception
                Console.WriteLine("ModCommonFunctions.GetDataTable: " & ex.Message)
                Throw ex
            End Try
            Return resultDataTable
        End Function

        Public Function GetDataTable(ByVal Fields As List(Of String), ByVal TableName As String, _
                                     ByVal FilterString As String, ByVal ConnectionString As String, _
                                     ByRef ProgressValue As Integer, _
                                     ByRef ProgressMaximum As Integer) As DataTable
            Dim resultDataTable As DataTable = Nothing
            Try
                ' Only TableName and ConnectionString are checked, and only for null or empty, so
                ' whitespace-only values still pass; Fields and FilterString go through unchecked.
                If Not String.IsNullOrEmpty(TableName) AndAlso Not String.IsNullOrEmpty(ConnectionString) Then
                    resultDataTable = Functions.GetDataTable(Fields, TableName, FilterString, ConnectionString, ProgressValue, ProgressMaximum)
                Else
                    Throw New Exception("No recibí los parámetros completos.")
                End If
            Catch ex As Exception
                Console.WriteLine("ModCommonFunctions.GetDataTable: " & ex.Message)
                Throw ex
            End Try
            Return resultDataTable
        End Function

        ''' <summary>
        ''' Removes every occurrence of each character in NotAllowedChars, one character at a time:
        ''' "a-b.c" with "-." becomes "abc". A null or empty NotAllowedChars returns the source
        ''' unchanged.
        ''' </summary>
        Public Function RemoveNotAllowedChars(ByVal stringSource As String, ByVal NotAllowedChars As String) As String
            Dim Result As String = stringSource
            Try
                If Not String.IsNullOrEmpty(NotAllowedChars) Then
                    For Each CharChar As Char In NotAllowedChars
                        stringSource = Replace(stringSource, CharChar.ToString, "")
                    Next
                End If
                Result = stringSource
            Catch ex As Exception
                Console.WriteLine("ModCommonFunctions.RemoveNotAllowedChars: " & ex.Message)
                Throw ex
            End Try
            Return Result
        End Function

#End Region

    End Module

End Namespace
