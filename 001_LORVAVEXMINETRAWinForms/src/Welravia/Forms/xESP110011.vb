' A project picker dialog that binds a list of project records to a grid and returns OK once the
' user chooses a project they are allowed to open. On first activation it shows the list it was
' handed; if that list is empty, it pulls the list from the license service and saves it locally.
' A toolbar command repeats that sync on demand. The bStart and bEnableEvents flags keep the setup
' to one run and stop handlers from running inside each other.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA

Namespace Welravia.Forms
Public Class xESP110011

    Public Property Projects As List(Of CLS_ProjectInfo)
    Public Property SelectedProject As CLS_ProjectInfo

    Private Sub xESP110011_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Activated fires every time the form regains focus, so bStart limits this setup to the
        ' first activation.
        If bStart Then
            bStart = False
            ' Clearing bEnableEvents while work runs stops other handlers here from starting until
            ' the Finally block sets it back.
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                'PAINT TITLE BARITEM FORMS
                FormNameBarStaticItem.Caption = Me.Name
                'SHOW FIND PANNEL
                ProjectsGridView.ShowFindPanel()
                Try
                    SerialKeyBarStaticItem.Caption = [GLOBAL].CONFIG.LicenseSerial
                    ProjectsGridControl.DataSource = Projects

                    ' RowCount is read after binding, so a Nothing or empty Projects list leads to
                    ' a sync from the server.
                    If ProjectsGridView.RowCount = 0 Then
                        ' This inner Try lets a failed sync show a message that includes the
                        ' server's reply, and the cursor and flags are still restored below.
                        Try
                            SincronizeAndCreateProjectFile()
                        Catch ex As Exception
                            MessageBox.Show(String.Format("Ocurrió un problema por lo cual usted no podrá utilizar esta opción. Intente más tarde. {0}{0}{0}La respuesta del servidor fue: {1}", vbNewLine, ex.Message))
                        End Try
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("xESP110011_Activated: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the grid and clicking OK both run this same handler.
    ''' </summary>
    Private Sub OKSimpleButton_Click(sender As Object, e As EventArgs) Handles ProjectsGridControl.DoubleClick, OKSimpleButton.Click

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If ProjectsGridView.RowCount > 0 Then
                    If ProjectsGridView.GetFocusedRow IsNot Nothing Then
                        SelectedProject = TryCast(ProjectsGridView.GetFocusedRow, CLS_ProjectInfo)
                        Dim ui As New CLS_ProjectPermit
                        Dim projectPermits As Hashtable = ui.GetProjectPermitions([GLOBAL].gUsuario.Iniciales)

                        ' An empty or Nothing permission table lets every project through.
                        ' Otherwise the entry for the selected Id decides. For example, with {5:
                        ' True, 7: False}, choosing Id 7 shows the refusal and keeps the dialog
                        ' open, while Id 5 closes it.
                        If projectPermits IsNot Nothing AndAlso projectPermits.Keys.Count > 0 AndAlso Not projectPermits(SelectedProject.Id) Then
                            MessageBox.Show("No tiene permiso para entrar a este proyecto, por favor contacte a su administrador del sistema.")
                        Else
                            ' Setting DialogResult before Close lets the caller check for OK and
                            ' then read SelectedProject.
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("OKSimpleButton_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub SincProjectsBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles UpdateInfoBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The success message appears only when the sync finishes without throwing. Any
                ' failure goes to the Catch below.
                If SincronizeAndCreateProjectFile() Then
                    MessageBox.Show("Sincronización realizada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("SincProjectsBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub PreviewBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        ProjectsGridControl.ShowPrintPreview()
    End Sub

    Private Sub Export2ExcelBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Export2ExcelBarButtonItem.ItemClick
        CLS_Excel.ExportAndOpenExcelFile(ProjectsGridControl)
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ProjectsGridView.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Runs its steps in order: activate the license service, fetch projects for the configured
    ''' serial, rebind the grid, then save the list. It returns True whenever it finishes and
    ''' reports problems only by throwing.
    ''' </summary>
    Private Function SincronizeAndCreateProjectFile() As Boolean
        Dim ui As New CLS_LicenseServiceProxy
        ui.LicenseServiceActive()
        Projects = ui.GetProjects([GLOBAL].CONFIG.LicenseSerial)
        ProjectsGridControl.DataSource = Projects

        'SERIALIZE PROJECTS
        Dim uProject As New CLS_Project
        ' The list is saved only after the grid is rebound, so an exception here leaves the fresh
        ' list on screen but unsaved.
        uProject.SerializeProjects(Projects)
        Return True
    End Function

End Class
End Namespace
