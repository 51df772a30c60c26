' Builds and shows a dashboard from the XML in DashboardInfo.XMLContent after rewriting it in
' memory. On Load, each SQL query parameter in the XML gets its value from Answers, matched by
' name without regard to case, and every SqlDataSource gets a CommandTimeout of 900. The edited
' XML reaches the viewer through a memory stream, and a copy is saved to disk. When the viewer
' later opens an MS SQL connection, it takes its server, database and credentials from the global
' configuration. DashboardInfo must be set before Load, and Answers is needed whenever the queries
' declare parameters.
Imports System.IO
Imports DevExpress.DashboardCommon
Imports DevExpress.DataAccess.ConnectionParameters
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Namespace eBOOK.Forms
Public Class xEBD460010

    Private m_Answers As Hashtable
    Private m_XMLString As String
    Private m_DashboardInfo As CLS_DashboardInfo

#Region "Propiedades"
    Public Property Answers As Hashtable
        Get
            Return m_Answers
        End Get
        Set(value As Hashtable)
            m_Answers = value
        End Set
    End Property
    Public Property XMLString As String
        Get
            Return m_XMLString
        End Get
        Set(value As String)
            m_XMLString = value
        End Set
    End Property
    Public Property DashboardInfo As CLS_DashboardInfo
        Get
            Return m_DashboardInfo
        End Get
        Set(value As CLS_DashboardInfo)
            m_DashboardInfo = value
        End Set
    End Property
#End Region

    Private Sub xEBD460010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bEnableEvents blocks re-entry while loading, and the Finally block always turns it back
        ' on.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            FormNameBarStaticItem.Caption = Me.Name
            Try
                If Answers Is Nothing Then Answers = New Hashtable
                ' Keys are upper-cased so that lookups ignore case. If two answers differ only by
                ' case, whichever the Hashtable enumerates first is kept.
                Dim MyCloneParams As New Hashtable
                For Each Entry As DictionaryEntry In Answers
                    If Not MyCloneParams.ContainsKey(Entry.Key.ToString.ToUpper) Then
                        MyCloneParams.Add(Entry.Key.ToString.ToUpper, Entry.Value)
                    End If
                Next
                ' The XML needs a Dashboard root element. Without one, the next lines throw, and
                ' the Catch below reports the error.
                Dim Document As XDocument = XDocument.Parse(DashboardInfo.XMLContent)
                Dim Dashboard As XElement = Document.Element("Dashboard")
                Dim XDataSources As XElement = Dashboard.Element("DataSources")
                If Not XDataSources Is Nothing Then
                    'DataSources
                    For Each SqlDatasource As XElement In XDataSources.Elements("SqlDataSource")
                        'Los parámetros de la consulta
                        For Each Query As XElement In SqlDatasource.Elements("Query")
                            For Each Parameter As XElement In Query.Elements("Parameter")
                                Dim sParameterName As String = Parameter.Attribute("Name").Value.ToUpper
                                ' Any query parameter without an answer stops the whole load, and
                                ' the message names that parameter.
                                If Not MyCloneParams.ContainsKey(sParameterName) Then
                                    Throw New Exception(String.Format("No se recibieron todos los parámetros esperados. [{0}]", sParameterName))
                                End If
                                Dim sParameterValue As String = MyCloneParams(sParameterName).ToString
                                If Parameter.Attribute("Type").Value = "System.Double" Then
                                    sParameterValue = Convert.ToBase64String(BitConverter.GetBytes(Convert.ToDouble(sParameterValue)))
                                End If
                                If Parameter.Attribute("Type").Value = "System.DateTime" Then
                                    ' DateTimes are stored as their tick count from Date.MinValue.
                                    ' For example, 0001-01-02 becomes "864000000000".
                                    sParameterValue = (Convert.ToDateTime(sParameterValue) - Date.MinValue).Ticks.ToString
                                End If
                                Parameter.Value = sParameterValue
                            Next
                        Next
                        ' Each SqlDataSource must have a ConnectionOptions element, or the next
                        ' lines throw.
                        Dim ConnectionOptions As XElement = SqlDatasource.Element("ConnectionOptions")
                        Dim CommandTimeout As New XAttribute("CommandTimeout", 900)
                        If ConnectionOptions.Attribute("CommandTimeout") Is Nothing Then
                            ConnectionOptions.Add(CommandTimeout)
                        Else
                            ConnectionOptions.Attribute("CommandTimeout").SetValue(900)
                        End If
                    Next
                End If
                ' Save leaves the stream position at the end, so Seek must rewind it before
                ' LoadDashboard can read anything.
                Using MyMemoryStream As New MemoryStream()
                    Document.Save(MyMemoryStream)
                    MyMemoryStream.Seek(0, SeekOrigin.Begin)
                    StandartDashboardViewer.LoadDashboard(MyMemoryStream)
                    ' The disk copy is written only after the viewer has loaded. Any failure here
                    ' is swallowed, so the dashboard still shows.
                    Try
                        Dim sPathBin As String = Funciones.mod_path_(Application.StartupPath)
                        Dim sPathTemp As String = IO.Path.Combine(sPathBin, "TempDashboard")
                        If IO.Directory.Exists(sPathTemp) = False Then Directory.CreateDirectory(sPathTemp)
                        ' The file is named after DashboardInfo.XMLName, so reloading the same
                        ' dashboard overwrites its earlier copy.
                        Document.Save(String.Format("{0}\{1}", sPathTemp, DashboardInfo.XMLName))
                    Catch xEx As Exception
                    End Try
                End Using

            Catch ex As Exception
                ' Parse, lookup and conversion errors all end up here, and the dashboard is not
                ' shown.
                MessageBox.Show(String.Format("xEBD460010_Load: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
    Private Sub StandartDashboardViewer_ConnectionError(sender As Object, e As DashboardConnectionErrorEventArgs) Handles StandartDashboardViewer.ConnectionError
        ' Marking the error handled means the viewer skips its default handling of connection
        ' failures.
        e.Handled = True
    End Sub
    Private Sub StandartDashboardViewer_ConfigureDataConnection(sender As Object, e As DashboardConfigureDataConnectionEventArgs) Handles StandartDashboardViewer.ConfigureDataConnection
        Dim MsSqlParameters = TryCast(e.ConnectionParameters, MsSqlConnectionParameters)
        ' Connections that are not MS SQL keep whatever settings the dashboard file stores.
        If MsSqlParameters Is Nothing Then Exit Sub
        ' The configured server always replaces the MS SQL connection the dashboard file stores.
        MsSqlParameters.ServerName = LORVAVEX.EVRERA.GLOBAL.CONFIG.Server
        MsSqlParameters.DatabaseName = LORVAVEX.EVRERA.GLOBAL.CONFIG.DbSystem
        MsSqlParameters.UserName = LORVAVEX.EVRERA.GLOBAL.CONFIG.Username
        MsSqlParameters.Password = LORVAVEX.EVRERA.GLOBAL.CONFIG.Password
        MsSqlParameters.AuthorizationType = MsSqlAuthorizationType.SqlServer
        ' An empty configured username switches to Windows authentication. The user name and
        ' password set above then go unused.
        If String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.Username) Then
            MsSqlParameters.AuthorizationType = MsSqlAuthorizationType.Windows
        End If
    End Sub
    ''' <summary>
    ''' The print and export buttons only open the viewer's own preview and export dialogs, using
    ''' the dashboard as loaded.
    ''' </summary>
    Private Sub PrintBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintBarButtonItem.ItemClick
        StandartDashboardViewer.ShowPrintPreview()
    End Sub
    Private Sub ExportExcelBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        StandartDashboardViewer.ShowExportDashboardDialog(DashboardExportFormat.Excel)
    End Sub
    Private Sub ExportPdfBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportPdfBarButtonItem.ItemClick
        StandartDashboardViewer.ShowExportDashboardDialog(DashboardExportFormat.Pdf)
    End Sub
    Private Sub ExportImageBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportImageBarButtonItem.ItemClick
        StandartDashboardViewer.ShowExportDashboardDialog(DashboardExportFormat.Image)
    End Sub
End Class
End Namespace
