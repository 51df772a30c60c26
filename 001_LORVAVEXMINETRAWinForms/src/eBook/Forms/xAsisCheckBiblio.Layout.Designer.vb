Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xAsisCheckBiblio

    ' The designer body of this form was not in the sources: this InitializeComponent creates
    ' the controls the code declares and lays them out plainly.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GridColumn_descripcion_integrador = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_vistas_BookId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_BooksOrigen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_TemplateId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_IdPlantilla = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_BookId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_BOOKS_booktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_vistas_PlantillaId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_filtros_desc_doc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_Vistas_Book = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_Vistas_Plantilla = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_NombreCampo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_PLANTILLA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_plantillapadre = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_SourceType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_SourceId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(LORVAVEX.MINETRA.WinForms.WaitForm1), True, True)
        Me.F4WizardControl = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage1 = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.BooksWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.VistasWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.AyudaWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.ValidarConfWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.FiltrosWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LicenciaTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ProyectosLookUpEdit1 = New DevExpress.XtraEditors.LookUpEdit()
        Me.ValidateSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GridControlBooks = New DevExpress.XtraGrid.GridControl()
        Me.GridViewBooks = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn_cve_bloq = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_des_bloq = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_nom_largo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl_Vistas = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Vistas = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn_Vista_Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_Vistas_Vista = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl_Filtros = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Filtros = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn_num_doc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_description = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl_Ayuda = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Ayuda = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn_id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_description_ayuda = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.F4WizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GridControlF4 = New DevExpress.XtraGrid.GridControl()
        Me.GridView_F4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn_Id_F4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_Idhelp_f4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_nombretabla_f4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_NombreIdCampo_f4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ReportesWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.SubconjuntoWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GridControl_Reportes = New DevExpress.XtraGrid.GridControl()
        Me.GridView_reportes = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn_id_reporte = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_Nombre_reporte = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_descripcion_reporte = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_tiporeportes_reporte = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl_subconjunto = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Subconjunto = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn_num_doc_subconjunto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_title_subconjunto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_code_subconjunto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IntegradoresWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GridControl_Integradores = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Integradores = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn_num_doc_integrador = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_clave_integrador = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn_nombre_integrador = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SuspendLayout()
        Me.F4WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientPanel.Controls.Add(Me.F4WizardControl)
        Me.GridControlBooks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BooksWizardPage.Controls.Add(Me.GridControlBooks)
        Me.GridControl_Vistas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VistasWizardPage.Controls.Add(Me.GridControl_Vistas)
        Me.GridControl_Filtros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AyudaWizardPage.Controls.Add(Me.GridControl_Filtros)
        Me.GridControl_Ayuda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ValidarConfWizardPage.Controls.Add(Me.GridControl_Ayuda)
        Me.GridControlF4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FiltrosWizardPage.Controls.Add(Me.GridControlF4)
        Me.GridControl_Reportes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.F4WizardPage.Controls.Add(Me.GridControl_Reportes)
        Me.GridControl_subconjunto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportesWizardPage.Controls.Add(Me.GridControl_subconjunto)
        Me.GridControl_Integradores.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubconjuntoWizardPage.Controls.Add(Me.GridControl_Integradores)
        Me.F4WizardControl.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage1, Me.BooksWizardPage, Me.CompletionWizardPage1, Me.VistasWizardPage, Me.AyudaWizardPage, Me.ValidarConfWizardPage, Me.FiltrosWizardPage, Me.F4WizardPage, Me.ReportesWizardPage, Me.SubconjuntoWizardPage, Me.IntegradoresWizardPage})
        Me.GridControlBooks.MainView = Me.GridViewBooks
        Me.GridViewBooks.GridControl = Me.GridControlBooks
        Me.GridControlBooks.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewBooks})
        Me.GridControl_Vistas.MainView = Me.GridView_Vistas
        Me.GridView_Vistas.GridControl = Me.GridControl_Vistas
        Me.GridControl_Vistas.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Vistas})
        Me.GridControl_Filtros.MainView = Me.GridView_Filtros
        Me.GridView_Filtros.GridControl = Me.GridControl_Filtros
        Me.GridControl_Filtros.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Filtros})
        Me.GridControl_Ayuda.MainView = Me.GridView_Ayuda
        Me.GridView_Ayuda.GridControl = Me.GridControl_Ayuda
        Me.GridControl_Ayuda.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Ayuda})
        Me.GridControlF4.MainView = Me.GridView_F4
        Me.GridView_F4.GridControl = Me.GridControlF4
        Me.GridControlF4.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_F4})
        Me.GridControl_Reportes.MainView = Me.GridView_reportes
        Me.GridView_reportes.GridControl = Me.GridControl_Reportes
        Me.GridControl_Reportes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_reportes})
        Me.GridControl_subconjunto.MainView = Me.GridView_Subconjunto
        Me.GridView_Subconjunto.GridControl = Me.GridControl_subconjunto
        Me.GridControl_subconjunto.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Subconjunto})
        Me.GridControl_Integradores.MainView = Me.GridView_Integradores
        Me.GridView_Integradores.GridControl = Me.GridControl_Integradores
        Me.GridControl_Integradores.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Integradores})
        Me.GridColumn_descripcion_integrador.FieldName = "descripcion"
        Me.GridColumn_descripcion_integrador.Visible = True
        Me.GridView_Integradores.Columns.Add(Me.GridColumn_descripcion_integrador)
        Me.GridColumn_vistas_BookId.FieldName = "BookId"
        Me.GridColumn_vistas_BookId.Visible = True
        Me.GridView_Vistas.Columns.Add(Me.GridColumn_vistas_BookId)
        Me.GridColumn_BooksOrigen.FieldName = "BooksOrigen"
        Me.GridColumn_BooksOrigen.Visible = True
        Me.GridViewBooks.Columns.Add(Me.GridColumn_BooksOrigen)
        Me.GridColumn_BOOKS_booktype.FieldName = "booktype"
        Me.GridColumn_BOOKS_booktype.Visible = True
        Me.GridViewBooks.Columns.Add(Me.GridColumn_BOOKS_booktype)
        Me.GridColumn_vistas_PlantillaId.FieldName = "PlantillaId"
        Me.GridColumn_vistas_PlantillaId.Visible = True
        Me.GridView_Vistas.Columns.Add(Me.GridColumn_vistas_PlantillaId)
        Me.GridColumn_filtros_desc_doc.FieldName = "desc_doc"
        Me.GridColumn_filtros_desc_doc.Visible = True
        Me.GridView_Filtros.Columns.Add(Me.GridColumn_filtros_desc_doc)
        Me.GridColumn_Vistas_Book.FieldName = "Book"
        Me.GridColumn_Vistas_Book.Visible = True
        Me.GridView_Vistas.Columns.Add(Me.GridColumn_Vistas_Book)
        Me.GridColumn_Vistas_Plantilla.FieldName = "Plantilla"
        Me.GridColumn_Vistas_Plantilla.Visible = True
        Me.GridView_Vistas.Columns.Add(Me.GridColumn_Vistas_Plantilla)
        Me.GridColumn_cve_bloq.FieldName = "cve_bloq"
        Me.GridColumn_cve_bloq.Visible = True
        Me.GridViewBooks.Columns.Add(Me.GridColumn_cve_bloq)
        Me.GridColumn_des_bloq.FieldName = "des_bloq"
        Me.GridColumn_des_bloq.Visible = True
        Me.GridViewBooks.Columns.Add(Me.GridColumn_des_bloq)
        Me.GridColumn_nom_largo.FieldName = "nom_largo"
        Me.GridColumn_nom_largo.Visible = True
        Me.GridViewBooks.Columns.Add(Me.GridColumn_nom_largo)
        Me.GridColumn_Vista_Id.FieldName = "Vista_Id"
        Me.GridColumn_Vista_Id.Visible = True
        Me.GridView_Vistas.Columns.Add(Me.GridColumn_Vista_Id)
        Me.GridColumn_Vistas_Vista.FieldName = "Vista"
        Me.GridColumn_Vistas_Vista.Visible = True
        Me.GridView_Vistas.Columns.Add(Me.GridColumn_Vistas_Vista)
        Me.GridColumn_num_doc.FieldName = "num_doc"
        Me.GridColumn_num_doc.Visible = True
        Me.GridView_Filtros.Columns.Add(Me.GridColumn_num_doc)
        Me.GridColumn_description.FieldName = "description"
        Me.GridColumn_description.Visible = True
        Me.GridView_Filtros.Columns.Add(Me.GridColumn_description)
        Me.GridColumn_id.FieldName = "id"
        Me.GridColumn_id.Visible = True
        Me.GridView_Ayuda.Columns.Add(Me.GridColumn_id)
        Me.GridColumn_description_ayuda.FieldName = "description"
        Me.GridColumn_description_ayuda.Visible = True
        Me.GridView_Ayuda.Columns.Add(Me.GridColumn_description_ayuda)
        Me.GridColumn_Id_F4.FieldName = "Id"
        Me.GridColumn_Id_F4.Visible = True
        Me.GridView_F4.Columns.Add(Me.GridColumn_Id_F4)
        Me.GridColumn_Idhelp_f4.FieldName = "Idhelp"
        Me.GridColumn_Idhelp_f4.Visible = True
        Me.GridView_F4.Columns.Add(Me.GridColumn_Idhelp_f4)
        Me.GridColumn_nombretabla_f4.FieldName = "nombretabla"
        Me.GridColumn_nombretabla_f4.Visible = True
        Me.GridView_F4.Columns.Add(Me.GridColumn_nombretabla_f4)
        Me.GridColumn_NombreIdCampo_f4.FieldName = "NombreIdCampo"
        Me.GridColumn_NombreIdCampo_f4.Visible = True
        Me.GridView_F4.Columns.Add(Me.GridColumn_NombreIdCampo_f4)
        Me.GridColumn_id_reporte.FieldName = "id"
        Me.GridColumn_id_reporte.Visible = True
        Me.GridView_reportes.Columns.Add(Me.GridColumn_id_reporte)
        Me.GridColumn_Nombre_reporte.FieldName = "Nombre"
        Me.GridColumn_Nombre_reporte.Visible = True
        Me.GridView_reportes.Columns.Add(Me.GridColumn_Nombre_reporte)
        Me.GridColumn_descripcion_reporte.FieldName = "descripcion"
        Me.GridColumn_descripcion_reporte.Visible = True
        Me.GridView_reportes.Columns.Add(Me.GridColumn_descripcion_reporte)
        Me.GridColumn_tiporeportes_reporte.FieldName = "tiporeportes"
        Me.GridColumn_tiporeportes_reporte.Visible = True
        Me.GridView_reportes.Columns.Add(Me.GridColumn_tiporeportes_reporte)
        Me.GridColumn_num_doc_subconjunto.FieldName = "num_doc"
        Me.GridColumn_num_doc_subconjunto.Visible = True
        Me.GridView_Subconjunto.Columns.Add(Me.GridColumn_num_doc_subconjunto)
        Me.GridColumn_title_subconjunto.FieldName = "title"
        Me.GridColumn_title_subconjunto.Visible = True
        Me.GridView_Subconjunto.Columns.Add(Me.GridColumn_title_subconjunto)
        Me.GridColumn_code_subconjunto.FieldName = "code"
        Me.GridColumn_code_subconjunto.Visible = True
        Me.GridView_Subconjunto.Columns.Add(Me.GridColumn_code_subconjunto)
        Me.GridColumn_num_doc_integrador.FieldName = "num_doc"
        Me.GridColumn_num_doc_integrador.Visible = True
        Me.GridView_Integradores.Columns.Add(Me.GridColumn_num_doc_integrador)
        Me.GridColumn_clave_integrador.FieldName = "clave"
        Me.GridColumn_clave_integrador.Visible = True
        Me.GridView_Integradores.Columns.Add(Me.GridColumn_clave_integrador)
        Me.GridColumn_nombre_integrador.FieldName = "nombre"
        Me.GridColumn_nombre_integrador.Visible = True
        Me.GridView_Integradores.Columns.Add(Me.GridColumn_nombre_integrador)
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Name = "xAsisCheckBiblio"
        Me.Text = "Asistente de actualización de biblioteca"
        Me.ResumeLayout(False)
    End Sub

    Private components As System.ComponentModel.IContainer
End Class
End Namespace
