' Shows the companies stored in a chosen hotel's local system. Load binds the hotel list to a
' look-up that displays Name and keeps Id as its value. Refresh passes that Id to
' CLS_HotelCompanyBAL and binds the result to the grid.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
''' <summary>
''' Companies of a hotel's local system.
''' </summary>
Public Class xCRMP100010

    Private Sub xCRMP100010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The hotel list is bound only on the first load.
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            Try
                HotelLookUpEdit.Properties.DataSource = CLS_HotelDAL.FindBy(New CLS_HotelInfo)
                HotelLookUpEdit.Properties.DisplayMember = "Name"
                HotelLookUpEdit.Properties.ValueMember = "Id"
            Catch ex As Exception
                MessageBox.Show(String.Format("xCRMP100010_Load: {0}", ex.Message))
            End Try
        End If
    End Sub

    Private Sub RefreshBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        ' With no hotel chosen nothing is queried and the grid keeps its previous rows.
        If HotelLookUpEdit.EditValue Is Nothing Then Return
        Try
            ' EditValue holds the Id member of the chosen hotel, so this passes the hotel id.
            ListGridControl.DataSource = CLS_HotelCompanyBAL.GetLocalHotelCompanies(CInt(HotelLookUpEdit.EditValue))
            ListGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xCRMP100010: {0}", ex.Message))
        End Try
    End Sub

End Class
