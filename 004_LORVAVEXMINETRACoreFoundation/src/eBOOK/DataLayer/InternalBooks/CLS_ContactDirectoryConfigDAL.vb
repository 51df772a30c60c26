' Keeps the contact-directory settings of iDirectoryConfig and converts rows to
' CLS_ContactDirectoryConfigInfo through GetDirectoryConfig(Row). GetId builds on the Code lookup,
' and ConfigurationIsValid builds on GetId to refuse a code that another directory already has.
' Insert and Update do not check anything themselves, so validation has to run before them. FindBy
' turns the non-empty members of a filter object into a where clause.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iDirectoryConfig: the contact directories, each one kept
    ''' in a book (BookId).
    ''' </summary>
    Public Class CLS_ContactDirectoryConfigDAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "iDirectoryConfig"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetDirectoryConfig(ByVal Row As DataRow) As CLS_ContactDirectoryConfigInfo
            Return New CLS_ContactDirectoryConfigInfo With {
                .Id = Number(Row, CLS_ContactDirectoryConfigInfo.FieldName.Id),
                .Code = Text(Row, CLS_ContactDirectoryConfigInfo.FieldName.Code),
                .Name = Text(Row, CLS_ContactDirectoryConfigInfo.FieldName.Name),
                .Description = Text(Row, CLS_ContactDirectoryConfigInfo.FieldName.Description),
                .BookId = Number(Row, CLS_ContactDirectoryConfigInfo.FieldName.BookId),
                .IsPublic = Flag(Row, CLS_ContactDirectoryConfigInfo.FieldName.IsPublic)}
        End Function

        Public Function GetDirectoryConfig(ByVal Id As Integer) As CLS_ContactDirectoryConfigInfo
            Dim Row As DataRow = FirstRow(SelectRows("NUM_DOC = @ID", "@ID", Id))
            If Row Is Nothing Then Return Nothing
            ' Returns Nothing when no row has that NUM_DOC, instead of mapping an empty row.
            Return GetDirectoryConfig(Row)
        End Function

        Public Function GetDirectoryConfig(ByVal Code As String) As CLS_ContactDirectoryConfigInfo
            ' Searches the Code column; the first row returned is the one mapped.
            Dim Row As DataRow = FirstRow(SelectRows("Code = @CODE", "@CODE", Code))
            If Row Is Nothing Then Return Nothing
            Return GetDirectoryConfig(Row)
        End Function

        ''' <summary>
        ''' The Id of the directory with this code, or 0.
        ''' </summary>
        Public Function GetId(ByVal Code As String) As Integer
            Dim Info As CLS_ContactDirectoryConfigInfo = GetDirectoryConfig(Code)
            ' 0 stands for "no directory"; ConfigurationIsValid relies on this by only treating
            ' Ids above zero as taken.
            Return If(Info Is Nothing, 0, Info.Id)
        End Function

        ''' <summary>
        ''' A directory needs a code, a name and its book; the code may belong to no other one.
        ''' </summary>
        Public Function ConfigurationIsValid(ByVal Info As CLS_ContactDirectoryConfigInfo) As Boolean
            ' Each failed check is thrown as an exception carrying a user message, so the method
            ' either returns True or throws; it never returns False.
            If Info Is Nothing Then Throw New Exception("No recibí la configuración del directorio.")
            If String.IsNullOrWhiteSpace(Info.Code) Then Throw New Exception("Debe especificar la clave del directorio.")
            If String.IsNullOrWhiteSpace(Info.Name) Then Throw New Exception("Debe especificar el nombre del directorio.")
            If Info.BookId <= 0 Then Throw New Exception("Debe especificar el book del directorio.")
            Dim Id As Integer = GetId(Info.Code)
            ' Example: directory 7 already has code ABC. A new Info with Id 0 and code ABC gets 7
            ' back, and 7 <> 0 throws. Saving Info 7 itself passes, because the Id found is its
            ' own.
            If Id > 0 AndAlso Id <> Info.Id Then Throw New Exception(String.Format("Ya existe un directorio con la clave {0}.", Info.Code))
            Return True
        End Function

        Public Function FindBy(ByVal Filter As CLS_ContactDirectoryConfigInfo) As List(Of CLS_ContactDirectoryConfigInfo)
            ' Starting with "1 = 1" lets every other condition be joined with " and " even when
            ' none is added, so an all-empty filter puts no condition on the rows.
            Dim Where As New List(Of String) From {"1 = 1"}
            ' A zero Id, a zero BookId and an empty Code each mean "no condition". A Nothing
            ' filter throws a NullReferenceException here.
            If Filter.Id <> 0 Then Where.Add("NUM_DOC = @ID")
            If Not String.IsNullOrEmpty(Filter.Code) Then Where.Add("Code = @CODE")
            If Filter.BookId <> 0 Then Where.Add("BookId = @BOOK")
            ' All three parameters are passed even when their condition is absent. Example: Code
            ' "X" alone gives "1 = 1 and Code = @CODE", and @ID and @BOOK go unused.
            Return SelectRows(String.Join(" and ", Where), "@ID", Filter.Id, "@CODE", Filter.Code, "@BOOK", Filter.BookId).
                Rows.Cast(Of DataRow).Select(Function(r) GetDirectoryConfig(r)).ToList
        End Function

        Private Function GetFieldValues(ByVal Info As CLS_ContactDirectoryConfigInfo) As List(Of CLS_FieldValues)
            With Info
                ' IsPublic is written as the number 1 or 0 in a Numero field and read back through
                ' Flag. Id is left out because Update passes it separately.
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_ContactDirectoryConfigInfo.FieldName.Code, .Code, ModEnums.FieldType.Clave),
                    New CLS_FieldValues(CLS_ContactDirectoryConfigInfo.FieldName.Name, .Name, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_ContactDirectoryConfigInfo.FieldName.Description, .Description, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_ContactDirectoryConfigInfo.FieldName.BookId, .BookId, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_ContactDirectoryConfigInfo.FieldName.IsPublic, IIf(.IsPublic, 1, 0), ModEnums.FieldType.Numero)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_ContactDirectoryConfigInfo) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_ContactDirectoryConfigInfo) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            ' Rows with NUM_DOC of zero or below are left out, and the list is ordered by Code.
            Return Query(String.Format("select NUM_DOC as Id, Code, Name, Description from [{0}] where NUM_DOC > 0 order by Code", HeaderTableName()))
        End Function

        ''' <summary>
        ''' The directories kept in the book BookId.
        ''' </summary>
        Public Function GetSimpleHelpTable(ByVal BookId As Integer) As DataTable
            ' Returns the same columns in the same order as the parameterless overload, narrowed
            ' to one book through the @BOOK parameter.
            Return Query(String.Format("select NUM_DOC as Id, Code, Name, Description from [{0}] where NUM_DOC > 0 and BookId = @BOOK order by Code", HeaderTableName()), "@BOOK", BookId)
        End Function

    End Class
End Namespace
