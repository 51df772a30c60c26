' Holds a note written under a user key for one document, tied to it by IdCiclo, BookIdDoc and
' IdDocumento, with a Cancelado flag. FieldNames gives each property's stored column.
Namespace eBook.EntityObjects.InternalBooks


    Public Class CLS_iCicloFirmaDocNotasInfo

        Public Property Id As Integer

        Public Property IdCiclo As Double

        Public Property BookIdDoc As Double

        Public Property IdDocumento As Double

        Public Property ClaveUsuario As String

        Public Property Nota As String

        Public Property Cancelado As Boolean


        Public Class FieldNames
            ''' <summary>
            ''' Id is stored as Num_Doc.
            ''' </summary>
            Public Const Id As String = "Num_Doc"
            Public Const IdCiclo As String = "IdCiclo"
            Public Const BookIdDoc As String = "BookIdDoc"
            Public Const IdDocumento As String = "IdDocumento"
            Public Const ClaveUsuario As String = "ClaveUsuario"
            Public Const Nota As String = "Nota"

            Public Const Cancelado As String = "Cancelado"


        End Class

    End Class

End Namespace
