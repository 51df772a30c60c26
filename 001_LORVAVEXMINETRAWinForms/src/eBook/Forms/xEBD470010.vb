' Holds, as fields of the xEBD470010 ribbon form, its layout items, a parameter-editing toolbar
' and panel, ribbon page items, an XML file button editor and an image collection, together with
' private references to dashboard data and a business-layer object.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Dashboard
Imports DevExpress.DashboardCommon
Imports DevExpress.DataAccess.DataFederation
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.DataAccess.Sql
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Business.Objects
Imports DevExpress.DataAccess.DataFederation.Designer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DataObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Reports


Namespace eBOOK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class xEBD470010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, any Handles clause naming one of them follows
    ''' whatever control the field currently holds, so assigning a new control to the field moves
    ''' those handlers with it.
    ''' </summary>
    Friend WithEvents HelpLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EnvironmentVariableLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FiltroPadreLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AyudaMultipleLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ParameterEditorToolStrip As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' The accept and cancel buttons are separate WithEvents fields, so each one can have its own
    ''' Click handler.
    ''' </summary>
    Friend WithEvents tsbAcceptParameter As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelParameter As System.Windows.Forms.ToolStripButton
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents XMLFileButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents SettingPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DesignerBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OptionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ParameterEditionPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ParamsBarButtonItem As DevExpress.XtraBars.BarButtonItem

#Region "Atributos Parámetros"
    ''' <summary>
    ''' Both flags start as False, as every Boolean field does until code sets it.
    ''' </summary>
    Private isNew As Boolean

    Private bParameterNewRow As Boolean

    ''' <summary>
    ''' HelpTable, DashboardBal and the reference fields below all start as Nothing, so code that
    ''' reads them before they are assigned gets a null reference.
    ''' </summary>
    Private HelpTable As DataTable
    Private DashboardBal As CLS_DashboardBAL

    ''' <summary>
    ''' Variable para obtener los tipos de preguntas formuladas en el año seleccionado en la interfaz de usuario.
    ''' </summary>
    ''' <remarks></remarks>
    Private AllQuestions As List(Of CLS_ReportQuestionInfo)
    ''' <summary>
    ''' m_DashboardQuestionInfo holds a reference to a list, not a list itself, so adding to it
    ''' before a List is created or assigned raises a NullReferenceException.
    ''' </summary>
    Private m_DashboardInfo As CLS_DashboardInfo
    Private m_DashboardQuestionInfo As List(Of CLS_DashboardQuestionInfo)
#End Region


End Class
End Namespace
