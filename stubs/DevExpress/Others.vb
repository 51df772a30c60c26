' Stand-in for DevExpress (pivot grid, dashboards, data access, reports, rich edit, vertical grid,
' toolbox, printing), see README. Plain stand-ins: they keep what the code sets and let their forms open;
' the pivot grid shows its data source as a table, the vertical grid its rows, the toolbox its items.
' Dashboards and reports are not rendered: loading one keeps its file name and its XML, which SaveToXml writes back.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraPivotGrid

    ''' <summary>
    ''' Imitates DevExpress pivot grid, dashboard, data access, report, rich edit, vertical grid,
    ''' toolbox and printing types. The pivot grid binds its data source straight to an inner
    ''' DataGridView. Each VGridRows collection finds its control through its parent rows and
    ''' redraws the whole grid on every insert or clear. The toolbox lists only the visible items of
    ''' the selected group, and a BeginUpdate/EndUpdate counter holds back the redraw until the last
    ''' EndUpdate. Loading a dashboard raises ConfigureDataConnection once for each SqlDataSource
    ''' element found in its XML.
    ''' </summary>
    Public Enum PivotArea
        RowArea = 0
        ColumnArea = 1
        FilterArea = 2
        DataArea = 3
    End Enum

    Public Enum PivotGridBestFitMode
        [Default] = 0
        None = 1
        FieldValue = 2
        FieldHeader = 3
        Cell = 4
    End Enum

    Public Class PivotGridFieldOptions
        Public Property AllowFilter As DefaultBoolean
        Public Property AllowSort As DefaultBoolean
        Public Property AllowDrag As DefaultBoolean
        Public Property ShowGrandTotal As Boolean = True
        Public Property ShowTotals As Boolean = True
    End Class

    Public Class PivotGridFieldBase
        Inherits Component

        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Area As PivotArea
        Public Property AreaIndex As Integer
        Public Property Width As Integer = 100
        Public Property Visible As Boolean = True
        Public ReadOnly Property CellFormat As New FormatInfo
        Public ReadOnly Property ValueFormat As New FormatInfo
        Public ReadOnly Property Options As New PivotGridFieldOptions
    End Class

    Public Class PivotGridField
        Inherits PivotGridFieldBase

        Public Sub New()
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal area As PivotArea)
            Me.FieldName = fieldName
            Me.Area = area
        End Sub

        Public Sub BestFit()
        End Sub
    End Class

    Public Class PivotGridFieldCollection
        Inherits ObjectModel.Collection(Of PivotGridField)

        Public Overloads Function Add(ByVal fieldName As String, ByVal area As PivotArea) As PivotGridField
            Dim f As New PivotGridField(fieldName, area)
            Add(f)
            Return f
        End Function

        Public Sub AddRange(ByVal fields As PivotGridField())
            For Each f In fields
                Add(f)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As PivotGridField
            Get
                Return Me.FirstOrDefault(Function(f) f.FieldName = fieldName OrElse f.Name = fieldName)
            End Get
        End Property

        Public Function GetFieldByName(ByVal name As String) As PivotGridField
            Return Me.FirstOrDefault(Function(f) f.Name = name)
        End Function
    End Class

    Public Class PivotGridOptionsBehavior
        Public Property BestFitMode As PivotGridBestFitMode
    End Class

    Public Class PivotGridOptionsCustomization
        Public Property AllowFilter As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowDrag As Boolean = True
    End Class

    Public Class PivotHeadersAreaInfo
        Public Property Field As PivotGridField
    End Class

    Public Class PivotGridHitInfo
        Public ReadOnly Property HeadersAreaInfo As New PivotHeadersAreaInfo
        Public Property HitTest As Integer
    End Class

    ' The pivot table is not worked out here: the data source shows as a plain table.
    Public Class PivotGridControl
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly m_Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
        Private m_DataSource As Object

        Public ReadOnly Property Fields As New PivotGridFieldCollection
        Public ReadOnly Property OptionsBehavior As New PivotGridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New PivotGridOptionsCustomization
        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager
        Public Property DataMember As String = ""

        Public Sub New()
            Controls.Add(m_Grid)
        End Sub

        Public Property DataSource As Object
            Get
                Return m_DataSource
            End Get
            Set(value As Object)
                m_DataSource = value
                m_Grid.DataSource = value
            End Set
        End Property

        Public Sub RefreshData()
            m_Grid.Refresh()
        End Sub

        Public Sub BestFitColumnArea()
            m_Grid.AutoResizeColumns()
        End Sub

        Public Sub BestFit()
            m_Grid.AutoResizeColumns()
        End Sub

        ''' <summary>
        ''' ExpandAll and CollapseAll do nothing in this stub, whereas DevExpress expands or
        ''' collapses the field values of the pivot grid.
        ''' </summary>
        Public Sub ExpandAll()
        End Sub

        Public Sub CollapseAll()
        End Sub

        ''' <summary>
        ''' The point is ignored, so the hit info always comes back empty (no field, HitTest 0).
        ''' DevExpress instead reports the pivot element under the point.
        ''' </summary>
        Public Function CalcHitInfo(ByVal pt As Point) As PivotGridHitInfo
            Return New PivotGridHitInfo
        End Function

        Public Sub SaveLayoutToXml(ByVal xmlFile As String)
            ' Only each field's name, area, index and visibility are written, as plain attributes.
            ' DevExpress writes its own fuller layout XML, so the two layout formats differ.
            Dim doc As New XElement("PivotLayout", Fields.Select(Function(f) New XElement("Field", New XAttribute("FieldName", f.FieldName), New XAttribute("Area", CInt(f.Area)), New XAttribute("AreaIndex", f.AreaIndex), New XAttribute("Visible", f.Visible))))
            doc.Save(xmlFile)
        End Sub

        Public Sub RestoreLayoutFromXml(ByVal xmlFile As String)
            If Not IO.File.Exists(xmlFile) Then Return
            For Each e In XElement.Load(xmlFile).Elements("Field")
                Dim f = Fields(CStr(e.Attribute("FieldName")))
                If f Is Nothing Then Continue For
                f.Area = CType(CInt(e.Attribute("Area")), PivotArea)
                f.AreaIndex = CInt(e.Attribute("AreaIndex"))
                f.Visible = CBool(e.Attribute("Visible"))
            Next
        End Sub

        ''' <summary>
        ''' These exports write UTF-8 tab-separated text of the rows shown, not an Excel workbook as
        ''' DevExpress does, and the overloads that take options ignore them.
        ''' </summary>
        Public Sub ExportToXls(ByVal filePath As String)
            WriteTable(filePath)
        End Sub

        Public Sub ExportToXlsx(ByVal filePath As String)
            WriteTable(filePath)
        End Sub

        Public Sub ExportToXls(ByVal filePath As String, ByVal options As Object)
            WriteTable(filePath)
        End Sub

        Public Sub ExportToXlsx(ByVal filePath As String, ByVal options As Object)
            WriteTable(filePath)
        End Sub

        Public Sub SaveLayoutToXml(ByVal xmlFile As String, ByVal options As OptionsLayoutBase)
            SaveLayoutToXml(xmlFile)
        End Sub

        Public Sub RestoreLayoutFromXml(ByVal xmlFile As String, ByVal options As OptionsLayoutBase)
            RestoreLayoutFromXml(xmlFile)
        End Sub

        ' The rows shown, as tab-separated text.
        Private Sub WriteTable(ByVal filePath As String)
            Using w As New IO.StreamWriter(filePath, False, System.Text.Encoding.UTF8)
                w.WriteLine(String.Join(vbTab, m_Grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText)))
                For Each r As DataGridViewRow In m_Grid.Rows
                    w.WriteLine(String.Join(vbTab, r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.FormattedValue))))
                Next
            End Using
        End Sub

        ''' <summary>
        ''' No preview window opens in this stub, unlike DevExpress.
        ''' </summary>
        Public Sub ShowPrintPreview()
        End Sub

        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.DataAccess.ConnectionParameters

    Public Enum MsSqlAuthorizationType
        Windows = 0
        SqlServer = 1
    End Enum

    Public MustInherit Class DataConnectionParametersBase
    End Class

    Public Class MsSqlConnectionParameters
        Inherits DataConnectionParametersBase

        Public Sub New()
        End Sub

        Public Sub New(ByVal serverName As String, ByVal databaseName As String, ByVal userName As String, ByVal password As String, ByVal authorizationType As MsSqlAuthorizationType)
            Me.ServerName = serverName
            Me.DatabaseName = databaseName
            Me.UserName = userName
            Me.Password = password
            Me.AuthorizationType = authorizationType
        End Sub

        Public Property ServerName As String = ""
        Public Property DatabaseName As String = ""
        Public Property UserName As String = ""
        Public Property Password As String = ""
        Public Property AuthorizationType As MsSqlAuthorizationType
    End Class

End Namespace

Namespace DevExpress.DataAccess.Sql

    Public Class QueryParameter
        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal type As Type, ByVal value As Object)
            Me.Name = name
            Me.Type = type
            Me.Value = value
        End Sub

        Public Property Name As String = ""
        Public Property Type As Type
        Public Property Value As Object
    End Class

    Public MustInherit Class SqlQuery
        Public Property Name As String = ""
        Public ReadOnly Property Parameters As New List(Of QueryParameter)
    End Class

    Public Class StoredProcQuery
        Inherits SqlQuery

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal storedProcName As String)
            Me.Name = name
            Me.StoredProcName = storedProcName
        End Sub

        Public Property StoredProcName As String = ""
    End Class

    Public Class CustomSqlQuery
        Inherits SqlQuery

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal sql As String)
            Me.Name = name
            Me.Sql = sql
        End Sub

        Public Property Sql As String = ""
    End Class

    Public Class SqlDataConnection
        Public Property Name As String = ""
        Public Property ConnectionString As String = ""
        Public Property ConnectionParameters As DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase

        Public Sub BlackoutCredentials()
        End Sub
    End Class

End Namespace

Namespace DevExpress.DashboardCommon

    Public Class DashboardSqlDataSource
        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal connectionParameters As DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase)
            Me.Name = name
            Connection.ConnectionParameters = connectionParameters
        End Sub

        Public Property Name As String = ""
        Public Property ComponentName As String = ""
        Public ReadOnly Property Connection As New DevExpress.DataAccess.Sql.SqlDataConnection
        Public ReadOnly Property Queries As New List(Of DevExpress.DataAccess.Sql.SqlQuery)

        ''' <summary>
        ''' Fill does nothing here, so no query runs and no data is retrieved, unlike DevExpress.
        ''' </summary>
        Public Sub Fill()
        End Sub
    End Class

    Public Enum DashboardExportFormat
        Pdf = 0
        Image = 1
        Excel = 2
    End Enum

    Public Class Dashboard
        Implements IDisposable

        Public ReadOnly Property DataSources As New List(Of Object)
        Public Property Title As Object
        Friend Property FileName As String = ""
        Friend Property Xml As XElement

        Public Sub LoadFromXml(ByVal fileName As String)
            Me.FileName = fileName
            Xml = If(IO.File.Exists(fileName), XElement.Load(fileName), Nothing)
        End Sub

        Public Sub LoadFromXml(ByVal stream As IO.Stream)
            Xml = XElement.Load(stream)
        End Sub

        ' Writes what the stand-in keeps: the dashboard's XML as loaded, else the file it came from.
        Public Sub SaveToXml(ByVal fileName As String)
            Dim doc = If(Xml, New XElement("Dashboard", New XAttribute("Source", Me.FileName)))
            doc.Save(fileName)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class DashboardConfigureDataConnectionEventArgs
        Inherits EventArgs
        Public Sub New(ByVal dataSourceName As String)
            Me.DataSourceName = dataSourceName
        End Sub
        Public ReadOnly Property DataSourceName As String
        Public Property ConnectionName As String = ""
        Public Property ConnectionParameters As DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase
    End Class

    Public Delegate Sub DashboardConfigureDataConnectionEventHandler(sender As Object, e As DashboardConfigureDataConnectionEventArgs)

    Public Class DashboardConnectionErrorEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
        Public Property Cancel As Boolean
        Public Property Exception As Exception
    End Class

    Public Delegate Sub DashboardConnectionErrorEventHandler(sender As Object, e As DashboardConnectionErrorEventArgs)

End Namespace

Namespace DevExpress.DashboardWin

    ' A dashboard cannot be drawn here: the viewer says which dashboard it holds.
    Public Class DashboardViewer
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly m_Label As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

        Public Property Dashboard As New DevExpress.DashboardCommon.Dashboard
        Public Property AllowPrintDashboardItems As Boolean
        Public Property DashboardSource As Object

        Public Event ConfigureDataConnection As DevExpress.DashboardCommon.DashboardConfigureDataConnectionEventHandler
        ''' <summary>
        ''' This stub never raises ConnectionError. Only ConfigureDataConnection is raised, from the
        ''' loaded XML.
        ''' </summary>
        Public Event ConnectionError As DevExpress.DashboardCommon.DashboardConnectionErrorEventHandler

        Public Sub New()
            Controls.Add(m_Label)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Public Sub LoadDashboard(ByVal filePath As String)
            Dashboard = New DevExpress.DashboardCommon.Dashboard
            Dashboard.LoadFromXml(filePath)
            m_Label.Text = IO.Path.GetFileNameWithoutExtension(filePath)
            ConfigureConnections()
        End Sub

        Public Sub LoadDashboard(ByVal stream As IO.Stream)
            Dashboard = New DevExpress.DashboardCommon.Dashboard
            Dashboard.LoadFromXml(stream)
            ' Xml is never Nothing at this point, because XElement.Load throws when it cannot read
            ' the stream.
            m_Label.Text = If(Dashboard.Xml.Element("Title")?.Attribute("Text")?.Value, "")
            ConfigureConnections()
        End Sub

        ' As the product, asks for the connection of each SQL data source of the dashboard's XML.
        Private Sub ConfigureConnections()
            If Dashboard.Xml Is Nothing Then Return
            For Each ds In Dashboard.Xml.Descendants("SqlDataSource")
                Dim name = If(ds.Attribute("Name")?.Value, If(ds.Attribute("ComponentName")?.Value, ""))
                Dim connection = ds.Element("Connection")
                ' Parameter names are lowercased here, so the lookups below ("server", "database",
                ' "userid", "password") ignore the case used in the file.
                Dim p = connection?.Element("Parameters")?.Elements("Parameter").ToDictionary(Function(x) CStr(x.Attribute("Name")).ToLowerInvariant(), Function(x) CStr(x.Attribute("Value")))
                Dim value = Function(k As String) As String
                                Dim v As String = Nothing
                                If p IsNot Nothing AndAlso p.TryGetValue(k, v) Then Return v
                                Return ""
                            End Function
                Dim params As New DevExpress.DataAccess.ConnectionParameters.MsSqlConnectionParameters(value("server"), value("database"), value("userid"), value("password"),
                    If(value("userid") = "", DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType.Windows, DevExpress.DataAccess.ConnectionParameters.MsSqlAuthorizationType.SqlServer))
                RaiseEvent ConfigureDataConnection(Me, New DevExpress.DashboardCommon.DashboardConfigureDataConnectionEventArgs(name) With {
                    .ConnectionName = If(connection?.Attribute("Name")?.Value, ""), .ConnectionParameters = params})
            Next
        End Sub

        ''' <summary>
        ''' ReloadData, the print preview and the export dialog do nothing in this stub, unlike
        ''' DevExpress.
        ''' </summary>
        Public Sub ReloadData()
        End Sub

        Public Sub ShowPrintPreview()
        End Sub

        Public Sub ShowExportDashboardDialog(ByVal format As Object)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DashboardDesigner
        Inherits DashboardViewer

        Public Sub CreateRibbon()
        End Sub

        Public Sub CreateBars()
        End Sub
    End Class

    Public Class DashboardPopupMenu
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub
    End Class

End Namespace

Namespace DevExpress.DashboardWin.Native

    Public Class DashboardBarAndDockingController
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraReports.Parameters

    Public Class Parameter
        Inherits Component
        Public Property Name As String = ""
        Public Property Description As String = ""
        Public Property Type As Type = GetType(String)
        Public Property Value As Object
        Public Property Visible As Boolean = True
    End Class

    Public Class ParameterCollection
        Inherits ObjectModel.Collection(Of Parameter)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Parameter
            Get
                Return Me.FirstOrDefault(Function(p) p.Name = name)
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraReports.UI

    ' A report is not rendered here: it keeps its file, data and parameters.
    Public Class XtraReport
        Inherits Component

        Public Property Name As String = ""
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public Property RequestParameters As Boolean = True
        Public Property DisplayName As String = ""
        Public Property FileName As String = ""
        Public ReadOnly Property Parameters As New DevExpress.XtraReports.Parameters.ParameterCollection

        ''' <summary>
        ''' loadState is ignored and the report layout in the file is never read: only FileName and
        ''' DisplayName are set. DevExpress builds the whole report from the saved layout.
        ''' </summary>
        Public Shared Function FromFile(ByVal path As String, ByVal loadState As Boolean) As XtraReport
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Report file not found.", path)
            Return New XtraReport With {.FileName = path, .DisplayName = IO.Path.GetFileNameWithoutExtension(path)}
        End Function

        Public Shared Function FromFile(ByVal path As String) As XtraReport
            Return FromFile(path, True)
        End Function

        Public Sub LoadLayout(ByVal path As String)
            FileName = path
        End Sub

        ''' <summary>
        ''' Only a Report element naming the source file is written, not the report layout that
        ''' DevExpress saves.
        ''' </summary>
        Public Sub SaveLayout(ByVal path As String)
            Dim doc As New XElement("Report", New XAttribute("Source", FileName))
            doc.Save(path)
        End Sub

        ''' <summary>
        ''' CreateDocument, the previews, the designers and Print do nothing here. DevExpress builds
        ''' the pages and opens the preview or designer windows, or prints.
        ''' </summary>
        Public Sub CreateDocument()
        End Sub

        Public Sub ShowPreview()
        End Sub

        Public Sub ShowPreviewDialog()
        End Sub

        Public Sub ShowDesigner()
        End Sub

        Public Sub ShowDesignerDialog()
        End Sub

        Public Sub Print()
        End Sub

        Public Sub ExportToPdf(ByVal path As String)
            ' DevExpress writes a PDF file here, whereas this stub always throws.
            Throw New NotSupportedException("Reports cannot be rendered in this build.")
        End Sub

        Public Sub ExportToXlsx(ByVal path As String)
            Throw New NotSupportedException("Reports cannot be rendered in this build.")
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraReports.UserDesigner

    Public Class XRDesignPanel
        Inherits Panel
        Public Property FileName As String = ""
        Public Property Report As DevExpress.XtraReports.UI.XtraReport
    End Class

    Public Class XRDesignMdiController
        Inherits Component

        Public Property ActiveDesignPanel As New XRDesignPanel
        Public Property Form As Form

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public Sub OpenReport(ByVal report As DevExpress.XtraReports.UI.XtraReport)
            ActiveDesignPanel.Report = report
            ActiveDesignPanel.FileName = If(report?.FileName, "")
        End Sub

        Public Sub OpenReport(ByVal fileName As String)
            ActiveDesignPanel.FileName = fileName
        End Sub

        Public Sub CreateNewReport()
        End Sub
    End Class

    Public Class DesignControlContainer
        Inherits Panel
    End Class

    Public Class XRDesignDockManager
        Inherits DevExpress.XtraBars.Docking.DockManager

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property XRDesignPanel As XRDesignPanel
    End Class

    Public Class XRTabbedMdiManager
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public Property MdiParent As Form
    End Class

    Public Class ErrorListDockPanel
        Inherits DevExpress.XtraBars.Docking.DockPanel
    End Class

    Public Class FieldListDockPanel
        Inherits DevExpress.XtraBars.Docking.DockPanel
    End Class

    Public Class GroupAndSortDockPanel
        Inherits DevExpress.XtraBars.Docking.DockPanel
    End Class

    Public Class PropertyGridDockPanel
        Inherits DevExpress.XtraBars.Docking.DockPanel
    End Class

    Public Class ReportExplorerDockPanel
        Inherits DevExpress.XtraBars.Docking.DockPanel
    End Class

    Public Class ToolBoxDockPanel
        Inherits DevExpress.XtraBars.Docking.DockPanel
    End Class

    Public Class XRHtmlRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class XRDesignRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit

    ' The suite only builds one, off the UI thread (xEBD620010's Load), and calls none of its members:
    ' a plain control, with no window or text of its own.
    Public Class RichEditControl
        Inherits Control
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.Design

    Public Class RepositoryItemRichEditFontSizeEdit
        Inherits RepositoryItemComboBox
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.Forms.Design

    Public Class RepositoryItemBorderLineStyle
        Inherits RepositoryItemComboBox
    End Class

    Public Class RepositoryItemBorderLineWeight
        Inherits RepositoryItemComboBox
    End Class

    Public Class RepositoryItemFloatingObjectOutlineWeight
        Inherits RepositoryItemComboBox
    End Class

    ' Built off the UI thread like RichEditControl, and only built: a plain control.
    Public Class TableRowHeightControl
        Inherits Control
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid

    Public Class PropertyGridControl
        Inherits PropertyGrid
        Implements ISupportInitialize

        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection

        Public Sub RetrieveFields()
            Refresh()
        End Sub

        Public Sub RetrieveFields(ByVal canAddRows As Boolean)
            Refresh()
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' Shows its rows as caption / value pairs.
    Public Class VGridControl
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly m_Grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False}

        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property Rows As Rows.VGridRows
        Public Property RecordWidth As Integer = 100
        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager

        Public Event CellValueChanged As Events.CellValueChangedEventHandler

        Public Sub New()
            Rows = New Rows.VGridRows(Me)
            m_Grid.Columns.Add("Caption", "")
            m_Grid.Columns.Add("Value", "")
            m_Grid.Columns(0).ReadOnly = True
            Controls.Add(m_Grid)
            AddHandler m_Grid.CellValueChanged, AddressOf OnCellValueChanged
        End Sub

        Friend Sub ShowRows()
            m_Grid.Rows.Clear()
            ShowRows(Rows, "")
        End Sub

        ' A category row shows as a bold caption, its child rows below it, indented.
        Private Sub ShowRows(ByVal rows As Rows.VGridRows, ByVal indent As String)
            For Each r In rows
                Dim category = TypeOf r Is Rows.CategoryRow
                Dim i = m_Grid.Rows.Add(indent & r.Properties.Caption, If(category, Nothing, r.Properties.Value))
                m_Grid.Rows(i).Tag = r
                m_Grid.Rows(i).Cells(1).ReadOnly = category OrElse Not r.Properties.AllowEdit
                If category Then m_Grid.Rows(i).DefaultCellStyle.Font = New Font(Font, FontStyle.Bold)
                ShowRows(r.ChildRows, indent & "    ")
            Next
        End Sub

        Private Sub OnCellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex <> 1 Then Return
            Dim r = TryCast(m_Grid.Rows(e.RowIndex).Tag, Rows.EditorRow)
            If r Is Nothing Then Return
            r.Properties.Value = m_Grid.Rows(e.RowIndex).Cells(1).Value
            RaiseEvent CellValueChanged(Me, New Events.CellValueChangedEventArgs(r, r.Properties.Value))
        End Sub

        Public Sub BestFit()
            m_Grid.AutoResizeColumns()
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid.Rows

    Public Class RowProperties
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Value As Object
        Public Property AllowEdit As Boolean = True
        Public Property RowEdit As RepositoryItem
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class BaseRow
        Public Property Name As String = ""
        Public ReadOnly Property Properties As New RowProperties
        Public ReadOnly Property ChildRows As VGridRows
        Friend ParentRows As VGridRows

        Public Sub New()
            ChildRows = New VGridRows(Me)
        End Sub
    End Class

    Public Class EditorRow
        Inherits BaseRow
    End Class

    Public Class CategoryRow
        Inherits BaseRow

        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            Properties.Caption = caption
        End Sub
    End Class

    Public Class VGridRows
        Inherits ObjectModel.Collection(Of BaseRow)

        Private ReadOnly m_Owner As VGridControl
        Private ReadOnly m_ParentRow As BaseRow

        Friend Sub New(ByVal owner As VGridControl)
            m_Owner = owner
        End Sub

        Friend Sub New(ByVal parentRow As BaseRow)
            m_ParentRow = parentRow
        End Sub

        ' The grid that shows these rows (a row's child rows show in the grid of the row).
        Private ReadOnly Property Grid As VGridControl
            Get
                Return If(m_Owner, m_ParentRow?.ParentRows?.Grid)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As BaseRow)
            MyBase.InsertItem(index, item)
            item.ParentRows = Me
            Grid?.ShowRows()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Grid?.ShowRows()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid.Events

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As DevExpress.XtraVerticalGrid.Rows.EditorRow, ByVal value As Object)
            Me.Row = row
            Me.Value = value
        End Sub
        Public ReadOnly Property Row As DevExpress.XtraVerticalGrid.Rows.EditorRow
        Public ReadOnly Property Value As Object
        ''' <summary>
        ''' RecordIndex is never set in this stub, so it is always 0.
        ''' </summary>
        Public ReadOnly Property RecordIndex As Integer
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

End Namespace

Namespace DevExpress.XtraToolbox

    Public Enum ToolboxItemViewMode
        [Default] = 0
        IconOnly = 1
        IconAndName = 2
    End Enum

    Public Class ToolboxImageOptions
        Public Property Image As Image
    End Class

    Public Class ToolboxItem
        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            Me.Caption = caption
        End Sub

        Public Property Caption As String = ""
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public ReadOnly Property ImageOptions As New ToolboxImageOptions
    End Class

    Public Class ToolboxItemCollection
        Inherits CollectionBase
        Implements IEnumerable(Of ToolboxItem)

        Public Function Add(ByVal item As ToolboxItem) As Integer
            Return List.Add(item)
        End Function

        Public Sub Remove(ByVal item As ToolboxItem)
            List.Remove(item)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As ToolboxItem
            Get
                Return DirectCast(List(index), ToolboxItem)
            End Get
        End Property

        Public Function ToArray() As ToolboxItem()
            Return InnerList.Cast(Of ToolboxItem)().ToArray()
        End Function

        Private Function GetTypedEnumerator() As IEnumerator(Of ToolboxItem) Implements IEnumerable(Of ToolboxItem).GetEnumerator
            Return InnerList.Cast(Of ToolboxItem)().GetEnumerator()
        End Function
    End Class

    Public Class ToolboxGroup
        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            Me.Caption = caption
        End Sub

        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
        Public ReadOnly Property Items As New ToolboxItemCollection
    End Class

    Public Class ToolboxOptionsView
        Public Property ColumnCount As Integer = 1
        Public Property ItemViewMode As ToolboxItemViewMode
        Public Property ShowMenuButton As Boolean = True
        Public Property ShowSearchPanel As Boolean = True
        Public Property ShowToolboxCaption As Boolean
    End Class

    Public Class ToolboxOptionsMinimizing
        Public Property AllowMinimizing As Boolean = True
    End Class

    Public Enum ToolboxHitTest
        None = 0
        Item = 1
        Group = 2
    End Enum

    Public Class ToolboxElementInfo
        Public Property Element As ToolboxItem
    End Class

    Public Class ToolboxHitInfo
        Public Property HitTest As ToolboxHitTest
        Public ReadOnly Property ItemInfo As New ToolboxElementInfo
    End Class

    Public Class ToolboxViewInfo
        Private ReadOnly m_Owner As ToolboxControl
        Friend Sub New(ByVal owner As ToolboxControl)
            m_Owner = owner
        End Sub
        Public Function CalcHitInfo(ByVal pt As Point) As ToolboxHitInfo
            Return m_Owner.HitTest(pt)
        End Function
    End Class

    Public Class ToolboxItemClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal item As ToolboxItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As ToolboxItem
    End Class

    Public Delegate Sub ToolboxItemClickEventHandler(sender As Object, e As ToolboxItemClickEventArgs)

    ' The items of the selected group, listed; a click raises ItemClick.
    Public Class ToolboxControl
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly m_List As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
        Private m_SelectedGroupIndex As Integer
        Private m_Updating As Integer

        Public ReadOnly Property Groups As New List(Of ToolboxGroup)
        Public ReadOnly Property OptionsView As New ToolboxOptionsView
        Public ReadOnly Property OptionsMinimizing As New ToolboxOptionsMinimizing
        Public ReadOnly Property ViewInfo As ToolboxViewInfo
        Public Property Caption As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipController As ToolTipController

        Public Event ItemClick As ToolboxItemClickEventHandler

        Public Sub New()
            ViewInfo = New ToolboxViewInfo(Me)
            m_List.DisplayMember = "Caption"
            Controls.Add(m_List)
            AddHandler m_List.Click, Sub(s, e)
                                         Dim item = TryCast(m_List.SelectedItem, ToolboxItem)
                                         If item IsNot Nothing Then RaiseEvent ItemClick(Me, New ToolboxItemClickEventArgs(item))
                                     End Sub
        End Sub

        Public ReadOnly Property SelectedGroup As ToolboxGroup
            Get
                Return If(m_SelectedGroupIndex >= 0 AndAlso m_SelectedGroupIndex < Groups.Count, Groups(m_SelectedGroupIndex), Nothing)
            End Get
        End Property

        Public Property SelectedGroupIndex As Integer
            Get
                Return m_SelectedGroupIndex
            End Get
            Set(value As Integer)
                m_SelectedGroupIndex = value
                ShowItems()
            End Set
        End Property

        Private Sub ShowItems()
            If m_Updating > 0 Then Return
            m_List.Items.Clear()
            If SelectedGroup IsNot Nothing Then m_List.Items.AddRange(SelectedGroup.Items.Where(Function(i) i.Visible).ToArray())
        End Sub

        Public Function GetViewInfo() As ToolboxViewInfo
            Return ViewInfo
        End Function

        Friend Function HitTest(ByVal pt As Point) As ToolboxHitInfo
            Dim hi As New ToolboxHitInfo
            Dim i = m_List.IndexFromPoint(m_List.PointToClient(PointToScreen(pt)))
            If i >= 0 Then
                hi.HitTest = ToolboxHitTest.Item
                hi.ItemInfo.Element = TryCast(m_List.Items(i), ToolboxItem)
            End If
            Return hi
        End Function

        Public Sub BeginUpdate()
            m_Updating += 1
        End Sub

        Public Sub EndUpdate()
            m_Updating = Math.Max(0, m_Updating - 1)
            ShowItems()
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraPrinting

    Public Enum TextExportMode
        Value = 0
        Text = 1
    End Enum

    Public Class XlsExportOptions
        Public Property FitToPrintedPageWidth As Boolean
        Public Property SheetName As String = ""
        Public Property TextExportMode As TextExportMode
        Public Property ShowGridLines As Boolean
    End Class

    Public Class XlsxExportOptions
        Inherits XlsExportOptions
    End Class

    Public Class XlsExportOptionsEx
        Inherits XlsExportOptions
        Public Property ExportType As DevExpress.Export.ExportType
    End Class

    Public Class XlsxExportOptionsEx
        Inherits XlsExportOptionsEx
    End Class

End Namespace

Namespace DevExpress.XtraPrinting.Preview

    Public Class PrintPreviewRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class PrintPreviewRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

End Namespace
