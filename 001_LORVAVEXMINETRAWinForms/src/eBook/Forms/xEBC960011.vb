' Builds a block of diagnostic lines once when the form loads and shows it in InfoMemoEdit. The
' copy button sends whatever text the memo holds at the moment of the click to the clipboard; it
' does not rebuild the text.
Namespace eBook.Forms
''' <summary>
''' Support: the data the support line asks for (product, version, user, server and databases),
''' ready to be copied.
''' </summary>
Public Class xEBC960011

    Private Sub xEBC960011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lines As New List(Of String)
        lines.Add(String.Format("Producto: {0} {1}", LORVAVEX.EVRERA.[GLOBAL].SateliteProductName, LORVAVEX.EVRERA.[GLOBAL].SateliteProductVersion))
        ' The user line and the three configuration lines are added only when those globals are
        ' set. Before login, or without a loaded configuration, the text still builds, just with
        ' fewer lines.
        If LORVAVEX.EVRERA.[GLOBAL].gUsuario IsNot Nothing Then lines.Add(String.Format("Usuario: {0} ({1})", LORVAVEX.EVRERA.[GLOBAL].gUsuario.Nombre, LORVAVEX.EVRERA.[GLOBAL].gUsuario.Iniciales))
        If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing Then
            With LORVAVEX.EVRERA.[GLOBAL].CONFIG
                lines.Add(String.Format("Servidor: {0}", .Server))
                lines.Add(String.Format("Base de datos: {0}", .DbSystem))
                lines.Add(String.Format("Base Welravia: {0}", .DbWelravia))
            End With
        End If
        lines.Add(String.Format("Equipo: {0}", Environment.MachineName))
        lines.Add(String.Format("Sistema: {0}", Environment.OSVersion))
        ' Lines are joined with the platform newline, so a copied block pastes as separate lines.
        InfoMemoEdit.Text = String.Join(Environment.NewLine, lines)
    End Sub

    Private Sub CopySimpleButton_Click(sender As Object, e As EventArgs) Handles CopySimpleButton.Click
        Clipboard.SetText(InfoMemoEdit.Text)
    End Sub

End Class
End Namespace
