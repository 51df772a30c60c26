' Opens the OLAP cube form for a cube ID and fills DevExpress pivot grids from report data.
' PerformOlapCube opens the form either as an MDI child window or as a modal dialog, depending on
' the parent form it was given. LoadPivotSource by report ID reads the report configuration and
' its variables and collects the answers. It then calls the second overload, which runs the
' report's stored procedure and turns every result column into a filter-area pivot field.
Imports DevExpress.XtraPivotGrid
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook
Public Class CLS_OLAPCube
    Private m_OlapCubeId As Integer
    Private m_MdiContainer As Form
    Private m_UrlDocumentation As String

    Public Sub New()

    End Sub

    Public Property OlapCubeId() As Integer
        Get
            Return m_OlapCubeId
        End Get
        Set(ByVal value As Integer)
            m_OlapCubeId = value
        End Set
    End Property

    Public Property MdiParent() As Form
        Get
            Return m_MdiContainer
        End Get
        Set(ByVal value As Form)
            m_MdiContainer = value
        End Set
    End Property

    Public Property UrlDocumentation() As String
        Get
            Return m_UrlDocumentation
        End Get
        Set(ByVal value As String)
            m_UrlDocumentation = value
        End Set
    End Property

    Public Sub PerformOlapCube()
        Try
            Dim frm_olapCube As New Forms.xEBC720012
            With frm_olapCube
                .OLAPCubeId = OlapCubeId
                .UrlDocumentation = UrlDocumentation

                ' The form becomes an MDI child only when the parent is set and is an MDI
                ' container. That window is left open and not disposed here, while the modal
                ' fallback is disposed as soon as the dialog closes.
                If Not MdiParent Is Nothing AndAlso MdiParent.IsMdiContainer Then
                    .MdiParent = MdiParent
                    .Show()
                Else
                    .ShowDialog()
                    .Dispose()
                End If

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Shared Sub LoadPivotSource(ByVal PivotGrid As DevExpress.XtraPivotGrid.PivotGridControl, ByVal ReportId As Integer)
        Try
            Dim reportBAL As New CLS_ReportBAL
            Dim ReportConfiguration As CLS_ReportInfo

            'Obtener configuración del reporte
            ReportConfiguration = reportBAL.GetReport(ReportId)

            ' An Id of zero or less means no configuration was found, so the user is told and
            ' nothing is loaded.
            If ReportConfiguration.Id > 0 Then
                'Obtener respuestas para reporte (filtros)
                Dim Questions As List(Of CLS_ReportQuestionInfo)
                Dim Answers As Hashtable
                Questions = reportBAL.GetReportVariables(ReportId)
                Dim ReadyToExecute As Boolean = True

                Answers = CLS_Report.LoadReportAnswers(Nothing, Questions, New ArrayList, ReadyToExecute)

                ' ReadyToExecute starts True and is handed to LoadReportAnswers with no parent
                ' form and an empty list; the grid is loaded only if it is still True afterwards.
                If ReadyToExecute Then
                    LoadPivotSource(PivotGrid, ReportConfiguration, Answers)
                End If
            Else
                MessageBox.Show("No fue posible encontrar la configuración del reporte.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadPivotSource: {0}", ex.Message))

        End Try
    End Sub

    ''' <summary>
    ''' Nothing is caught here; when called through the report-ID overload, any failure is shown in
    ''' that overload's message box.
    ''' </summary>
    Public Shared Sub LoadPivotSource(ByVal PivotGrid As DevExpress.XtraPivotGrid.PivotGridControl, ByVal ReportConfiguration As CLS_ReportInfo, ByVal ReportAnswers As Hashtable)
        Dim ReportBAL As New CLS_ReportBAL
        Dim ReportRows As DataTable

        ReportRows = ReportBAL.GetReportTableFromStoredProcedure(ReportConfiguration, ReportAnswers)

        'Llenar grid
        PivotGrid.DataSource = ReportRows

        'Crear columnas
        PivotGrid.Fields.Clear()
        For Each col As DataColumn In ReportRows.Columns
            Dim field As New PivotGridField(col.ColumnName, PivotArea.FilterArea)
            field.Name = String.Format("{0}PivotField", col.ColumnName)
            field.Options.AllowFilter = DevExpress.Utils.DefaultBoolean.True
            PivotGrid.Fields.Add(field)
        Next

    End Sub
End Class
End Namespace
