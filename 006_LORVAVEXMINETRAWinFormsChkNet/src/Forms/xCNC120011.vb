' Lets the user pick one project from those tied to a license and hand it back to the caller. When
' the license control reports a validated license, its serial key is used to fetch the projects
' into the grid, and the grid's layout group is then shown. Choosing a project stores the focused
' row in ProjectInfo, sets the dialog result to OK and closes the form. A double-click on the grid
' takes the same path. The bEnableEvents flag keeps these handlers from re-entering each other.
Imports System.Windows
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Namespace Forms
Public Class xCNC120011

    ''' <summary>
    ''' Set only by the selection handler, so the caller should read it after the dialog returns OK.
    ''' </summary>
    Public Property ProjectInfo As CLS_ProjectInfo

    Private Sub ValidateLicenseXtraUserControl1_LicenseValidated(Sender As Object, e As EventArgs) Handles ValidateLicenseXtraUserControl1.LicenseValidated
        ' The flag is cleared while the handler runs, and Finally restores it even on error.
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Cursor = Cursors.WaitCursor
                If ValidateLicenseXtraUserControl1.LicenseInfo IsNot Nothing Then
                    SetProgramMessage("Obteniendo la informacion de los proyectos...")
                    ' Cleared first so that a failed query leaves the grid empty rather than
                    ' showing the earlier projects.
                    ProjetsGridControl.DataSource = Nothing
                    Dim Result = ValidateLicenseXtraUserControl1.LicenseServiceProxy.GetProjects(ValidateLicenseXtraUserControl1.LicenseInfo.SerialKey)
                    ProjetsGridControl.DataSource = Result
                    ProjectsGridView.BestFitColumns()
                    ' Reached only after a successful load, so the grid group stays hidden until
                    ' then.
                    ProjectsLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Else
                    MessageBox.Show("No ha especificado la licencia para obtener los proyectos.")
                End If
            Catch ex As Exception
                MessageBox.Show($"ValidateLicenseXtraUserControl1_LicenseValidated: {ex.Message}")
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

    Private Sub SelectionBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SelectionBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Cursor = Cursors.WaitCursor
                ProjectInfo = ProjectsGridView.GetFocusedRow
                ' Setting the result before Close lets the caller of ShowDialog see OK.
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            Catch ex As Exception
                MessageBox.Show($"SelectionBarButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ProjetsGridControl_DoubleClick(sender As Object, e As EventArgs) Handles ProjetsGridControl.DoubleClick
        ' Runs the selection handler, including its flag guard.
        SelectionBarButtonItem.PerformClick()
    End Sub
End Class
End Namespace
