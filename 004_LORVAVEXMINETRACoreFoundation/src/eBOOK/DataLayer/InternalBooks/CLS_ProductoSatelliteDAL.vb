' Maps satellite product rows to and from product info objects: name, version, description, URL,
' executable, icon, license and two dates. Reads go through SelectRows, so only live rows come
' back, and GetEntityObject converts each one, turning a null or non-date value into the empty
' date. Writes send the fields through GetFieldValues to the shared book functions, where the
' empty date goes back as Nothing. UpdateVersion rewrites the version alone.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo.Fieldnames

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iProductoSatellite: the products (satellite programs) of a
    ''' project, one row per product name.
    ''' </summary>
    Public Class CLS_ProductoSatelliteDAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "iProductoSatellite"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Private Shared Function DateOf(ByVal Row As DataRow, ByVal Column As String) As DateTime
            ' Returning Nothing from a DateTime function yields DateTime.MinValue, the empty date
            ' that GetFieldValues turns back into Nothing.
            If IsDBNull(Row(Column)) OrElse Not IsDate(Row(Column)) Then Return Nothing
            Return CDate(Row(Column))
        End Function

        ''' <summary>
        ''' The product of a row with the book's columns (NUM_DOC may be empty).
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_ProductoSatelliteInfo
            Return New CLS_ProductoSatelliteInfo With {
                .Id = Number(Row, Names.Id),
                .Name = Text(Row, Names.Name),
                .Version = Text(Row, Names.Version),
                .Description = Text(Row, Names.Description),
                .URL = Text(Row, Names.URL),
                .ExeFile = Text(Row, Names.ExeFile),
                .Icon = Text(Row, Names.Icon),
                .ExpirationDate = DateOf(Row, Names.ExpirationDate),
                .InstallationDate = DateOf(Row, Names.InstallationDate),
                .License = Text(Row, Names.License)}
        End Function

        Public Function GetProductosTable() As DataTable
            ' The order by rides inside the condition because SelectRows appends the condition
            ' last, after NUM_DOC > 0 and; the 1 = 1 keeps that and valid.
            Return SelectRows("1 = 1 order by " & Names.Name)
        End Function

        Public Function GetEntityObjectByName(ByVal Name As String) As CLS_ProductoSatelliteInfo
            ' No order is given, so when several live rows share the name only the first returned
            ' is used.
            Dim Row As DataRow = FirstRow(SelectRows(Names.Name & " = @NAME", "@NAME", Name))
            Return If(Row Is Nothing, Nothing, GetEntityObject(Row))
        End Function

        ''' <summary>
        ''' Each date goes out as sortable text (the "s" format, year-month-dayThour:minute:second),
        ''' or as Nothing when it holds the empty date, so a product read with no dates writes none
        ''' back.
        ''' </summary>
        Private Shared Function GetFieldValues(ByVal Info As CLS_ProductoSatelliteInfo) As List(Of CLS_FieldValues)
            With Info
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(Names.Name, .Name, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.Version, .Version, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.Description, .Description, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.URL, .URL, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.ExeFile, .ExeFile, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.Icon, .Icon, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.ExpirationDate, If(.ExpirationDate = Nothing, Nothing, .ExpirationDate.ToString("s")), ModEnums.FieldType.Fecha),
                    New CLS_FieldValues(Names.InstallationDate, If(.InstallationDate = Nothing, Nothing, .InstallationDate.ToString("s")), ModEnums.FieldType.Fecha),
                    New CLS_FieldValues(Names.License, .License, ModEnums.FieldType.Texto)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_ProductoSatelliteInfo) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_ProductoSatelliteInfo) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

        ''' <summary>
        ''' Writes only the version of the product; returns its id.
        ''' </summary>
        Public Function UpdateVersion(ByVal Id As Integer, ByVal Version As String) As Integer
            ' Builds a list holding only the Version field, so unlike Update no other field is
            ' sent.
            Return Functions.UpdateinBook(BookName, New List(Of CLS_FieldValues) From {New CLS_FieldValues(Names.Version, Version, ModEnums.FieldType.Texto)}, Nothing, Id, ConnectionString)
        End Function

    End Class
End Namespace
