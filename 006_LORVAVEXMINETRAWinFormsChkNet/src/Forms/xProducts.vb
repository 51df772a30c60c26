Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace Forms
''' <summary>
''' More information on the products of the current project (internal book iProductoSatellite):
''' name, version, description, expiry and the product's page, which a double click opens.
''' WelraviaMainForm is the window that opened it; the caller refreshes that window's menu after.
''' </summary>
Public Class xProducts

    Public Property WelraviaMainForm As Object

    Private Sub xProducts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ProductoSatelliteBAL As New CLS_ProductoSatelliteBAL With {.ConnectionString = PROCNASA.[GLOBAL].CONFIG.SystemConnectionString}
            ProductsGridControl.DataSource = ProductoSatelliteBAL.GetProductos()
        Catch ex As Exception
            MessageBox.Show(String.Format("xProducts_Load: {0}", ex.Message))
        End Try
    End Sub

    Private Sub ProductsGridView_DoubleClick(sender As Object, e As EventArgs) Handles ProductsGridView.DoubleClick
        Dim Product = TryCast(ProductsGridView.GetFocusedRow(), CLS_ProductoSatelliteInfo)
        If Product Is Nothing OrElse String.IsNullOrEmpty(Product.URL) Then Exit Sub
        Try
            Process.Start(Product.URL)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
End Namespace
