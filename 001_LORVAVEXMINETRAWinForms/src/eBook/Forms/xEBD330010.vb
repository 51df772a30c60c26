' Fills a grid with the signing-history records on the first load, while bStart is set, and again
' on each Refresh click. A new business-layer object is created for each load.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Signatures given to documents: the signing history.
''' </summary>
Public Class xEBD330010

    Private Sub xEBD330010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            ' The data source is replaced each time, and PopulateColumns rebuilds the columns from
            ' the new source.
            SignaturesGridControl.DataSource = (New CLS_HistorialDeFirmasBAL).GetEntityObject()
            SignaturesGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD330010.LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub RefreshBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        LoadData()
    End Sub

End Class
End Namespace
