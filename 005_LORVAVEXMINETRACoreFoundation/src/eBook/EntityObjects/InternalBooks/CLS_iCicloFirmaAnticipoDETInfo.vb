' Holds one detail row in which IdDocto, BookNumId and FolioSerieAnticipo are kept as Double, and
' the Cancelado and Procesado flags as Integer. FieldNames gives their column names.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_iCicloFirmaAnticipoDETInfo
    Public Class FieldNames
        ''' <summary>
        ''' Spelled Num_Doc here, unlike NUM_DOC in the other classes.
        ''' </summary>
        Public Const Id As String = "Num_Doc"

        Public Const Cancelado As String = "Cancelado"

        Public Const IdDocto As String = "IdDocto"

        Public Const BookNumId As String = "BookNumId"

        Public Const FolioSerieAnticipo As String = "FolioSerieAnticipo"

        Public Const Procesado As String = "Procesado"

    End Class
    Public Property Id As Integer
    Public Property Cancelado As Integer
    Public Property IdDocto As Double
    Public Property BookNumId As Double
    Public Property FolioSerieAnticipo As Double
    Public Property Procesado As Integer
End Class
End Namespace
