Namespace eBook
''' <summary>
''' Keys of the capture screens (CTRL_BookCapture.HotKey) and the link to the screen's documentation.
''' </summary>
Public Class EA100020

    Public Property UrlDocumentation As String = ""

    Private Shared ReadOnly m_Keys As String(,) = {
        {"Ctrl+N", "Nuevo documento"}, {"Ctrl+G", "Guardar documento"}, {"Ctrl+B", "Búsqueda avanzada"},
        {"Ctrl+I", "Importar documento"}, {"Ctrl+R", "Reportes"}, {"Ctrl+A", "Ayuda de teclas"},
        {"Ctrl+S / Alt+Z", "Salir"}, {"Alt+A", "Agenda"}, {"Alt+S", "Calculadora"}, {"Alt+D", "Contactos"},
        {"Alt+C", "Calendario"}, {"Alt+P", "Soporte"}, {"Alt+L", "Cambio de contraseña"},
        {"F4", "Ayuda del campo"}, {"F12", "Función especial del campo"}}

    Private Sub EA100020_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        KeysListView.Columns.Add("Tecla", 120)
        KeysListView.Columns.Add("Acción", 250)
        For i As Integer = 0 To m_Keys.GetUpperBound(0)
            KeysListView.Items.Add(New ListViewItem(New String() {m_Keys(i, 0), m_Keys(i, 1)}))
        Next
        UrlDocumentationHyperLinkEdit.Text = UrlDocumentation
        UrlDocumentationHyperLinkEdit.Visible = Not String.IsNullOrEmpty(UrlDocumentation)
    End Sub

End Class
End Namespace
