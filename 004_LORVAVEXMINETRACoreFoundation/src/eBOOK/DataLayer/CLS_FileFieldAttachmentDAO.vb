' Stores, replaces, removes and reads file attachments in the dbFilesUploaded table. A file there
' is located either by its Attachment_Id or by the four values CVE_BLOQ, TIPOSEC, ENC_DET and
' CAMPO. Insert and Update open their own connection through CLS_DATA, bind every value as a typed
' parameter and close the connection in a Finally. The Delete overloads and the two readers build
' SQL text and run it through SqlHelper. Every method catches any failure, writes the message with
' its class and method prefix to the console, and throws a new Exception carrying that text.
Imports System.Data
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.DataLayer

    Public Class CLS_FileFieldAttachmentDAO

        ''' <summary>
        ''' Set by the constructor only when GLOBAL.CONFIG exists and has a non-empty
        ''' SystemConnectionString; otherwise it stays Nothing until a caller assigns it.
        ''' </summary>
        Private m_ConnectionString As String

        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                m_ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Doubles single quotes and turns Nothing into an empty string, so TIPOSEC and CAMPO
        ''' values can be placed inside '...' in the Delete and read queries.
        ''' </summary>
        Private Shared Function SqlText(ByVal value As String) As String
            Return If(value, "").Replace("'", "''")
        End Function

        'Functions
        Public Function Insert(ByVal FileFieldInfo As CLS_FileFieldAttachInfo) As Integer

            ' Insert returns the identity value SQL Server gives the new row, read from the
            ' trailing select Scope_Identity() and converted to the Integer return type.
            Try

                ' A Nothing argument throws inside the Try, so the caller receives it wrapped with
                ' the Insert prefix like any other failure.
                If FileFieldInfo IsNot Nothing Then

                    Dim objData As New CLS_DATA(ConnectionString)

                    With objData
                        Try
                        ' The command is tied to the connection built by SetConnection_ and opened
                        ' here; the inner Finally closes it whether ExecuteScalar succeeds or
                        ' throws.
                        .SetConnection_()
                        .Command.Connection = .Connection
                        .Command.Connection.Open()

                        .Command.CommandText = "INSERT INTO dbFilesUploaded (FileName, FileSize, FileData, ContentType, Cve_Bloq, TipoSec, Enc_Det, Campo, Usuario) " & _
                        "VALUES (@FileName, @FileSize, @FileData, @ContentType, @Cve_Bloq, @TipoSec, @Enc_Det, @Campo, @Usuario); select Scope_Identity();"

                        .Command.Parameters.Add(New SqlClient.SqlParameter("@FileName", SqlDbType.NVarChar, 255, "FileName"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@FileSize", SqlDbType.Real, 4, "FileSize"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@FileData", SqlDbType.VarBinary, Integer.MaxValue, "FileData"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@ContentType", SqlDbType.NVarChar, 30, "ContentType"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@Cve_Bloq", SqlDbType.Int, 4, "Cve_Bloq"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@TipoSec", SqlDbType.Char, 1, "TipoSec"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@Enc_Det", SqlDbType.Int, 4, "Enc_Det"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@Campo", SqlDbType.NVarChar, 50, "Campo"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@Usuario", SqlDbType.NVarChar, 6, "Usuario"))

                        .Command.Parameters("@Filename").Value = FileFieldInfo.FileName
                        .Command.Parameters("@FileSize").Value = FileFieldInfo.FileSize
                        .Command.Parameters("@FileData").Value = FileFieldInfo.FileData
                        .Command.Parameters("@ContentType").Value = FileFieldInfo.ContentType
                        .Command.Parameters("@Cve_Bloq").Value = FileFieldInfo.BookId
                        .Command.Parameters("@TipoSec").Value = FileFieldInfo.SectionType
                        .Command.Parameters("@Enc_Det").Value = FileFieldInfo.RowId
                        .Command.Parameters("@Campo").Value = FileFieldInfo.FieldName
                        .Command.Parameters("@Usuario").Value = FileFieldInfo.UserInitials

                        Return .Command.ExecuteScalar()
                        Finally
                            If .Connection IsNot Nothing Then .Connection.Close()
                        End Try
                    End With

                Else
                    Throw New Exception("No recibí una referencia de la clase FileFieldAttachInfo")
                End If

            Catch e As Exception
                Dim msg As String
                msg = String.Format("CLS_FileFieldAttachmentDAO.Insert: {0}", e.Message)
                ' Only the message text is carried into the new exception; the original exception
                ' type and stack trace are not attached.
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

        Public Function Update(ByVal FileFieldInfo As CLS_FileFieldAttachInfo) As Integer

            Try
                If FileFieldInfo IsNot Nothing Then

                    Dim objData As New CLS_DATA(ConnectionString)
                    With objData
                        Try
                        .SetConnection_()
                        .Command.Connection = .Connection
                        .Command.Connection.Open()

                        .Command.CommandText = "UPDATE dbFilesUploaded SET FileName = @FileName, " & _
                        "FileSize = @FileSize, FileData = @FileData, ContentType = @ContentType, " & _
                        "Cve_Bloq = @Cve_Bloq, TipoSec = @TipoSec, Enc_Det = @Enc_Det, Campo = @Campo, " & _
                        "Usuario = @Usuario WHERE CVE_BLOQ = @W_Cve_Bloq AND TIPOSEC = @W_TipoSec AND ENC_DET = @W_Enc_Det AND CAMPO = @W_Campo; " & _
                        "select @@RowCount"

                        ' The WHERE values come from the same properties as the new CVE_BLOQ,
                        ' TIPOSEC, ENC_DET and CAMPO values. The key columns are therefore written
                        ' back unchanged, and this method cannot move a file to another key.
                        .Command.Parameters.AddWithValue("@W_Cve_Bloq", FileFieldInfo.BookId)
                        ' String.Format("{0}", ...) turns a Nothing SectionType or FieldName into
                        ' an empty string, so the row is then looked up with '' rather than NULL.
                        .Command.Parameters.AddWithValue("@W_TipoSec", String.Format("{0}", FileFieldInfo.SectionType))
                        .Command.Parameters.AddWithValue("@W_Enc_Det", FileFieldInfo.RowId)
                        .Command.Parameters.AddWithValue("@W_Campo", String.Format("{0}", FileFieldInfo.FieldName))

                        .Command.Parameters.Add(New SqlClient.SqlParameter("@FileName", SqlDbType.NVarChar, 255, "FileName"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@FileSize", SqlDbType.Real, 4, "FileSize"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@FileData", SqlDbType.VarBinary, Integer.MaxValue, "FileData"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@ContentType", SqlDbType.NVarChar, 30, "ContentType"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@Cve_Bloq", SqlDbType.Int, 4, "Cve_Bloq"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@TipoSec", SqlDbType.Char, 1, "TipoSec"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@Enc_Det", SqlDbType.Int, 4, "Enc_Det"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@Campo", SqlDbType.NVarChar, 50, "Campo"))
                        .Command.Parameters.Add(New SqlClient.SqlParameter("@Usuario", SqlDbType.NVarChar, 6, "Usuario"))

                        .Command.Parameters("@Filename").Value = FileFieldInfo.FileName
                        .Command.Parameters("@FileSize").Value = FileFieldInfo.FileSize
                        .Command.Parameters("@FileData").Value = FileFieldInfo.FileData
                        .Command.Parameters("@ContentType").Value = FileFieldInfo.ContentType
                        .Command.Parameters("@Cve_Bloq").Value = FileFieldInfo.BookId
                        .Command.Parameters("@TipoSec").Value = FileFieldInfo.SectionType
                        .Command.Parameters("@Enc_Det").Value = FileFieldInfo.RowId
                        .Command.Parameters("@Campo").Value = FileFieldInfo.FieldName
                        .Command.Parameters("@Usuario").Value = FileFieldInfo.UserInitials

                        ' ExecuteScalar yields the first column of the first result, which here is
                        ' the count from select @@RowCount.
                        Return .Command.ExecuteScalar()
                        Finally
                            If .Connection IsNot Nothing Then .Connection.Close()
                        End Try

                    End With
                Else
                    Throw New System.Exception("No especifico el archivo que desea actualizar.")
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FileFieldAttachmentDAO.Update: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

        ''' <summary>
        ''' Deletes by Attachment_Id and returns the number of rows removed, 0 when the id is not
        ''' present. Id is an Integer, so it goes into the SQL text unquoted.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer

            Dim SqlComandText As String = String.Format("DELETE FROM dbFilesUploaded WHERE Attachment_Id = {0}; Select @@RowCount;", Id)
            Try
                Return SqlHelper.ExecuteScalar(SqlComandText, ConnectionString)
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FileFieldAttachmentDAO.Delete: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

        ''' <summary>
        ''' Removes every row with these four key values and returns how many went; SectionType and
        ''' FieldName are quoted through SqlText.
        ''' </summary>
        Public Function Delete(ByVal BookId As Integer, ByVal SectionType As String, ByVal RowId As Integer, ByVal FieldName As String) As Integer

            Dim SqlComandText As String = String.Format("DELETE FROM dbFilesUploaded WHERE CVE_BLOQ = {0} AND TIPOSEC = '{1}' AND ENC_DET = {2} AND CAMPO = '{3}'; select @@RowCount", BookId, SqlText(SectionType), RowId, SqlText(FieldName))
            Try
                Return SqlHelper.ExecuteScalar(SqlComandText, ConnectionString)
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FileFieldAttachmentDAO.Delete: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

        ''' <summary>
        ''' Returns the trimmed FILENAME of the first matching row, or an empty string when nothing
        ''' matches. The query has no ORDER BY, so with duplicate keys the server decides which row
        ''' comes first.
        ''' </summary>
        Public Function GetFileName(ByVal BookId As Integer, ByVal SectionType As String, ByVal RowId As Integer, ByVal FieldName As String) As String
            Dim FileName As String = ""
            Dim dtFileName As DataTable

            Try

                Dim SqlCommandText As String = String.Format("SELECT FILENAME FROM DBFILESUPLOADED WHERE CVE_BLOQ = {0} AND TIPOSEC = '{1}' AND ENC_DET = {2} AND CAMPO = '{3}'", BookId, SqlText(SectionType), RowId, SqlText(FieldName))
                dtFileName = SqlHelper.ExecuteDatatable(SqlCommandText, ConnectionString)

                If dtFileName IsNot Nothing AndAlso dtFileName.Rows.Count > 0 Then
                    FileName = dtFileName.Rows(0)("filename").ToString().Trim
                Else
                    FileName = ""
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FileFieldAttachmentDAO.GetFileName: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return FileName

        End Function

        ''' <summary>
        ''' Returns the stored bytes of the first matching row, or Nothing when no row matches, so
        ''' callers must check for Nothing before use.
        ''' </summary>
        Public Function GetFileData(ByVal BookId As Integer, ByVal SectionType As String, ByVal RowId As Integer, ByVal FieldName As String) As Byte()
            Dim FileData As Byte() = Nothing
            Dim dtFileName As DataTable

            Try

                Dim SqlCommandText As String = String.Format("SELECT FILEDATA FROM DBFILESUPLOADED WHERE CVE_BLOQ = {0} AND TIPOSEC = '{1}' AND ENC_DET = {2} AND CAMPO = '{3}'", BookId, SqlText(SectionType), RowId, SqlText(FieldName))
                dtFileName = SqlHelper.ExecuteDatatable(SqlCommandText, ConnectionString)

                If dtFileName IsNot Nothing AndAlso dtFileName.Rows.Count > 0 Then
                    FileData = dtFileName.Rows(0)("filedata")
                Else
                    FileData = Nothing
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FileFieldAttachmentDAO.GetFileData: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return FileData

        End Function


    End Class

End Namespace
