Partial Public Class xBook

#Region "Eventos"

    ''' <summary>
    ''' Renta del salón: el precio por hora (PRECIOHORA) por la duración del evento (DURACION, que
    ''' deja DuracionEvento), escrita en el campo RENTA. Sin precio o sin duración numéricos no escribe
    ''' nada y regresa False.
    ''' </summary>
    Public Shared Function RentaSalon(ByVal Book As Object, ByVal sender As Object) As Boolean
        Try
            If Book.objDocumentUI IsNot Nothing Then
                Dim PrecioHora As String = Book.objDocumentUI.GetFieldValue("PRECIOHORA").ToString.Trim
                Dim Duracion As String = Book.objDocumentUI.GetFieldValue("DURACION").ToString.Trim
                If IsNumeric(PrecioHora) AndAlso IsNumeric(Duracion) Then
                    Book.objDocumentUI.WriteinHeaderField("RENTA", CDbl(PrecioHora) * CDbl(Duracion))
                    Return True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("RentaSalon: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Recalcula los campos calculados y los totales (TOT_) del documento.
    ''' </summary>
    Public Shared Function Totales(ByVal Book As Object, ByVal sender As Object) As Boolean
        Try
            If Book.objDocumentUI IsNot Nothing Then
                Book.objDocumentUI.CalculateFields()
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Totales: {0}", ex.Message))
        End Try
    End Function

#End Region

End Class
