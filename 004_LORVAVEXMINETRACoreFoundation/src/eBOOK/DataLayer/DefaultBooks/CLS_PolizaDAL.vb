' Reads and writes accounting entry (poliza) detail rows that live in a book's header table, with
' every statement built as SQL text. The constructors take the connection string from
' PROCNASA.GLOBAL.CONFIG and resolve the book id, name and header table through CLS_Conf_Bloq.
' Later statements interpolate HeaderTableName and IdBookPolizas, so those values must be settled
' before any query or Save. Save checks the rows with PolizaEsValida, asks CLS_MatriculaDal for a
' folio when no row carries one, then joins Insert and Update statements into one batch that runs
' inside a transaction. Replaced rows get a negated NUM_DOC, and the reads filter on num_doc > 0.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.DefaultBooks
Public Class CLS_PolizaDAL

    ''' <summary>
    ''' Stays Nothing when the global config is missing or its SystemConnectionString is empty.
    ''' Because it is public, a caller can assign it afterwards, but the constructors use it for
    ''' their book lookups before that can happen.
    ''' </summary>
    Public Property ConnectionString As String

    ''' <summary>
    ''' Written into CVE_BLOQ on every inserted row and used to find the folio counter row in
    ''' dbconf_bloq. Stays 0 unless a constructor resolves a book.
    ''' </summary>
    Public Property IdBookPolizas As Integer
    ''' <summary>
    ''' Starts as the ePoliza constant, and a constructor overwrites it only when it resolves a
    ''' book.
    ''' </summary>
    Public Property BookName As String = ePolizaBookName
    ''' <summary>
    ''' Table that every query and statement in this class targets. It keeps the ePoliza default
    ''' unless a book lookup supplies another name.
    ''' </summary>
    Public Property HeaderTableName As String = ePolizaHeaderTableName

    ''' <summary>
    ''' Loads the book by id. An id of 0 or less skips the lookup, leaving the ePoliza defaults for
    ''' the name and table with the given id still stored.
    ''' </summary>
    Public Sub New(pIdBookPolizas As Integer)
        IdBookPolizas = pIdBookPolizas

        ' Runs before the lookup because the CLS_Conf_Bloq instance below gets this connection
        ' string.
        If PROCNASA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
            Me.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
        End If

        ' Both the name and the header table come from the book record, so the defaults are
        ' replaced together.
        If Me.IdBookPolizas > 0 Then
            Dim ConfBloq As New CLS_Conf_Bloq With {.ConnectionString = ConnectionString}
            Dim BookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = ConfBloq.GetBook(Me.IdBookPolizas)
            BookName = BookInfo.Name
            HeaderTableName = BookInfo.HeaderTableName
        End If
    End Sub

    ''' <summary>
    ''' Loads the book by name. A Nothing or empty name leaves id 0 and the ePoliza defaults. A name
    ''' with no matching book keeps the table default but still stores the name.
    ''' </summary>
    Public Sub New(PolizasBookName As String)
        If PROCNASA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
            Me.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
        End If

        If Not String.IsNullOrEmpty(PolizasBookName) Then
            Dim ConfBloq As New CLS_Conf_Bloq With {.ConnectionString = ConnectionString}
            ' A name containing "InfoSAT" is looked up with a suffix, so "InfoSAT2" becomes
            ' "InfoSAT2_ePoliza". The suffixed form is also what ends up in BookName.
            If PolizasBookName.IndexOf("InfoSAT") > -1 Then
                PolizasBookName = String.Format("{0}_ePoliza", PolizasBookName)
            End If
            Dim BookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = ConfBloq.GetBook(PolizasBookName)
            ' Set before the lookup result is checked, so BookName holds the requested name even
            ' when no book was found, while IdBookPolizas stays 0.
            Me.BookName = PolizasBookName
            If BookInfo IsNot Nothing Then
                Me.IdBookPolizas = BookInfo.Id
                Me.HeaderTableName = BookInfo.HeaderTableName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps IdBookPolizas at 0 and the ePoliza table. An Insert from such an instance reads the
    ''' dbconf_bloq row whose CVE_BLOQ is 0.
    ''' </summary>
    Public Sub New()
        If PROCNASA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
            Me.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
        End If
    End Sub

    ''' <summary>
    ''' Default book and table names, used until a constructor finds a book.
    ''' </summary>
    Public Const ePolizaBookName As String = "ePoliza"
    Public Const ePolizaHeaderTableName As String = "ePoliza"

    ''' <summary>
    ''' Balance of one account and reference over active rows (num_doc &gt; 0), computed in SQL as
    ''' total cargo minus total credito. Rows with cargo 100/credito 30 and cargo 0/credito 50 give
    ''' 20. The outer isnull turns "no rows" into 0. Quotes in the two keys are doubled before
    ''' interpolation.
    ''' </summary>
    Public Function GetSaldoFactura(CveCtaCliente As String, NumeroReferencia As String) As Decimal
        Dim _Return As Decimal

        Dim Sql As String = String.Format("select isnull(sum(isnull(cargo, 0)) - sum(isnull(credito, 0)), 0) as Saldo from {2} where cvectacontable = '{0}' and numreferencia = '{1}' and num_doc > 0;", Replace(CveCtaCliente, "'", "''"), Replace(NumeroReferencia, "'", "''"), Me.HeaderTableName)
        Dim ValorSaldo As Object = SqlHelper.ExecuteScalar(Sql, ConnectionString)
        ' A Nothing or non-numeric scalar leaves _Return at its default of 0.
        If ValorSaldo IsNot Nothing AndAlso IsNumeric(ValorSaldo) Then
            _Return = CDec(ValorSaldo)
        Else
        End If

        Return _Return
    End Function

    ''' <summary>
    ''' Looks for another active poliza with the same UUIDxml, leaving out the folio given in
    ''' PolizaAIgnorar. It returns the FolioPoliza of the first row the scalar query yields,
    ''' converted to String. When nothing matches, whatever SqlHelper.ExecuteScalar gives for an
    ''' empty result passes through unchanged.
    ''' </summary>
    Public Function GetPolizaDelUUID(PolizaAIgnorar As String, UUID As String) As String
        Dim Sql As String = String.Format("select FolioPoliza from {2} where num_doc > 0 and FolioPoliza <> '{0}' and UUIDxml = '{1}'", Replace(PolizaAIgnorar, "'", "''"), Replace(UUID, "'", "''"), Me.HeaderTableName)
        Return SqlHelper.ExecuteScalar(Sql, ConnectionString)
    End Function

    ''' <summary>
    ''' Targets the table named by the caller, not HeaderTableName. It returns every active row of
    ''' one process year and month, as produced by SqlHelper.ExecuteDatatable.
    ''' </summary>
    Public Function getPolizasInvert(tableName As String, anio As Integer, mes As Integer)
        Dim sql As String = String.Format("Select * from {0} where num_doc > 0 and AnioProceso ={1} and MesProceso = {2}", tableName, anio, mes)
        Return SqlHelper.ExecuteDatatable(sql, ConnectionString)
    End Function

    ''' <summary>
    ''' Saves one poliza on its own connection. The folio script, the NUM_DOC negation of
    ''' PolizasExistentes, and the insert/update batch all share one Serializable transaction, so
    ''' they commit together or not at all. The return value is the newly generated folio, or ""
    ''' when the rows already carried one.
    ''' </summary>
    Public Function Save(DetalleDePoliza As List(Of CLS_PolizaInfo), Optional PolizasExistentes As List(Of CLS_PolizaInfo) = Nothing) As String
        Dim _Return As String = ""
        Dim sqlString As String = String.Empty
        Using cn As Data.SqlClient.SqlConnection = New Data.SqlClient.SqlConnection(ConnectionString)
            Dim cmd As New Data.SqlClient.SqlCommand
            cn.Open()
            Dim transaction As Data.SqlClient.SqlTransaction = cn.BeginTransaction(Data.IsolationLevel.Serializable)
            Try
                ' A folio is generated only when no row has FolioPoliza > 0. The check uses
                ' RegistrosTienenFolioPoliza, and the generated folio is then copied to every row.
                If Not RegistrosTienenFolioPoliza(DetalleDePoliza) Then
                    'Obtiene el folio para esta nueva poliza y luego asignarsela a todos los detalles
                    Dim oMatricula = New CLS_MatriculaDal With {
                    .ConnectionString = Me.ConnectionString
                    }
                    ' The folio key comes from the first row only. It is IdCapturaContable (empty
                    ' when 0), then the year with its first two characters dropped, then the month
                    ' padded to two digits. IdCapturaContable 7, AnioProceso 2099 and MesProceso 3
                    ' give "79903".
                    Dim Poliza = String.Format("{0}{1}{2}", IIf(DetalleDePoliza(0).IdCapturaContable > 0, DetalleDePoliza(0).IdCapturaContable, ""), DetalleDePoliza(0).AnioProceso.ToString().Substring(2), IIf(DetalleDePoliza(0).MesProceso < 10, "0" + DetalleDePoliza(0).MesProceso.ToString(), DetalleDePoliza(0).MesProceso.ToString))
                    Using cmd2 As New Data.SqlClient.SqlCommand(oMatricula.GetOrCreateFolioScript(Poliza), cn, transaction)
                        _Return = cmd2.ExecuteScalar()
                    End Using

                    ' Rows are changed in place, so the caller's objects keep this folio even if
                    ' the transaction later rolls back. Insert and Update read FolioPoliza from
                    ' these objects.
                    For Each polizaDeta As CLS_PolizaInfo In DetalleDePoliza
                        polizaDeta.FolioPoliza = _Return
                    Next
                End If

                ' Runs before the new rows are written, in the same transaction. After commit, the
                ' replaced rows carry negative NUM_DOC values and drop out of every num_doc > 0
                ' filter.
                If PolizasExistentes IsNot Nothing AndAlso PolizasExistentes.Count > 0 Then
                    Using cmd2 As New Data.SqlClient.SqlCommand(ActualizaPolizasExistentes(PolizasExistentes), cn, transaction)
                        cmd2.ExecuteScalar()
                    End Using
                End If

                Dim strBulder = New System.Text.StringBuilder()
                ' Counts inserted rows only, starting at 1. Updated rows keep the NumMovimiento
                ' already stored because Update never writes that column.
                Dim NumDeMovimiento = 1

                'Parche desde el 16 de Sep del 2014 para que no se acepten polizas que no cumplen las reglas
                If PolizaEsValida(DetalleDePoliza) Then
                    For Each registro As CLS_PolizaInfo In DetalleDePoliza
                        ' Id 0 marks a new row. Any other Id is the NUM_DOC that Update targets.
                        If registro.Id = 0 Then 'Es Insert
                            strBulder.AppendLine(Insert(registro, NumDeMovimiento))
                            NumDeMovimiento += 1
                        Else 'Es Update
                            strBulder.AppendLine(Update(registro))
                        End If
                    Next
                End If

                ' All inserts and updates go to the server as a single batch on the transaction's
                ' connection.
                cmd.Transaction = transaction
                cmd.CommandText = CommandType.Text
                cmd.CommandText = strBulder.ToString()
                cmd.Connection = cn
                cmd.ExecuteNonQuery()
                transaction.Commit()
            Catch ex As Exception
                transaction.Rollback()
                Dim ErrorMsg As String = String.Format("CLS_BookDataset.Save: {0}", ex.Message)
                Throw New Exception(ErrorMsg)
            Finally
                ' Runs on success and on failure, after Commit or Rollback.
                transaction.Dispose()
                cn.Close()
            End Try
        End Using
        Return _Return
    End Function

    ''' <summary>
    ''' Does the same work inside a caller-owned CLS_SqlCommandWithTransaction. Unlike the other
    ''' overload, it validates first and throws on an invalid poliza, and it never negates existing
    ''' rows. On any error it calls RollBackTransaction on the caller's transaction before
    ''' rethrowing.
    ''' </summary>
    Public Function Save(DetalleDePoliza As List(Of CLS_PolizaInfo), Transaction As CLS_SqlCommandWithTransaction) As String
        Dim _Return As String = ""
        Try
            If PolizaEsValida(DetalleDePoliza) Then
                Dim sqlString = String.Empty

                ' Same folio rule and key format as the other Save, so a 0 IdCapturaContable adds
                ' no prefix.
                If Not RegistrosTienenFolioPoliza(DetalleDePoliza) Then
                    'Obtiene el folio para esta nueva poliza y luego asignarsela a todos los detalles
                    Dim oMatricula = New CLS_MatriculaDal
                    oMatricula.ConnectionString = Me.ConnectionString
                    Dim Poliza = String.Format("{0}{1}{2}", IIf(DetalleDePoliza(0).IdCapturaContable > 0, DetalleDePoliza(0).IdCapturaContable, ""), DetalleDePoliza(0).AnioProceso.ToString().Substring(2), IIf(DetalleDePoliza(0).MesProceso < 10, "0" + DetalleDePoliza(0).MesProceso.ToString(), DetalleDePoliza(0).MesProceso.ToString))
                    ' The folio script runs through the caller's transaction, so its effect lives
                    ' or dies with the caller's commit.
                    _Return = Transaction.ExecuteScalar(oMatricula.GetOrCreateFolioScript(Poliza))

                    For Each polizaDeta As CLS_PolizaInfo In DetalleDePoliza
                        polizaDeta.FolioPoliza = _Return
                    Next
                End If

                Dim strBulder = New Text.StringBuilder()
                Dim NumDeMovimiento = 1

                ' Same insert/update split and movement numbering as the other overload.
                For Each registro As CLS_PolizaInfo In DetalleDePoliza
                    If registro.Id = 0 Then 'Es Insert
                        strBulder.AppendLine(Insert(registro, NumDeMovimiento))
                        NumDeMovimiento += 1
                    Else 'Es Update
                        strBulder.AppendLine(Update(registro))
                    End If
                Next

                ' The scalar result of the batch is ignored, since only its side effects matter.
                Transaction.ExecuteScalar(strBulder.ToString())
            Else
                ' Raised when PolizaEsValida returns False, meaning the poliza is out of balance
                ' or has a department other than 01 or 50. The catch below then rolls back.
                Throw New Exception("La poliza no esta balanceada o tiene registros con departamento diferente a 01 o 50.")
            End If
        Catch ex As Exception
            Transaction.RollBackTransaction()
            Dim ErrorMsg As String = String.Format("CLS_BookDataset.Save: {0}", ex.Message)
            Throw New Exception(ErrorMsg)
        End Try

        Return _Return
    End Function

    ''' <summary>
    ''' Builds an INSERT ... SELECT from this book's dbconf_bloq row, so NUM_DOC takes the current
    ''' FOL_ACT, followed by an UPDATE that adds 1 to the counter. In a batch of three inserts the
    ''' rows receive FOL_ACT, FOL_ACT+1 and FOL_ACT+2. When no dbconf_bloq row matches CVE_BLOQ, the
    ''' SELECT returns nothing and no row is inserted.
    ''' </summary>
    Public Function Insert(PolizaDetalleInfo As CLS_PolizaInfo, NumeroDemovimiento As Integer) As String
        Dim sLeftCols = String.Empty
        ' Column names here pair by position with the values built in sRightCols (46 of each). A
        ' column added to either list needs a matching entry at the same position in the other.
        sLeftCols &= String.Format("{0},{1},{2},{3},", "NUM_DOC", "CVE_BLOQ", "FHA_ALTA", "USUARIO")
        sLeftCols &= String.Format("{0},{1},{2},", "NUMDOCPADRE", "BLQPADRE", "CONT_ENC")
        sLeftCols &= String.Format("{0},{1},{2},{3},{4},", "CveEmpresa", "CveBusqueda1", "CveBusqueda2", "Estatus", "CveCtaContable")
        sLeftCols &= String.Format("{0},{1},{2},{3},{4},", "CveDepartamento", "SerieReferencia", "EstatusDet", "TipoMovimiento", "CveFlujo")
        sLeftCols &= String.Format("{0},{1},{2},{3},", "RFCxml", "versPoliza", "Moneda", "DescripCuenta")
        sLeftCols &= String.Format("{0},{1},{2},{3},{4},", "ReferenciaMovto", "ReferPoliza", "UUIDxml", "FechaPoliza", "FechaMovto")
        sLeftCols &= String.Format("{0},{1},{2},{3},{4},", "FechaDocumento", "FolioPoliza", "NumPoliza", "IdCapturaContable", "NumMovimiento")
        sLeftCols &= String.Format("{0},{1},{2},{3},{4},", "Cargo", "Credito", "NumReferencia", "MesProceso", "AnioProceso")
        sLeftCols &= String.Format("{0},{1},{2},{3},{4},", "MesSinfExport", "INV_TipoDoc", "INV_NoDoc", "INV_IdSupplier", "IdZalrevik")
        sLeftCols &= String.Format("{0},{1},{2},{3},{4}", "MontoXML", "IdGrupoXMLs", "IdProcesoImportacion", "Paridad", "CopaConceptoSer")

        Dim sRightCols = String.Empty
        ' FOL_ACT is left unquoted so it names the dbconf_bloq column read by the SELECT. The
        ' other values here are the book id, the server time and the current user's initials.
        sRightCols &= String.Format("{0},{1},{2},'{3}',", "FOL_ACT", IdBookPolizas, "GETDATE()", PROCNASA.GLOBAL.gUsuario.Iniciales)
        ' Fixed values for NUMDOCPADRE, BLQPADRE and CONT_ENC.
        sRightCols &= String.Format("{0},{1},{2},", "0", "0", "1")
        ' Each string field becomes NULL when it is Nothing. Otherwise it is passed through
        ' PROCNASA.Funciones.sqlEscape and wrapped in single quotes.
        sRightCols &= String.Format("{0},{1},{2},{3},{4},", IIf(PolizaDetalleInfo.CveEmpresa IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveEmpresa)), "NULL"), IIf(PolizaDetalleInfo.CveBusqueda1 IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveBusqueda1)), "NULL"), IIf(PolizaDetalleInfo.CveBusqueda2 IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveBusqueda2)), "NULL"), IIf(PolizaDetalleInfo.Estatus IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.Estatus)), "NULL"), IIf(PolizaDetalleInfo.CveCtaContable IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveCtaContable)), "NULL"))
        sRightCols &= String.Format("{0},{1},{2},{3},{4},", IIf(PolizaDetalleInfo.CveDepartamento IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveDepartamento)), "NULL"), IIf(PolizaDetalleInfo.SerieReferencia IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.SerieReferencia)), "NULL"), IIf(PolizaDetalleInfo.EstatusDet IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.EstatusDet)), "NULL"), IIf(PolizaDetalleInfo.TipoMovimiento IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.TipoMovimiento)), "NULL"), IIf(PolizaDetalleInfo.CveFlujo IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveFlujo)), "NULL"))
        sRightCols &= String.Format("{0},{1},{2},{3},", IIf(PolizaDetalleInfo.RFCxml IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.RFCxml)), "NULL"), IIf(PolizaDetalleInfo.versPoliza IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.versPoliza)), "NULL"), IIf(PolizaDetalleInfo.Moneda IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.Moneda)), "NULL"), IIf(PolizaDetalleInfo.DescripCuenta IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.DescripCuenta)), "NULL"))
        ' A date equal to the DateTime default (0001-01-01 00:00:00) is written as NULL, so an
        ' unset FechaPoliza stores NULL. Other dates are written quoted in yyyy-MM-dd HH:mm:ss
        ' form.
        sRightCols &= String.Format("{0},{1},{2},{3},{4},", IIf(PolizaDetalleInfo.ReferenciaMovto IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.ReferenciaMovto)), "NULL"), IIf(PolizaDetalleInfo.ReferPoliza IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.ReferPoliza)), "NULL"), IIf(PolizaDetalleInfo.UUIDxml IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.UUIDxml)), "NULL"), IIf(PolizaDetalleInfo.FechaPoliza.ToString("yyyy-MM-dd HH:mm:ss") <> "0001-01-01 00:00:00", String.Format("'{0}'", PolizaDetalleInfo.FechaPoliza.ToString("yyyy-MM-dd HH:mm:ss")), "NULL"), IIf(PolizaDetalleInfo.FechaMovto.ToString("yyyy-MM-dd HH:mm:ss") <> "0001-01-01 00:00:00", String.Format("'{0}'", PolizaDetalleInfo.FechaMovto.ToString("yyyy-MM-dd HH:mm:ss")), "NULL"))
        ' Numeric fields are interpolated without quotes. NumMovimiento comes from the caller's
        ' counter, not from the row object.
        sRightCols &= String.Format("{0},{1},{2},{3},{4},", IIf(PolizaDetalleInfo.FechaDocumento.ToString("yyyy-MM-dd HH:mm:ss") <> "0001-01-01 00:00:00", String.Format("'{0}'", PolizaDetalleInfo.FechaDocumento.ToString("yyyy-MM-dd HH:mm:ss")), "NULL"), IIf(PolizaDetalleInfo.FolioPoliza.ToString IsNot Nothing, PolizaDetalleInfo.FolioPoliza, "NULL"), IIf(PolizaDetalleInfo.NumPoliza IsNot Nothing, PolizaDetalleInfo.NumPoliza, "NULL"), IIf(PolizaDetalleInfo.IdCapturaContable.ToString IsNot Nothing, PolizaDetalleInfo.IdCapturaContable, "NULL"), NumeroDemovimiento)
        sRightCols &= String.Format("{0},{1},{2},{3},{4},", IIf(PolizaDetalleInfo.Cargo.ToString IsNot Nothing, PolizaDetalleInfo.Cargo, "NULL"), IIf(PolizaDetalleInfo.Credito.ToString IsNot Nothing, PolizaDetalleInfo.Credito, "NULL"), IIf(PolizaDetalleInfo.NumReferencia IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.NumReferencia)), "NULL"), IIf(PolizaDetalleInfo.MesProceso.ToString IsNot Nothing, PolizaDetalleInfo.MesProceso, "NULL"), IIf(PolizaDetalleInfo.AnioProceso.ToString IsNot Nothing, PolizaDetalleInfo.AnioProceso, "NULL"))
        sRightCols &= String.Format("{0},{1},{2},{3},{4},", IIf(PolizaDetalleInfo.MesSinfExport.ToString IsNot Nothing, PolizaDetalleInfo.MesSinfExport, "NULL"), IIf(PolizaDetalleInfo.INV_TipoDoc.ToString IsNot Nothing, PolizaDetalleInfo.INV_TipoDoc, "NULL"), IIf(PolizaDetalleInfo.INV_NoDoc.ToString IsNot Nothing, PolizaDetalleInfo.INV_NoDoc, "NULL"), IIf(PolizaDetalleInfo.INV_IdSupplier.ToString IsNot Nothing, PolizaDetalleInfo.INV_IdSupplier, "NULL"), IIf(PolizaDetalleInfo.IdZalrevik.ToString IsNot Nothing, PolizaDetalleInfo.IdZalrevik, "NULL"))
        ' Paridad becomes NULL when it is Nothing. CopaConceptoServicio is written to the
        ' CopaConceptoSer column as a quoted, escaped string.
        sRightCols &= String.Format("{0},{1},{2},{3},{4}", IIf(PolizaDetalleInfo.MontoXML.ToString IsNot Nothing, PolizaDetalleInfo.MontoXML, "NULL"), IIf(PolizaDetalleInfo.IdGrupoXMLs.ToString IsNot Nothing, PolizaDetalleInfo.IdGrupoXMLs, "NULL"), IIf(PolizaDetalleInfo.IdProcesoImportacion.ToString IsNot Nothing, PolizaDetalleInfo.IdProcesoImportacion, "NULL"), If(PolizaDetalleInfo.Paridad IsNot Nothing, PolizaDetalleInfo.Paridad.ToString(), "NULL"), If(PolizaDetalleInfo.CopaConceptoServicio IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CopaConceptoServicio.ToString)), "NULL"))

        ' The insert and the counter increment share one string, so both always travel together in
        ' the same batch.
        Return String.Format("Insert into {0} ({1}) SELECT {2} from dbconf_bloq where CVE_BLOQ={3}; update dbconf_bloq set FOL_ACT = FOL_ACT+1 where CVE_BLOQ={3};", Me.HeaderTableName, sLeftCols, sRightCols, IdBookPolizas)
    End Function

    ''' <summary>
    ''' Overwrites every data column of the row whose NUM_DOC equals the object's Id, and stamps
    ''' FHA_CAMBIO and USUARIO. NUM_DOC, CVE_BLOQ, FHA_ALTA and NumMovimiento are left as stored.
    ''' </summary>
    Public Function Update(PolizaDetalleInfo As CLS_PolizaInfo) As String
        Dim sqlColsValues = String.Empty

        ' Records the change time and user, in place of the creation fields that Insert sets.
        sqlColsValues &= String.Format("{0}={1},{2}='{3}',", "FHA_CAMBIO", "GETDATE()", "USUARIO", PROCNASA.GLOBAL.gUsuario.Iniciales)
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "CveEmpresa", IIf(PolizaDetalleInfo.CveEmpresa IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveEmpresa)), "NULL"), "CveBusqueda1", IIf(PolizaDetalleInfo.CveBusqueda1 IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveBusqueda1)), "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "CveBusqueda2", IIf(PolizaDetalleInfo.CveBusqueda2 IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveBusqueda2)), "NULL"), "Estatus", IIf(PolizaDetalleInfo.Estatus IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.Estatus)), "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "CveCtaContable", IIf(PolizaDetalleInfo.CveCtaContable IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveCtaContable)), "NULL"), "CveDepartamento", IIf(PolizaDetalleInfo.CveDepartamento IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveDepartamento)), "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "SerieReferencia", IIf(PolizaDetalleInfo.SerieReferencia IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.SerieReferencia)), "NULL"), "EstatusDet", IIf(PolizaDetalleInfo.EstatusDet IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.EstatusDet)), "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "TipoMovimiento", IIf(PolizaDetalleInfo.TipoMovimiento IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.TipoMovimiento)), "NULL"), "CveFlujo", IIf(PolizaDetalleInfo.CveFlujo IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CveFlujo)), "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "RFCxml", IIf(PolizaDetalleInfo.RFCxml IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.RFCxml)), "NULL"), "versPoliza", IIf(PolizaDetalleInfo.versPoliza IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.versPoliza)), "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "Moneda", IIf(PolizaDetalleInfo.Moneda IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.Moneda)), "NULL"), "DescripCuenta", IIf(PolizaDetalleInfo.DescripCuenta IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.DescripCuenta)), "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "ReferenciaMovto", IIf(PolizaDetalleInfo.ReferenciaMovto IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.ReferenciaMovto)), "NULL"), "ReferPoliza", IIf(PolizaDetalleInfo.ReferPoliza IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.ReferPoliza)), "NULL"))
        ' Uses the same null rules as Insert: strings that are Nothing and dates at the DateTime
        ' default both become NULL.
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "UUIDxml", IIf(PolizaDetalleInfo.UUIDxml IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.UUIDxml)), "NULL"), "FechaPoliza", IIf(PolizaDetalleInfo.FechaPoliza.ToString("yyyy-MM-dd HH:mm:ss") <> "0001-01-01 00:00:00", String.Format("'{0}'", PolizaDetalleInfo.FechaPoliza.ToString("yyyy-MM-dd HH:mm:ss")), "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "FechaMovto", IIf(PolizaDetalleInfo.FechaMovto.ToString("yyyy-MM-dd HH:mm:ss") <> "0001-01-01 00:00:00", String.Format("'{0}'", PolizaDetalleInfo.FechaMovto.ToString("yyyy-MM-dd HH:mm:ss")), "NULL"), "FechaDocumento", IIf(PolizaDetalleInfo.FechaDocumento.ToString("yyyy-MM-dd HH:mm:ss") <> "0001-01-01 00:00:00", String.Format("'{0}'", PolizaDetalleInfo.FechaDocumento.ToString("yyyy-MM-dd HH:mm:ss")), "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "FolioPoliza", IIf(PolizaDetalleInfo.FolioPoliza.ToString IsNot Nothing, PolizaDetalleInfo.FolioPoliza, "NULL"), "NumPoliza", IIf(PolizaDetalleInfo.NumPoliza.ToString IsNot Nothing, PolizaDetalleInfo.NumPoliza, "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "IdCapturaContable", IIf(PolizaDetalleInfo.IdCapturaContable.ToString IsNot Nothing, PolizaDetalleInfo.IdCapturaContable, "NULL"), "Cargo", IIf(PolizaDetalleInfo.Cargo.ToString IsNot Nothing, PolizaDetalleInfo.Cargo, "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "Credito", IIf(PolizaDetalleInfo.Credito.ToString IsNot Nothing, PolizaDetalleInfo.Credito, "NULL"), "NumReferencia", IIf(PolizaDetalleInfo.NumReferencia IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.NumReferencia)), "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "MesProceso", IIf(PolizaDetalleInfo.MesProceso.ToString IsNot Nothing, PolizaDetalleInfo.MesProceso, "NULL"), "AnioProceso", IIf(PolizaDetalleInfo.AnioProceso.ToString IsNot Nothing, PolizaDetalleInfo.AnioProceso, "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "MesSinfExport", IIf(PolizaDetalleInfo.MesSinfExport.ToString IsNot Nothing, PolizaDetalleInfo.MesSinfExport, "NULL"), "INV_TipoDoc", IIf(PolizaDetalleInfo.INV_TipoDoc.ToString IsNot Nothing, PolizaDetalleInfo.INV_TipoDoc, "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "INV_NoDoc", IIf(PolizaDetalleInfo.INV_NoDoc.ToString IsNot Nothing, PolizaDetalleInfo.INV_NoDoc, "NULL"), "INV_IdSupplier", IIf(PolizaDetalleInfo.INV_IdSupplier.ToString IsNot Nothing, PolizaDetalleInfo.INV_IdSupplier, "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "IdZalrevik", IIf(PolizaDetalleInfo.IdZalrevik.ToString IsNot Nothing, PolizaDetalleInfo.IdZalrevik, "NULL"), "MontoXML", IIf(PolizaDetalleInfo.MontoXML.ToString IsNot Nothing, PolizaDetalleInfo.MontoXML, "NULL"))
        sqlColsValues &= String.Format("{0}={1},{2}={3},", "IdGrupoXMLs", IIf(PolizaDetalleInfo.IdGrupoXMLs.ToString IsNot Nothing, PolizaDetalleInfo.IdGrupoXMLs, "NULL"), "IdProcesoImportacion", IIf(PolizaDetalleInfo.IdProcesoImportacion.ToString IsNot Nothing, PolizaDetalleInfo.IdProcesoImportacion, "NULL"))
        ' Paridad goes in unquoted when present, as it does in Insert.
        sqlColsValues &= String.Format("{0}={1},", "Paridad", IIf(PolizaDetalleInfo.Paridad IsNot Nothing, PolizaDetalleInfo.Paridad, "NULL"))
        sqlColsValues &= String.Format("{0}={1}", "CopaConceptoSer", IIf(PolizaDetalleInfo.CopaConceptoServicio IsNot Nothing, String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(PolizaDetalleInfo.CopaConceptoServicio)), "NULL"))

        ' If no row has NUM_DOC equal to Id, the statement changes nothing and raises no error.
        Return String.Format("Update {0} SET {1} where NUM_DOC={2};", HeaderTableName, sqlColsValues, PolizaDetalleInfo.Id)
    End Function

    ''' <summary>
    ''' Builds one UPDATE per row that flips NUM_DOC to its negative, so 1520 becomes -1520. An
    ''' empty list gives "". Running it again with the same Id matches nothing, since the stored key
    ''' is now negative.
    ''' </summary>
    Public Function ActualizaPolizasExistentes(ListaPolizaInvert As List(Of CLS_PolizaInfo)) As String
        Dim sql As String = String.Empty
        For Each poliza As CLS_PolizaInfo In ListaPolizaInvert
            sql &= String.Format("Update {0} set NUM_DOC = (NUM_DOC * -1) where NUM_DOC={1}; ", HeaderTableName, poliza.Id)
        Next

        Return sql
    End Function


    ''' <summary>
    ''' Determina que la poliza que se esta intentando guardar este balanceada
    ''' o no tenga registro con DEPTO_REF diferente a 01 o 50, si falla el lanza una exception. Regresa true si esta OK
    ''' </summary>
    ''' <param name="DetalleDePoliza"></param>
    ''' <returns></returns>
    Public Function PolizaEsValida(DetalleDePoliza As List(Of CLS_PolizaInfo)) As Boolean
        ' Running totals of all cargos and creditos, compared at the end with a tolerance.
        Dim Cargos As Double = 0
        Dim Creditos As Double = 0
        Dim ContadorDepto As Integer = 0

        ' A Nothing or empty list throws instead of returning False.
        If DetalleDePoliza IsNot Nothing AndAlso DetalleDePoliza.Count > 0 Then
            ' Every row with a folio must match the first row's folio. If the first row has 0 and
            ' a later row has 5, the check throws with "[0] vs [5]".
            Dim FolioRef As Integer = DetalleDePoliza(0).FolioPoliza

            For Each sDetail As CLS_PolizaInfo In DetalleDePoliza
                With sDetail
                    Cargos += .Cargo
                    Creditos += .Credito
                    ' Negative amounts, or a row whose cargo and credito are both 0, throw
                    ' immediately and name the account.
                    If .Cargo < 0 Then
                        Throw New Exception(String.Format("El cargo de la cuenta: [{0}] no puede ser negativo.", .CveCtaContable))
                    End If
                    If .Credito < 0 Then
                        Throw New Exception(String.Format("El credito de la cuenta: [{0}] no puede ser negativo.", .CveCtaContable))
                    End If
                    If .Cargo + .Credito <= 0 Then
                        Throw New Exception(String.Format("El registro de la cuenta: [{0}] debe tener ya sea un cargo o un crédito.", .CveCtaContable))
                    End If
                    ' Counts rows whose department is set to anything other than "01" or "50". A
                    ' row with no department is not counted.
                    If sDetail.CveDepartamento IsNot Nothing AndAlso (.CveDepartamento <> "01" AndAlso .CveDepartamento <> "50") Then
                        ContadorDepto += 1
                    End If
                    If .FolioPoliza > 0 Then
                        'Valida que no exista diferencia entre el folio de la poliza en los detalles
                        If FolioRef <> .FolioPoliza Then
                            Throw New Exception(String.Format("Se especificaron 2 folios de poliza diferentes. [{0}] vs [{1}].", FolioRef, .FolioPoliza))
                        End If
                    End If
                End With
            Next
        Else
            Throw New Exception("La Poliza especificada no tiene registros.")
        End If

        ' Imbalance and stray departments return False rather than throwing. Cargos of 1000
        ' against creditos of 998.5 pass with a difference of 1.5, while 1003 fails with a
        ' difference of 3.
        If (Math.Abs(Cargos - Creditos) <= 2.0) AndAlso ContadorDepto = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True at the first row with FolioPoliza &gt; 0. A Nothing or empty list returns
    ''' False, which makes Save generate a new folio.
    ''' </summary>
    Public Function RegistrosTienenFolioPoliza(PolizaInfo As List(Of CLS_PolizaInfo)) As Boolean
        If PolizaInfo IsNot Nothing AndAlso PolizaInfo.Count > 0 Then
            For Each pol In PolizaInfo
                If pol.FolioPoliza > 0 Then Return True
            Next
        End If
        Return False
    End Function

End Class
End Namespace
