' Lists the books of another project. Load binds the saved database connections to a look-up once.
' The Load button then turns the selected connection into a connection string and binds the
' returned help table to the grid. Both steps show failures in a message box.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook
''' <summary>
''' Books of another project: the project is reached through one of the saved database
''' connections, and its books are listed.
''' </summary>
Public Class xEBP170010

    ''' <summary>
    ''' One instance serves both the look-up list and building the connection string of the chosen
    ''' entry.
    ''' </summary>
    Private ReadOnly m_Connections As New CLS_DatabaseConnection

    Private Sub xEBP170010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            Try
                ' An empty CLS_DatabaseConnectionInfo is passed as the search criteria.
                ConnectionLookUpEdit.Properties.DataSource = m_Connections.FindBy(New CLS_DatabaseConnectionInfo)
                ConnectionLookUpEdit.Properties.DisplayMember = "Database"
            Catch ex As Exception
                MessageBox.Show(String.Format("xEBP170010_Load: {0}", ex.Message))
            End Try
        End If
    End Sub

    Private Sub LoadBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LoadBarButtonItem.ItemClick
        Dim connection As CLS_DatabaseConnectionInfo = TryCast(ConnectionLookUpEdit.GetSelectedDataRow(), CLS_DatabaseConnectionInfo)
        ' Until a connection is chosen nothing is queried, and the grid keeps its previous rows.
        If connection Is Nothing Then Return
        Try
            BooksGridControl.DataSource = (New CLS_Book).GetSimpleHelpTable(m_Connections.GetConnectionString(connection))
            BooksGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBP170010.Load: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
