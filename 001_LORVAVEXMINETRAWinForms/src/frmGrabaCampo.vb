''' <summary>
''' Opened with the invoice (IdFactura) and serie whose semaphore is to be updated.
''' </summary>
Public Class frmGrabaCampo

    Public Property IdFactura As String
    Public Property Serie As String

    Private Sub frmGrabaCampo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtFactura.Text = IdFactura
        txtSerie.Text = Serie
    End Sub

End Class
