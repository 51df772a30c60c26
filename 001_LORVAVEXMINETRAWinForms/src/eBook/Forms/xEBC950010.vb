' Shows the documents of the book that a contact directory configuration names, read straight from
' that book's header table. LoadContacts runs on the first Load and again on each refresh. With no
' configuration, or a BookId of 0 or below, it only sets a program message. Rows with num_doc of 0
' or below are left out, and no order is asked for.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Contact directory: the documents of the book the directory configuration points to.
''' </summary>
Public Class xEBC950010

    Public Property ContactDirectoryInfo As CLS_ContactDirectoryConfigInfo

    Private Sub xEBC950010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadContacts()
        End If
    End Sub

    Private Sub LoadContacts()
        Try
            If ContactDirectoryInfo Is Nothing OrElse ContactDirectoryInfo.BookId <= 0 Then
                SetProgramMessage("No hay un directorio de contactos configurado.")
                Return
            End If
            ' The caption takes the directory name before the book is read, so it is set even if
            ' the read fails.
            Me.Text = ContactDirectoryInfo.Name
            Dim book As CLS_BookInfo = (New CLS_Book).GetBook(ContactDirectoryInfo.BookId)
            ' A failed lookup or query ends in the message box, and the grid keeps its previous
            ' rows.
            ContactsGridControl.DataSource = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("select * from [{0}] where num_doc > 0", book.HeaderTableName), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            ' The columns follow whatever columns the header table has.
            ContactsGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC950010.LoadContacts: {0}", ex.Message))
        End Try
    End Sub

    Private Sub RefreshBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        LoadContacts()
    End Sub

End Class
End Namespace
