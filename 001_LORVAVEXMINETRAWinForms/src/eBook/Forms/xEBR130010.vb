' Collects the answers to a report's questions, runs the report's stored procedure with them and
' shows the resulting table in the grid. When a report layout is set, it also binds that table to
' the layout. Loading runs on the first Load and on each refresh, and failures end in a message
' box.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Forms
''' <summary>
''' Runs a published DevExpress report: asks its questions, runs its procedure and shows the
''' rows the report presents.
''' </summary>
Public Class xEBR130010

    Public Property XtraReport As DevExpress.XtraReports.UI.XtraReport
    Public Property ReportInfo As CLS_ReportInfo
    Public Property ReportQuestions As List(Of CLS_ReportQuestionInfo)
    Public Property ReportAnswers As ArrayList

    Private Sub xEBR130010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the first Load with bStart set loads the report; clearing the flag first keeps a
        ' later Load from running the procedure again.
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            If ReportInfo IsNot Nothing Then Me.Text = ReportInfo.Name
            LoadReportData()
        End If
    End Sub

    Private Sub LoadReportData()
        If ReportInfo Is Nothing Then Return
        Try
            Dim answered As Boolean = True
            ' A null ReportAnswers is replaced by an empty list; answered starts True, and a False
            ' value after the call stops the load before the procedure runs.
            Dim answers As Hashtable = CLS_Report.LoadReportAnswers(Me, ReportQuestions, If(ReportAnswers, New ArrayList()), answered)
            If Not answered Then Return
            Dim reportTable As DataTable = (New CLS_ReportBAL).GetReportTableFromStoredProcedure(ReportInfo, answers)
            If XtraReport IsNot Nothing Then
                ' Naming the table after the procedure lets DataMember select it inside the
                ' dataset.
                reportTable.TableName = ReportInfo.StoredProcedure
                Dim reportDataset As New DataSet("ReportDataset")
                reportDataset.Tables.Add(reportTable)
                XtraReport.DataMember = reportTable.TableName
                XtraReport.DataSource = reportDataset
            End If
            ReportGridControl.DataSource = reportTable
            ReportGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBR130010.LoadReportData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub RefreshBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        LoadReportData()
    End Sub

End Class
End Namespace
