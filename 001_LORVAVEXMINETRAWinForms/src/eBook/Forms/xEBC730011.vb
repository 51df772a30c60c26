' Lists the database connections that CLS_DatabaseConnection.FindBy returns for a new, empty
' CLS_DatabaseConnectionInfo, and opens xEBC740011 to add or edit one. OpenConnection shows that
' dialog modally and reloads the list after it closes, whatever the result, so changes saved there
' show at once.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Database connections: the list, and xEBC740011 to add or edit one.
''' </summary>
Public Class xEBC730011

    Private Sub xEBC730011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            ConnectionsGridControl.DataSource = (New CLS_DatabaseConnection).FindBy(New CLS_DatabaseConnectionInfo)
            ConnectionsGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC730011.LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub OpenConnection(ByVal Info As CLS_DatabaseConnectionInfo)
        ' Using disposes the dialog once ShowDialog returns, because a form shown modally is not
        ' disposed when it closes.
        Using frm As New xEBC740011 With {.ConnectionInfo = Info}
            frm.ShowDialog(Me)
        End Using
        LoadData()
    End Sub

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        ' Add passes a new, empty info to the same dialog that editing uses.
        OpenConnection(New CLS_DatabaseConnectionInfo)
    End Sub

    ''' <summary>
    ''' Also handles the grid's double click. A focused row that is not a
    ''' CLS_DatabaseConnectionInfo, or no row at all, does nothing.
    ''' </summary>
    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick, ConnectionsGridView.DoubleClick
        Dim info As CLS_DatabaseConnectionInfo = TryCast(ConnectionsGridView.GetFocusedRow(), CLS_DatabaseConnectionInfo)
        If info IsNot Nothing Then OpenConnection(info)
    End Sub

End Class
End Namespace
