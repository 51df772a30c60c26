' Maps rows of the internal book named by BookName to CLS_CatalogoConfigInfo objects and back,
' with reads, inserts and updates going through the helpers of CLS_InternalBookDAL and Functions.
' Every read of a single configuration goes through GetEntityObject(Row), and both writes go
' through GetFieldValues. A new column therefore has to be added in both places or it will be read
' and never saved, or saved and never read.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iCatalogoConfig: catalogue configurations, found by Id or
    ''' by Code.
    ''' </summary>
    Public Class CLS_CatalogoConfigDAL
        Inherits CLS_InternalBookDAL

        ''' <summary>
        ''' InternalBookName returns this constant, and Insert and Update pass it by name, so reads
        ''' and writes reach the same book only while all of them use it.
        ''' </summary>
        Public Const BookName As String = "iCatalogoConfig"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObject() As DataTable
            ' Passing Nothing as the filter puts no condition on the selection, and the rows come
            ' back as a DataTable rather than as entity objects.
            Return SelectRows(Nothing)
        End Function

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_CatalogoConfigInfo
            Dim Info As New CLS_CatalogoConfigInfo
            With Info
                .Id = Number(Row, CLS_CatalogoConfigInfo.DataBaseFieldName.Id)
                .Name = Text(Row, CLS_CatalogoConfigInfo.DataBaseFieldName.Name)
                .Code = Text(Row, CLS_CatalogoConfigInfo.DataBaseFieldName.Code)
                .Description = Text(Row, CLS_CatalogoConfigInfo.DataBaseFieldName.Description)
                .IdCatalog = Number(Row, CLS_CatalogoConfigInfo.DataBaseFieldName.IdCatalog)
                .IdTreeConfig = Number(Row, CLS_CatalogoConfigInfo.DataBaseFieldName.IdTreeConfig)
            End With
            Return Info
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_CatalogoConfigInfo
            ' The Id is looked up in the NUM_DOC column; when there is no row, the Nothing check
            ' hands Nothing back to the caller instead of mapping an empty row.
            Dim Row As DataRow = FirstRow(SelectRows("NUM_DOC = @ID", "@ID", Id))
            If Row Is Nothing Then Return Nothing
            Return GetEntityObject(Row)
        End Function

        Public Function GetEntityObject(ByVal Code As String) As CLS_CatalogoConfigInfo
            Dim Row As DataRow = FirstRow(SelectRows("Code = @CODE", "@CODE", Code))
            If Row Is Nothing Then Return Nothing
            Return GetEntityObject(Row)
        End Function

        Private Function GetFieldValues(ByVal Info As CLS_CatalogoConfigInfo) As List(Of CLS_FieldValues)
            With Info
                ' Id is left out of the written fields, because Update passes it separately as the
                ' row to rewrite. Code is the only member marked Clave; the other texts are Texto.
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_CatalogoConfigInfo.DataBaseFieldName.Name, .Name, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_CatalogoConfigInfo.DataBaseFieldName.Code, .Code, ModEnums.FieldType.Clave),
                    New CLS_FieldValues(CLS_CatalogoConfigInfo.DataBaseFieldName.Description, .Description, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_CatalogoConfigInfo.DataBaseFieldName.IdCatalog, .IdCatalog, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_CatalogoConfigInfo.DataBaseFieldName.IdTreeConfig, .IdTreeConfig, ModEnums.FieldType.Numero)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_CatalogoConfigInfo) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_CatalogoConfigInfo) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

        ''' <summary>
        ''' True when a live configuration already has this code (ignoring case).
        ''' </summary>
        Public Function VerifyCodeField(ByVal Code As String) As Boolean
            ' A Nothing code is sent as an empty string, so the parameter always has a value. Any
            ' matching row makes this True, including the row of the configuration being edited,
            ' so an update that keeps its own code also gets True.
            Return SelectRows("Code = @CODE", "@CODE", If(Code, "")).Rows.Count > 0
        End Function

    End Class
End Namespace
