' Provides book-level helpers against the system database: it checks a field name against the
' reserved list, finds a book's highest document number, and tests whether a document number
' exists in a book. The header table is resolved from the book id through
' Functions.GetHeaderTableName, and the name overload first maps the name to an id through
' CLS_Conf_Bloq. Database failures are written to the console and rethrown as a new Exception
' whose message is prefixed with the method name. MinetraVariables and MinetraWrite supply a
' matching column list and value list.
Imports LORVAVEX.EVRERA
Imports System.Data.SqlClient
Imports System.Text
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.DATA.Excepciones
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.Poco
Imports LORVAVEX.MINETRA.COMMON.DataLayer.DataAccess.Definitions

Namespace eBOOK.DataLayer
Public Class CLS_Book

    ''' <summary>
    ''' Both sides are trimmed and upper-cased before comparing, so " codigo " matches "CODIGO". If
    ''' an exception occurs, a message box is shown and the function then returns False, the Boolean
    ''' default.
    ''' </summary>
    Public Shared Function isReservedName(ByVal FieldName As String) As Boolean
        Try

            For Each name As String In Functions.ReservedNames
                If name.Trim.ToUpper = FieldName.Trim.ToUpper Then
                    Return True
                End If
            Next

            Return False

        Catch ex As Exception
            MessageBox.Show("Error en la función ModFunciones.ValidateReservedName(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Public Shared Function GetLastAssignedDocumentNumber(ByVal BookId As Integer) As Integer

        Try
            Dim HeaderTableName As String = Functions.GetHeaderTableName(BookId)
            If String.IsNullOrEmpty(HeaderTableName) = False Then
                ' Only positive numbers count, so with num_doc values 0, 5 and 12 the query
                ' returns 12.
                Dim SQL As String = String.Format("select top 1 num_doc from {0} where num_doc > 0 order by num_doc desc;", HeaderTableName)

                Dim Result As DataTable = SqlHelper.ExecuteDatatable(SQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                ' An empty result or a null top value gives 0. The function also returns 0, the
                ' Integer default, when no header table name is found.
                If (Not Result Is Nothing) AndAlso (Result.Rows.Count > 0) AndAlso (IsDBNull(Result.Rows(0).Item("num_doc")) = False) Then
                    Return CInt(Result.Rows(0).Item("num_doc"))
                Else
                    Return 0
                End If
            End If

        Catch ex As Exception
            ' The original exception is not attached as an inner exception, so only its prefixed
            ' message travels up.
            Dim Msg As String = String.Format("CLS_Book.GetLastDocumentNumber: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try

    End Function
    Public Shared Function GetLastAssignedDocumentNumber(ByVal BookName As String) As Integer

        Try
            Dim ConfBloq As New CLS_Conf_Bloq

            ' The id overload does the query, so its errors are wrapped a second time here and the
            ' message carries both method prefixes.
            Return GetLastAssignedDocumentNumber(ConfBloq.GetBookId(BookName))

        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_Book.GetLastAssignedDocumentNumber: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try

    End Function
    ''' <summary>
    ''' These columns pair by position with the values from MinetraWrite, so both lists must keep
    ''' the same six entries in the same order.
    ''' </summary>
    Public Shared Function MinetraVariables() As String
        Return "cve_bloq, fha_alta, usuario, numdocpadre, blqpadre, cont_enc"
    End Function
    Public Shared Function MinetraWrite(ByVal AssemblyBookId As String) As String
        ' For example, "12" gives "12, getdate(), 'LORVAVEX', 0, 0, 1". The id is inserted as
        ' written, with no quotes.
        Return String.Format("{0}, getdate(), 'LORVAVEX', 0, 0, 1", AssemblyBookId)
    End Function
    Public Shared Function DocumentExistsInBook(ByVal BookId As Integer, ByVal DocumentId As Integer) As Boolean
        Try
            Dim HeaderTableName As String = Functions.GetHeaderTableName(BookId)
            If String.IsNullOrEmpty(HeaderTableName) = False Then
                Dim SQL As New StringBuilder

                ' The if exists batch always yields exactly one scalar, 1 or 0, so CInt always has
                ' a value to convert.
                SQL.AppendLine(String.Format("if exists(select num_doc from {0} where num_doc = {1})", HeaderTableName, DocumentId))
                SQL.AppendLine("select 1;")
                SQL.AppendLine("else")
                SQL.AppendLine("select 0;")

                Dim Result As Integer = CInt(SQLDisconectedSchema.ExecuteScalar(SQL.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))

                Return (Result = 1)
            Else
                ' A missing header table is an error here, unlike GetLastAssignedDocumentNumber,
                ' which returns 0 in that case. The catch below rewraps this message as well.
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookId))
            End If

        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_Book.DocumentExistsInBook: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

End Class
End Namespace
