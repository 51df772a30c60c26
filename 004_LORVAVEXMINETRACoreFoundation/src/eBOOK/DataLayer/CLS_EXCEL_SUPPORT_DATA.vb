' Helpers for loading spreadsheet and dBASE input. They double apostrophes for SQL text literals,
' check a file by its extension, and check whether a file exists and how big it is. They also read
' a DBF table into a DataTable. An XLS file passes only if SpreadsheetGear can open it, while a
' DBF file passes on its extension alone. QueryDBF builds a Jet OLE DB connection for the folder
' and hands the query to ExecuteOLEdbDatatable; errors are written to the console and turned into
' Nothing.
Imports SpreadsheetGear
Imports system.io
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBOOK.DataLayer
    Public Class CLS_EXCEL_SUPPORT_DATA

        ''' <summary>
        ''' Doubles every apostrophe so the text can sit inside a quoted SQL literal, for example
        ''' "O'Brien" becomes "O''Brien"; a Nothing input returns an empty string.
        ''' </summary>
        Public Shared Function sqlEscape(ByVal s As String) As String
            Dim j As Integer = 0
            Dim str As String
            If s Is Nothing OrElse IsDBNull(s) Then Return ""
            str = s
            Do
                j = str.IndexOf("'", j)
                If j < 0 Then Exit Do
                str = str.Insert(j, "'")
                ' Skipping two places passes both the original and the inserted quote; advancing
                ' by one would find the inserted quote again and loop forever.
                j += 2
            Loop
            Return str
        End Function
        Public Shared Function isValidExcelOrDbfFile(ByVal fileName As String) As Boolean
            ' UCase makes the check case-insensitive, so ".xls" also matches; any other extension,
            ' including ".XLSX", returns False.
            Dim tempFile As String = UCase(Path.GetExtension(fileName))
            If tempFile = ".XLS" Then Return isValidExcelFile(fileName)
            If tempFile = ".DBF" Then Return True
            Return False
        End Function
        Private Shared Function isValidExcelFile(ByVal fileName As String) As Boolean
            ' Opening the workbook is the whole test: any exception while loading means the file
            ' is not a usable workbook.
            Try
                Dim app As IWorkbookSet = Factory.GetWorkbookSet()
                Dim workbook As IWorkbook = Factory.GetWorkbook(fileName)
                Return True
            Catch ex As Exception
                Return False
            Finally
            End Try
        End Function
        ' ---------------------------------------------------------------------------
        ' VALIDA.
        ' Valida si el archivo existe.
        ' Recibe:       El nombre del archivo
        '               La longitud devuelta
        ' ---------------------------------------------------------------------------
        Public Shared Function ValidaArchivoExista(ByVal fileName As String, ByRef length As Long) As Boolean
            Try
                ' A blank or whitespace-only name skips the check and still returns True with
                ' length 0; a missing file, or an exception such as a malformed path, returns
                ' False.
                length = 0

                If fileName.Trim <> "" Then
                    Dim file As System.IO.FileInfo
                    file = New System.IO.FileInfo(fileName.Trim)
                    If Not file.Exists Then
                        Return False
                    Else
                        length = file.Length
                    End If
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        Public Shared Function QueryDBF(ByVal TablaDBF As String, ByVal path As String) As DataTable
            Dim sqlCat As String = ""
            Dim tableColumns(40) As DataColumn

            Dim datainfo As New DataTable

            ' An empty path falls back to the current directory; the Jet dBASE provider treats the
            ' Data Source folder as the database and each DBF file in it as a table.
            If path.Length = 0 Then path = "."
            Try
                Dim cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                                               "Data Source=" & Trim(path) & ";" & _
                                                               "Extended Properties=dBASE IV;" & _
                                                               "User ID=Admin;Password=")

                ''WE MAY ACCESS THE DBF FILE EITHER ONE AS AN SQL CATALOG OR SO AS CONNECTED TABLE

                sqlCat = "SELECT * FROM " & Trim(TablaDBF) & ";"

                datainfo = ExecuteOLEdbDatatable(cn, sqlCat)
                ' ExecuteOLEdbDatatable returns Nothing on failure, so the name is only set when
                ' rows were actually read.
                If Not datainfo Is Nothing Then
                    datainfo.TableName = Trim(TablaDBF)
                End If

            Catch ex As Exception
                Console.WriteLine("Error en funcion QueryDBF: " & ex.Message, "Aviso")
                Return Nothing
            End Try
            Return datainfo
        End Function
        Private Shared Function ExecuteOLEdbDatatable(ByVal cn As System.Data.OleDb.OleDbConnection, ByVal sql As String) As DataTable
            Dim datatable As New Datatable
            Dim oledbadapter As System.Data.OleDb.OleDbDataAdapter
            ' Assigning Nothing to the function name makes Nothing the result when Fill throws and
            ' the Catch falls through to the end.
            ExecuteOLEdbDatatable = Nothing
            Try
                oledbadapter = New System.Data.OleDb.OleDbDataAdapter(sql, cn)
                ' The data adapter opens the closed connection for the fill and closes it
                ' afterwards, so no explicit Open or Close is needed.
                oledbadapter.Fill(datatable)
                Return datatable
            Catch ex As Exception
                Console.WriteLine("Error en ExecuteOLEdbDatatable: " & ex.Message)
            End Try
        End Function


    End Class


End Namespace
