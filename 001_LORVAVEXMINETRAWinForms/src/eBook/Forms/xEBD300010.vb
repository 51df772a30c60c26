' Lists, adds and removes the user rows of one signer group, all kept in a book found by a fixed
' name. Loading queries that book's header table directly for the rows of GrupoId. Adding inserts
' a row through the book functions with the group id and the trimmed initials. Removing loads the
' book and deletes the document whose number is in the focused row. Each change reloads the list
' so the grid matches the table.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.Forms
''' <summary>
''' Users of a signer group (book iUsuariosFirmantes): the list, adding a user by initials and
''' removing the one selected.
''' </summary>
Public Class xEBD300010

    ''' <summary>
    ''' The same name resolves the table for reading and the book for insert and delete.
    ''' </summary>
    Private Const UsersBookName As String = "iUsuariosFirmantes"
    Public Property GrupoId As Integer

    Private Sub xEBD300010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadUsers()
    End Sub

    Private Sub LoadUsers()
        Try
            ' The table name comes from the book and is placed in brackets in the SQL text, while
            ' the group id goes in as a parameter.
            Dim table As String = Functions.GetHeaderTableName(UsersBookName)
            Dim parameters As New Hashtable From {{"@IdGrupo", GrupoId}}
            ' Rows with NUM_DOC of 0 or less are left out of the list.
            UsersGridControl.DataSource = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("select * from [{0}] where IdGrupo = @IdGrupo and NUM_DOC > 0", table), parameters, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString, 30)
            UsersGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD300010.LoadUsers: {0}", ex.Message))
        End Try
    End Sub

    Private Sub AddSimpleButton_Click(sender As Object, e As EventArgs) Handles AddSimpleButton.Click
        ' Blank initials add nothing.
        If InicialesTextEdit.Text.Trim = "" Then Return
        Try
            ' IdGrupo is passed as text tagged as a number; Iniciales is passed as text.
            Dim values As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues) From {
                New CoreFoundation.Common.DataLayer.CLS_FieldValues("IdGrupo", GrupoId.ToString, ModEnums.FieldType.Numero),
                New CoreFoundation.Common.DataLayer.CLS_FieldValues("Iniciales", InicialesTextEdit.Text.Trim, ModEnums.FieldType.Texto)}
            Functions.InsertinBook(UsersBookName, values)
            ' The editor is cleared only after a successful insert, so a failed insert leaves the
            ' initials in place for another try.
            InicialesTextEdit.Text = ""
            LoadUsers()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD300010.Add: {0}", ex.Message))
        End Try
    End Sub

    Private Sub DeleteSimpleButton_Click(sender As Object, e As EventArgs) Handles DeleteSimpleButton.Click
        ' NUM_DOC identifies the document to delete. With no focused row or a null value, nothing
        ' is deleted.
        Dim value As Object = UsersGridView.GetFocusedRowCellValue("NUM_DOC")
        If value Is Nothing OrElse IsDBNull(value) Then Return
        Try
            ' The document object is built from the book found by name, pointed at the number,
            ' then deleted.
            Dim book As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document((New CoreFoundation.eBook.BusinessLayer.CLS_Book).GetBook(UsersBookName))
            book.SetNumDocto(CInt(value))
            book.Delete()
            LoadUsers()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD300010.Delete: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
