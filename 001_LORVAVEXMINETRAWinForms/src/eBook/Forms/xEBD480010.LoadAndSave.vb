' Lets a user open a dashboard XML in a DevExpress designer and save it back to a file. When the
' form comes from a dashboard with XML content, Load fills each SQL query parameter in that XML
' with answers collected for the known report variables, then loads the edited XML into the
' designer. While editing, ConfigureDataConnection points MS SQL connections at the configured
' server and adds each report's variables to AllQuestions without duplicates. The save button
' writes the designer's dashboard to a chosen file, stores its text and file name in the
' properties and closes the form. The Load and save handlers use bEnableEvents to block re-entry
' and restore it in Finally.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports DevExpress.DashboardCommon
Imports System.Xml
Imports DevExpress.DataAccess.Sql
Imports DevExpress.DataAccess.ConnectionParameters
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports DevExpress.XtraEditors
Imports System.IO

Namespace eBOOK.Forms
Partial Public Class xEBD480010

#Region "Variables / Propiedades"
    ''' <summary>
    ''' Controls whether the save-and-apply button is shown and whether DashboardXMLContent is
    ''' loaded into the designer.
    ''' </summary>
    Public Property FromDashboard As Boolean
    Public Property DashboardXMLName As String
    ''' <summary>
    ''' Read by Load as the dashboard to edit, and overwritten on save with the text of the file
    ''' just written.
    ''' </summary>
    Public Property DashboardXMLContent As String
#End Region

#Region "xEBD480010_Load"
    Private Sub xEBD480010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bEnableEvents is cleared during the work and set back in Finally, so an exception cannot
        ' leave events disabled.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                FormNameBarStaticItem.Caption = Name

                ' AllQuestions is made non-null here so the Count check below and the Exists call
                ' in ConfigureDataConnection do not fail on Nothing.
                If AllQuestions Is Nothing Then
                    AllQuestions = New List(Of CLS_ReportQuestionInfo)
                End If

                If FromDashboard Then
                    SaveAndApplyBarButtonItem1.Visibility = BarItemVisibility.Always

                    If Not String.IsNullOrEmpty(DashboardXMLContent) Then
                        ' IsEditing makes ConfigureDataConnection override connection settings and
                        ' collect report variables.
                        IsEditing = True

                        Dim xmlInfo = XDocument.Parse(DashboardXMLContent)

                        ' With no questions, the XML is loaded unchanged in the Else branch.
                        If AllQuestions IsNot Nothing And AllQuestions.Count > 0 Then
                            'load user vars
                            Dim answers = CLS_Report.LoadReportAnswers(ParentForm, AllQuestions, New ArrayList, True)

                            ' If no answers come back, the form closes without loading a
                            ' dashboard.
                            If answers IsNot Nothing Then
                                'modifies xml to load parameters values in report editing
                                Dim dashboardsection = xmlInfo.Element("Dashboard")
                                Dim startSQLDataSourceNode = dashboardsection.Element("DataSources") 'es como lista de DS
                                For Each elem In startSQLDataSourceNode.Elements("SqlDataSource")
                                    For Each queryElem In elem.Elements("Query")
                                        For Each parameterElem In queryElem.Elements("Parameter")
                                            ' Parameter names are upper-cased before the lookup,
                                            ' so the answers dictionary must use upper-case keys.
                                            ' A missing key throws, and the Catch shows the
                                            ' message and closes the form.
                                            Dim ParamX As String = parameterElem.Attribute("Name").Value.ToUpper
                                            If Not answers.ContainsKey(ParamX) Then
                                                Throw New Exception($"No se recibieron todos los parámetros esperados. [{ParamX}]")
                                            End If
                                            Dim NewValue As String = answers(ParamX).ToString
                                            If parameterElem.Attribute("Type").Value = "System.Double" Then
                                                ' A double is written as the Base64 of its raw
                                                ' bytes, so 1.0 becomes the Base64 text of its eight
                                                ' bytes rather than "1".
                                                NewValue = Convert.ToBase64String(BitConverter.GetBytes(Convert.ToDouble(NewValue)))
                                            End If
                                            If parameterElem.Attribute("Type").Value = "System.DateTime" Then
                                                ' Subtracting DateTime.MinValue gives the ticks
                                                ' since year 1. For example, 2 January 0001 at
                                                ' midnight gives 864000000000.
                                                NewValue = (Convert.ToDateTime(NewValue) - DateTime.MinValue).Ticks.ToString
                                            End If
                                            parameterElem.Value = NewValue
                                        Next
                                    Next
                                Next
                                Using ms = New MemoryStream()
                                    xmlInfo.Save(ms)
                                    ' The stream must be rewound after Save, or LoadDashboard
                                    ' would start reading at the end.
                                    ms.Seek(0, SeekOrigin.Begin)
                                    DashboardDesigner1.LoadDashboard(ms)
                                End Using
                            Else
                                Me.Close()
                            End If
                        Else
                            Using ms = New MemoryStream()
                                xmlInfo.Save(ms)
                                ms.Seek(0, SeekOrigin.Begin)
                                DashboardDesigner1.LoadDashboard(ms)
                            End Using
                        End If
                    End If
                Else
                    SaveAndApplyBarButtonItem1.Visibility = BarItemVisibility.Never
                End If

            Catch ex As Exception
                MessageBox.Show($"xEBD480010_Load: {ex.Message}")
                ' Any failure while loading closes the form, so a partly loaded dashboard is never
                ' left open for editing.
                Me.Close()
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region

#Region "SaveAndApplyBarButtonItem1_ItemClick"
    Private Sub SaveAndApplyBarButtonItem1_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SaveAndApplyBarButtonItem1.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Dim saveReportDialog = New SaveFileDialog With {
                    .Filter = "Archivos xml | *.xml"
                }
                saveReportDialog.ShowDialog()

                ' The file is written only when a file name was chosen.
                If String.IsNullOrEmpty(saveReportDialog.FileName) = False Then
                    Dim reportPath = saveReportDialog.FileName

                    DashboardDesigner1.Dashboard.SaveToXml(reportPath)
                    DashboardXMLContent = CLS_FileAccess.ReadTextFile(reportPath)
                    ' Keeps only the text after the last backslash, so C:\r\a.xml gives a.xml.
                    ' With no backslash, LastIndexOf returns -1 and the whole path is kept.
                    DashboardXMLName = reportPath.Substring(reportPath.LastIndexOf("\") + 1, reportPath.Length - reportPath.LastIndexOf("\") - 1)

                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show($"SaveAndApplyBarButtonItem1_ItemClick: {ex.Message}")
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region

    Private Sub DashboardDesigner1_ConfigureDataConnection(sender As Object, e As DashboardConfigureDataConnectionEventArgs) Handles DashboardDesigner1.ConfigureDataConnection
        ' Connection details and variable collection are applied only for dashboards opened from
        ' XML in Load.
        If IsEditing Then
            Dim msSqlParams = TryCast(e.ConnectionParameters, MsSqlConnectionParameters)
            If msSqlParams IsNot Nothing Then
            With msSqlParams
                .ServerName = LORVAVEX.EVRERA.GLOBAL.CONFIG.Server
                .DatabaseName = LORVAVEX.EVRERA.GLOBAL.CONFIG.DbSystem
                .UserName = LORVAVEX.EVRERA.GLOBAL.CONFIG.Username
                .Password = LORVAVEX.EVRERA.GLOBAL.CONFIG.Password
                .AuthorizationType = MsSqlAuthorizationType.SqlServer
                ' An empty configured user name switches to Windows authentication, overriding the
                ' SQL Server setting above.
                If String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.Username) = True Then
                    .AuthorizationType = MsSqlAuthorizationType.Windows
                End If
            End With
            End If

            Dim reportInfo = New CLS_ReportInfo
            Dim reportBal = New CLS_ReportBAL

            ' The data source name is used as the key for looking up the report.
            reportInfo = reportBal.GetReport(e.DataSourceName)

            If reportInfo IsNot Nothing Then
                Dim reportVarList = reportBal.GetReportVariables(reportInfo.Id)

                For Each item In reportVarList
                    ' Variables are compared with Equals, so a variable already in AllQuestions
                    ' from another data source is not added twice.
                    If AllQuestions.Exists(Function(q) q.Variable.Equals(item.Variable)) = False Then
                        AllQuestions.Add(item)
                    End If
                Next
            End If
        End If
    End Sub

End Class
End Namespace
