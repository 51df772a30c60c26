Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCNM100011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LicenseRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.SecurityRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ProjectsRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.AdministrationRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.LicenseRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SecurityRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ProjectsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ProductsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AdministrationRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ValidateLicenseBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LicenseProjectsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LicenseKeyProjectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SecurityCodeBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SecurityProfileBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SecurityAdmBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.InitialWizardBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProjectsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LibrariesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProductsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PredefinedProgramsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.InstallMinetraBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LicenseAdmBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LicenseReportsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SetAsLibraryBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ValidateLicenseBarButtonItem, Me.LicenseProjectsBarButtonItem, Me.LicenseKeyProjectBarButtonItem, Me.SecurityCodeBarButtonItem, Me.SecurityProfileBarButtonItem, Me.SecurityAdmBarButtonItem, Me.InitialWizardBarButtonItem, Me.ProjectsBarButtonItem, Me.LibrariesBarButtonItem, Me.ProductsBarButtonItem, Me.PredefinedProgramsBarButtonItem, Me.InstallMinetraBarButtonItem, Me.LicenseAdmBarButtonItem, Me.LicenseReportsBarButtonItem, Me.SetAsLibraryBarButtonItem})
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.LicenseRibbonPage, Me.SecurityRibbonPage, Me.ProjectsRibbonPage, Me.AdministrationRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(900, 132)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Location = New System.Drawing.Point(0, 132)
        Me.ClientPanel.Size = New System.Drawing.Size(900, 300)
        '
        'LicenseRibbonPage
        '
        Me.LicenseRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.LicenseRibbonPageGroup})
        Me.LicenseRibbonPage.Name = "LicenseRibbonPage"
        Me.LicenseRibbonPage.Text = "Licencia"
        '
        'SecurityRibbonPage
        '
        Me.SecurityRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.SecurityRibbonPageGroup})
        Me.SecurityRibbonPage.Name = "SecurityRibbonPage"
        Me.SecurityRibbonPage.Text = "Seguridad"
        '
        'ProjectsRibbonPage
        '
        Me.ProjectsRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ProjectsRibbonPageGroup, Me.ProductsRibbonPageGroup})
        Me.ProjectsRibbonPage.Name = "ProjectsRibbonPage"
        Me.ProjectsRibbonPage.Text = "Proyectos y productos"
        '
        'AdministrationRibbonPage
        '
        Me.AdministrationRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.AdministrationRibbonPageGroup})
        Me.AdministrationRibbonPage.Name = "AdministrationRibbonPage"
        Me.AdministrationRibbonPage.Text = "Administración"
        '
        'LicenseRibbonPageGroup
        '
        Me.LicenseRibbonPageGroup.ItemLinks.Add(Me.ValidateLicenseBarButtonItem)
        Me.LicenseRibbonPageGroup.ItemLinks.Add(Me.LicenseProjectsBarButtonItem)
        Me.LicenseRibbonPageGroup.ItemLinks.Add(Me.LicenseKeyProjectBarButtonItem)
        Me.LicenseRibbonPageGroup.Name = "LicenseRibbonPageGroup"
        Me.LicenseRibbonPageGroup.Text = "Licencia"
        '
        'SecurityRibbonPageGroup
        '
        Me.SecurityRibbonPageGroup.ItemLinks.Add(Me.SecurityCodeBarButtonItem)
        Me.SecurityRibbonPageGroup.ItemLinks.Add(Me.SecurityProfileBarButtonItem)
        Me.SecurityRibbonPageGroup.ItemLinks.Add(Me.SecurityAdmBarButtonItem)
        Me.SecurityRibbonPageGroup.ItemLinks.Add(Me.InitialWizardBarButtonItem)
        Me.SecurityRibbonPageGroup.Name = "SecurityRibbonPageGroup"
        Me.SecurityRibbonPageGroup.Text = "Seguridad"
        '
        'ProjectsRibbonPageGroup
        '
        Me.ProjectsRibbonPageGroup.ItemLinks.Add(Me.ProjectsBarButtonItem)
        Me.ProjectsRibbonPageGroup.ItemLinks.Add(Me.LibrariesBarButtonItem)
        Me.ProjectsRibbonPageGroup.ItemLinks.Add(Me.InstallMinetraBarButtonItem)
        Me.ProjectsRibbonPageGroup.Name = "ProjectsRibbonPageGroup"
        Me.ProjectsRibbonPageGroup.Text = "Proyectos"
        '
        'ProductsRibbonPageGroup
        '
        Me.ProductsRibbonPageGroup.ItemLinks.Add(Me.ProductsBarButtonItem)
        Me.ProductsRibbonPageGroup.ItemLinks.Add(Me.PredefinedProgramsBarButtonItem)
        Me.ProductsRibbonPageGroup.Name = "ProductsRibbonPageGroup"
        Me.ProductsRibbonPageGroup.Text = "Productos"
        '
        'AdministrationRibbonPageGroup
        '
        Me.AdministrationRibbonPageGroup.ItemLinks.Add(Me.LicenseAdmBarButtonItem)
        Me.AdministrationRibbonPageGroup.ItemLinks.Add(Me.LicenseReportsBarButtonItem)
        Me.AdministrationRibbonPageGroup.ItemLinks.Add(Me.SetAsLibraryBarButtonItem)
        Me.AdministrationRibbonPageGroup.Name = "AdministrationRibbonPageGroup"
        Me.AdministrationRibbonPageGroup.Text = "Administración de licencias"
        '
        'ValidateLicenseBarButtonItem
        '
        Me.ValidateLicenseBarButtonItem.Caption = "Validar licencia"
        Me.ValidateLicenseBarButtonItem.Id = 1
        Me.ValidateLicenseBarButtonItem.Name = "ValidateLicenseBarButtonItem"
        '
        'LicenseProjectsBarButtonItem
        '
        Me.LicenseProjectsBarButtonItem.Caption = "Seleccionar proyecto"
        Me.LicenseProjectsBarButtonItem.Id = 2
        Me.LicenseProjectsBarButtonItem.Name = "LicenseProjectsBarButtonItem"
        '
        'LicenseKeyProjectBarButtonItem
        '
        Me.LicenseKeyProjectBarButtonItem.Caption = "Proyecto por clave de licencia"
        Me.LicenseKeyProjectBarButtonItem.Id = 3
        Me.LicenseKeyProjectBarButtonItem.Name = "LicenseKeyProjectBarButtonItem"
        '
        'SecurityCodeBarButtonItem
        '
        Me.SecurityCodeBarButtonItem.Caption = "Código de seguridad"
        Me.SecurityCodeBarButtonItem.Id = 4
        Me.SecurityCodeBarButtonItem.Name = "SecurityCodeBarButtonItem"
        '
        'SecurityProfileBarButtonItem
        '
        Me.SecurityProfileBarButtonItem.Caption = "Perfil de seguridad"
        Me.SecurityProfileBarButtonItem.Id = 5
        Me.SecurityProfileBarButtonItem.Name = "SecurityProfileBarButtonItem"
        '
        'SecurityAdmBarButtonItem
        '
        Me.SecurityAdmBarButtonItem.Caption = "Datos de seguridad de la licencia"
        Me.SecurityAdmBarButtonItem.Id = 6
        Me.SecurityAdmBarButtonItem.Name = "SecurityAdmBarButtonItem"
        '
        'InitialWizardBarButtonItem
        '
        Me.InitialWizardBarButtonItem.Caption = "Configuración inicial"
        Me.InitialWizardBarButtonItem.Id = 7
        Me.InitialWizardBarButtonItem.Name = "InitialWizardBarButtonItem"
        '
        'ProjectsBarButtonItem
        '
        Me.ProjectsBarButtonItem.Caption = "Administrar proyectos"
        Me.ProjectsBarButtonItem.Id = 8
        Me.ProjectsBarButtonItem.Name = "ProjectsBarButtonItem"
        '
        'LibrariesBarButtonItem
        '
        Me.LibrariesBarButtonItem.Caption = "Bibliotecas"
        Me.LibrariesBarButtonItem.Id = 9
        Me.LibrariesBarButtonItem.Name = "LibrariesBarButtonItem"
        '
        'ProductsBarButtonItem
        '
        Me.ProductsBarButtonItem.Caption = "Productos del proyecto"
        Me.ProductsBarButtonItem.Id = 10
        Me.ProductsBarButtonItem.Name = "ProductsBarButtonItem"
        '
        'PredefinedProgramsBarButtonItem
        '
        Me.PredefinedProgramsBarButtonItem.Caption = "Programas predefinidos"
        Me.PredefinedProgramsBarButtonItem.Id = 11
        Me.PredefinedProgramsBarButtonItem.Name = "PredefinedProgramsBarButtonItem"
        '
        'InstallMinetraBarButtonItem
        '
        Me.InstallMinetraBarButtonItem.Caption = "Instalar y migrar proyectos"
        Me.InstallMinetraBarButtonItem.Id = 12
        Me.InstallMinetraBarButtonItem.Name = "InstallMinetraBarButtonItem"
        '
        'LicenseAdmBarButtonItem
        '
        Me.LicenseAdmBarButtonItem.Caption = "Menú de licencias"
        Me.LicenseAdmBarButtonItem.Id = 13
        Me.LicenseAdmBarButtonItem.Name = "LicenseAdmBarButtonItem"
        '
        'LicenseReportsBarButtonItem
        '
        Me.LicenseReportsBarButtonItem.Caption = "Reportes de licencias"
        Me.LicenseReportsBarButtonItem.Id = 14
        Me.LicenseReportsBarButtonItem.Name = "LicenseReportsBarButtonItem"
        '
        'SetAsLibraryBarButtonItem
        '
        Me.SetAsLibraryBarButtonItem.Caption = "Marcar como biblioteca"
        Me.SetAsLibraryBarButtonItem.Id = 15
        Me.SetAsLibraryBarButtonItem.Name = "SetAsLibraryBarButtonItem"
        '
        'xCNM100011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(900, 455)
        Me.Name = "xCNM100011"
        Me.Text = "CHK_NET - Licencias y proyectos"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LicenseRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents SecurityRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ProjectsRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents AdministrationRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents LicenseRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SecurityRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ProjectsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ProductsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AdministrationRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ValidateLicenseBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LicenseProjectsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LicenseKeyProjectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SecurityCodeBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SecurityProfileBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SecurityAdmBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents InitialWizardBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProjectsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LibrariesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProductsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PredefinedProgramsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents InstallMinetraBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LicenseAdmBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LicenseReportsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SetAsLibraryBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
