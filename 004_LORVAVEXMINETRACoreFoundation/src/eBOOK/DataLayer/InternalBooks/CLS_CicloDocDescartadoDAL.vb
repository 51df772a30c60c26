' Stores the documents taken out of a signature cycle in iCicloDocDescartado, one row per
' discarded document with its IdDocumento and BookId. Unlike its sibling data layers, it throws
' its own exception when handed a missing row or object instead of failing later with a null
' reference.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iCicloDocDescartado: the documents taken out of a signature
    ''' cycle.
    ''' </summary>
    Public Class CLS_CicloDocDescartadoDAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "iCicloDocDescartado"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObject() As DataTable
            Return SelectRows(Nothing)
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_CicloDocDescartadoInfo
            ' Checking for Nothing before calling GetEntityObject(Row) turns an unknown Id into a
            ' Nothing result rather than the exception that overload throws.
            Dim Row As DataRow = FirstRow(SelectRows("NUM_DOC = @ID", "@ID", Id))
            If Row Is Nothing Then Return Nothing
            Return GetEntityObject(Row)
        End Function

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_CicloDocDescartadoInfo
            ' A Nothing row raises this message instead of a NullReferenceException from the first
            ' column read.
            If Row Is Nothing Then Throw New Exception("No recibí los datos para llenar el objeto entidad.")
            Return New CLS_CicloDocDescartadoInfo With {.Id = Number(Row, CLS_CicloDocDescartadoInfo.FieldName.Id),
                                                        .IdDocumento = Number(Row, CLS_CicloDocDescartadoInfo.FieldName.IdDocumento),
                                                        .BookId = Number(Row, CLS_CicloDocDescartadoInfo.FieldName.BookId)}
        End Function

        Private Function GetFieldValues(ByVal Info As CLS_CicloDocDescartadoInfo) As List(Of CLS_FieldValues)
            ' Arguments are evaluated left to right, so Update calls this before it reads Info.Id,
            ' and a Nothing Info ends here with this message in both Insert and Update.
            If Info Is Nothing Then Throw New Exception("No recibí el parámetro correcto.")
            Return New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_CicloDocDescartadoInfo.FieldName.IdDocumento, Info.IdDocumento, ModEnums.FieldType.Numero),
                New CLS_FieldValues(CLS_CicloDocDescartadoInfo.FieldName.BookId, Info.BookId, ModEnums.FieldType.Numero)}
        End Function

        Public Function Insert(ByVal Info As CLS_CicloDocDescartadoInfo) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_CicloDocDescartadoInfo) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

    End Class
End Namespace
