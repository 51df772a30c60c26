Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' Advance request within a signing cycle. FechaAnticipo reads as Date.MinValue when never set.
    ''' Ids and step orders are Double, exact for whole numbers up to 2^53.
    ''' </summary>
    Public Class CLS_iCicloFirmaAnticipoInfo

        ''' <summary>
        ''' ID de la tabla
        ''' </summary>
        Public Property Id As Integer
        ''' <summary>
        ''' Iniciales
        ''' </summary>
        Public Property Iniciales As String
        ''' <summary>
        ''' Motivo del anticipo
        ''' </summary>
        ''' <value>Motivo del anticipo</value>
        ''' <returns>Motivo del anticipo</returns>
        Public Property MotivoAnticipo As String
        ''' <summary>
        ''' Fecha
        ''' </summary>
        Public Property FechaAnticipo As Date
        ''' <summary>
        ''' Id del ciclo
        ''' </summary>
        Public Property CicloId As Double
        ''' <summary>
        ''' id del grupo de firmantes
        ''' </summary>
        Public Property GrupoFirmanteId As Double
        ''' <summary>
        ''' Ordem del paso origen
        ''' </summary>
        Public Property OrdenPasoOrigen As Double
        ''' <summary>
        ''' Orden del paso destino
        ''' </summary>
        Public Property OrdenPasoDestino As Double

        Public Property ClaveSerie As String

        Public Property FolioSerie As Double

        Public Property DescripcionAnticipo As String

        ''' <summary>
        ''' Detalle has no column in FieldNames and no constructor creates it, so it is Nothing
        ''' until assigned.
        ''' </summary>
        Public Property Detalle As List(Of CLS_iCicloFirmaAnticipoDETInfo)

        Public Class FieldNames
            Public Const Id As String = "Num_Doc"
            Public Const Iniciales As String = "Iniciales"
            Public Const MotivoAnticipo As String = "MotivoAnticipo"
            Public Const FechaAnticipo As String = "FechaAnticipo"
            Public Const CicloId As String = "CicloId"
            Public Const GrupoFirmanteId As String = "GrupoFirmanteId"
            Public Const OrdenPasoOrigen As String = "OrdenPasoOrigen"
            Public Const OrdenPasoDestino As String = "OrdenPasoDestino"

            Public Const ClaveSerie As String = "ClaveSerie"

            Public Const FolioSerie As String = "FolioSerie"

            Public Const DescripcionAnticipo As String = "DescripcionAnticipo"


        End Class

    End Class

End Namespace
