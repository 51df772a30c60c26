Namespace eBook
''' <summary>
''' Updates a virtual book from its source: the book is chosen with F4 and EP300010 does the update.
''' </summary>
Public Class EC300013

    Private Sub txtBook_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBook.KeyDown
        If e.KeyCode = Keys.F4 Then CLS_BasicHelps.VirtualBookHelp(txtBook)
    End Sub

    Private Sub txtBook_DoubleClick(sender As Object, e As EventArgs) Handles txtBook.DoubleClick
        CLS_BasicHelps.VirtualBookHelp(txtBook)
    End Sub

    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click
        If txtBook.Tag Is Nothing OrElse Not IsNumeric(txtBook.Tag) Then
            MessageBox.Show("Seleccione el book virtual (F4).", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Using frm As New EP300010(CInt(txtBook.Tag))
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

End Class
End Namespace
