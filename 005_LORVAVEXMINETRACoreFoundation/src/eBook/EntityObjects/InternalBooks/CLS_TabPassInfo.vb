Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A user row of the eBook book TabPass_Sistema, the copy of the Pass database's dbTABPASS.
    ''' </summary>
    Public Class CLS_TabPassInfo

        Public Property Id As Integer
        Public Property TabPass_Id As String = ""
        Public Property InicPw As String = ""
        Public Property NombrePw As String = ""
        Public Property Login As String = ""
        Public Property Puesto As String = ""
        Public Property Nivel As String = ""
        Public Property Email As String = ""
        Public Property Codigo As String = ""
        Public Property IdJefe As String = ""
        Public Property Usar_Email As String = ""

    End Class
End Namespace
