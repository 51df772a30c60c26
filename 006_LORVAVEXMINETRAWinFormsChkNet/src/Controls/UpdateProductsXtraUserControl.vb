' A WinForms user control that loads projects and their products on a worker thread, gives each
' product a license-expiration status and an update status, rolls both up to the project rows, and
' binds the projects to a grid with the products linked beneath them. The Load handler builds the
' splash, the callback and the status editors. LoadDataControl then runs LoadDataProducts, which
' reports its progress as step strings that LoadData handles. dtProjects, dtProducts and dbMinetra
' are fields shared by the worker and the handler. Each load replaces both tables, and the
' relation between them is added again only on the FINISHED step.
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes
Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.EVRERA.Controls

Namespace Controls
Public Class UpdateProductsXtraUserControl

#Region "Declarations"

    Private Splash As CTRL_LoadingSplash
    Private LoadDataCallback As CLS_BackgroundCallBack
    ''' <summary>
    ''' Replaced by each load; the initial empty tables only hold the status columns until the first
    ''' load finishes.
    ''' </summary>
    Private dtProjects As DataTable = New DataTable() With {.TableName = "Projects"}
    Private dtProducts As DataTable = New DataTable() With {.TableName = "Products"}
    ''' <summary>
    ''' Holds both tables so the "Productos" relation can link each project row to its product rows.
    ''' </summary>
    Private dbMinetra As DataSet = New DataSet

#End Region

#Region "Events Methods"

    Private Sub UpdateProductsXtraUserControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Splash = New CTRL_LoadingSplash(Me, CTRL_LoadingSplash.eLoadingType.WaitGif, DevExpress.Utils.HorzAlignment.Center)
            LoadDataCallback = New CLS_BackgroundCallBack()
            ' LoadData receives every step that LoadDataProducts fires through this callback.
            AddHandler LoadDataCallback.GralCallBack, AddressOf LoadData
            dtProjects.Columns.Add("ProjectStatus", GetType(Integer))
            dtProducts.Columns.Add("ProductStatus", GetType(Integer))
            dbMinetra.Tables.Add(dtProjects)
            dbMinetra.Tables.Add(dtProducts)
            ' Project-level and product-level columns get editors from the same helpers, differing
            ' only in the second argument.
            ProductsLicenseGridColumn.ColumnEdit = Classes.Funciones.GetStatusLicenseRepositoryItemImageComboBox(True, True)
            ProductStatusLicenseGridColumn.ColumnEdit = Classes.Funciones.GetStatusLicenseRepositoryItemImageComboBox(True, False)
            ProjectStatusGridColumn.ColumnEdit = Classes.Funciones.GetStatusProductRepositoryItemImageComboBox(True, True)
            ProductStatusGridColumn.ColumnEdit = Classes.Funciones.GetStatusProductRepositoryItemImageComboBox(True, False)
        Catch ex As Exception
            MessageBox.Show(String.Format("UpdateProductsXtraUserControl_Load: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub LoadDataControl()
        ' Load must have run first; until then LoadDataCallback is Nothing.
        LoadDataCallback.RunMethod(New Threading.Thread(Sub() LoadDataProducts(LoadDataCallback)))
    End Sub

    Private Sub LoadData(sender As Object, e As CLS_BackgroundResponse)
        Try
            ' Each step string corresponds to one FireEvent call in LoadDataProducts.
            Select Case e.Response.StepCustom
                Case "ERROR"
                    MessageBox.Show(String.Format("LoadData: {0}", e.Response.MssgError), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case "CANCELLED"
                    MessageBox.Show("El proceso fue cancelado.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case "SHOWLOADING"
                    Splash.Show("Espere por favor", "Cargando información de proyectos...")
                Case "HIDELOADING"
                    Splash.Hide()
                Case "FINISHED"
                    ' Links PROJECTID to PROJECT_ID without creating constraints, so a product
                    ' whose project is absent does not make Add fail. It is added only here, after
                    ' LoadDataProducts has cleared the old relation, so a reload does not hit a
                    ' duplicate relation name.
                    dbMinetra.Relations.Add("Productos", dtProjects.Columns("PROJECTID"), dtProducts.Columns("PROJECT_ID"), False)
                    ProjectsGridControl.DataSource = dtProjects
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadData: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub LoadDataProducts(CallBack As CLS_BackgroundCallBack)
        Try
            CallBack.FireEvent(New CLS_BackgroundResponseInfo() With {.StepCustom = "SHOWLOADING"})
            Dim ProjectBal As New CLS_Project

            ' Relations are cleared before tables because a table that a relation still references
            ' cannot be removed.
            dbMinetra.Relations.Clear()
            dbMinetra.Tables.Clear()
            dtProjects = GetProjects()
            ' On an early return FINISHED is never fired, so the grid keeps its previous data
            ' source; the Finally block still hides the splash.
            If dtProjects Is Nothing Then Return
            dtProjects.TableName = "Projects"
            ' Missing columns are added so that the status writes below and in GetProductsUpdated
            ' have a column to write to.
            If Not dtProjects.Columns.Contains("ProjectStatus") Then dtProjects.Columns.Add("ProjectStatus", GetType(Integer))
            If Not dtProjects.Columns.Contains(ProductsLicenseGridColumn.FieldName) Then dtProjects.Columns.Add(ProductsLicenseGridColumn.FieldName, GetType(Integer))
            dtProducts = GetProducts()
            dtProducts.TableName = "Products"
            If Not dtProducts.Columns.Contains("ProductStatus") Then dtProducts.Columns.Add("ProductStatus", GetType(Integer))
            If Not dtProducts.Columns.Contains(ProductStatusLicenseGridColumn.FieldName) Then dtProducts.Columns.Add(ProductStatusLicenseGridColumn.FieldName, GetType(Integer))
            dbMinetra.Tables.Add(dtProjects)
            dbMinetra.Tables.Add(dtProducts)

            If dtProducts IsNot Nothing And dtProducts.Rows.Count > 0 Then
                For i = 0 To dtProducts.Rows.Count - 1
                    Dim expirationdate As Date = dtProducts(i).Item(ProductExpirationGridColumn.FieldName)
                    ' For example, a product that expires in 30 days gets 2, one that expired
                    ' yesterday gets 3, and one that expires in 120 days gets 1.
                    If expirationdate < Date.Now.AddDays(90) Then 'Día de expiracion hasta 90 días o menos
                        If expirationdate < Date.Now Then 'Ya expiró
                            dtProducts(i).Item(ProductStatusLicenseGridColumn.FieldName) = 3
                        Else 'Aun no expira
                            dtProducts(i).Item(ProductStatusLicenseGridColumn.FieldName) = 2
                        End If
                    Else  'Define OK
                        dtProducts(i).Item(ProductStatusLicenseGridColumn.FieldName) = 1
                    End If
                Next
            End If

            ' A project gets 3 if any of its products is 3; otherwise 1 if any is 1; otherwise 0.
            ' For example, products 2,1,2 give 1, products 1,3 give 3, and products 2,2 give 0.
            For Each row As DataRow In dtProjects.Rows
                Dim project As CLS_ProjectInfo = ProjectBal.GetEntityObject(row)
                ' The project id is quoted in the filter, so the comparison is made against the
                ' value of PROJECT_ID.
                Dim rowsProducts() As DataRow = dtProducts.Select(String.Format("PROJECT_ID = '{0}'", project.Id))
                If rowsProducts IsNot Nothing And rowsProducts.Length > 0 Then
                    Dim statusproduct As Integer = 0
                    For Each prod In rowsProducts
                        If prod(ProductStatusLicenseGridColumn.FieldName) = 3 Then
                            statusproduct = 3
                            Exit For
                        ElseIf prod(ProductStatusLicenseGridColumn.FieldName) = 1 Then
                            statusproduct = 1
                        End If
                    Next
                    ' Projects with no matching products are skipped and keep whatever value they
                    ' already had in this column.
                    row.BeginEdit()
                    row(ProductsLicenseGridColumn.FieldName) = statusproduct
                    row.EndEdit()
                End If
            Next

            ' Busca los productos actualizados por cada proyecto revisado
            GetProductsUpdated()
            ' Fired only after both status passes have run, so the relation and the binding in
            ' LoadData see fully computed tables.
            CallBack.FireEvent(New CLS_BackgroundResponseInfo() With {.StepCustom = "FINISHED"})
        Catch ex As Exception
            ' An exception raised while cancellation is pending is reported as a cancellation
            ' rather than an error.
            If CallBack.CancellationPending Then
                CallBack.FireEvent(New CLS_BackgroundResponseInfo() With {.StepCustom = "CANCELLED"})
            Else
                CallBack.FireEvent(New CLS_BackgroundResponseInfo() With {.StepCustom = "ERROR", .MssgError = String.Format("LoadDataProducts: {0}", ex.Message)})
            End If
        Finally
            ' Runs on every path, including the early return and exceptions, so the splash never
            ' stays visible.
            CallBack.FireEvent(New CLS_BackgroundResponseInfo() With {.StepCustom = "HIDELOADING"})
        End Try
    End Sub

    Public Sub OpenAssistantUpdate()
        If dtProjects IsNot Nothing AndAlso dtProjects.Rows.Count > 0 Then
            ' Group rows are skipped because they do not map to a data-source row;
            ' GetDataSourceRowIndex turns each view handle into an index in the bound dtProjects.
            Dim rowsHandles As Integer() = ProjectsGridView.GetSelectedRows()
            If rowsHandles IsNot Nothing AndAlso rowsHandles.Length > 0 Then
                Dim indexes As New List(Of Integer)
                For Each rowHandle In rowsHandles
                    If Not ProjectsGridView.IsGroupRow(rowHandle) Then
                        indexes.Add(ProjectsGridView.GetDataSourceRowIndex(rowHandle))
                    End If
                Next
                If indexes.Count > 0 Then

                End If
            End If
        End If
    End Sub

#End Region

#Region "Private Methods"

    Private Function GetProjects() As DataTable
        Try
            Dim BalProjects As New CLS_Project
            ' Only the projects for the license serial in the global configuration are requested.
            Return BalProjects.GetProjectsTable(LORVAVEX.EVRERA.[GLOBAL].CONFIG.LicenseSerial)
        Catch ex As Exception
            ' Failures are shown to the user and turned into Nothing, which LoadDataProducts
            ' checks for before it continues.
            MessageBox.Show(String.Format("GetProjects: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try
    End Function

    Private Function GetProducts()
        Try
            Dim productBAL As New CLS_ProductoSatelliteBAL
            Return productBAL.GetProductosTable()
        Catch ex As Exception
            MessageBox.Show(String.Format("GetProducts: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Compares each product row with the list that CLS_ProductsProcess returns for its project,
    ''' matching by name without regard to case. An equal version gives 2 and a different version
    ''' gives 4, while unmatched products keep their status. A project becomes 4 if any of its
    ''' products is 4, and 2 otherwise. For example, products at 2 and 4 give the project 4.
    ''' </summary>
    Private Sub GetProductsUpdated()
        Dim ProjBal As New CLS_Project
        Try
            If dtProjects IsNot Nothing AndAlso dtProjects.Rows.Count > 0 Then
                For Each row As DataRow In dtProjects.Rows
                    Dim project As CLS_ProjectInfo = ProjBal.GetEntityObject(row)
                    If project IsNot Nothing Then
                        Dim prods As List(Of CLS_ProductoSatelliteInfo) = CLS_ProductsProcess.GetProducts(project)
                        ' A project for which no product list is returned keeps its existing
                        ' project status.
                        If prods Is Nothing Then Continue For
                        Dim rowsProducts() As DataRow = dtProducts.Select(String.Format("PROJECT_ID = '{0}'", project.Id))
                        If rowsProducts IsNot Nothing AndAlso rowsProducts.Length > 0 Then
                            For Each prod As DataRow In rowsProducts
                                Dim prodUpdated As CLS_ProductoSatelliteInfo = prods.Find(Function(x) x.Name.Equals(prod.Item(ProductNameGridColumn.FieldName).ToString, StringComparison.OrdinalIgnoreCase))
                                If prodUpdated Is Nothing Then Continue For
                                If prodUpdated.Version = prod.Item(ProductVersionGridColumn.FieldName) Then
                                    prod.Item(ProductStatusGridColumn.FieldName) = 2
                                Else
                                    prod.Item(ProductStatusGridColumn.FieldName) = 4
                                End If
                            Next
                            Dim ProjectIsNotUpdated As Boolean = False
                            For Each rsProd In rowsProducts
                                ' Products that no match has ever set stay DBNull and are ignored
                                ' when the project status is decided.
                                If Not IsDBNull(rsProd.Item(ProductStatusGridColumn.FieldName)) Then
                                    If rsProd.Item(ProductStatusGridColumn.FieldName) = 4 Then
                                        ProjectIsNotUpdated = True
                                    End If
                                End If
                            Next
                            row.Item(ProjectStatusGridColumn.FieldName) = CType(If(ProjectIsNotUpdated, 4, 2), Funciones.StatusProduct)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' Exceptions are shown here rather than rethrown, so LoadDataProducts still goes on to
            ' fire FINISHED.
            MessageBox.Show(String.Format("GetProductsUpdated: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

End Class
End Namespace
