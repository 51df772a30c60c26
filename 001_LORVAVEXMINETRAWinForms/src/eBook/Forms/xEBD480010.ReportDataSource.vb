' Adds a SQL Server stored-procedure data source to the dashboard designer, built from a report
' the user picks. The button handler loads the chosen report, gathers answers to its question
' list, and passes them to the query as typed parameters. It then fills the source and attaches it
' to the dashboard, keeping the questions in AllQuestions with no repeated filter name. On the
' first activation, unless the form is editing, the handler is triggered automatically so the
' picker opens straight away.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Classes
Imports DevExpress.XtraEditors
Imports DevExpress.DataAccess.Sql
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DashboardCommon
Imports LORVAVEX.EVRERA.GLOBAL


Namespace eBOOK.Forms
  Partial Public Class xEBD480010

#Region "Variables"

#End Region

#Region "Properties"

    ''' <summary>
    ''' Must be assigned before the button handler runs, since questions are appended to it there;
    ''' questions whose FilterName is already present are not added again.
    ''' </summary>
    Public Property AllQuestions As List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)

#End Region

#Region "Button Events"

    Private Sub MinetraReportBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MinetraReportBarButtonItem.ItemClick
      ' bEnableEvents blocks re-entry while the handler runs; the Finally block always restores
      ' it, along with the cursor.
      If bEnableEvents Then
        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
          Dim oButtonEdit As New ButtonEdit
          CLS_BasicHelps.ReportHelp(oButtonEdit)
          Dim oReportInfo As New CLS_ReportInfo
          Dim oReportBAL As New CLS_ReportBAL
          ' The report id is read from the editor's Tag after the help call returns; if no report
          ' comes back, nothing is added.
          oReportInfo = oReportBAL.GetReport(CInt(oButtonEdit.Tag))
          If oReportInfo IsNot Nothing Then
            Dim conParams As New MsSqlConnectionParameters
            conParams.ServerName = CONFIG.Server
            conParams.DatabaseName = CONFIG.DbSystem
            conParams.UserName = CONFIG.Username
            conParams.Password = CONFIG.Password
            conParams.AuthorizationType = MsSqlAuthorizationType.SqlServer
            ' An empty username switches the connection to Windows authentication instead of SQL
            ' Server login.
            If String.IsNullOrEmpty(CONFIG.Username) Then
              conParams.AuthorizationType = MsSqlAuthorizationType.Windows
            End If
            Dim sqlDataSource = New DashboardSqlDataSource(oReportInfo.Name, conParams)
            Dim query = New StoredProcQuery()
            query.Name = oReportInfo.StoredProcedure
            query.StoredProcName = oReportInfo.StoredProcedure
            ' The procedure name is rebuilt from character 8 onward in upper case, so
            ' "usp_RPT_Ventas" becomes "usp_RPT_VENTAS".
            If oReportInfo.StoredProcedure.Contains("usp_RPT_") Then
              query.StoredProcName = $"usp_RPT_{oReportInfo.StoredProcedure.Substring(8).ToUpper}"
            End If
            Dim oListOfQuestions As List(Of CLS_ReportQuestionInfo) = oReportBAL.GetReportVariables(oReportInfo.Id)
            Dim bSuccess As Boolean = True
            ' Parameters are added only if bSuccess is still True after answers are loaded;
            ' otherwise the query runs with no parameters.
            Dim oReportAnswerInfo As Hashtable = CLS_Report.LoadReportAnswers(Nothing, oListOfQuestions, New ArrayList, bSuccess)
            If bSuccess Then
              For Each oQuestionInfo As CLS_ReportQuestionInfo In oListOfQuestions
                Dim oType As Type
                ' Unrecognised field types fall back to String, the same as TEXTO and CLAVE.
                Select Case oQuestionInfo.FieldType
                  Case "TEXTO", "CLAVE"
                    oType = Type.GetType("System.String")
                  Case "NUMERO"
                    oType = Type.GetType("System.Double")
                  Case "FECHA"
                    oType = Type.GetType("System.DateTime")
                  Case "SINO"
                    oType = Type.GetType("System.Boolean")
                  Case Else
                    oType = Type.GetType("System.String")
                End Select
                query.Parameters.Add(New QueryParameter() With {
                                     .Name = oQuestionInfo.FilterName,
                                     .Value = oReportAnswerInfo(oQuestionInfo.FilterName),
                                     .Type = oType
                                     })
                If Not AllQuestions.Exists(Function(x) x.FilterName = oQuestionInfo.FilterName) Then
                  AllQuestions.Add(oQuestionInfo)
                End If
              Next
            End If
            sqlDataSource.Queries.Add(query)
            sqlDataSource.Fill()
            ' Called after Fill, so the fill has already used the credentials.
            sqlDataSource.Connection.BlackoutCredentials()
            DashboardDesigner1.Dashboard.DataSources.Add(sqlDataSource)
          End If
        Catch ex As Exception
          Dim sMsg As String = $"MinetraReportBarButtonItem_ItemClick: {ex.Message}"
          MessageBox.Show(sMsg)
        Finally
          SetProgramMessage(String.Empty)
          bEnableEvents = True
          Cursor = Cursors.Default
        End Try
      End If
    End Sub

#End Region

#Region "Form Events"

    Private Sub xEBD480010_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
      ' WasActivate limits this to the first activation; later activations do nothing.
      If Not WasActivate Then
        SetProgramMessage("Seleccione el reporte para el origen de datos")
        Try
          WasActivate = True
          If Not IsEditing Then
            MinetraReportBarButtonItem.PerformClick()
          End If
        Catch ex As Exception
          Dim sMsg As String = $"xEBD480010_Activated: {ex.Message}"
          MessageBox.Show(sMsg)
        Finally
          SetProgramMessage(String.Empty)
        End Try
      End If
    End Sub

#End Region

  End Class

End Namespace
