' Reads and writes file attachments kept in the SQL Server table dbfilesattach, each row holding a
' file's bytes plus its name, size, content type, date and a ProgramSec/IdSec pair that ties it to
' another record. Every method runs against the ConnectionString property, which the constructor
' seeds from the global configuration, so a caller that constructs before configuration is loaded
' must assign it before calling anything. Writes send the bytes as a VarBinary parameter, and
' reads go through SqlHelper.ExecuteDatatable and pass each row through the private
' GetFileAttach(DataRow) mapper. Queries skip the filedata column unless the caller asks for it.
' FindBy and SimpleHelpFindBy build their WHERE clause from whichever fields of a sample object
' differ from a newly constructed one.
Imports System.Data.SqlClient

Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.DataLayer
	Public Class CLS_FileAttach

		''' <summary>
		''' Column list shared by the lookup and search queries. filedata is left out so that
		''' listing attachments does not pull the blobs, and callers that set IncludeFile append ",
		''' filedata" after it. The mapper checks whether that column exists, so both result shapes
		''' map through the same code.
		''' </summary>
		Private Const NoBinaryColumns As String = "id, filename, filesize, attachdate, contenttype, programsec, idsec"

        ''' <summary>
        ''' Stays empty until the constructor finds a configured connection string or a caller
        ''' assigns one. Every query and command reads it at call time.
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

        ''' <summary>
        ''' Copies the system connection string only when the global configuration object exists and
        ''' its string is non-empty. Otherwise ConnectionString stays Nothing and must be set before
        ''' any database call.
        ''' </summary>
        Public Sub New()
            If Not ([GLOBAL].CONFIG Is Nothing) Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        ''' <summary>
        ''' Stores a new attachment and returns its identity value. The INSERT and SELECT
        ''' SCOPE_IDENTITY() run as one batch, so the scalar is the id generated by this insert,
        ''' converted to Integer by CInt. AttachDate is not in the column list.
        ''' </summary>
        Public Function Insert(ByVal FileAttachInfo As CLS_FileAttachInfo) As Integer
            Dim oCommand As SqlCommand = Nothing
            Try
                oCommand = New SqlCommand()
                With oCommand
                    .CommandType = CommandType.Text
                    .CommandText = "INSERT INTO dbFILESATTACH (FileName, FileSize, FileData, ContentType, PROGRAMSEC, IDSEC) VALUES (@FileName, @FileSize, @FileData, @ContentType, @ProgramSec, @IdSec); SELECT SCOPE_IDENTITY() AS [SCOPE_IDENTITY];"
                    ' The sizes cap the text parameters at 255, 30 and 50 characters. The last
                    ' constructor argument names a source column and matters only when the command
                    ' is used with a data adapter.
                    .Parameters.Add(New SqlParameter("@FileName", SqlDbType.NVarChar, 255, "FileName"))
                    .Parameters.Add(New SqlParameter("@FileSize", SqlDbType.Real, 4, "FileSize"))
                    .Parameters.Add(New SqlParameter("@FileData", SqlDbType.VarBinary, Integer.MaxValue, "FileData"))
                    .Parameters.Add(New SqlParameter("@ContentType", SqlDbType.NVarChar, 30, "ContentType"))
                    .Parameters.Add(New SqlParameter("@ProgramSec", SqlDbType.NVarChar, 50, "PROGRAMSEC"))
                    .Parameters.Add(New SqlParameter("@IdSec", SqlDbType.Int, 4, "IDSEC"))

                    ' The indexer finds "@FileName" even though it is written "@Filename", because
                    ' SqlParameterCollection matches names without regard to case.
                    .Parameters("@Filename").Value = FileAttachInfo.FileName
                    ' FileSize is taken from the byte array's length, not from the FileSize
                    ' property, so it always matches the stored data. For a 2048-byte file the
                    ' column gets 2048. A Nothing FileData raises a NullReferenceException here,
                    ' which the catch block rethrows.
                    .Parameters("@FileSize").Value = FileAttachInfo.FileData.Length
                    .Parameters("@FileData").Value = FileAttachInfo.FileData
                    .Parameters("@ContentType").Value = FileAttachInfo.ContentType
                    .Parameters("@ProgramSec").Value = FileAttachInfo.ProgramSec
                    .Parameters("@IdSec").Value = FileAttachInfo.IdSec
                End With
                Return CInt(DataAccess.SqlHelper.ExecuteScalar(oCommand, ConnectionString))
            Catch ex As Exception
                Console.WriteLine("Error en el método insertAttachment: " & ex.ToString)
                Throw ex
            Finally
                oCommand.Dispose()
            End Try
        End Function

        Public Function Update(ByVal FileAttachInfo As CLS_FileAttachInfo) As Integer
            Dim oCommand As SqlCommand = Nothing
            Try
                oCommand = New SqlCommand()
                With oCommand
                    .CommandType = CommandType.Text
                    .CommandText = String.Format("UPDATE dbFILESATTACH SET FileName = @FileName, FileSize = @FileSize, FileData = @FileData, ContentType = @ContentType, PROGRAMSEC = @ProgramSec, IDSEC = @IdSec WHERE id = {0}; select @@RowCount;", FileAttachInfo.Id)

                    .Parameters.Add(New SqlParameter("@FileName", SqlDbType.NVarChar, 255, "FileName"))
                    .Parameters.Add(New SqlParameter("@FileSize", SqlDbType.Real, 4, "FileSize"))
                    .Parameters.Add(New SqlParameter("@FileData", SqlDbType.VarBinary, Integer.MaxValue, "FileData"))
                    .Parameters.Add(New SqlParameter("@ContentType", SqlDbType.NVarChar, 30, "ContentType"))
                    .Parameters.Add(New SqlParameter("@ProgramSec", SqlDbType.NVarChar, 50, "PROGRAMSEC"))
                    .Parameters.Add(New SqlParameter("@IdSec", SqlDbType.Int, 4, "IDSEC"))

                    .Parameters("@Filename").Value = FileAttachInfo.FileName
                    ' As in Insert, the size is recomputed from the bytes, so FileData must be
                    ' non-Nothing even when only the name or content type changes.
                    .Parameters("@FileSize").Value = FileAttachInfo.FileData.Length
                    .Parameters("@FileData").Value = FileAttachInfo.FileData
                    .Parameters("@ContentType").Value = FileAttachInfo.ContentType
                    .Parameters("@ProgramSec").Value = FileAttachInfo.ProgramSec
                    .Parameters("@IdSec").Value = FileAttachInfo.IdSec
                End With
                Return CInt(DataAccess.SqlHelper.ExecuteScalar(oCommand, ConnectionString))
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FilesAttach.UpdateAttachment: {0}", ex.Message())
                Console.WriteLine(msg)
                Throw New Exception(msg)
            Finally
                oCommand.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Deletes the row with the given id on a connection it opens and closes itself. The row
        ''' count from ExecuteNonQuery is discarded, so an id that matches nothing completes without
        ''' error.
        ''' </summary>
        Public Sub Delete(ByVal Id As Integer)
            Dim oConnection As SqlConnection = Nothing
            Dim oCommand As SqlCommand = Nothing
            Try
                oConnection = New SqlConnection(ConnectionString)
                oConnection.Open()

                oCommand = New SqlCommand()
                With oCommand
                    .Connection = oConnection
                    .CommandType = CommandType.Text
                    .CommandText = "DELETE FROM dbFILESATTACH WHERE ID = " & Id
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FilesAttach.DeleteAttachment: {0}", ex.Message())
                Console.WriteLine(msg)
                Throw New Exception(msg)
            Finally
                oConnection.Close()
                If oCommand IsNot Nothing Then oCommand.Dispose()
                oConnection.Dispose()
            End Try
        End Sub

        ''' <summary>
        ''' Looks up the attachment linked to a ProgramSec/IdSec pair, taking the first row when
        ''' several match. When none matches, it returns a new object carrying only the two keys
        ''' instead of Nothing. Callers get an object either way and must check other fields, such
        ''' as Id, to know whether a stored file exists.
        ''' </summary>
        Public Function GetFileAttach(ByVal ProgramSec As String, ByVal IdSec As Integer, ByVal IncludeFile As Boolean) As CLS_FileAttachInfo
            Try
                ' Doubling single quotes keeps ProgramSec inside its string literal: O'Neil
                ' becomes 'O''Neil'. With IncludeFile True, the column list ends "..., idsec ,
                ' filedata".
                Dim sql As String = String.Format("select {0} {1} from dbfilesattach where programsec = '{2}' and idsec = {3}",
                                NoBinaryColumns, IIf(IncludeFile, ", filedata", ""), Replace(ProgramSec, "'", "''"), IdSec)
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionString)
                If Not (dt Is Nothing) AndAlso (dt.Rows.Count > 0) Then
                    Return GetFileAttach(dt.Rows(0))
                Else
                    Dim resp = New CLS_FileAttachInfo
                    resp.IdSec = IdSec
                    resp.ProgramSec = ProgramSec
                    Return resp
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FILESATTACH.GetFileAttach: {0}", ex.Message())
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Performs the same lookup by primary id, but unlike the ProgramSec/IdSec overload it
        ''' returns Nothing when no row matches.
        ''' </summary>
        Public Function GetFileAttach(ByVal Id As Integer, ByVal IncludeFile As Boolean) As CLS_FileAttachInfo
            Dim records As CLS_FileAttachInfo = Nothing
            Try
                Dim sql As String = String.Format("select {0} {1} from dbfilesattach where id = {2}",
                                NoBinaryColumns, IIf(IncludeFile, ", filedata", ""), Id)
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionString)
                If Not (dt Is Nothing) AndAlso (dt.Rows.Count > 0) Then
                    records = GetFileAttach(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FILESATTACH.GetFileAttach: {0}", ex.Message())
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return records
        End Function

        ''' <summary>
        ''' Maps one result row to a CLS_FileAttachInfo and returns Nothing for a Nothing row. Text
        ''' columns go through ToString.Trim, so a NULL name, content type or ProgramSec becomes an
        ''' empty string. NULL numeric and date columns leave the property at its constructed
        ''' default.
        ''' </summary>
        Private Function GetFileAttach(ByVal Row As DataRow) As CLS_FileAttachInfo
            Dim ReturnRow As CLS_FileAttachInfo = Nothing
            Try
                If Not (Row Is Nothing) Then
                    Dim state As New CLS_FileAttachInfo
                    With state
                        If Not IsDBNull(Row.Item("Id")) Then
                            ' The check reads "Id" and the read uses "id". DataRow column lookup
                            ' falls back to a case-insensitive match, so both reach the same
                            ' column.
                            .Id = CInt(Row.Item("id"))
                        End If
                        .FileName = Row.Item("filename").ToString.Trim
                        ' CInt rounds any fractional size to the nearest Integer, sending halves
                        ' to the even neighbour, so 2.5 becomes 2.
                        If Not IsDBNull(Row.Item("filesize")) Then .FileSize = CInt(Row.Item("filesize"))
                        If Not IsDBNull(Row.Item("attachdate")) Then .AttachDate = CDate(Row.Item("attachdate"))
                        .ContentType = Row.Item("contenttype").ToString.Trim
                        .ProgramSec = Row.Item("programsec").ToString.Trim
                        If Not IsDBNull(Row.Item("idsec")) Then .IdSec = CInt(Row.Item("idsec"))
                        ' Reads filedata only when the query selected it, so rows from IncludeFile
                        ' = False queries leave FileData at its default.
                        If Row.Table.Columns.Contains("filedata") AndAlso Not IsDBNull(Row.Item("filedata")) Then .FileData = DirectCast(Row.Item("filedata"), Byte())
                    End With
                    ReturnRow = state
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FilesAttach.GetFileAttach: {0}", ex.Message())
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return ReturnRow
        End Function

        ''' <summary>
        ''' Returns IdSec, ProgramSec and FileName for every row, with no filter. Errors here are
        ''' not caught, so exceptions from SqlHelper reach the caller unchanged.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim vSql As String = "select [IdSec], [ProgramSec], [FileName] from dbfilesattach "
            Return DataAccess.SqlHelper.ExecuteDatatable(vSql, ConnectionString)
        End Function

        ''' <summary>
        ''' Fetches only the bytes for an id and returns Nothing when the id is not found. A row
        ''' whose filedata is NULL fails the DirectCast to Byte() and surfaces as a wrapped
        ''' exception rather than Nothing.
        ''' </summary>
        Public Function GetFileData(ByVal Id As Integer) As Byte()
            Dim records As Byte() = Nothing
            Try
                Dim sql As String = String.Format("select filedata from dbfilesattach where id = {0};", Id)
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionString, 99)
                If Not (dt Is Nothing) AndAlso (dt.Rows.Count > 0) Then
                    records = DirectCast(dt.Rows(0).Item("filedata"), Byte())
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FILESATTACH.GetFileData: {0}", ex.Message())
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return records
        End Function

        ''' <summary>
        ''' Performs the same byte fetch keyed by ProgramSec/IdSec, with quotes doubled. The first
        ''' matching row wins when several share the pair.
        ''' </summary>
        Public Function GetFileData(ByVal ProgramSec As String, ByVal IdSec As Integer) As Byte()
            Dim records As Byte() = Nothing
            Try
                Dim sql As String = String.Format("select filedata from dbfilesattach where programsec = '{0}' and idsec = {1};", _
                        Replace(ProgramSec, "'", "''"), IdSec)
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionString)
                If Not (dt Is Nothing) AndAlso (dt.Rows.Count > 0) Then
                    records = DirectCast(dt.Rows(0).Item("filedata"), Byte())
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FILESATTACH.GetFileData: {0}", ex.Message())
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return records
        End Function

        ''' <summary>
        ''' Works as query-by-example. Each field of AttachFile that differs from the same field on
        ''' a freshly constructed CLS_FileAttachInfo becomes an equality condition, joined with AND
        ''' in a fixed order. A field left at, or deliberately set to, its default value therefore
        ''' cannot be filtered on, and an object with no changed fields returns every row. Returns
        ''' Nothing, not an empty list, when nothing matches.
        ''' </summary>
        Public Function FindBy(ByVal AttachFile As CLS_FileAttachInfo, ByVal IncludeFile As Boolean) As List(Of CLS_FileAttachInfo)
            Dim result As List(Of CLS_FileAttachInfo) = Nothing
            Try
                If AttachFile Is Nothing Then Throw New Exception("El objeto que se recibió no contiene referencia a objeto CLS_FILESATTACH")
                ' Reference object whose values define "not set" for each field of the sample.
                Dim v_AttachFile As New CLS_FileAttachInfo
                Dim Where_Filter As String = ""

                ' The date is written with the current culture's default Date format inside
                ' quotes, so the server must be able to parse that text.
                If AttachFile.AttachDate <> v_AttachFile.AttachDate Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += String.Format("attachdate = '{0}'", AttachFile.AttachDate)
                    Else
                        Where_Filter += String.Format(" and attachdate = '{0}'", AttachFile.AttachDate)
                    End If
                End If

                ' Case and surrounding spaces are ignored only when deciding whether to filter;
                ' the value written into the SQL keeps its original case and spaces. Trim is
                ' called on both values, so ContentType, FileName and ProgramSec must not be
                ' Nothing.
                If AttachFile.ContentType.Trim.ToUpper <> v_AttachFile.ContentType.Trim.ToUpper Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += String.Format("contenttype = '{0}'", Replace(AttachFile.ContentType, "'", "''"))
                    Else
                        Where_Filter += String.Format(" and contenttype = '{0}'", Replace(AttachFile.ContentType, "'", "''"))
                    End If
                End If

                If AttachFile.FileName.Trim.ToUpper <> v_AttachFile.FileName.Trim.ToUpper Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += String.Format("filename = '{0}'", Replace(AttachFile.FileName, "'", "''"))
                    Else
                        Where_Filter += String.Format(" and filename = '{0}'", Replace(AttachFile.FileName, "'", "''"))
                    End If
                End If

                ' Example: an AttachFile with IdSec 5 and ProgramSec "ab'c", everything else
                ' default, yields " where idsec = 5 and programsec = 'ab''c'".
                If AttachFile.Id <> v_AttachFile.Id Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += "id = " & AttachFile.Id
                    Else
                        Where_Filter += " and id = " & AttachFile.Id
                    End If
                End If

                If AttachFile.IdSec <> v_AttachFile.IdSec Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += "idsec = " & AttachFile.IdSec
                    Else
                        Where_Filter += " and idsec = " & AttachFile.IdSec
                    End If
                End If


                If AttachFile.ProgramSec.Trim.ToUpper <> v_AttachFile.ProgramSec.Trim.ToUpper Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += String.Format("programsec = '{0}'", Replace(AttachFile.ProgramSec, "'", "''"))
                    Else
                        Where_Filter += String.Format(" and programsec = '{0}'", Replace(AttachFile.ProgramSec, "'", "''"))
                    End If
                End If

                ' The " where " prefix is added only if at least one condition was built, so an
                ' all-default sample selects the whole table.
                If Where_Filter.Trim <> String.Empty Then Where_Filter = " where " & Where_Filter


                Dim sql As String = String.Format("select {0} {1} from dbfilesattach {2}",
                                NoBinaryColumns, IIf(IncludeFile, ", FileData", ""), Where_Filter)
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionString)
                If Not (dt Is Nothing) AndAlso (dt.Rows.Count > 0) Then
                    Dim records As New List(Of CLS_FileAttachInfo)
                    ' Every row goes through the shared mapper, so the result objects follow its
                    ' NULL handling.
                    For Each row As DataRow In dt.Rows
                        records.Add(GetFileAttach(row))
                    Next
                    result = records
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FILESATTACH.FindBy: {0}", ex.Message())
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Runs the same query-by-example filter as FindBy but selects only id, programsec, idsec
        ''' and filename, building lightweight objects. AttachDate, ContentType, size and bytes stay
        ''' at their defaults. Returns Nothing when no row matches.
        ''' </summary>
        Public Function SimpleHelpFindBy(ByVal AttachFile As CLS_FileAttachInfo) As List(Of CLS_FileAttachInfo)
            Dim result As List(Of CLS_FileAttachInfo) = Nothing
            Try
                If AttachFile Is Nothing Then Throw New Exception("El objeto que se recibió no contiene referencia a objeto CLS_FILESATTACH")
                Dim v_AttachFile As New CLS_FileAttachInfo
                Dim Where_Filter As String = ""

                If AttachFile.AttachDate <> v_AttachFile.AttachDate Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += String.Format("attachdate = '{0}'", AttachFile.AttachDate)
                    Else
                        Where_Filter += String.Format(" and attachdate = '{0}'", AttachFile.AttachDate)
                    End If
                End If

                If AttachFile.ContentType.Trim.ToUpper <> v_AttachFile.ContentType.Trim.ToUpper Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += String.Format("contenttype = '{0}'", Replace(AttachFile.ContentType, "'", "''"))
                    Else
                        Where_Filter += String.Format(" and contenttype = '{0}'", Replace(AttachFile.ContentType, "'", "''"))
                    End If
                End If

                If AttachFile.FileName.Trim.ToUpper <> v_AttachFile.FileName.Trim.ToUpper Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += String.Format("filename = '{0}'", Replace(AttachFile.FileName, "'", "''"))
                    Else
                        Where_Filter += String.Format(" and filename = '{0}'", Replace(AttachFile.FileName, "'", "''"))
                    End If
                End If

                If AttachFile.Id <> v_AttachFile.Id Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += "id = " & AttachFile.Id
                    Else
                        Where_Filter += " and id = " & AttachFile.Id
                    End If
                End If

                If AttachFile.IdSec <> v_AttachFile.IdSec Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += "idsec = " & AttachFile.IdSec
                    Else
                        Where_Filter += " and idsec = " & AttachFile.IdSec
                    End If
                End If


                If AttachFile.ProgramSec.Trim.ToUpper <> v_AttachFile.ProgramSec.Trim.ToUpper Then
                    If Where_Filter.Trim = String.Empty Then
                        Where_Filter += String.Format("programsec = '{0}'", Replace(AttachFile.ProgramSec, "'", "''"))
                    Else
                        Where_Filter += String.Format(" and programsec = '{0}'", Replace(AttachFile.ProgramSec, "'", "''"))
                    End If
                End If

                If Where_Filter.Trim <> String.Empty Then Where_Filter = " where " & Where_Filter


                Dim sql As String = "select id, programsec, idsec, filename from dbfilesattach " & Where_Filter
                ' This query uses the ConnectionString property, so a connection string assigned
                ' after construction applies here too.
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionString)
                If Not (dt Is Nothing) AndAlso (dt.Rows.Count > 0) Then
                    Dim records As New List(Of CLS_FileAttachInfo)
                    For Each row As DataRow In dt.Rows
                        ' Id and IdSec are converted from their text form, so a NULL in either
                        ' column becomes an empty string and CInt throws; the catch block turns
                        ' that into a wrapped exception.
                        records.Add(New CLS_FileAttachInfo With {.Id = CInt(row("Id").ToString.Trim), .FileName = row("filename").ToString.Trim, .ProgramSec = row("programsec").ToString.Trim, .IdSec = CInt(row("idsec").ToString.Trim)})
                    Next
                    result = records
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FILESATTACH.SimpleHelp_findBy: {0}", ex.Message())
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return result
        End Function


        ''' <summary>
        ''' Writes a byte array into the Filedata column of the dbEF_tempCrystal row with the given
        ''' id, on a connection it opens and closes itself. A Nothing array skips the database
        ''' entirely.
        ''' </summary>
        Public Function UpdatedbEf_TempCrystal(ByVal idEF_TempCrystal As Integer, filedata As Byte()) As Integer
            If Not filedata Is Nothing Then
                Dim oConnection As SqlConnection = Nothing
                Dim oCommand As SqlCommand = Nothing
                Try
                    oConnection = New SqlConnection(ConnectionString)
                    oConnection.Open()

                    oCommand = New SqlCommand()
                    With oCommand
                        .Connection = oConnection
                        .CommandType = CommandType.Text
                        .CommandText = String.Format("UPDATE dbEF_tempCrystal SET Filedata = @FileData WHERE id = {0}", idEF_TempCrystal)
                        .Parameters.Add(New SqlParameter("@FileData", SqlDbType.VarBinary, Integer.MaxValue, "FileData"))
                        .Parameters("@FileData").Value = filedata
                        ' The UPDATE is run through ExecuteScalar and its result is ignored, so no
                        ' row count is read back.
                        .ExecuteScalar()
                    End With


                Catch ex As Exception
                    Dim msg As String = String.Format("CLS_FilesAttach.UpdatedbEf_TempCrystal: {0}", ex.Message())
                    Console.WriteLine(msg)
                    Throw New Exception(msg)
                Finally
                    oConnection.Close()
                    If oCommand IsNot Nothing Then oCommand.Dispose()
                    oConnection.Dispose()
                End Try
            End If
        End Function


    End Class
End Namespace
