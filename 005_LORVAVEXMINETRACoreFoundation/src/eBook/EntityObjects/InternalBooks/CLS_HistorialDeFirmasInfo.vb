' Holds one signature history entry: FechaVisto, initials, signing group, document, cycle,
' encrypted signature, cancellation state and date, group order, step order and returned flag.
' FieldName maps the properties to their columns, and NUM_DOC mirrors Id.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_HistorialDeFirmasInfo
    Public Class FieldName

        Public Const Id As String = "NUM_DOC"
        Public Const FechaVisto As String = "FechaVisto"
        Public Const Iniciales As String = "Iniciales"
        Public Const GrupoFirmante As String = "GrupoFirmante"
        ''' <summary>
        ''' Here column names differ from property names: DocId is stored as IdDocumento, and Ciclo
        ''' as IdCiclo.
        ''' </summary>
        Public Const docId As String = "IdDocumento"
        Public Const Ciclo As String = "IdCiclo"
        Public Const FirmaEncriptada As String = "FirmaEncriptada"
        Public Const Cancelada As String = "Cancelada"
        Public Const FechaCancelacion As String = "FechaCancelacion"
        Public Const GrupoOrden As String = "GrupoOrden"
        Public Const DocumentoBookId As String = "DocumentoBookId"
        Public Const OrdenPaso As String = "OrdenPaso"
        Public Const Devuelto As String = "Devuelto"

    End Class

    Public Property Id As Integer
    Public Property FechaVisto As Date
    Public Property Iniciales As String
    Public Property GrupoFirmante As Integer
    Public Property DocId As Integer
    Public Property Ciclo As Integer
    Public Property FirmaEncriptada As String
    ''' <summary>
    ''' Cancelada is an Integer while Devuelto is a Boolean, so the two states are held in different
    ''' types.
    ''' </summary>
    Public Property Cancelada As Integer
    Public Property FechaCancelacion As Date
    Public Property GrupoOrden As Integer
    Public Property DocumentoBookId As Integer
    Public Property OrdenPaso As Integer
    Public Property Devuelto As Boolean

    ''' <summary>
    ''' Id under the name of its column.
    ''' </summary>
    Public ReadOnly Property NUM_DOC As Integer
        Get
            Return Id
        End Get
    End Property

End Class
End Namespace
