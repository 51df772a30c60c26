Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A subset shown by an integrator.
    ''' </summary>
    Public Class CLS_SubConjuntosIntegradorInfo

        Public Property Id As Integer
        Public Property IntegradorId As Integer
        Public Property SubconjuntoId As Integer
        Public Property SubconjuntoName As String

    End Class
End Namespace
