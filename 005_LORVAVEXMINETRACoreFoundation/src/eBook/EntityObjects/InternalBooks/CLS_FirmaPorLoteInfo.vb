' Holds one signing lot (key, description, folio, signing date, cycle id and step) together with
' its detail rows. FieldName gives the column name for each scalar property.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_FirmaPorLoteInfo

    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        Public Const ClaveLote As String = "ClaveLote"
        Public Const DescripcionLote As String = "DescripcionLote"
        Public Const FechaFirmado As String = "FechaFirmado"
        Public Const FolioLote As String = "FolioLote"
        Public Const CicloFirmaId As String = "CicloFirmaId"
        Public Const Paso As String = "Paso"
    End Class

    Public Property Id As Integer
    Public Property ClaveLote As String
    Public Property DescripcionLote As String
    Public Property FechaFirmado As Date
    Public Property FolioLote As Integer
    Public Property CicloFirmaId As Integer
    Public Property Paso As Integer
    ''' <summary>
    ''' Detalle has no entry in FieldName, so it is not one of the lot's columns.
    ''' </summary>
    Public Property Detalle As System.Collections.Generic.List(Of CLS_FirmasPorLoteDETInfo)
End Class
End Namespace
