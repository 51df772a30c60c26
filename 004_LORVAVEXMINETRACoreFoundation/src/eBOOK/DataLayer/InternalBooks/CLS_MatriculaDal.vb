' Reads and maintains the folio-counter records of the "iMatriculaConfig" book, whose physical
' header table name is resolved through CLS_MAESTRA on every call rather than stored. Each record
' pairs a Serie with a Descripcion and a NextFol counter. Lookups by Num_Doc or by Serie map the
' first matching row through the DataRow overload, and Insert and Update hand their writes to the
' book Functions helpers. Folio numbers are read with GetFolio, moved with UpdateFol and
' DescuentaFolio, or obtained under a lock by running the batch that GetOrCreateFolioScript
' returns. Every query here ignores rows whose num_doc is not positive.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.DataLayer.InternalBooks

    Public Class CLS_MatriculaDal

        Public Const BookName = "iMatriculaConfig"

        Private m_ConnectionString As String = ""
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves ConnectionString empty unless the global configuration is loaded and its system
        ''' connection string is non-empty; callers can still assign ConnectionString before
        ''' querying.
        ''' </summary>
        Public Sub New()
            If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
                m_ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Looks up one record by its Num_Doc. Because of the num_doc &gt; 0 filter, an Id of zero
        ''' or less always yields Nothing, and so does an Id that matches no row.
        ''' </summary>
        Public Function GetMatriculas(ByVal Id As Integer) As CLS_MatriculaInfo
            Try
                Dim __MaestraDal As New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}

                Dim HeaderTableName As String = __MaestraDal.GetHeaderTableName(BookName)

                Dim sqlSelect As String =
                    String.Format("select * from {0} where {1} = {2} AND num_doc >0",
                                   HeaderTableName, "Num_Doc", Id)

                Dim Dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlSelect, ConnectionString)

                If Dt IsNot Nothing AndAlso Dt.Rows.Count > 0 Then
                    Return GetMatriculas(Dt.Rows(0))
                End If
            Catch ex As Exception
                ' Any failure, including one raised while mapping the row, reaches the caller as a
                ' plain Exception that carries only the original message.
                Dim msgErr As String = ex.Message
                Console.WriteLine(String.Format("Error en la funcion GetMatriculas: {0}", ex.Message))
                Throw New Exception(msgErr)
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' Looks up a record by Serie, doubling single quotes so that a value such as A'B stays a
        ''' literal. When several rows share the serie, only the first one returned is mapped.
        ''' Unlike the Id overload, this one has no Try, so errors reach the caller unwrapped.
        ''' </summary>
        Public Function GetMatriculas(ByVal serie As String) As CLS_MatriculaInfo
            Dim Ent As CLS_MatriculaInfo = Nothing
            Dim __MaestraDal As New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim HeaderTableName As String = __MaestraDal.GetHeaderTableName(BookName)
            Dim SqlSelect As String = ""

            SqlSelect = "SELECT * FROM " & HeaderTableName
            SqlSelect &= " WHERE Serie='" & Replace(serie, "'", "''") & "'"
            SqlSelect &= " AND num_doc >0"

            Dim Dt As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(SqlSelect, ConnectionString)
            If (Dt IsNot Nothing AndAlso Dt.Rows.Count > 0) Then
                Ent = GetMatriculas(Dt.Rows(0))
            End If
            Return Ent
        End Function

        ''' <summary>
        ''' Copies the four columns into a new CLS_MatriculaInfo, leaving a property at its default
        ''' wherever the column is DBNull. The row must contain all four columns, which both query
        ''' overloads and GetSimpleHelpTable supply.
        ''' </summary>
        Public Function GetMatriculas(ByVal Row As DataRow) As CLS_MatriculaInfo
            Try

                Dim Ent As New CLS_MatriculaInfo

                With Ent
                    If Not IsDBNull(Row("Num_Doc")) Then .Id = Row("Num_Doc")
                    If Not IsDBNull(Row("Serie")) Then .Serie = Row("Serie")
                    If Not IsDBNull(Row("Descripcion")) Then .Descripcion = Row("Descripcion")
                    If Not IsDBNull(Row("NextFol")) Then .NextFol = Row("NextFol")

                End With

                Return Ent
            Catch ex As Exception
                Dim msgErr As String = ex.Message
                Console.WriteLine(String.Format("Error en la funcion GetMatriculas: {0}", ex.Message))
                Throw New Exception(msgErr)
            End Try
        End Function

        ''' <summary>
        ''' Returns every record with a positive num_doc, with exactly the columns that
        ''' GetMatriculas(DataRow) reads, so any row of this table can be mapped back into an
        ''' entity.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim __MaestraDal As New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}

            Dim HeaderTableName As String = __MaestraDal.GetHeaderTableName(BookName)

            Dim sqlSelect As String = _
                String.Format("select {0},{1},{2},{3} from {4} where num_doc >0", "Num_Doc", "Serie", "Descripcion", "NextFol", HeaderTableName)

            Return PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlSelect, ConnectionString)
        End Function

        ''' <summary>
        ''' Sends only Descripcion, NextFol and Serie. The entity's Id is not passed, so Num_Doc is
        ''' left to InsertinBook, whose integer result is returned unchanged.
        ''' </summary>
        Public Function Insert(ByVal MatriculaInfo As CLS_MatriculaInfo) As Integer
            Try
                Dim FieldValues As New List(Of MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues)
                With MatriculaInfo
                    FieldValues.Add(New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    FieldValues.Add(New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("NextFol", .NextFol, MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    FieldValues.Add(New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Serie", .Serie, MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                End With
                Return MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(BookName, FieldValues, , m_ConnectionString)

            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_MatriculaDal.Insert: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Rewrites the same three fields on the record whose Num_Doc equals MatriculaInfo.Id, so
        ''' Id must already be set, for example from an earlier GetMatriculas call.
        ''' </summary>
        Public Function Update(ByVal MatriculaInfo As CLS_MatriculaInfo) As Integer
            Try
                Dim FieldValues As New List(Of MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues)
                With MatriculaInfo
                    FieldValues.Add(New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Descripcion", .Descripcion, MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    FieldValues.Add(New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("NextFol", .NextFol, MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    FieldValues.Add(New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Serie", .Serie, MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                End With

                Return MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.UpdateinBook(BookName, FieldValues, , MatriculaInfo.Id, m_ConnectionString)

            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_MatriculaDal.Insert: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Reads NextFol for a serie without changing it. The batch from GetOrCreateFolioScript is
        ''' the path that reads the counter and advances it together under a lock.
        ''' </summary>
        Public Function GetFolio(ByVal Serie As String) As Integer
            Try
                Dim __MaestraDal As New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}

                Dim HeaderTableName As String = __MaestraDal.GetHeaderTableName(BookName)

                Dim sqlSelect As String = String.Format("select {0} from {1} where {2} = '{3}' and num_doc >0", "NextFol",
                                                        HeaderTableName, "Serie", Replace(Serie, "'", "''"))

                Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sqlSelect, ConnectionString)

            Catch ex As Exception
                Dim msgErr As String = ex.Message
                Console.WriteLine(String.Format("Error en la funcion GetFolio: {0}", ex.Message))
                Throw New Exception(msgErr)
            End Try

        End Function

        Public Function UpdateFol(ByVal Serie As String) As Integer
            Try
                Dim __MaestraDal As New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}

                Dim HeaderTableName As String = __MaestraDal.GetHeaderTableName(BookName)

                Dim sqlSelect As String =
                    String.Format("Update {0} Set {1} = ({2} + 1) where {3} = '{4}' and num_doc >0 select @@RowCount", HeaderTableName, "NextFol", "NextFol",
                                   "Serie", Replace(Serie, "'", "''"))

                Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sqlSelect, ConnectionString)

            Catch ex As Exception
                Dim msgErr As String = ex.Message
                Console.WriteLine(String.Format("Error en la funcion UpdateFol: {0}", ex.Message))
                Throw New Exception(msgErr)
            End Try

        End Function

        ''' <summary>
        ''' Works like UpdateFol but subtracts one from NextFol, and returns the affected row count
        ''' in the same way.
        ''' </summary>
        Public Function DescuentaFolio(ByVal Serie As String) As Integer
            Try
                Dim maestraDal As New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}

                Dim headerTableName As String = maestraDal.GetHeaderTableName(BookName)
                Dim sqlSelect As String = "UPDATE " & headerTableName & " SET NextFol = (NextFol - 1) WHERE Serie = '" & Replace(Serie, "'", "''") & "' AND num_doc > 0 select @@RowCount"

                Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sqlSelect, ConnectionString)
            Catch ex As Exception
                Dim msgErr As String = ex.Message
                Console.WriteLine(String.Format("Error en la funcion DescuentaFolio: {0}", ex.Message))
                Throw New Exception(msgErr)
            End Try

        End Function

        ''' <summary>
        ''' Only builds the T-SQL batch as text. The caller executes it and reads the single value
        ''' it selects as the folio.
        ''' </summary>
        Public Function GetOrCreateFolioScript(ByVal Serie As String) As String
            Try
                Dim maestraDal As New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}

                Dim headerTableName As String = maestraDal.GetHeaderTableName(BookName)
                Dim serieSql As String = Replace(Serie, "'", "''")
                Dim sqlSelect As New StringBuilder
                ' The whole batch runs in one transaction, so the read of NextFol and its
                ' increment, or the insert of a new record, commit together.
                sqlSelect.AppendLine("Begin Tran")
                ' The updlock and holdlock hints keep the matched row, or the empty key range when
                ' there is none, locked until Commit. Concurrent batches for the same serie
                ' therefore wait instead of reading the same NextFol.
                sqlSelect.AppendLine(String.Format("If exists(select NextFol from {0} with (updlock, holdlock) where num_doc > 0 And serie = '{1}')", headerTableName, serieSql))
                sqlSelect.AppendLine("begin")
                sqlSelect.AppendLine("Declare @FolioPoliza nvarchar(50)")
                ' The folio is the last four characters of Serie (all of it if shorter) followed
                ' by NextFol zero-padded to five digits. For example, serie ABCDE with NextFol 37
                ' gives BCDE00037 and NextFol then becomes 38; a counter of 123456 keeps only
                ' 23456.
                sqlSelect.AppendLine(String.Format("Select @FolioPoliza = right(Serie, 4) + RIGHT('00000' + Ltrim(Rtrim(Convert(varchar,NextFol))),5) from {0} where num_doc > 0 and serie = '{1}'", headerTableName, serieSql))
                sqlSelect.AppendLine(String.Format("Update {0} Set NextFol = NextFol + 1 where num_doc > 0 And serie = '{1}'", headerTableName, serieSql))
                sqlSelect.AppendLine("Select @FolioPoliza As FolioPoliza")
                sqlSelect.AppendLine("End")
                sqlSelect.AppendLine("Else")
                sqlSelect.AppendLine("begin")
                ' When no record exists yet, the batch takes the next document number and the
                ' block key from the active dbconf_bloq entry whose des_bloq equals BookName.
                sqlSelect.AppendLine("Declare @Folio int")
                sqlSelect.AppendLine("Declare @Cve_bloq int")
                sqlSelect.AppendLine(String.Format("Select @Folio = Fol_act, @Cve_bloq = cve_bloq from dbconf_bloq where des_bloq = '{0}' and estatus = 'A'", BookName))
                ' The new record starts at NextFol 2 because folio 1 is handed out by the select
                ' that follows, so serie ABCDE yields BCDE00001. Usuario holds the current user's
                ' initials, with quotes doubled.
                sqlSelect.AppendLine(String.Format("Insert into {0}(cve_bloq, num_doc, fha_alta, Usuario, numdocpadre, blqpadre, cont_enc, serie, Descripcion, NextFol)", headerTableName))
                sqlSelect.AppendLine(String.Format("values(@Cve_Bloq, @Folio, getdate(), '{0}', 0, 0, 1, '{1}', 'Polizas: {1}', 2)", Replace(PROCNASA.GLOBAL.gUsuario.Iniciales, "'", "''"), serieSql))
                sqlSelect.AppendLine(String.Format("Select right(Serie, 4) + RIGHT('00000' + Ltrim(Rtrim('1')),5) from {0} where num_doc > 0 and serie = '{1}'", headerTableName, serieSql))
                sqlSelect.AppendLine("End")
                sqlSelect.AppendLine("Commit Tran")

                Return sqlSelect.ToString()
            Catch ex As Exception
                Dim msgErr As String = ex.Message
                Console.WriteLine(String.Format("Error en la funcion DescuentaFolio: {0}", ex.Message))
                Throw New Exception(msgErr)
            End Try

        End Function

    End Class
End Namespace
