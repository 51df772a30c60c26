' Reads, lists, writes and cancels notes of the iCicloFirmaDocNotas book, which is header-only:
' Insert and Update pass Nothing as the detail. GetEntityObject maps one row found by NUM_DOC.
' GetNotasByIdDoc returns the raw active rows of one document in a cycle. GetFieldValues maps the
' entity back for the writes. CancelarNota changes the Cancelado column directly in SQL rather
' than going through UpdateinBook.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iCicloFirmaDocNotas: the notes written on a document of a
    ''' signature cycle. A cancelled note stays, marked Cancelado.
    ''' </summary>
    Public Class CLS_iCicloFirmaDocNotasDAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "iCicloFirmaDocNotas"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' The method returns Nothing when no row has this NUM_DOC. A cancelled note is still
        ''' returned, with Cancelado set.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_iCicloFirmaDocNotasInfo
            Dim Row As DataRow = FirstRow(SelectRows("NUM_DOC = @ID", "@ID", Id))
            If Row Is Nothing Then Return Nothing
            Return New CLS_iCicloFirmaDocNotasInfo With {
                .Id = Number(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.Id),
                .IdCiclo = Number(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.IdCiclo),
                .BookIdDoc = Number(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.BookIdDoc),
                .IdDocumento = Number(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.IdDocumento),
                .ClaveUsuario = Text(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.ClaveUsuario),
                .Nota = Text(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.Nota),
                .Cancelado = Flag(Row, CLS_iCicloFirmaDocNotasInfo.FieldNames.Cancelado)}
        End Function

        ''' <summary>
        ''' The notes of a document in a cycle that are not cancelled, oldest first.
        ''' </summary>
        Public Function GetNotasByIdDoc(ByVal IdCiclo As Integer, ByVal IdDocumento As Integer) As DataTable
            ' ISNULL makes a null Cancelado count as not cancelled. The order by clause travels
            ' inside the filter text handed to SelectRows, and the caller gets the DataTable
            ' without mapping.
            Return SelectRows("IdCiclo = @CICLO and IdDocumento = @DOC and ISNULL(Cancelado, 0) = 0 order by FHA_ALTA", "@CICLO", IdCiclo, "@DOC", IdDocumento)
        End Function

        ''' <summary>
        ''' Id is not among the columns; Update passes it separately. Cancelado is written too, so
        ''' an Update with Cancelado False makes a cancelled note active again.
        ''' </summary>
        Private Function GetFieldValues(ByVal Info As CLS_iCicloFirmaDocNotasInfo) As List(Of CLS_FieldValues)
            With Info
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.IdCiclo, .IdCiclo, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.BookIdDoc, .BookIdDoc, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.IdDocumento, .IdDocumento, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.ClaveUsuario, .ClaveUsuario, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.Nota, .Nota, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_iCicloFirmaDocNotasInfo.FieldNames.Cancelado, .Cancelado, ModEnums.FieldType.SiNo)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_iCicloFirmaDocNotasInfo) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_iCicloFirmaDocNotasInfo) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

        ''' <summary>
        ''' Marks the note cancelled; returns the number of rows changed.
        ''' </summary>
        Public Function CancelarNota(ByVal Id As Integer) As Integer
            ' The update and the @@ROWCOUNT select run as one batch, and the first cell of the
            ' result is the count, which is 0 when no note has this NUM_DOC. The update does not
            ' check Cancelado, so cancelling a note that is already cancelled still counts its
            ' row.
            Return CInt(Query(String.Format("update [{0}] set Cancelado = 1 where NUM_DOC = @ID; select @@ROWCOUNT", HeaderTableName()), "@ID", Id).Rows(0)(0))
        End Function

    End Class
End Namespace
