Namespace eBOOK.Forms
Partial Class xEBC560013

    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents GeneralBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents ProgressRepositoryItemProgressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents FilterBar As DevExpress.XtraBars.Bar
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLargeButtonItem1 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents SelectAllRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SubsetGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SubsetRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents PrincipalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ProcessesRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SendEmailBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FilterBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents UpdateBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SignDocumentBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CancelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DescartarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TerminarCicloBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RegistrarLlamadaBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CalendarizarSeguimientoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HistoralSeguimientosBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SeguimientoRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SubSetGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FirmaXLoteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FirmasPorLoteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
    Friend WithEvents Timer As Timer
    Friend WithEvents DetSubSetGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents AgregarDoctoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DigitalizadorRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents CicloFirmasDPFBackgroundWorker As System.ComponentModel.BackgroundWorker
End Class
End Namespace
