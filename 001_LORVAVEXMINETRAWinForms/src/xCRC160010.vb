' Lists the additional books shown as pages of the customer file, reading them straight from
' CLS_CustomerAdditionalDAL. Add and Edit open xCRC170010 modally with the chosen object, and the
' grid is reloaded after every close. There is no in-place editor; all changes go through that
' dialog.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
''' <summary>
''' Additional books shown as pages of the customer file: the list, and xCRC170010 to add or edit
''' one.
''' </summary>
Public Class xCRC160010

    Private Sub xCRC160010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The first load alone fills the grid and sets the caption.
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            ListGridControl.DataSource = CLS_CustomerAdditionalDAL.FindBy(New CLS_CustomerAdditionalInfo)
            ListGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xCRC160010.LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub OpenAdditional(ByVal Info As CLS_CustomerAdditionalInfo)
        ' The dialog gets the grid's own row object for edits, or a fresh one for Add, and is
        ' disposed when the block ends.
        Using frm As New xCRC170010 With {.AdditionalBook = Info}
            frm.ShowDialog(Me)
        End Using
        ' Reloads whether the dialog saved or was cancelled.
        LoadData()
    End Sub

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        OpenAdditional(New CLS_CustomerAdditionalInfo)
    End Sub

    ''' <summary>
    ''' A double click on the grid does the same; without a focused CLS_CustomerAdditionalInfo row
    ''' nothing opens.
    ''' </summary>
    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick, ListGridView.DoubleClick
        Dim info As CLS_CustomerAdditionalInfo = TryCast(ListGridView.GetFocusedRow(), CLS_CustomerAdditionalInfo)
        If info IsNot Nothing Then OpenAdditional(info)
    End Sub

    Private Sub RefreshBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        LoadData()
    End Sub

End Class
