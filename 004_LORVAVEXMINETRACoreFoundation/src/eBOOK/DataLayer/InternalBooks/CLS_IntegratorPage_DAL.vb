' Stores the pages of integrator screens in eIntegratorPage, with one header row per page and one
' detail row per field relation. GetEntityObject(Row) rebuilds a page, then loads its relations
' with a second query on DetailTableName(); GetPages and GetId select pages by ConfigurationKey.
' Insert and Update hand the book functions both the header values from GetFieldValues and the
' detail lists from GetDetailValues.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.FieldNames

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book eIntegratorPage: the pages of an integrator screen (header
    ''' rows, by ConfigurationKey) with their field relations as detail rows.
    ''' </summary>
    Public Class CLS_IntegratorPage_DAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "eIntegratorPage"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_IntegratorPage_Info
            ' RelationType and PageType are stored as numbers and cast to their enums; CInt in
            ' GetFieldValues turns them back into numbers.
            Dim Info As New CLS_IntegratorPage_Info With {
                .Id = Number(Row, Names.Id),
                .ConfigurationKey = Text(Row, Names.ConfigurationKey),
                .Name = Text(Row, Names.Name),
                .Description = Text(Row, Names.Description),
                .RelationType = CType(Number(Row, Names.RelationType), CLS_IntegratorPage_Info.eRelationType),
                .OrderIndex = Number(Row, Names.OrderIndex),
                .PageType = CType(Number(Row, Names.PageType), CLS_IntegratorPage_Info.ePageType),
                .BookName = Text(Row, Names.BookName),
                .ViewKey = Text(Row, Names.ViewKey),
                .ReportKey = Text(Row, Names.ReportKey)}
            ' A page's detail rows share its NUM_DOC and load in ascending detail Id. This query
            ' runs once for each header row mapped, so GetPages makes one extra query per page.
            For Each Detail As DataRow In Query(String.Format("select * from [{0}] where NUM_DOC = @ID order by {1}", DetailTableName(), Names.Details.Id), "@ID", Info.Id).Rows
                ' Each relation keeps only its Id, ParentFieldName and FieldName, added to the
                ' list on the new Info.
                Info.FieldsRelations.Add(New CLS_IntegratorPage_Info.CLS_FieldRelation_Info With {
                    .Id = Number(Detail, Names.Details.Id),
                    .ParentFieldName = Text(Detail, Names.Details.ParentFieldName),
                    .FieldName = Text(Detail, Names.Details.FieldName)})
            Next
            Return Info
        End Function

        ''' <summary>
        ''' The pages of a configuration in their order.
        ''' </summary>
        Public Function GetPages(ByVal ConfigurationKey As String) As List(Of CLS_IntegratorPage_Info)
            ' The order by is carried inside the filter text, so pages come back sorted by
            ' OrderIndex, each one loading its relations through GetEntityObject(Row).
            Return SelectRows(Names.ConfigurationKey & " = @KEY order by " & Names.OrderIndex, "@KEY", ConfigurationKey).
                Rows.Cast(Of DataRow).Select(Function(r) GetEntityObject(r)).ToList
        End Function

        ''' <summary>
        ''' Id of the page of that name in the configuration, or 0.
        ''' </summary>
        Public Function GetId(ByVal ConfigurationKey As String, ByVal PageName As String) As Integer
            ' If two pages in one configuration share a name, only the first row returned counts;
            ' 0 means no page matched.
            Dim Row As DataRow = FirstRow(SelectRows(Names.ConfigurationKey & " = @KEY and " & Names.Name & " = @NAME", "@KEY", ConfigurationKey, "@NAME", PageName))
            Return If(Row Is Nothing, 0, Number(Row, Names.Id))
        End Function

        Private Function GetFieldValues(ByVal Info As CLS_IntegratorPage_Info) As List(Of CLS_FieldValues)
            With Info
                ' ConfigurationKey is written as Texto, not Clave, and Id is left out because
                ' Update passes it separately.
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(Names.ConfigurationKey, .ConfigurationKey, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.Name, .Name, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.Description, .Description, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.RelationType, CInt(.RelationType), ModEnums.FieldType.Numero),
                    New CLS_FieldValues(Names.OrderIndex, .OrderIndex, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(Names.PageType, CInt(.PageType), ModEnums.FieldType.Numero),
                    New CLS_FieldValues(Names.BookName, .BookName, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.ViewKey, .ViewKey, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.ReportKey, .ReportKey, ModEnums.FieldType.Texto)}
            End With
        End Function

        Private Shared Function GetDetailValues(ByVal Info As CLS_IntegratorPage_Info) As List(Of List(Of CLS_FieldValues))
            ' Builds one field list per relation, in FieldsRelations order, holding only the two
            ' names; relation Ids are not written. Shared because it uses nothing but its
            ' argument.
            Return Info.FieldsRelations.Select(Function(r) New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(Names.Details.ParentFieldName, r.ParentFieldName, ModEnums.FieldType.Texto),
                New CLS_FieldValues(Names.Details.FieldName, r.FieldName, ModEnums.FieldType.Texto)}).ToList
        End Function

        Public Function Insert(ByVal Info As CLS_IntegratorPage_Info) As Integer
            ' The relations are passed together with the header in the same call, whereas the
            ' sibling books pass Nothing for details.
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), GetDetailValues(Info), ConnectionString)
        End Function

        ''' <summary>
        ''' Rewrites the page and replaces its field relations.
        ''' </summary>
        Public Function Update(ByVal Info As CLS_IntegratorPage_Info) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), GetDetailValues(Info), Info.Id, ConnectionString)
        End Function

    End Class
End Namespace
