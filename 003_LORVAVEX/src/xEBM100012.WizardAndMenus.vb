' Part of the main ribbon MDI form. It checks whether the stored client configuration names a
' client and, if not, runs a modal setup wizard. It also routes two ribbon buttons to
' PerformOption with fixed option keys. The configuration check shows the wait cursor while it
' runs, and restores the default cursor and clears the program message even when loading fails.
Imports LORVAVEX.eBook
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList.Data
Imports System.Threading.Thread
Imports SpreadsheetGear
Imports SpreadsheetGear.Windows.Forms
Imports Microsoft.SqlServer.Types
Imports System.Data.SqlClient
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils

Partial Public Class xEBM100012
    Inherits LORVAVEX.MINETRA.WinForms.MinetraMainMenuRibbonMDIForm

#Region " Metodos win core "

    Private Function ChekWizardConfigurationInfo() As Boolean
        Dim result As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim clientConfiguration As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration()
            Dim configurationInfo As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo = clientConfiguration.GetConfig()
            ' Only a null or empty ClientName opens the wizard; any configured name skips it.
            If String.IsNullOrEmpty(configurationInfo.ClientName) Then
                ' Using disposes the wizard form once its modal dialog closes.
                Using wizardForm As New LORVAVEX.MINETRA.WinForms.Welravia.Forms.xESC320010()
                    wizardForm.ShowDialog()
                End Using
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs whether or not GetConfig or the wizard throws, so the form does not stay in the
            ' busy state.
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
        Return result
    End Function

#End Region

#Region "Evento para crear un libro virtual proviniente de Oracle"
    Private Sub NewVirtualBookOracleBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewVirtualBookOracleBarButtonItem.ItemClick
        ' The Oracle button reuses the NewVirtualBookBarButtonItem_ItemClick option key and passes
        ' FA as the second argument.
        PerformOption("NewVirtualBookBarButtonItem_ItemClick", "FA")
    End Sub
#End Region

#Region "Actualizar Menu de Proyecto"
    Private Sub ActualizarMenusProyectoBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ActualizarMenusProyectoBarButtonItem.ItemClick
        PerformOption("ActualizarMenusProyectoBarButtonItem_ItemClick", "XEBW100010")
    End Sub

#End Region

End Class
