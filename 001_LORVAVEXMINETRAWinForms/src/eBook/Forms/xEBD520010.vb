' Lists the notes of one document in a signing cycle and adds new ones. Load and every add go
' through LoadNotes, which rebinds the grid and updates m_HasNotes. IdCiclo, BookId and
' IdDocumento must be set before the form loads. A new note is tagged with the signed-in user's
' initials.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Notes of a document in a signing cycle: the list and a new note by the current user.
''' m_HasNotes tells the caller whether the document has notes once the dialog closes.
''' </summary>
Public Class xEBD520010

    Public Property IdCiclo As Integer
    Public Property BookId As Integer
    Public Property IdDocumento As Integer
    ''' <summary>
    ''' The caller reads this public field after the dialog closes. If a reload throws, it keeps the
    ''' value from the last successful read.
    ''' </summary>
    Public m_HasNotes As Boolean

    Private Sub xEBD520010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadNotes()
    End Sub

    Private Sub LoadNotes()
        Try
            Dim notes As DataTable = (New CLS_iCicloFirmaDocNotasBAL).getNotasByIdDoc(IdCiclo, IdDocumento)
            NotesGridControl.DataSource = notes
            ' Columns are rebuilt from each returned table, so the grid follows whatever columns
            ' the query gives.
            NotesGridView.PopulateColumns()
            m_HasNotes = notes IsNot Nothing AndAlso notes.Rows.Count > 0
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD520010.LoadNotes: {0}", ex.Message))
        End Try
    End Sub

    Private Sub AddSimpleButton_Click(sender As Object, e As EventArgs) Handles AddSimpleButton.Click
        ' A blank or whitespace-only note is ignored without any message.
        If NoteMemoEdit.Text.Trim = "" Then Return
        Try
            Dim note As New CLS_iCicloFirmaDocNotasInfo With {
                .IdCiclo = IdCiclo, .BookIdDoc = BookId, .IdDocumento = IdDocumento,
                .ClaveUsuario = LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, .Nota = NoteMemoEdit.Text.Trim}
            Dim notesBal As New CLS_iCicloFirmaDocNotasBAL
            notesBal.Save(note)
            NoteMemoEdit.Text = ""
            ' The return of Save is not checked; reloading shows what is actually stored and sets
            ' m_HasNotes from it.
            LoadNotes()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD520010.Add: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
