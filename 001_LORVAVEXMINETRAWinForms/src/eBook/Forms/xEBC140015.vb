' Loads the header table of one book into a grid and lets the user refresh it or search it. Load
' runs its setup only while bStart is set. It applies allowEditColumns to both column moving and
' resizing, then calls LoadDocuments, and opens the find panel only after that, so the panel opens
' over rows that are already loaded. LoadDocuments looks up the header table name for Book through
' CLS_Book, and the refresh button calls it again.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Forms
''' <summary>
''' Shows the documents of a book in a grid. allowEditColumns lets the user arrange the columns;
''' Busqueda opens with the find panel. Template, AdminMode and SessionId come from the caller.
''' </summary>
Public Class xEBC140015

    Public Property Book As Integer
    Public Property Template As Integer
    Public Property allowEditColumns As Boolean
    Public Property Busqueda As Boolean
    Public Property AdminMode As Boolean
    Public Property SessionId As Integer

    Private Sub xEBC140015_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart is cleared before the work, so a later Load event skips the setup.
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            BookGridView.OptionsCustomization.AllowColumnMoving = allowEditColumns
            BookGridView.OptionsCustomization.AllowColumnResizing = allowEditColumns
            LoadDocuments()
            If Busqueda Then BookGridView.ShowFindPanel()
        End If
    End Sub

    Private Sub LoadDocuments()
        Try
            Dim bookInfo As CLS_BookInfo = (New CLS_Book).GetBook(Book)
            ' A book that is not found, or has an Id of 0 or below, leaves the grid and the
            ' caption as they were, with no message.
            If bookInfo Is Nothing OrElse bookInfo.Id <= 0 Then Return
            Me.Text = bookInfo.Name
            ' Rows with num_doc of 0 or below are left out, and the rest come in num_doc order.
            BookGridControl.DataSource = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("select * from [{0}] where num_doc > 0 order by num_doc", bookInfo.HeaderTableName), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            ' The columns are rebuilt from whatever the new table holds.
            BookGridView.PopulateColumns()
        Catch ex As Exception
            ' On failure the grid keeps its previous rows, and the message names the method.
            MessageBox.Show(String.Format("xEBC140015.LoadDocuments: {0}", ex.Message))
        End Try
    End Sub

    Private Sub RefreshBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        LoadDocuments()
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        BookGridView.ShowFindPanel()
    End Sub

End Class
End Namespace
