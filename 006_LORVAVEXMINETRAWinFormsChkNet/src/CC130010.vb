' A wizard form that leads the user from a license library category, to one of that category's
' libraries, to a project in that library, and finally to creating and importing that project
' under the license in LicenseInfo. Load fills the category list from the local license web
' service, then checks that LicenseInfo is set and that the license still allows a new project.
' Each page commit uses the previous page's selection to load the next page's data. The final page
' creates the CLS_Project whose ImportLibrary the button runs. The bEnableEvents flag is cleared
' during each long handler so that other commit and click handlers exit early until the Finally
' block restores it.
Imports LORVAVEX.MINETRA.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports CLS_Project = LORVAVEX.MINETRA.Chk_Net.BusinessLayer.CLS_Project

Public Class CC130010

    ''' <summary>
    ''' Kept in the same order as the category list box items, so the list box SelectedIndex is used
    ''' directly as an index into this list.
    ''' </summary>
    Private CategoryList As List(Of LicenseService.CLS_LibraryInfo)
    ''' <summary>
    ''' Bound as the library list box DataSource, so the selected index and this list stay aligned
    ''' for the description lookup.
    ''' </summary>
    Private LicenseList As List(Of LicenseService.CLS_LibraryInfo)
    ''' <summary>
    ''' Created only when the create-project page commits; the import button uses it, so it is
    ''' Nothing until that page has been committed.
    ''' </summary>
    Private ProjectBAL As CLS_Project

#Region " Declaraciones "
#End Region

#Region " Propiedades "
#End Region

#Region " Constructor "
#End Region

#Region " Métodos "
#End Region

#Region " Funciones "
#End Region

#Region " Eventos "

#End Region


#Region " Propiedades "
    Private m_LicenseInfo As CLS_LicenseInfo
    ''' <summary>
    ''' Must be assigned before the form loads. Id filters the libraries, and SerialKey drives the
    ''' project-count check and the database name suggestions.
    ''' </summary>
    Public Property LicenseInfo() As CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(ByVal value As CLS_LicenseInfo)
            m_LicenseInfo = value
        End Set
    End Property

#End Region

#Region " Constructores "
#End Region

#Region " Métodos "
#End Region

#Region " Funciones "
#End Region

#Region " Eventos "
    Private Sub CC130010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' bStart is cleared next, so repeated Load events do not reload the categories.
        If Not bStart Then Exit Sub

        bStart = False
        If Not bEnableEvents Then Exit Sub
        ' Cleared for the whole load so commit and import handlers return immediately; the Finally
        ' block restores it even on error.
        bEnableEvents = False
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        StatusMinetraXtraStatusBar.FormName = Me.Name
        StatusMinetraXtraStatusBar.UserName = ""

        Try
            SetProgramMessage("Obteniendo las categorías de bibliotecas...")
            ' Se trabaja de forma local con el servicio de consulta de bibliotecas
            ' ya que esta actividad se debe realizar sin haber validado con el
            ' cliente los servicios. Por ello, no podemos llamar al SP 74 ya que saldrá
            ' error ya que NO existe proyecto.
            Dim servicio As New LicenseService.Service
            ' ToList materialises the service result so it can be indexed by list box position.
            CategoryList = servicio.ObtenCategoriasDeBibliotecas.ToList
            With LibraryCategoryListBoxControl
                For Each c As LicenseService.CLS_LibraryInfo In CategoryList
                    .Items.Add(c.Name)
                Next
                ' Setting the index raises SelectedIndexChanged, which fills the description label
                ' for the first category.
                .SelectedIndex = 0
            End With

            SetProgramMessage("Se obtiene la configuración de la licencia...")
            ' This check comes after the category list is filled, so the list is still shown when
            ' the license is missing; the exception only reaches the message box below.
            If LicenseInfo Is Nothing OrElse LicenseInfo.Id <= 0 Then
                Throw New Exception("No fue posible encontrar la configuración de la licencia especificada.")
            End If

            SetProgramMessage("Se verifica que tenga proyectos disponibles para poder importar las bibliotecas...")
            ' Its return value is ignored because it never returns False; a license with no
            ' projects left throws, and the Catch shows that message.
            CanCreateProject()
        Catch ex As Exception
            MessageBox.Show(String.Format("CC130010_Load: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
    Private Sub LibraryCategoryListBoxControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LibraryCategoryListBoxControl.SelectedIndexChanged
        If LibraryCategoryListBoxControl.SelectedIndex < 0 Then Exit Sub
        ' Relies on CategoryList having the same order as the list box items.
        CategoryDescriptionLabelControl.Text = CategoryList(LibraryCategoryListBoxControl.SelectedIndex).Description
    End Sub
    Private Sub LibraryCategorySelectionWizardPage_PageCommit(ByVal sender As Object, ByVal e As System.EventArgs) Handles LibraryCategorySelectionWizardPage.PageCommit
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            SetProgramMessage("Obteniendo las bibliotecas de la categoría especificada...")
            ' Se usa el web service de forma local porque ya se validó con el cliente su configuración
            ' y es más rápido, sin tener que estar creando el proxy para llamar al SP 74.
            Dim servicio As New LicenseService.Service
            ' The category is sent as its 1-based position: selecting the third entry (index 2)
            ' sends 3.
            Dim UserId As Integer = LibraryCategoryListBoxControl.SelectedIndex + 1
            ' LicenseInfo.Id limits the libraries to those belonging to this license.
            LicenseList = servicio.ObtenLicenciasBibliotecas(UserId, LicenseInfo.Id).ToList
            With LicenseLibraryListBoxControl
                .DataSource = LicenseList
                ' ValueMember "Id" makes SelectedValue return the library Id, which the next page
                ' reads.
                .DisplayMember = "Name"
                .ValueMember = "Id"
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("LibraryCategorySelectionWizardPage_PageCommit: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
    Private Sub LicenseLibraryListBoxControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LicenseLibraryListBoxControl.SelectedIndexChanged
        If LicenseLibraryListBoxControl.SelectedIndex < 0 Then Exit Sub
        ' Valid because LicenseList is the DataSource of this list box, in the same order.
        LicenseLibraryDescriptionLabelControl.Text = LicenseList(LicenseLibraryListBoxControl.SelectedIndex).Description
    End Sub
    Private Sub LibraryLicenseSelectionWizardPage_PageCommit(ByVal sender As Object, ByVal e As System.EventArgs) Handles LibraryLicenseSelectionWizardPage.PageCommit
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            SetProgramMessage("Obteniendo las bibliotecas disponibles a importar...")
            ' Se usa el web service de forma local porque ya se validó con el cliente su configuración
            ' y es más rápido, sin tener que estar creando el proxy para llamar al SP 74.
            Dim licenseTypeId As Integer = LibraryCategoryListBoxControl.SelectedIndex + 1
            ' SelectedValue is the library Id set by ValueMember. A value of 0 or less skips the
            ' query and leaves the project grid as it was.
            Dim licenseCategoryId As Integer = CInt(LicenseLibraryListBoxControl.SelectedValue)
            If licenseCategoryId > 0 Then
                Dim servicio As New LicenseService.Service
                ' Uses the same position-plus-one category number as the previous page, together
                ' with the chosen library Id.
                Dim projectList As List(Of LicenseService.CLS_ProjectInfo) = servicio.ObtenProyectosBibliotecas(licenseTypeId, licenseCategoryId).ToList
                ProjectLibraryGridControl.DataSource = projectList
                ProjectLibraryGridView.BestFitColumns()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("LibraryLicenseSelectionWizardPage_PageCommit: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub ProjectLibraryWizardPage_PageCommit(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectLibraryWizardPage.PageCommit
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            CreateProjectXtraUserControl1.LicenseInfo = LicenseInfo
            ' The focused project's Name becomes the default project name. PageValidating has
            ' already ensured that a focused row exists.
            CreateProjectXtraUserControl1.ProjectNameTextEdit.Text = ProjectLibraryGridView.GetFocusedRowCellValue(NameGridColumn).ToString()
            ' The license serial key is the basis for the suggested database names.
            CreateProjectXtraUserControl1.SuggestDatabaseNames(LicenseInfo.SerialKey)
        Catch ex As Exception
            MessageBox.Show(String.Format("ProjectLibraryWizardPage_PageCommit: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub LibraryCategorySelectionWizardPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles LibraryCategorySelectionWizardPage.PageValidating
        ' While e.Valid is False, the wizard stays on this page and shows ErrorText.
        If LibraryCategoryListBoxControl.SelectedIndex < 0 Then
            e.ErrorText = "Debe seleccionar una categoría de licencia a importar."
            e.Valid = False
        Else
            e.ErrorText = ""
            e.Valid = True
        End If
    End Sub
    Private Sub LibraryLicenseSelectionWizardPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles LibraryLicenseSelectionWizardPage.PageValidating
        If LicenseLibraryListBoxControl.SelectedIndex < 0 Then
            e.ErrorText = "Debe seleccionar una de las bibliotecas disponibles."
            e.Valid = False
        Else
            e.ErrorText = ""
            e.Valid = True
        End If
    End Sub
    Private Sub ProjectLibraryWizardPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles ProjectLibraryWizardPage.PageValidating
        ' The focused row is Nothing when the grid is empty or was never loaded, for example when
        ' the library Id was 0 or less.
        If ProjectLibraryGridView.GetFocusedRow() Is Nothing Then
            e.ErrorText = "Debe seleccionar uno de los proyectos disponibles en la biblioteca."
            e.Valid = False
        Else
            e.ErrorText = ""
            e.Valid = True
        End If
    End Sub
    Private Sub CreateProjectWizardPage_PageCommit(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateProjectWizardPage.PageCommit
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            ' A new instance is created on every commit, so returning to this page and committing
            ' again replaces the previous instance and its progress table.
            ProjectBAL = New CLS_Project
            ' The grid is bound to the progress table that ImportLibrary fills; the import button
            ' refreshes it afterwards.
            ImportProcessGridControl.DataSource = ProjectBAL.ImportLibraryProgressTable
            ImportProcessGridView.BestFitColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("CreateProjectWizardPage_PageCommit: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
    Private Sub CreateProjectWizardPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles CreateProjectWizardPage.PageValidating
        Try
            SetProgramMessage("Validando la configuración actual del proyecto...")
            ' AndAlso runs the license check only when the configuration is valid.
            ' CanCreateProject throws instead of returning False, so its message reaches ErrorText
            ' through the Catch.
            If CreateProjectXtraUserControl1.ValidateActualConfiguration() AndAlso CanCreateProject() Then
                e.ErrorText = ""
                e.Valid = True
            Else
                e.ErrorText = "La configuración actual del proyecto no es válida."
                e.Valid = False
            End If
        Catch ex As Exception
            ' Here errors become the wizard's error text rather than a message box, and the page
            ' is kept.
            e.ErrorText = ex.Message
            e.Valid = False
        Finally
            SetProgramMessage("")
        End Try
    End Sub
    Private Sub ImportLibrarySimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportLibrarySimpleButton.Click
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            ' A False result shows nothing; only True refreshes the grid and reports success.
            If ProjectBAL.ImportLibrary(CreateProjectXtraUserControl1.GetProjectConfigurationObject(), CreateProjectXtraUserControl1.WindowsAuthCheckEdit.Checked) Then
                ' Redraws the grid so the rows ImportLibrary changed in the bound progress table
                ' become visible.
                ImportProcessGridControl.RefreshDataSource()
                MessageBox.Show("Biblioteca importada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ImportLibrarySimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns True or throws, and never returns False. Load shows the exception in a message box,
    ''' and page validation turns it into the page error.
    ''' </summary>
    Private Function CanCreateProject() As Boolean
        ' Unlike the other lookups in this form, the license check goes through the proxy class
        ' rather than the local web service.
        Dim liceSvc As New CLS_LicenseServiceProxy

        If liceSvc.CanCreateNewProject(LicenseInfo.SerialKey) Then
            Return True
        Else
            Throw New Exception("Debido a la configuración de la licencia, ya no tiene proyectos disponibles " & _
                                "para crear un nuevo proyecto. Consulte con su distribuidor.")
        End If
    End Function

#End Region


End Class
