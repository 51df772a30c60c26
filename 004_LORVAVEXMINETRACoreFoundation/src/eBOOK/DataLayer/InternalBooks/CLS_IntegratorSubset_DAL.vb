' Reads and writes the subset rows of one internal book, each tying a subset key and display name
' to a configuration key. Reads use the base class's parameterised queries over the book's header
' table, which skip logically deleted rows whose NUM_DOC is not above 0. GetEntityObject turns
' each row into an info object. Writes go the other way: GetFieldValues flattens an info object
' into typed field values, and the shared book functions insert them or update the row named by
' the info's Id.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorSubset_Info.FieldNames

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book eIntegratorSubset: the subsets an integrator screen offers,
    ''' by ConfigurationKey.
    ''' </summary>
    Public Class CLS_IntegratorSubset_DAL
        Inherits CLS_InternalBookDAL

        ''' <summary>
        ''' The book name from which the header table is looked up, so every query of this class
        ''' follows it to its table.
        ''' </summary>
        Public Const BookName As String = "eIntegratorSubset"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_IntegratorSubset_Info
            Return New CLS_IntegratorSubset_Info With {
                .Id = Number(Row, Names.Id),
                .ConfigurationKey = Text(Row, Names.ConfigurationKey),
                .SubsetKey = Text(Row, Names.SubsetKey),
                .SubsetName = Text(Row, Names.SubsetName)}
        End Function

        ''' <summary>
        ''' The subsets of a configuration (NUM_DOC, ConfigurationKey, SubsetKey, SubsetName).
        ''' </summary>
        Public Function GetSimpleTableByConfigKey(ByVal ConfigurationKey As String) As DataTable
            ' Table {0} comes from the book and columns {1} to {3} from the field names, while the
            ' key goes in as @KEY. GetSubsets hands these rows to GetEntityObject, which reads
            ' Names.Id, so that name has to match one of the selected columns.
            Return Query(String.Format("select NUM_DOC, {1}, {2}, {3} from [{0}] where NUM_DOC > 0 and {1} = @KEY order by NUM_DOC", HeaderTableName(), Names.ConfigurationKey, Names.SubsetKey, Names.SubsetName), "@KEY", ConfigurationKey)
        End Function

        Public Function GetSubsets(ByVal ConfigurationKey As String) As List(Of CLS_IntegratorSubset_Info)
            Return GetSimpleTableByConfigKey(ConfigurationKey).Rows.Cast(Of DataRow).Select(Function(r) GetEntityObject(r)).ToList
        End Function

        ''' <summary>
        ''' Id of the subset in the configuration, or 0.
        ''' </summary>
        Public Function GetId(ByVal ConfigurationKey As String, ByVal SubsetKey As String) As Integer
            ' No order is given, so when several live rows share the pair, FirstRow takes
            ' whichever the query returns first; no match gives 0.
            Dim Row As DataRow = FirstRow(SelectRows(Names.ConfigurationKey & " = @KEY and " & Names.SubsetKey & " = @SUBSET", "@KEY", ConfigurationKey, "@SUBSET", SubsetKey))
            Return If(Row Is Nothing, 0, Number(Row, Names.Id))
        End Function

        ''' <summary>
        ''' Id stays out of the list; Update hands it over separately as the row to rewrite.
        ''' </summary>
        Private Function GetFieldValues(ByVal Info As CLS_IntegratorSubset_Info) As List(Of CLS_FieldValues)
            With Info
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(Names.ConfigurationKey, .ConfigurationKey, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.SubsetKey, .SubsetKey, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.SubsetName, .SubsetName, ModEnums.FieldType.Texto)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_IntegratorSubset_Info) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_IntegratorSubset_Info) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

    End Class
End Namespace
