' Reads and writes chart-of-accounts rows kept in a book table, whose physical name is resolved at
' run time through GetHeaderTableName from BookId when it is positive, or from the BookName
' constant otherwise. Every query is a formatted SQL string with text values passed through
' EscapeSql, and reads keep only rows with num_doc > 0, because deletion negates num_doc instead
' of removing the row. The hierarchy lives in two columns: NivelSum holds an account's level, and
' IdCuentaPadre holds the parent's num_doc, which GetCuentasByCtaPadre and the delete methods rely
' on. Deletion checks level 8 accounts for use in póliza (and in one method, saldos) tables, and
' checks higher levels for live children. The remaining methods maintain a book relating accounts
' to departments and locate major accounts and their sub-accounts.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Text

Namespace eBook.DataLayer.DefaultBooks
''' <summary>
''' Instances hold two pieces of state, BookId and ConnectionString, that the query methods read on
''' every call; set BookId before querying when the catalog lives in a book other than the one named
''' by BookName. Several methods ignore ConnectionString and use
''' [GLOBAL].CONFIG.SystemConnectionString directly.
''' </summary>
Public Class CLS_CuentaContableDAL
    ''' <summary>
    ''' Used as the book lookup key whenever BookId is zero or negative; for example, with BookId =
    ''' 0 the IIf calls pass this name to GetHeaderTableName.
    ''' </summary>
    Public Const BookName = "eCuentaContable"
    ''' <summary>
    ''' Read only by GetCuentasContablesExt, which queries this table name directly instead of
    ''' resolving it through the book.
    ''' </summary>
    Public Const HeaderTableName As String = "eCuentaContable"

#Region "Propiedades"

    ''' <summary>
    ''' Zero by default, which sends lookups through BookName; GetCuentasNivel8 takes its own BookId
    ''' parameter and does not read this field.
    ''' </summary>
    Private m_BookId As Integer
    Public Property BookId() As Integer
        Get
            Return m_BookId
        End Get
        Set(value As Integer)
            m_BookId = value
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing when the constructor finds no global configuration, so the caller must assign
    ''' it before using the methods that read it.
    ''' </summary>
    Private m_ConnectionString As String
    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Copies the system connection string only when the global configuration exists and the string
    ''' is non-empty.
    ''' </summary>
    Public Sub New()
        If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString.ToString
        End If
    End Sub

    ''' <summary>
    ''' Inserta una nueva Cuenta en la tabla eCuentaContable
    ''' </summary>
    ''' <remarks>25-Agosto-2016: Por archivo JSON</remarks>
    Public Function Insert(ByVal Cuenta As CLS_CuentaContableInfo) As Integer
        ' Builds one CLS_FieldValues per column, each tagged with a field type, and passes the
        ' list to InsertinBook with the book id or name, returning its integer result; numeric
        ' properties go through CStr because the values are passed as text. Any failure, including
        ' a Nothing Cuenta, is caught below and rethrown as a plain Exception whose message
        ' carries a prefix, so callers cannot catch by the original exception type.
        Try
            If Cuenta IsNot Nothing Then
                With Cuenta
                    Dim Fields As New List(Of CLS_FieldValues)
                    With Cuenta
                        Fields.Add(New CLS_FieldValues("CveCtaContable", .CveCtaContable, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("Descripcion", .Descripcion, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TipoCuenta", CStr(.TipoCuenta), ModEnums.FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("NivelSum", CStr(.NivelSum), ModEnums.FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("CategoriaCuenta", .CategoriaCuenta, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("CveCtaEquivalencia", .CveCtaEquivalencia, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("CodAgrupacionSAT", .CodAgrupacionSAT, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("CodigoBancoSAT", .CodigoBancoSAT, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("CtaBeneficiario", .CtaBeneficiario, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("IdCuentaPadre", CStr(.IdCuentaPadre), ModEnums.FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("Nivel1", .Nivel1, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel2", .Nivel2, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel3", .Nivel3, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel4", .Nivel4, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel5", .Nivel5, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel6", .Nivel6, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel7", .Nivel7, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel8", .Nivel8, ModEnums.FieldType.Texto))

                        Fields.Add(New CLS_FieldValues("TextoNivel1", .TextoNivel1, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel2", .TextoNivel2, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel3", .TextoNivel3, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel4", .TextoNivel4, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel5", .TextoNivel5, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel6", .TextoNivel6, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel7", .TextoNivel7, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel8", .TextoNivel8, ModEnums.FieldType.Texto))

                        Fields.Add(New CLS_FieldValues("EsDolares", .EsDolares, ModEnums.FieldType.SiNo))
                        Fields.Add(New CLS_FieldValues("CveCtaComplementaria", .CveCtaComplementaria, ModEnums.FieldType.Texto))
                    End With
                    ' IIf evaluates both branches and returns Object, so the book argument is the
                    ' integer BookId when it is positive and the string BookName otherwise.
                    Return InsertinBook(IIf(BookId > 0, BookId, BookName), Fields, Nothing, Me.ConnectionString)
                End With
            Else
                Throw New Exception("No recibí el parámetro de Cuenta.")
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("Client.Insert: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function


    ''' <summary>
    ''' Actualiza una Cuenta en la tabla eCuentaContable
    ''' </summary>
    ''' <remarks>25-Agosto-2016: Por archivo JSON</remarks>
    Public Function Update(ByVal Cuenta As CLS_CuentaContableInfo) As Integer
        ' Uses the same column list as Insert with num_doc added first from Cuenta.Id; Id is also
        ' passed separately to UpdateinBook to select the row, so it must hold the num_doc of the
        ' account as read through GetCuentaInfo.
        Try
            If Cuenta IsNot Nothing Then
                With Cuenta
                    Dim Fields As New List(Of CLS_FieldValues)
                    With Cuenta
                        Fields.Add(New CLS_FieldValues("num_doc", CStr(.Id), ModEnums.FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("CveCtaContable", .CveCtaContable, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("Descripcion", .Descripcion, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TipoCuenta", CStr(.TipoCuenta), ModEnums.FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("NivelSum", CStr(.NivelSum), ModEnums.FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("CategoriaCuenta", .CategoriaCuenta, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("CveCtaEquivalencia", .CveCtaEquivalencia, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("CodAgrupacionSAT", .CodAgrupacionSAT, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("CodigoBancoSAT", .CodigoBancoSAT, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("CtaBeneficiario", .CtaBeneficiario, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("IdCuentaPadre", CStr(.IdCuentaPadre), ModEnums.FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("Nivel1", .Nivel1, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel2", .Nivel2, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel3", .Nivel3, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel4", .Nivel4, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel5", .Nivel5, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel6", .Nivel6, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel7", .Nivel7, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("Nivel8", .Nivel8, ModEnums.FieldType.Texto))

                        Fields.Add(New CLS_FieldValues("TextoNivel1", .TextoNivel1, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel2", .TextoNivel2, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel3", .TextoNivel3, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel4", .TextoNivel4, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel5", .TextoNivel5, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel6", .TextoNivel6, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel7", .TextoNivel7, ModEnums.FieldType.Texto))
                        Fields.Add(New CLS_FieldValues("TextoNivel8", .TextoNivel8, ModEnums.FieldType.Texto))

                        Fields.Add(New CLS_FieldValues("EsDolares", .EsDolares, ModEnums.FieldType.SiNo))
                        Fields.Add(New CLS_FieldValues("CveCtaComplementaria", .CveCtaComplementaria, ModEnums.FieldType.Texto))
                    End With
                    Return UpdateinBook(IIf(BookId > 0, BookId, BookName), Fields, Nothing, .Id, Me.ConnectionString)
                End With
            Else
                Throw New Exception("No recibí el parámetro de Cuenta.")
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("Cuenta.Update: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Obtiene la información de una Cuenta
    ''' </summary>
    Public Function GetCuentaInfo(ByVal CveCtaContable As String) As CLS_CuentaContableInfo
        ' Returns the first live row whose CveCtaContable equals the key exactly, mapped through
        ' the DataRow overload, or Nothing when no live row matches; a soft-deleted account with
        ' the same key is ignored because of the num_doc > 0 filter.
        Dim Cuenta As CLS_CuentaContableInfo = Nothing
        Try
            Dim TableName As String = GetHeaderTableName(IIf(BookId > 0, BookId, BookName), ConnectionString)
            ' EscapeSql doubles apostrophes, so a key such as 10'1 ends up as '10''1' inside the
            ' literal.
            Dim Str As String = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0;", TableName, "CveCtaContable", EscapeSql(CveCtaContable))
            Dim Result As DataTable = SqlHelper.ExecuteDatatable(Str, ConnectionString)
            If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
                Cuenta = GetCuentaInfo(Result.Rows(0))
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_CuentaContableDAL.GetCuentaInfo: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
        Return Cuenta
    End Function

    ''' <summary>
    ''' Obtiene la información de un Cuenta
    ''' </summary>
    Public Function GetCuentaInfo(ByVal Id As Integer) As CLS_CuentaContableInfo
        ' Looks up by num_doc instead of by key; unlike the string overload it resolves the table
        ' and runs the query on [GLOBAL].CONFIG.SystemConnectionString, not on the
        ' ConnectionString property. A zero or negative Id returns Nothing, since only num_doc > 0
        ' rows qualify.
        Dim Cuenta As CLS_CuentaContableInfo = Nothing
        Try
            Dim TableName As String = GetHeaderTableName(IIf(BookId > 0, BookId, BookName), [GLOBAL].CONFIG.SystemConnectionString)
            Dim Str As String = String.Format("select * from {0} where {1} = {2} and num_doc > 0;", TableName, "num_doc", Id)
            Dim Result As DataTable = SqlHelper.ExecuteDatatable(Str, [GLOBAL].CONFIG.SystemConnectionString)
            If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
                Cuenta = GetCuentaInfo(Result.Rows(0))
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_CuentaContableDAL.GetCuentaInfo: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
        Return Cuenta
    End Function

    ''' <summary>
    ''' Lee la información de la cuenta a partir de un renglón de datos
    ''' </summary>
    ''' <param name="Row">Renglón de datos con la información de la cuenta</param>
    Private Function GetCuentaInfo(ByVal Row As DataRow) As CLS_CuentaContableInfo
        ' Copies each column into a new CLS_CuentaContableInfo. Text columns use ToString, which
        ' turns DBNull into an empty string, while numeric and flag columns are assigned only when
        ' not DBNull, so they keep the entity's defaults. A column missing from the row raises an
        ' exception that is rethrown with this method's prefix.
        Try
            If Row IsNot Nothing Then
                Dim Cuenta As New CLS_CuentaContableInfo
                If Not IsDBNull(Row("num_doc")) Then Cuenta.Id = Row("num_doc")
                Cuenta.CveCtaContable = Row("CveCtaContable").ToString
                Cuenta.Descripcion = Row("Descripcion").ToString
                If Not IsDBNull(Row("TipoCuenta")) Then Cuenta.TipoCuenta = Row("TipoCuenta")
                If Not IsDBNull(Row("NivelSum")) Then Cuenta.NivelSum = Row("NivelSum")
                Cuenta.CategoriaCuenta = Row("CategoriaCuenta").ToString
                Cuenta.CveCtaEquivalencia = Row("CveCtaEquivalencia").ToString
                Cuenta.CodAgrupacionSAT = Row("CodAgrupacionSAT").ToString
                Cuenta.CodigoBancoSAT = Row("CodigoBancoSAT").ToString
                ' The only column trimmed in this mapping; GetCuentaPadre and
                ' obtieneSiguienteCtaDeMayor also trim the keys they read.
                Cuenta.CtaBeneficiario = Row("CtaBeneficiario").ToString.Trim

                Cuenta.Nivel1 = Row("Nivel1").ToString
                Cuenta.Nivel2 = Row("Nivel2").ToString
                Cuenta.Nivel3 = Row("Nivel3").ToString
                Cuenta.Nivel4 = Row("Nivel4").ToString
                Cuenta.Nivel5 = Row("Nivel5").ToString
                Cuenta.Nivel6 = Row("Nivel6").ToString
                Cuenta.Nivel7 = Row("Nivel7").ToString
                Cuenta.Nivel8 = Row("Nivel8").ToString

                Cuenta.TextoNivel1 = Row("TextoNivel1").ToString
                Cuenta.TextoNivel2 = Row("TextoNivel2").ToString
                Cuenta.TextoNivel3 = Row("TextoNivel3").ToString
                Cuenta.TextoNivel4 = Row("TextoNivel4").ToString
                Cuenta.TextoNivel5 = Row("TextoNivel5").ToString
                Cuenta.TextoNivel6 = Row("TextoNivel6").ToString
                Cuenta.TextoNivel7 = Row("TextoNivel7").ToString
                Cuenta.TextoNivel8 = Row("TextoNivel8").ToString

                ' IdCuentaPadre and EsDolares are assigned from strings and rely on implicit
                ' conversion to the property types, so a value that does not convert raises an
                ' error.
                If Not IsDBNull(Row("IdCuentaPadre")) Then Cuenta.IdCuentaPadre = Row("IdCuentaPadre").ToString
                If Not IsDBNull(Row("EsDolares")) Then Cuenta.EsDolares = Row("EsDolares").ToString
                If Not IsDBNull(Row("CveCtaComplementaria")) Then Cuenta.CveCtaComplementaria = Row("CveCtaComplementaria").ToString
                Return Cuenta
            Else
                Throw New Exception("No recibí el renglon para poder leer la información.")
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_CuentaContableDAL.GetCuentaInfo: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Para efectos de catalogo de cuentas
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        ' Returns every live account sorted by key, for use as a lookup list.
        Try
            Dim TableName As String = GetHeaderTableName(IIf(BookId > 0, BookId, BookName), ConnectionString)
            Dim Str As String = String.Format("Select * FROM {0} WHERE num_doc > 0 ORDER BY CveCtaContable;", TableName)
            Return SqlHelper.ExecuteDatatable(Str, ConnectionString)
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS__AniosDAL.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns live accounts whose NivelSum is at most Nivel, sorted by key; for example, Nivel = 3
    ''' returns rows at level 3 and every lower level value.
    ''' </summary>
    Public Function GetCuentasNivelX(ByVal Nivel As Integer) As DataTable
        Try
            Dim TableName As String = GetHeaderTableName(IIf(BookId > 0, BookId, BookName), ConnectionString)
            Dim Str As String = String.Format("Select * FROM {0} WHERE num_doc > 0 AND NivelSum <= {1} ORDER BY CveCtaContable;", TableName, Nivel)
            Return SqlHelper.ExecuteDatatable(Str, ConnectionString)
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_CuentaContableDAL.GetCuentasXNivel: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' The BookId parameter hides the property, so the caller chooses the book explicitly; only the
    ''' key and description of live level 8 accounts come back. Returns Nothing, not an empty table,
    ''' when the book has no header table name.
    ''' </summary>
    Public Function GetCuentasNivel8(ByVal BookId As Integer) As DataTable
        Dim TableName As String = GetHeaderTableName(BookId, ConnectionString)
        If Not String.IsNullOrEmpty(TableName) Then
            Dim Str As String = String.Format("select CveCtaContable, Descripcion from {0} where {1} = 8 and num_Doc > 0 order by CveCtaContable", TableName, "NivelSum")
            Return SqlHelper.ExecuteDatatable(Str, ConnectionString)
        Else
            Return Nothing

        End If
    End Function
    ''' <summary>
    ''' Resolves children in two queries: first the num_doc of the live account with key CtaPadre,
    ''' then every live row whose IdCuentaPadre equals that number. For example, if parent 1100 has
    ''' num_doc 42, the second query selects rows with IdCuentaPadre = 42. Always uses BookName and
    ''' ignores BookId; returns Nothing when the table or the parent is not found.
    ''' </summary>
    Public Function GetCuentasByCtaPadre(ByVal CtaPadre As String) As DataTable
        Dim TableName As String = GetHeaderTableName(BookName, ConnectionString)
        If Not String.IsNullOrEmpty(TableName) Then
            Dim CtaPadreInfo As DataTable
            Dim Str As String = String.Format("select NUM_DOC from {0} where {1} = '{2}' and num_Doc > 0 order by CveCtaContable", TableName, "CveCtaContable", EscapeSql(CtaPadre))
            CtaPadreInfo = SqlHelper.ExecuteDatatable(Str, ConnectionString)
            If (CtaPadreInfo IsNot Nothing) AndAlso (CtaPadreInfo.Rows.Count > 0) Then
                Str = String.Format("select * from {0} where {1} = {2} and num_Doc > 0 order by CveCtaContable", TableName, "IdCuentaPadre", CtaPadreInfo.Rows(0)("NUM_DOC"))
                Return SqlHelper.ExecuteDatatable(Str, ConnectionString)
            End If
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Matches Descripcion exactly, so more than one account can come back when descriptions
    ''' repeat; returns Nothing when no table name resolves.
    ''' </summary>
    Public Function GetCuentaByDescripcion(ByVal Descripcion As String) As DataTable
        Dim TableName As String = GetHeaderTableName(BookName, ConnectionString)
        If Not String.IsNullOrEmpty(TableName) Then
            Dim Str As String = String.Format("select * from {0} where {1} = '{2}' and num_Doc > 0 order by CveCtaContable", TableName, "Descripcion", EscapeSql(Descripcion))
            Return SqlHelper.ExecuteDatatable(Str, ConnectionString)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Shared helper that delegates to CLS_TAB_EST.GetBindingId and returns its result unchanged.
    ''' </summary>
    Public Shared Function GetBindingCuentas(ByVal BookName As String, ByVal FieldName As String, ByVal FieldDescription As String) As Integer
        Dim Tab As New CLS_TAB_EST
        Return Tab.GetBindingId(BookName, FieldName, FieldDescription)
    End Function

    ''' <summary>
    ''' 26-Agosto-2016: Elimina una cuenta de la base de datos (num_doc * (-1))
    ''' </summary>
    Public Function DeleteCuenta(ByVal CveCtaContable As String) As Integer
        ' Soft-deletes one account, choosing the check by level: a level 8 account is refused if
        ' any live ePoliza row uses its key, and any other level is refused while live children
        ' point to it through IdCuentaPadre. On success it returns the number of rows the UPDATE
        ' changed; each refusal is thrown as an exception whose text the catch below passes
        ' through without a prefix.
        Dim Result As Integer = 0
        Try
            Dim TableName As String = GetHeaderTableName(IIf(BookId > 0, BookId, BookName), [GLOBAL].CONFIG.SystemConnectionString)
            ' ExecuteScalar yields the first column of the first row; if the lookup returns
            ' Nothing, the assignment converts it to 0, which sends control to the non-level-8
            ' branch.
            Dim Str As String = String.Format("Select NivelSum from eCuentaContable where CveCtaContable = '{0}'", EscapeSql(CveCtaContable))
            Dim ValorNivel As Integer = SqlHelper.ExecuteScalar(Str, [GLOBAL].CONFIG.SystemConnectionString)
            Dim TblPolizas As DataTable
            Dim Renglon As DataRow
            If (ValorNivel = 8) Then  ' Revisar que no esté utilizada en alguna Póliza...
                Str = String.Format("Select CveCtaContable, FolioPoliza from ePoliza where Num_doc > 0 and CveCtaContable = '{0}'", EscapeSql(CveCtaContable))
                TblPolizas = SqlHelper.ExecuteDatatable(Str, [GLOBAL].CONFIG.SystemConnectionString)
                If (TblPolizas Is Nothing) Or (TblPolizas.Rows.Count <= 0) Then  ' Eliminar la Cuenta
                    ' Negating num_doc hides the row from every num_doc > 0 query while keeping
                    ' the number recoverable, e.g. 42 becomes -42; the num_doc > 0 condition stops
                    ' a second call from flipping it back.
                    Str = String.Format("update eCuentaContable set Num_Doc = Num_doc*-1 where CveCtaContable = '{0}' and num_doc > 0", EscapeSql(CveCtaContable))
                    Return SqlHelper.ExecuteNonQuery(Str, [GLOBAL].CONFIG.SystemConnectionString)
                Else
                    Dim sb As New StringBuilder
                    ' Adds one line per póliza that references the account, so the message lists
                    ' every folio where it is used.
                    For Each Renglon In TblPolizas.Rows ' Informar que la cuenta en cuestíon está siendo utilizada en todas esas pólizas.
                        sb.AppendLine(String.Format("Cuenta: {0} -- Póliza: {1}", Renglon("CveCtaContable"), Renglon("FolioPoliza")))
                    Next
                    Throw New Exception(String.Format("Se detectó que la Cuenta ya ha sido utilizada: {0}{1}", Chr(13) & Chr(10), sb.ToString))
                End If
            Else
                Str = String.Format("Select Num_Doc from eCuentaContable where CveCtaContable = '{0}' ", EscapeSql(CveCtaContable))
                Dim NumDocCuenta As Integer = SqlHelper.ExecuteScalar(Str, [GLOBAL].CONFIG.SystemConnectionString)
                ' Children store the parent's num_doc, so this finds any live account directly
                ' below; the delete goes ahead only when none remain.
                Str = String.Format("Select CveCtaContable from eCuentaContable where IdCuentaPadre = {0} and num_doc > 0", NumDocCuenta) ' Revisar que no existan cuentas de menor nivel previo a su eliminación
                Dim CuentaHijos As DataTable = SqlHelper.ExecuteDatatable(Str, [GLOBAL].CONFIG.SystemConnectionString)
                If (CuentaHijos IsNot Nothing) AndAlso (CuentaHijos.Rows.Count > 0) Then
                    Throw New Exception(String.Format("Antes de eliminar esta Cuenta debe de eliminar primero las cuentas de menor nivel"))
                Else  ' Eliminar la Cuenta
                    Str = String.Format("update eCuentaContable set Num_Doc = Num_doc*-1 where CveCtaContable = '{0}' and num_doc > 0", EscapeSql(CveCtaContable))
                    Return SqlHelper.ExecuteNonQuery(Str, [GLOBAL].CONFIG.SystemConnectionString)
                End If
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("{0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' 28-Junio-2018: Elimina una cuenta de la base de datos (num_doc * (-1))
    ''' </summary>
    ''' <param name="CveCtaContable">Clave de cuenta o departamento a eliminar</param>
    ''' <param name="IsAccountingCatalog">Indica si es un catálogo contable</param>
    ''' <returns>Integer</returns>
    Public Function DeleteCuentaCatalogo(ByVal CveCtaContable As String, IsAccountingCatalog As Boolean) As Integer
        ' Soft delete for both accounting catalogs and department catalogs. For a level 8 entry it
        ' gathers the póliza header tables (and, for accounts, the saldos tables) registered in
        ' the live eAccountingSystem rows, refuses deletion if any of them references the key, and
        ' otherwise negates num_doc. Other levels follow the same children check as DeleteCuenta.
        ' Returns the rows affected by the UPDATE, or 0 when nothing was updated.
        Dim ResultFromQuery As Integer = 0
        Dim LValidation As Integer = 0 ' Usada como valor retornado por la función y que sea el mismo que ResultFromQuery
        Dim TblSaldos As DataTable = Nothing
        Try
            Dim TableName As String = GetHeaderTableName(IIf(BookId > 0, BookId, BookName), [GLOBAL].CONFIG.SystemConnectionString)
            Dim SQLStatement As String = String.Format("SELECT NivelSum FROM {0} WHERE CveCtaContable = '{1}'", TableName, EscapeSql(CveCtaContable))
            Dim ValorNivel As Integer = SqlHelper.ExecuteScalar(SQLStatement, [GLOBAL].CONFIG.SystemConnectionString)

            If (ValorNivel = 8) Then  ' Revisar que no esté utilizada en alguna Póliza...
                ' eAccountingSystem rows supply IdBookPolizas and IdBookSaldos, the book ids that
                ' the loop below resolves to table names through DBMAESTRA.
                Dim LTableName As String = GetHeaderTableName("eAccountingSystem")
                Dim LSQLStatement As String = String.Format("SELECT * FROM {0} WHERE NUM_DOC>0", LTableName)
                Dim TblLibros As DataTable = New DataTable
                Dim SQLStmnt As String = ""
                TblLibros = SqlHelper.ExecuteDatatable(LSQLStatement, [GLOBAL].CONFIG.SystemConnectionString)
                ' Cleared so that the later IsNullOrEmpty test can tell whether any usage query
                ' was built.
                SQLStatement = ""
                If TblLibros IsNot Nothing AndAlso TblLibros.Rows.Count > 0 Then
                    Dim LSQLBooks = ""
                    Dim TblBooks As DataTable = New DataTable
                    Dim TblSaldosNumDoc = ""
                    Dim Contador As Integer
                    Dim TblSaldosNumeroDoc As DataTable = New DataTable
                    If IsAccountingCatalog = True Then
                        ' Each accounting system adds one SELECT per resolved table, joined with
                        ' UNION ALL, so two systems with póliza tables A and B yield SELECT ...
                        ' FROM A ... UNION ALL SELECT ... FROM B ...; a book id with no DBMAESTRA
                        ' row is skipped.
                        For Contador = 0 To TblLibros.Rows.Count - 1
                            LSQLBooks = "SELECT TAB_ENC FROM DBMAESTRA WHERE CVE_BLOQ= " + TblLibros.Rows(Contador)("IdBookPolizas").ToString()
                            TblBooks = SqlHelper.ExecuteDatatable(LSQLBooks, [GLOBAL].CONFIG.SystemConnectionString)
                            If TblBooks.Rows.Count > 0 Then
                                If SQLStatement <> "" Then SQLStatement = SQLStatement + " UNION ALL "
                                SQLStatement = SQLStatement + String.Format("SELECT CveCtaContable, FolioPoliza FROM {0} WHERE Num_doc > 0 and CveCtaContable = '{1}'", TblBooks.Rows(0)("TAB_ENC").ToString(), EscapeSql(CveCtaContable))
                            End If
                            TblSaldosNumDoc = "SELECT TAB_ENC FROM DBMAESTRA WHERE CVE_BLOQ= " + TblLibros.Rows(Contador)("IdBookSaldos").ToString()
                            TblSaldosNumeroDoc = SqlHelper.ExecuteDatatable(TblSaldosNumDoc, [GLOBAL].CONFIG.SystemConnectionString)
                            If TblSaldosNumeroDoc.Rows.Count > 0 Then
                                If SQLStmnt <> "" Then SQLStmnt = SQLStmnt + " UNION ALL "
                                SQLStmnt = SQLStmnt + String.Format("SELECT CveCtaContable FROM {0} WHERE Num_doc > 0 and CveCtaContable = '{1}'", TblSaldosNumeroDoc.Rows(0)("TAB_ENC").ToString(), EscapeSql(CveCtaContable))
                            End If
                        Next Contador
                    Else
                        ' Department key 50 is rejected outright; other department keys are
                        ' checked only against the CveDepartamento column of ePoliza, and no
                        ' saldos query is built for departments.
                        If CveCtaContable.Trim() = "50" Then
                            Throw New Exception(String.Format("Departamento de Balance (50) no se puede eliminar."))
                        Else
                            SQLStatement = String.Format("SELECT CveDepartamento, FolioPoliza FROM ePoliza WHERE Num_doc > 0 and CveDepartamento = '{0}'", EscapeSql(CveCtaContable))
                        End If
                    End If
                End If
                Dim TblCuentasDepto As DataTable = Nothing
                ' When eAccountingSystem has no live rows, neither statement is built, both tables
                ' stay Nothing, and control reaches the UPDATE with no usage check, including for
                ' key 50 in department mode.
                If Not String.IsNullOrEmpty(SQLStatement) Then TblCuentasDepto = SqlHelper.ExecuteDatatable(SQLStatement, [GLOBAL].CONFIG.SystemConnectionString)
                If Not String.IsNullOrEmpty(SQLStmnt) Then TblSaldos = SqlHelper.ExecuteDatatable(SQLStmnt, [GLOBAL].CONFIG.SystemConnectionString)
                ' Póliza usage is tested before saldos usage, so an account used in both reports
                ' the póliza list.
                If (TblCuentasDepto Is Nothing) OrElse (TblCuentasDepto.Rows.Count <= 0) Then
                    If (TblSaldos Is Nothing) OrElse (TblSaldos.Rows.Count <= 0) Then  ' Eliminar la Cuenta o Depto
                        SQLStatement = String.Format("UPDATE {0} SET Num_Doc = Num_doc*-1 WHERE CveCtaContable = '{1}' AND num_doc > 0", TableName, EscapeSql(CveCtaContable))
                        LValidation = SqlHelper.ExecuteNonQuery(SQLStatement, [GLOBAL].CONFIG.SystemConnectionString)
                        ResultFromQuery = LValidation
                    Else
                        Throw New Exception("Cuenta ya fué utilizada en Saldos, no se puede eliminar.")
                    End If
                Else
                    If IsAccountingCatalog = True Then
                        Dim sb As New StringBuilder
                        Dim Renglon As DataRow
                        For Each Renglon In TblCuentasDepto.Rows ' Informar que la cuenta en cuestíon está siendo utilizada en todas esas pólizas.
                            sb.AppendLine(String.Format("Cuenta: {0} -- Póliza: {1}", Renglon("CveCtaContable"), Renglon("FolioPoliza")))
                        Next
                        ' The catch below rethrows only the message, so this list reaches the
                        ' caller as written.
                        Throw New Exception(String.Format("Se detectó que la Cuenta ya ha sido utilizada: {0}{1}", Chr(13) & Chr(10), sb.ToString))
                    Else
                        Throw New Exception("Departamento ya fué utilizado en Pólizas, no se puede eliminar.")
                    End If
                End If
            Else
                ' Unlike DeleteCuenta, this lookup keeps only the live row for the key, so a
                ' soft-deleted row with the same key is not picked up.
                SQLStatement = String.Format("SELECT Num_Doc FROM {0} WHERE CveCtaContable = '{1}' AND num_doc > 0", TableName, EscapeSql(CveCtaContable))
                Dim NumDocCuenta As Integer = SqlHelper.ExecuteScalar(SQLStatement, [GLOBAL].CONFIG.SystemConnectionString)
                SQLStatement = String.Format("Select CveCtaContable from {0} where IdCuentaPadre = {1} AND num_doc > 0", TableName, NumDocCuenta) ' Revisar que no existan cuentas de menor nivel previo a su eliminación
                Dim CuentaHijos As DataTable = SqlHelper.ExecuteDatatable(SQLStatement, [GLOBAL].CONFIG.SystemConnectionString)
                If (CuentaHijos IsNot Nothing) AndAlso (CuentaHijos.Rows.Count > 0) Then
                    Throw New Exception(String.Format("Antes de eliminar esta Cuenta debe de eliminar primero las cuentas de menor nivel."))
                Else  ' Eliminar la Cuenta
                    SQLStatement = String.Format("UPDATE {0} SET Num_Doc = Num_doc*-1 WHERE CveCtaContable = '{1}' AND num_doc > 0", TableName, EscapeSql(CveCtaContable))
                    LValidation = SqlHelper.ExecuteNonQuery(SQLStatement, [GLOBAL].CONFIG.SystemConnectionString)
                    ResultFromQuery = LValidation
                End If
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("{0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
        Return ResultFromQuery
    End Function

#Region "obtiene la cta padre"
    ''' <summary>
    ''' Obitene la cuenta padre de la cuenta Contable
    ''' </summary>
    ''' <param name="CveCtaContable">Cuenta contable a revisar el cual se tomara el cvectacontable para indicar la cuenta padre</param>
    ''' <param name="Nivel">Nivel de cuenta para bucar cve_ctacontable</param>
    ''' <returns>Cuenta Padre de la cuenta contable</returns>
    ''' <remarks>5 de julio Obtener la cuenta padre de la tabla ecuentacontable</remarks>
    Public Function GetCuentaPadre(ByVal CveCtaContable As String, ByVal Nivel As Integer) As String
        ' Finds the nearest account that sorts before the given key at a lower level: it takes
        ' live rows whose key compares less than CveCtaContable as text and whose NivelSum is
        ' below Nivel, and keeps the greatest key. For example, with 1100 at level 3 and 1101 at
        ' level 4, asking for 1101-001 at level 8 returns 1101. Returns an empty string when
        ' nothing qualifies.
        Dim CtaPadre As String = ""
        Try
            Dim strCtaPadre As String = ""
            Dim TblStrPadre As DataTable = Nothing
            ' obtiene el nombre de la tabla
            Dim TableName As String = GetHeaderTableName(IIf(BookId > 0, BookId, BookName), [GLOBAL].CONFIG.SystemConnectionString)
            ' construlle el select para obtener la cuenta padre
            Dim Str As String = "SELECT TOP 1 * FROM " + TableName
            ' The comparison is on key text under the column's collation, so results depend on
            ' keys sharing one format and padding.
            Str += String.Format(" WHERE CveCtaContable < '{0}' AND NivelSum < {1}", EscapeSql(CveCtaContable), Nivel)
            Str += " AND num_Doc > 0"
            ' Descending order makes TOP 1 the closest preceding key rather than the first key in
            ' the table.
            Str += " ORDER BY cvectacontable DESC" ' ordena desc para obtener la cta padre que se buca lee de arriva hacia ab 
            ' ejecuta la consulta ssq
            TblStrPadre = SqlHelper.ExecuteDatatable(Str, [GLOBAL].CONFIG.SystemConnectionString)
            ' decide si checa el resultado 
            If Not TblStrPadre Is Nothing AndAlso TblStrPadre.Rows.Count > 0 Then
                strCtaPadre = TblStrPadre.Rows(0)("CVECTACONTABLE").ToString.Trim
            End If
            CtaPadre = strCtaPadre
        Catch ex As Exception
            Dim Msg As String = String.Format("{0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
        Return (CtaPadre)
    End Function
#End Region ' obtiene la cta padre

#Region "Get-Save CtaPadre-Depto"
    ''' <summary>
    ''' Returns account/department pairs from the relation book: Det rows carry the departments and
    ''' Enc rows the account key, matched on Num_Doc. Because the WHERE requires Enc.Num_Doc &gt; 0,
    ''' detail rows without a live header drop out of the result. A non-positive book id throws
    ''' before any query runs.
    ''' </summary>
    Public Function GetRelacionCuentaDepto(ByVal BookRelacionCuentaDepto As Integer) As DataTable
        If BookRelacionCuentaDepto > 0 Then
            Dim Maestra As New CLS_MAESTRA
            Dim EncTable As String = Maestra.GetHeaderTableName(BookRelacionCuentaDepto)
            Dim DetTable As String = Maestra.GetDetailTableName(BookRelacionCuentaDepto)
            Dim SQL As String = String.Format("select Enc.CveCtaContable, Det.CveDepartamento from {0} Det left outer join {1} Enc on (Enc.Num_Doc = Det.Num_Doc) where Enc.Num_Doc > 0 and Det.Num_doc > 0", DetTable, EncTable)
            Return SqlHelper.ExecuteDatatable(SQL, ConnectionString)
        Else
            Throw New Exception("No recibí el id del book  de relación cuenta-depto")
        End If
    End Function

    ''' <summary>
    ''' Synchronises one account per row of a grid in which column Cuenta holds the account key and
    ''' each Boolean column is named after a department. Rows with no checked department soft-delete
    ''' the account's header and detail rows; otherwise the header is found or created, and each
    ''' Boolean column inserts or deletes its detail row. Returns True whenever no exception
    ''' escapes, including when Rows is Nothing or empty.
    ''' </summary>
    Public Function SaveRelacionCuentaDepto(ByVal Rows() As DataRow, ByVal BookRelacionCuentaDepto As Integer) As Boolean
        If Rows IsNot Nothing AndAlso Rows.Length > 0 Then
            Dim Maestra As New CLS_MAESTRA
            Dim EncTable As String = Maestra.GetHeaderTableName(BookRelacionCuentaDepto)
            Dim DetTable As String = Maestra.GetDetailTableName(BookRelacionCuentaDepto)
            Dim sb As New StringBuilder
            For Each Row As DataRow In Rows
                sb.Clear()
                If Not CuentaTieneRelacion(Row) Then
                    ' Details are negated before the header because the subquery finds them
                    ' through the header's live num_doc; in the reverse order the subquery would
                    ' find nothing and leave the details in place.
                    sb.AppendLine(String.Format("update {0} set num_doc = num_doc * (-1) where num_doc in (select num_doc from {1} where CveCtaContable = '{2}' and num_Doc > 0);", DetTable, EncTable, EscapeSql(Row("Cuenta").ToString.Trim)))
                    sb.AppendLine(String.Format("update {0} set num_doc = num_Doc * (-1) where CveCtaContable = '{1}' and num_Doc > 0;", EncTable, EscapeSql(Row("Cuenta").ToString.Trim)))
                    SqlHelper.ExecuteNonQuery(sb.ToString, ConnectionString)
                Else
                    ' One batch either returns the existing header's num_doc or allocates a new
                    ' one: it reads the next folio from dbconf_bloq.fol_act, inserts the header
                    ' with it, advances fol_act by one and selects the number, so ExecuteScalar
                    ' receives the folio in either case.
                    sb.AppendLine(String.Format("if exists(select num_doc from {0} where CveCtaContable = '{1}' and num_Doc > 0)", EncTable, EscapeSql(Row("Cuenta").ToString.Trim)))
                    sb.AppendLine(String.Format("select num_doc from {0} where CveCtaContable = '{1}' and num_Doc > 0", EncTable, EscapeSql(Row("Cuenta").ToString.Trim)))
                    sb.AppendLine("else")
                    sb.AppendLine("begin")
                    sb.AppendLine("declare @num_doc int;")
                    sb.AppendLine(String.Format("select @num_doc = fol_Act from dbconf_bloq where cve_bloq = {0}", BookRelacionCuentaDepto))
                    sb.AppendLine(String.Format("insert into {0} (cve_bloq, num_doc, fha_alta, usuario, CveCtaContable) values ({1}, @num_doc, getdate(), 'LORVAVEX', '{2}');", EncTable, BookRelacionCuentaDepto, EscapeSql(Row("Cuenta").ToString.Trim)))
                    sb.AppendLine(String.Format("update dbconf_bloq set fol_act = @num_doc + 1 where cve_Bloq = {0}", BookRelacionCuentaDepto))
                    sb.AppendLine("select @num_Doc;")
                    sb.AppendLine("end")
                    Dim ResultScalar = SqlHelper.ExecuteScalar(sb.ToString, ConnectionString)
                    ' Detail rows are written only once a positive numeric num_doc is known.
                    If ResultScalar IsNot Nothing AndAlso IsNumeric(ResultScalar) AndAlso CInt(ResultScalar) > 0 Then
                        sb = New StringBuilder
                        For Each column As DataColumn In Row.Table.Columns
                            ' Only Boolean columns map to departments; Cuenta and any other
                            ' columns are ignored. A checked column inserts the detail unless it
                            ' already exists, and an unchecked or DBNull one hard-deletes it; for
                            ' example, D1 = True and D2 = False insert D1 and delete D2 for the
                            ' same num_doc.
                            If GetType(Boolean).Equals(column.DataType) Then
                                If Not IsDBNull(Row(column)) AndAlso Row(column) = True Then
                                    sb.AppendLine(String.Format("if not exists(select num_doc from {0} where CveDepartamento = '{1}' and num_doc = {2})", DetTable, EscapeSql(column.ColumnName), CInt(ResultScalar)))
                                    sb.AppendLine(String.Format("insert {0} (cve_bloq, num_doc, fha_alta, usuario, cveDepartamento) values ({1}, {2}, getdate(), 'LORVAVEX', '{3}');", DetTable, BookRelacionCuentaDepto, CInt(ResultScalar), EscapeSql(column.ColumnName)))
                                Else
                                    sb.AppendLine(String.Format("delete {0} where num_doc = {1} and CveDepartamento = '{2}';", DetTable, CInt(ResultScalar), EscapeSql(column.ColumnName)))
                                End If
                            End If
                        Next
                        SqlHelper.ExecuteNonQuery(sb.ToString, ConnectionString)
                    End If
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True as soon as any Boolean column in the row holds True; DBNull counts as
    ''' unchecked, and a row with no Boolean columns returns False.
    ''' </summary>
    Private Function CuentaTieneRelacion(ByVal Row As DataRow) As Boolean
        For Each column As DataColumn In Row.Table.Columns
            If GetType(Boolean).Equals(column.DataType) Then
                If Not IsDBNull(Row(column)) AndAlso CBool(Row(column)) Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function
#End Region 'Save relacion depto-cta

#Region "Create/Actualiza Niveles de Cuentas"

    ''' <summary>
    ''' Drops the stored procedure first and then runs the SQL text embedded as a resource of the
    ''' same name on the system connection; returns True whenever neither call throws.
    ''' </summary>
    Public Function CreateActualizaNivelesCuenta() As Boolean
        SqlHelper.DropProcedure("usp_SINF_ActualizaNivelesCuenta")
        Dim SQLCreateNivelesCuenta As String = My.Resources.usp_SINF_ActualizaNivelesCuenta
        SqlHelper.ExecuteNonQuery(SQLCreateNivelesCuenta, [GLOBAL].CONFIG.SystemConnectionString)
        Return True
    End Function

#End Region

#Region "Obtiene Siguiente cuenta de Mayor"

    ''' <summary>
    ''' Finds the next major account after CveCtaMayor: the first live row whose key sorts after it
    ''' and whose level is at most NivelCtaMayor, ordered by TipoCuenta before key. Because
    ''' TipoCuenta sorts first, a qualifying row with a lower account type wins over one whose key
    ''' is closer. Returns an empty string when no row qualifies. The parameters are untyped, and
    ''' NivelCtaMayor is concatenated into the query as it is.
    ''' </summary>
    Public Function obtieneSiguienteCtaDeMayor(CveCtaMayor, NivelCtaMayor) As String
        Dim CtaMayor As String = ""
        Try
            Dim strCtaMayor As String = ""
            Dim TblStrMayor As DataTable = Nothing
            ' obtiene el nombre de la tabla
            Dim TableName As String = GetHeaderTableName(IIf(BookId > 0, BookId, BookName), [GLOBAL].CONFIG.SystemConnectionString)
            ' construlle el select para obtener la cuenta padre
            Dim Str As String = "SELECT  TOP 1 CveCtaContable FROM " + TableName
            Str &= (" WHERE CVECTACONTABLE > '" & EscapeSql(CveCtaMayor) & "' AND NIVELSUM <= " & NivelCtaMayor)
            Str += " AND num_Doc > 0"
            Str += " ORDER BY TIPOCUENTA,CVECTACONTABLE" ' Dos campos para comparar
            ' ejecuta la consulta ssq
            TblStrMayor = SqlHelper.ExecuteDatatable(Str, [GLOBAL].CONFIG.SystemConnectionString)
            ' decide si checa el resultado
            If Not TblStrMayor Is Nothing AndAlso TblStrMayor.Rows.Count > 0 Then
                strCtaMayor = TblStrMayor.Rows(0)("CVECTACONTABLE").ToString.Trim
            End If
            CtaMayor = strCtaMayor
            Return (CtaMayor)
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_CuentaContableDAL.obtieneSiguienteCtaDeMayor: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns the accounts in the half-open key range from CveCtaMayor up to but excluding
    ''' CuentaFinal, skipping level 8 rows; combined with obtieneSiguienteCtaDeMayor it yields the
    ''' non-level-8 accounts under one major account. For example, bounds 1100 and 1200 include 1100
    ''' and 1150 but not 1200. No ORDER BY is given, so rows come back in whatever order the
    ''' database returns them.
    ''' </summary>
    Public Function ObtenerSubCuentasDeUnaCtaMayor(CveCtaMayor, CuentaFinal) As DataTable 'las cuentas de menor nivel para crear los clientes 
        Try
            Dim TblStrSubCuentas As DataTable = Nothing
            'Obtiene el nombre de la tabla ecuentacontable
            Dim TableName As String = GetHeaderTableName(IIf(BookId > 0, BookId, BookName), [GLOBAL].CONFIG.SystemConnectionString)
            ' Construlle el select para obtener las subcuentas entre cta mayor y cta final
            Dim Str As String = "SELECT CveCtaContable, Descripcion, NivelSum FROM " + TableName
            Str &= (" WHERE CVECTACONTABLE >= '" & EscapeSql(CveCtaMayor) & "' AND CVECTACONTABLE < '" & EscapeSql(CuentaFinal) & "'")
            Str += (" AND NivelSum <> 8")
            Str += " AND num_Doc > 0"
            'Ejecuta la consulta ssq
            TblStrSubCuentas = SqlHelper.ExecuteDatatable(Str, [GLOBAL].CONFIG.SystemConnectionString)
            Return TblStrSubCuentas
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_CuentaContableDAL.ObtenerSubCuentasDeUnaCtaMayor: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Loads the SQL script embedded as a resource, replaces the #CUENTA# and #FOLIOS# markers with
    ''' the given texts and runs the result on the instance connection string; returns True when no
    ''' exception is thrown.
    ''' </summary>
    Public Function AltaCuentaBySCR(FoliosClientes As String, CuentaMayor As String) As Boolean
        Try
            Dim SQL As String = My.Resources.AltaCuentasContables
            SQL = SQL.Replace("#CUENTA#", CuentaMayor)
            SQL = SQL.Replace("#FOLIOS#", FoliosClientes)
            SqlHelper.ExecuteNonQuery(SQL, ConnectionString, 999)
            Return (True)
        Catch ex As Exception
            Dim Msg As String = String.Format("Cuenta.obtieneSiguienteCtaDeMayor: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Only reads: returns CVE_DOC of the first active (ESTATUS = 'A') dbCONF_DOC row whose
    ''' DESC_DOC equals ViewName, or 0 when there is none. The trimmed text is converted implicitly
    ''' to Integer, so a non-numeric CVE_DOC raises an error.
    ''' </summary>
    Public Function GetOrCreateViewRelacCuentaDepto(ByVal ViewName As String) As Integer
        Dim ResultDoc As Integer = 0
        Try
            Dim dtRes As DataTable = Nothing
            Dim Str As String = "SELECT * FROM dbCONF_DOC "
            Str += String.Format(" WHERE DESC_DOC = '" + EscapeSql(ViewName) + "'")
            Str += " AND ESTATUS = 'A'"
            dtRes = SqlHelper.ExecuteDatatable(Str, [GLOBAL].CONFIG.SystemConnectionString)

            If (dtRes IsNot Nothing) AndAlso (dtRes.Rows.Count > 0) Then
                ResultDoc = dtRes.Rows(0)("CVE_DOC").ToString.Trim
            End If

        Catch ex As Exception
            Dim Msg As String = String.Format("{0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
        Return ResultDoc
    End Function

#Region "Extras"
    ''' <summary>
    ''' Builds a free-form select over the live rows of HeaderTableName with no book lookup. An
    ''' empty Fields becomes *, and a non-empty Filters is appended after "and", e.g. Fields
    ''' CveCtaContable with Filters NivelSum = 8 yields SELECT CveCtaContable FROM eCuentaContable
    ''' WHERE (num_doc&gt;0) and NivelSum = 8. Filters must already be a complete SQL condition
    ''' because it is inserted as written, and a Nothing argument makes ToString throw, which is
    ''' rethrown with a prefix.
    ''' </summary>
    Public Function GetCuentasContablesExt(ByVal Fields As String, Optional ByVal Filters As String = "") As DataTable
        Try
            If String.IsNullOrEmpty(Fields.ToString) Then Fields = "*"
            If Not String.IsNullOrEmpty(Filters.ToString) Then Filters = String.Format("and {0}", Filters)
            Dim SQL As String = String.Format("SELECT {0} FROM {1} WHERE (num_doc>0) {2}", Fields.ToString(), HeaderTableName, Filters)
            Return (SqlHelper.ExecuteDatatable(SQL, ConnectionString))
        Catch ex As Exception
            Throw New Exception(String.Format("GetFieldsFromCuentasContables: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Duplica los apóstrofos de un valor para usarlo dentro de una cadena SQL
    ''' </summary>
    Private Shared Function EscapeSql(ByVal Value As Object) As String
        ' Concatenating with "" turns Nothing into zero-length text before the apostrophes are
        ' doubled, e.g. Cta'A becomes Cta''A; the result is meant to sit inside single-quoted SQL
        ' literals.
        Dim Text As String = CStr(Value & "")
        Return Text.Replace("'", "''")
    End Function
#End Region

End Class
End Namespace
