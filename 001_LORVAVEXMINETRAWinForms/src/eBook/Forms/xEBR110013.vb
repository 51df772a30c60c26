Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Forms
''' <summary>
''' Shows a Crystal report whose document the caller has already loaded with the answers to its
''' questions (ReportDoc, set as the viewer's source).
''' </summary>
Public Class xEBR110013

    Public Property SessionId As Integer
    Public Property Reportinfo As CLS_ReportInfo
    Public Property ReportAnswers As ArrayList
    Public Property RPTFilePath As String
    Public Property ReportDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument

    Private Sub xEBR110013_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormNameBarStaticItem.Caption = Me.Name
    End Sub

    Private Sub PrintBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintBarButtonItem.ItemClick
        Try
            ReportViewer.PrintReport()
        Catch ex As Exception
            MessageBox.Show(String.Format("PrintBarButtonItem_ItemClick: {0}", ex.Message))
        End Try
    End Sub

    Private Sub xEBR110013_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If ReportDoc IsNot Nothing Then ReportDoc.Dispose()
    End Sub

End Class
End Namespace
