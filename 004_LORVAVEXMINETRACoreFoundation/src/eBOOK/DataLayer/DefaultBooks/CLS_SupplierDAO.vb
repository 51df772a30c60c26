' Maps suppliers between rows of the eSupplier header table and CLS_SupplierInfo objects. Every
' read goes through GetList. It resolves the header table and appends the caller's where text
' after NUM_DOC > 0, so rows marked deleted (negative NUM_DOC) never come back. It then binds the
' single @VALUE parameter and turns each row into an object with GetEntityObject. Writes go the
' other way: GetFieldValues flattens an object into typed field values, which
' Functions.InsertinBook and UpdateinBook store in their own connection and transaction. The
' Transaction property changes only reads; ConnectionString serves reads without a transaction and
' all writes.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks

Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Data layer of the book eSupplier, the suppliers. With a Transaction set, FindBy reads
    ''' inside it instead of opening its own connection.
    ''' </summary>
    Public Class CLS_SupplierDAO

        ''' <summary>
        ''' Matched against the book's DES_BLOQ; the book must be registered and active, or Insert
        ''' and Update throw.
        ''' </summary>
        Public Const BookName As String = "eSupplier"

        Public Property ConnectionString As String
        ''' <summary>
        ''' When set, GetList resolves the table and reads through this connection and transaction,
        ''' so reads see rows the transaction has not yet committed; Insert and Update do not use
        ''' it.
        ''' </summary>
        Public Property Transaction As CLS_SqlCommandWithTransaction

        ''' <summary>
        ''' ConnectionString stays Nothing when the global configuration is absent, until the caller
        ''' sets it.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End Sub

        ''' <summary>
        ''' The live suppliers that meet Where, whose one parameter is @VALUE.
        ''' </summary>
        Private Function GetList(ByVal Where As String, Optional ByVal Value As Object = Nothing) As List(Of CLS_SupplierInfo)
            ' The command is built the same way on both paths; only its connection, transaction
            ' and the way the table name is looked up differ.
            Dim Cmd As New SqlCommand()
            Dim TableName As String
            If Transaction IsNot Nothing Then
                ' The table name is looked up inside the caller's transaction, over its
                ' connection.
                TableName = New CLS_MAESTRA().GetHeaderTableName(BookName, Transaction)
                Cmd.Connection = Transaction.Connection
                Cmd.Transaction = Transaction.Transaction
            Else
                TableName = Functions.GetHeaderTableName(BookName, ConnectionString)
                ' This is a new, closed connection; SqlDataAdapter.Fill opens it for the read and
                ' closes it again.
                Cmd.Connection = New SqlConnection(ConnectionString)
            End If
            ' Where must start with " and" because it is appended directly after the live-row
            ' filter; for example, " and RFC = @VALUE" gives select * from [table] where NUM_DOC >
            ' 0 and RFC = @VALUE.
            Cmd.CommandText = String.Format("select * from [{0}] where NUM_DOC > 0{1}", TableName, Where)
            ' @VALUE is always bound, as DBNull when no value is given, so a where text that does
            ' not use it still runs.
            Cmd.Parameters.AddWithValue("@VALUE", If(Value, DBNull.Value))
            Dim dt As New DataTable
            Call New SqlDataAdapter(Cmd).Fill(dt)
            ' One object is built per row, in the order the server returns them, since the select
            ' has no order by.
            Return dt.Rows.Cast(Of DataRow).Select(Function(r) GetEntityObject(r)).ToList
        End Function

        ''' <summary>
        ''' Text columns are trimmed, and a NULL text column becomes an empty string. Nullable
        ''' number and flag columns are assigned only when not NULL, so otherwise they keep the
        ''' object's defaults.
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_SupplierInfo
            Dim Info As New CLS_SupplierInfo
            With Info
                .Id = CInt(Row(CLS_SupplierInfo.FieldName.Id))
                .Clave = Row(CLS_SupplierInfo.FieldName.Clave).ToString.Trim
                .RFC = Row(CLS_SupplierInfo.FieldName.RFC).ToString.Trim
                .NombreComercial = Row(CLS_SupplierInfo.FieldName.NombreComercial).ToString.Trim
                .RazonSocial = Row(CLS_SupplierInfo.FieldName.RazonSocial).ToString.Trim
                .Calle = Row(CLS_SupplierInfo.FieldName.Calle).ToString.Trim
                .NoExterior = Row(CLS_SupplierInfo.FieldName.NoExterior).ToString.Trim
                .NoInterior = Row(CLS_SupplierInfo.FieldName.NoInterior).ToString.Trim
                .Referencia = Row(CLS_SupplierInfo.FieldName.Referencia).ToString.Trim
                .Colonia = Row(CLS_SupplierInfo.FieldName.Colonia).ToString.Trim
                .Localidad = Row(CLS_SupplierInfo.FieldName.Localidad).ToString.Trim
                .Municipio = Row(CLS_SupplierInfo.FieldName.Municipio).ToString.Trim
                .Estado = Row(CLS_SupplierInfo.FieldName.Estado).ToString.Trim
                .Pais = Row(CLS_SupplierInfo.FieldName.Pais).ToString.Trim
                .CodigoPostal = Row(CLS_SupplierInfo.FieldName.CodigoPostal).ToString.Trim
                .Telefono = Row(CLS_SupplierInfo.FieldName.Telefono).ToString.Trim
                .Telefono2 = Row(CLS_SupplierInfo.FieldName.Telefono2).ToString.Trim
                .Fax = Row(CLS_SupplierInfo.FieldName.Fax).ToString.Trim
                .Web = Row(CLS_SupplierInfo.FieldName.Web).ToString.Trim
                .Email = Row(CLS_SupplierInfo.FieldName.Email).ToString.Trim
                .CveCtaContable = Row(CLS_SupplierInfo.FieldName.CveCtaContable).ToString.Trim
                .CveCtaContableExtra = Row(CLS_SupplierInfo.FieldName.CveCtaContableExtra).ToString.Trim
                .CveDeptoContableExtra = Row(CLS_SupplierInfo.FieldName.CveDeptoContableExtra).ToString.Trim
                .Observaciones = Row(CLS_SupplierInfo.FieldName.Observaciones).ToString.Trim
                .ValInterna = Row(CLS_SupplierInfo.FieldName.ValInterna).ToString.Trim
                If Not IsDBNull(Row(CLS_SupplierInfo.FieldName.IdEstado)) Then .IdEstado = CInt(Row(CLS_SupplierInfo.FieldName.IdEstado))
                If Not IsDBNull(Row(CLS_SupplierInfo.FieldName.ParentId)) Then .ParentId = CInt(Row(CLS_SupplierInfo.FieldName.ParentId))
                ' EmpresaPadre always mirrors ParentId, even when ParentId was left at its
                ' default.
                .EmpresaPadre = .ParentId
                If Not IsDBNull(Row(CLS_SupplierInfo.FieldName.IsActive)) Then .IsActive = CBool(Row(CLS_SupplierInfo.FieldName.IsActive))
                ' Stored as an integer and cast to the eRFCType enum; GetFieldValues writes it
                ' back with CInt.
                If Not IsDBNull(Row(CLS_SupplierInfo.FieldName.RFCType)) Then .RFCType = CType(CInt(Row(CLS_SupplierInfo.FieldName.RFCType)), CLS_SupplierInfo.eRFCType)
                If Not IsDBNull(Row(CLS_SupplierInfo.FieldName.CoreBusinessId)) Then .CoreBusinessId = CInt(Row(CLS_SupplierInfo.FieldName.CoreBusinessId))
                If Not IsDBNull(Row(CLS_SupplierInfo.FieldName.ExecutiveId)) Then .ExecutiveId = CInt(Row(CLS_SupplierInfo.FieldName.ExecutiveId))
                If Not IsDBNull(Row(CLS_SupplierInfo.FieldName.MarketSegmentId)) Then .MarketSegmentId = CInt(Row(CLS_SupplierInfo.FieldName.MarketSegmentId))
            End With
            Return Info
        End Function

        ''' <summary>
        ''' Returns Nothing when no live row has this NUM_DOC; a negative Id never matches because
        ''' of the NUM_DOC &gt; 0 filter.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_SupplierInfo
            Return GetList(" and NUM_DOC = @VALUE", Id).FirstOrDefault
        End Function

        ''' <summary>
        ''' When several live suppliers share this RFC, the first row returned wins, in no set
        ''' order; returns Nothing when none matches.
        ''' </summary>
        Public Function GetEntityObjectByRfc(ByVal Rfc As String) As CLS_SupplierInfo
            Return GetList(" and RFC = @VALUE", Rfc).FirstOrDefault
        End Function

        ''' <summary>
        ''' Returns every live supplier; the empty where text leaves only the NUM_DOC &gt; 0 filter.
        ''' </summary>
        Public Function GetEntityObjects() As List(Of CLS_SupplierInfo)
            Return GetList("")
        End Function

        ''' <summary>
        ''' Finds by the key (Clave) and the Id only, the ones the supplier carries.
        ''' </summary>
        Public Function FindBy(ByVal Supplier As CLS_SupplierInfo) As List(Of CLS_SupplierInfo)
            ' Each criterion is added only when the supplier carries it. For Id 12 and Clave P01
            ' the where text is " and NUM_DOC = 12 and Clave = @VALUE"; with Id 0 and an empty
            ' Clave it stays empty and every live supplier is returned.
            Dim Where As String = ""
            ' The Id is an Integer, so it is written straight into the text, leaving the single
            ' parameter slot for Clave.
            If Supplier.Id <> 0 Then Where &= " and NUM_DOC = " & Supplier.Id
            If String.IsNullOrEmpty(Supplier.Clave) Then Return GetList(Where)
            Return GetList(Where & " and Clave = @VALUE", Supplier.Clave)
        End Function

        ''' <summary>
        ''' Lists every stored column except NUM_DOC and the other reserved columns, so UpdateinBook
        ''' keeps the row's NUM_DOC equal to the given Id. IsActive goes out as 1 or 0 and RFCType
        ''' as its integer, both typed Numero, which Functions.AddValues converts to doubles.
        ''' </summary>
        Private Function GetFieldValues(ByVal Supplier As CLS_SupplierInfo) As List(Of CLS_FieldValues)
            With Supplier
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Clave, .Clave, ModEnums.FieldType.Clave),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.RFC, .RFC, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.NombreComercial, .NombreComercial, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.RazonSocial, .RazonSocial, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Calle, .Calle, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.NoExterior, .NoExterior, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.NoInterior, .NoInterior, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Referencia, .Referencia, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Colonia, .Colonia, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Localidad, .Localidad, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Municipio, .Municipio, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Estado, .Estado, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Pais, .Pais, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.CodigoPostal, .CodigoPostal, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Telefono, .Telefono, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Telefono2, .Telefono2, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Fax, .Fax, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Web, .Web, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Email, .Email, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.CveCtaContable, .CveCtaContable, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.CveCtaContableExtra, .CveCtaContableExtra, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.CveDeptoContableExtra, .CveDeptoContableExtra, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.Observaciones, .Observaciones, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.ValInterna, .ValInterna, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.IdEstado, .IdEstado, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.ParentId, .ParentId, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.IsActive, IIf(.IsActive, 1, 0), ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.RFCType, CInt(.RFCType), ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.CoreBusinessId, .CoreBusinessId, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.ExecutiveId, .ExecutiveId, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_SupplierInfo.FieldName.MarketSegmentId, .MarketSegmentId, ModEnums.FieldType.Numero)}
            End With
        End Function

        ''' <summary>
        ''' Returns the new NUM_DOC, the book's folio at the time of the insert; the object's Id is
        ''' neither used nor set.
        ''' </summary>
        Public Function Insert(ByVal Supplier As CLS_SupplierInfo) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Supplier), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Supplier As CLS_SupplierInfo) As Integer
            ' Matches the row whose NUM_DOC is the absolute value of Id, for example 7 for Id -7.
            ' A supplier marked deleted carries NUM_DOC -7 in the table, so nothing matches and 0
            ' is returned. Otherwise every column from GetFieldValues is overwritten, along with
            ' the change date and last user.
            Return Functions.UpdateinBook(BookName, GetFieldValues(Supplier), Nothing, Math.Abs(Supplier.Id), ConnectionString)
        End Function

        ''' <summary>
        ''' Writes only Observaciones, besides the change date and last user that UpdateinBook
        ''' always sets; other columns are left alone. Returns the NUM_DOC found, or 0.
        ''' </summary>
        Public Function UpdateObservacion(ByVal Id As Integer, ByVal Observacion As String) As Integer
            Return Functions.UpdateinBook(BookName, New List(Of CLS_FieldValues) From {New CLS_FieldValues(CLS_SupplierInfo.FieldName.Observaciones, Observacion, ModEnums.FieldType.Texto)}, Nothing, Id, ConnectionString)
        End Function

    End Class
End Namespace
