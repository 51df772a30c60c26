' Reads and writes one advance record of the iCicloFirmaAnticipo book together with its detail
' rows. GetEntityObject finds the header by NUM_DOC, fills the entity, then loads the detail rows
' with the same NUM_DOC in CONT_DET order. Insert and Update call Functions.InsertinBook and
' UpdateinBook with the column/value/type lists that GetHeaderValues and GetDetailValues build
' from the entity. The detail flags are 1/0 integers in the entity and booleans in the book.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iCicloFirmaAnticipo: a signature taken ahead of its step,
    ''' with the documents it covers as detail rows.
    ''' </summary>
    Public Class CLS_iCicloFirmaAnticipoDAL
        Inherits CLS_InternalBookDAL

        ''' <summary>
        ''' Both the InternalBookName override and the Insert and Update calls use this constant, so
        ''' the read and write paths address the same book.
        ''' </summary>
        Public Const BookName As String = "iCicloFirmaAnticipo"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' The advance with this Id and its detail rows, or Nothing.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_iCicloFirmaAnticipoInfo
            ' Only the first matching header row is used. When none matches, the method returns
            ' Nothing before any detail query runs.
            Dim Row As DataRow = FirstRow(SelectRows("NUM_DOC = @ID", "@ID", Id))
            If Row Is Nothing Then Return Nothing
            Dim Info As New CLS_iCicloFirmaAnticipoInfo
            With Info
                .Id = Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.Id)
                .Iniciales = Text(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.Iniciales)
                .MotivoAnticipo = Text(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.MotivoAnticipo)
                ' The date is set only when the column holds a value, because CDate on DBNull
                ' throws. A null date leaves FechaAnticipo at its default Date value.
                If Not IsDBNull(Row(CLS_iCicloFirmaAnticipoInfo.FieldNames.FechaAnticipo)) Then .FechaAnticipo = CDate(Row(CLS_iCicloFirmaAnticipoInfo.FieldNames.FechaAnticipo))
                .CicloId = Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.CicloId)
                .GrupoFirmanteId = Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.GrupoFirmanteId)
                .OrdenPasoOrigen = Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.OrdenPasoOrigen)
                .OrdenPasoDestino = Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.OrdenPasoDestino)
                .ClaveSerie = Text(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.ClaveSerie)
                .FolioSerie = Number(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.FolioSerie)
                .DescripcionAnticipo = Text(Row, CLS_iCicloFirmaAnticipoInfo.FieldNames.DescripcionAnticipo)
                ' Detalle is always a new list. It is empty rather than Nothing when the book has
                ' no detail rows.
                .Detalle = New List(Of CLS_iCicloFirmaAnticipoDETInfo)
                ' The detail query keys on .Id as read back from the header row, not on the Id
                ' argument. CONT_DET keeps the book's row order.
                For Each Det As DataRow In Query(String.Format("select * from [{0}] where NUM_DOC = @ID order by CONT_DET", DetailTableName()), "@ID", .Id).Rows
                    ' Each boolean flag becomes 1 or 0. GetDetailValues turns it back with <> 0,
                    ' so any nonzero value, for example 2, is saved as True and reads back as 1.
                    .Detalle.Add(New CLS_iCicloFirmaAnticipoDETInfo With {
                                 .Id = Number(Det, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.Id),
                                 .Cancelado = If(Flag(Det, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.Cancelado), 1, 0),
                                 .IdDocto = Number(Det, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.IdDocto),
                                 .BookNumId = Number(Det, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.BookNumId),
                                 .FolioSerieAnticipo = Number(Det, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.FolioSerieAnticipo),
                                 .Procesado = If(Flag(Det, CLS_iCicloFirmaAnticipoDETInfo.FieldNames.Procesado), 1, 0)})
                Next
            End With
            Return Info
        End Function

        ''' <summary>
        ''' Id is not among these columns, because Update passes Info.Id to UpdateinBook on its own.
        ''' </summary>
        Private Function GetHeaderValues(ByVal Info As CLS_iCicloFirmaAnticipoInfo) As List(Of CLS_FieldValues)
            With Info
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.Iniciales, .Iniciales, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.MotivoAnticipo, .MotivoAnticipo, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.FechaAnticipo, .FechaAnticipo, ModEnums.FieldType.Fecha),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.CicloId, .CicloId, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.GrupoFirmanteId, .GrupoFirmanteId, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.OrdenPasoOrigen, .OrdenPasoOrigen, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.OrdenPasoDestino, .OrdenPasoDestino, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.ClaveSerie, .ClaveSerie, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.FolioSerie, .FolioSerie, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_iCicloFirmaAnticipoInfo.FieldNames.DescripcionAnticipo, .DescripcionAnticipo, ModEnums.FieldType.Texto)}
            End With
        End Function

        ''' <summary>
        ''' The method builds one inner list per detail entry, in Detalle's order. Cancelado and
        ''' Procesado go out as SiNo booleans, and the detail Id is not written.
        ''' </summary>
        Private Function GetDetailValues(ByVal Info As CLS_iCicloFirmaAnticipoInfo) As List(Of List(Of CLS_FieldValues))
            ' A Nothing Detalle sends Nothing to InsertinBook or UpdateinBook, while an empty list
            ' sends an empty list of rows.
            If Info.Detalle Is Nothing Then Return Nothing
            Return Info.Detalle.Select(Function(d) New List(Of CLS_FieldValues) From {
                New CLS_FieldValues(CLS_iCicloFirmaAnticipoDETInfo.FieldNames.Cancelado, d.Cancelado <> 0, ModEnums.FieldType.SiNo),
                New CLS_FieldValues(CLS_iCicloFirmaAnticipoDETInfo.FieldNames.IdDocto, d.IdDocto, ModEnums.FieldType.Numero),
                New CLS_FieldValues(CLS_iCicloFirmaAnticipoDETInfo.FieldNames.BookNumId, d.BookNumId, ModEnums.FieldType.Numero),
                New CLS_FieldValues(CLS_iCicloFirmaAnticipoDETInfo.FieldNames.FolioSerieAnticipo, d.FolioSerieAnticipo, ModEnums.FieldType.Numero),
                New CLS_FieldValues(CLS_iCicloFirmaAnticipoDETInfo.FieldNames.Procesado, d.Procesado <> 0, ModEnums.FieldType.SiNo)}).ToList
        End Function

        ''' <summary>
        ''' The method returns whatever Functions.InsertinBook returns; Info.Id is not read here.
        ''' </summary>
        Public Function Insert(ByVal Info As CLS_iCicloFirmaAnticipoInfo) As Integer
            Return Functions.InsertinBook(BookName, GetHeaderValues(Info), GetDetailValues(Info), ConnectionString)
        End Function

        ''' <summary>
        ''' Info.Id selects the record. Header and detail values are rebuilt from the whole entity,
        ''' so the full current Detalle list is passed.
        ''' </summary>
        Public Function Update(ByVal Info As CLS_iCicloFirmaAnticipoInfo) As Integer
            Return Functions.UpdateinBook(BookName, GetHeaderValues(Info), GetDetailValues(Info), Info.Id, ConnectionString)
        End Function

    End Class
End Namespace
