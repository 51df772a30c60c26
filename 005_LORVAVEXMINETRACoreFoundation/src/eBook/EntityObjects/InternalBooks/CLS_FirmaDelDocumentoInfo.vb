Namespace eBook.EntityObjects.InternalBooks
''' <summary>
''' Per-document signature record. It has the history layout with FechaFirmado and the return date
''' FechaDevolucion, but no OrdenPaso.
''' </summary>
Public Class CLS_FirmaDelDocumentoInfo
    Public Class FieldName

        Public Const Id As String = "NUM_DOC"
        Public Const FechaFirmado As String = "FechaFirmado"
        Public Const Iniciales As String = "Iniciales"
        Public Const GrupoFirmante As String = "GrupoFirmante"
        Public Const docId As String = "IdDocumento"
        Public Const Ciclo As String = "IdCiclo"
        Public Const FirmaEncriptada As String = "FirmaEncriptada"
        Public Const Cancelada As String = "Cancelada"
        Public Const FechaCancelacion As String = "FechaCancelacion"
        Public Const GrupoOrden As String = "GrupoOrden"
        Public Const DocumentoBookId As String = "DocumentoBookId"
        Public Const Devuelto As String = "Devuelto"
        Public Const FechaDevolucion As String = "FechaDevolucion"

    End Class

    Public Property Id As Integer
    Public Property FechaFirmado As Date
    Public Property Iniciales As String
    Public Property GrupoFirmante As Integer
    Public Property DocId As Integer
    Public Property Ciclo As Integer
    Public Property FirmaEncriptada As String
    ''' <summary>
    ''' An Integer flag, unlike the Boolean Devuelto.
    ''' </summary>
    Public Property Cancelada As Integer
    Public Property FechaCancelacion As Date
    Public Property GrupoOrden As Integer
    Public Property DocumentoBookId As Integer
    Public Property Devuelto As Boolean
    ''' <summary>
    ''' Holds Date.MinValue until set, since Date cannot be Nothing.
    ''' </summary>
    Public Property FechaDevolucion As Date

    ''' <summary>
    ''' DocId under the name of its column.
    ''' </summary>
    Public ReadOnly Property IdDocumento As Integer
        Get
            Return DocId
        End Get
    End Property

    ''' <summary>
    ''' Hierarchical order of the signing group, as the signature queries return it (column Orden).
    ''' </summary>
    Public Property Orden As Integer

    ''' <summary>
    ''' The columns of the book, by name (filters over its tables read them as text).
    ''' </summary>
    Public Enum eSchema
        NUM_DOC
        FechaFirmado
        Iniciales
        GrupoFirmante
        IdDocumento
        IdCiclo
        FirmaEncriptada
        Cancelada
        FechaCancelacion
        GrupoOrden
        DocumentoBookId
        Devuelto
        FechaDevolucion
    End Enum
End Class
End Namespace
