' Hosts a schedules control on a ribbon form and forwards the form's lifecycle and button clicks
' to it. On load it shows the form's name in the status bar and asks the control to load its data.
' The Agregar, Editar, Borrar and Ejecutar buttons each call the control method of the same name.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.Core.BusinessObjects
Imports LORVAVEX.MINETRA.Core.Interfaces
Imports LORVAVEX.MINETRA.Global.Common
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraBars
Imports DevExpress.XtraPivotGrid
Imports LORVAVEX.MINETRA.Global
Imports DevExpress.XtraRichEdit
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraBars.Ribbon
Imports System.Drawing.Imaging


Namespace eBOOK.Forms
    Partial Public Class xEBD600010
        Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

        Public Sub New()

            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.

        End Sub

        ''' <summary>
        ''' Any exception during startup is caught and shown to the user, so the form still opens
        ''' even if LoadData fails.
        ''' </summary>
        Private Sub xEBD600010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
            Try

                ' The caption uses the form's Name property rather than its window title.
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.CtrL_Schedules1.LoadData()

            Catch ex As Exception
                MessageBox.Show(String.Format("xEBD600010_Load: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try
        End Sub

        ''' <summary>
        ''' The four ribbon handlers hold no logic of their own. Each calls the matching
        ''' CtrL_Schedules1 method, and errors there are not caught here.
        ''' </summary>
        Private Sub AgregarBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AgregarBarButtonItem.ItemClick
            Me.CtrL_Schedules1.Agregar()
        End Sub

        Private Sub EditarBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EditarBarButtonItem.ItemClick
            Me.CtrL_Schedules1.Editar()
        End Sub

        Private Sub BorrarBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BorrarBarButtonItem.ItemClick
            Me.CtrL_Schedules1.Borrar()
        End Sub


        Private Sub EjecutarBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EjecutarBarButtonItem.ItemClick
            Me.CtrL_Schedules1.Ejecutar()
        End Sub

    End Class
End Namespace
