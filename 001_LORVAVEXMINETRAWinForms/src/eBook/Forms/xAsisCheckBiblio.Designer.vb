Namespace eBook.Forms
    Partial Class xAsisCheckBiblio
        Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

        Friend WithEvents F4WizardControl As DevExpress.XtraWizard.WizardControl
        Friend WithEvents WelcomeWizardPage1 As DevExpress.XtraWizard.WelcomeWizardPage
        Friend WithEvents BooksWizardPage As DevExpress.XtraWizard.WizardPage
        Friend WithEvents CompletionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
        Friend WithEvents VistasWizardPage As DevExpress.XtraWizard.WizardPage
        Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents AyudaWizardPage As DevExpress.XtraWizard.WizardPage
        Friend WithEvents ValidarConfWizardPage As DevExpress.XtraWizard.WizardPage
        Friend WithEvents FiltrosWizardPage As DevExpress.XtraWizard.WizardPage
        Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
        Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
        Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
        Friend WithEvents LicenciaTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents ProyectosLookUpEdit1 As DevExpress.XtraEditors.LookUpEdit
        Friend WithEvents ValidateSimpleButton As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents GridControlBooks As DevExpress.XtraGrid.GridControl
        Friend WithEvents GridViewBooks As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents GridColumn_cve_bloq As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_des_bloq As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_nom_largo As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridControl_Vistas As DevExpress.XtraGrid.GridControl
        Friend WithEvents GridView_Vistas As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents GridColumn_Vista_Id As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_Vistas_Vista As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridControl_Filtros As DevExpress.XtraGrid.GridControl
        Friend WithEvents GridView_Filtros As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents GridColumn_num_doc As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_description As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridControl_Ayuda As DevExpress.XtraGrid.GridControl
        Friend WithEvents GridView_Ayuda As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents GridColumn_id As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_description_ayuda As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents F4WizardPage As DevExpress.XtraWizard.WizardPage
        Friend WithEvents GridControlF4 As DevExpress.XtraGrid.GridControl
        Friend WithEvents GridView_F4 As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents GridColumn_Id_F4 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_Idhelp_f4 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_nombretabla_f4 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_NombreIdCampo_f4 As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents ReportesWizardPage As DevExpress.XtraWizard.WizardPage
        Friend WithEvents SubconjuntoWizardPage As DevExpress.XtraWizard.WizardPage
        Friend WithEvents GridControl_Reportes As DevExpress.XtraGrid.GridControl
        Friend WithEvents GridView_reportes As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents GridColumn_id_reporte As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_Nombre_reporte As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_descripcion_reporte As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_tiporeportes_reporte As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridControl_subconjunto As DevExpress.XtraGrid.GridControl
        Friend WithEvents GridView_Subconjunto As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents GridColumn_num_doc_subconjunto As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_title_subconjunto As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_code_subconjunto As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents IntegradoresWizardPage As DevExpress.XtraWizard.WizardPage
        Friend WithEvents GridControl_Integradores As DevExpress.XtraGrid.GridControl
        Friend WithEvents GridView_Integradores As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents GridColumn_num_doc_integrador As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_clave_integrador As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents GridColumn_nombre_integrador As DevExpress.XtraGrid.Columns.GridColumn
    End Class
End Namespace
