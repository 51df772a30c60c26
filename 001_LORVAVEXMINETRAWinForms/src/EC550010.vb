' Every button works on the configuration number typed in nudConfiguracion. Import builds a
' CLS_HEADERDETAIL_IMPORT for it and reports the count that ExecuteBookUpdate returns. Delete
' calls Delete on a new instance. Each error is shown with the handler's name as a prefix.
Imports LORVAVEX.MINETRA.WinForms.eBook
''' <summary>
''' Runs (or deletes) a header/detail import configuration given by its number.
''' </summary>
Public Class EC550010

    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        Try
            ' CInt throws on empty or non-numeric text, and the Catch below reports it.
            Dim imported As Integer = (New CLS_HEADERDETAIL_IMPORT(CInt(nudConfiguracion.Text))).ExecuteBookUpdate()
            MessageBox.Show(String.Format("Registros importados: {0}", imported), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("EC550010.Importar: " & ex.Message)
        End Try
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        Try
            Dim import As New CLS_HEADERDETAIL_IMPORT(CInt(nudConfiguracion.Text))
            ' Success shows no message; only a failure does.
            import.Delete()
        Catch ex As Exception
            MessageBox.Show("EC550010.Borrar: " & ex.Message)
        End Try
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

End Class
