' Lets a user's project permissions be edited by ticking projects in a grid and saving them. On
' load, the grid is bound to the supplied project list. If that list has no rows, projects are
' fetched from the license service first. Permissions stored for the given initials are then
' checked in the grid. Saving sends a table of project Id to checked state, built from every row.
' The event flags are cleared while each handler runs and restored in Finally blocks, so
' overlapping clicks do nothing.
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects

Namespace ABCP.Forms

Public Class xPWC300010

    ''' <summary>
    ''' Filled by the caller before the form loads; if it has no rows, loading replaces it with the
    ''' list fetched from the license service.
    ''' </summary>
    Property Projects As List(Of CLS_ProjectInfo)
    ''' <summary>
    ''' Initials whose permissions are loaded on open and written on save; when empty, no
    ''' permissions are loaded.
    ''' </summary>
    Property Iniciales As String

    ''' <summary>
    ''' Created in Load only after the grid is bound; LoadProjectPermitions calls it without a null
    ''' check, so it must exist before that method runs.
    ''' </summary>
    Private CheckMarkSelection As GridCheckMarksSelection


    ''' <summary>
    ''' Evento lanzado al cargar la ventana
    ''' </summary>
    Private Sub xPWC300010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name
                ProjectsGridView.ShowFindPanel()

                Try
                    ProjectsGridControl.DataSource = Projects
                    ' An empty grid triggers a sync, and a sync failure gets its own message so
                    ' the rest of loading still goes on.
                    If (ProjectsGridView.RowCount = 0) Then
                        'Buscamos sincronizar la información
                        Try
                            SincronizeAndCreateProjectFile()
                        Catch ex As Exception
                            MessageBox.Show(String.Format("Ocurrió un problema por lo cual usted no podrá utilizar esta opción. Intente más tarde. {0}{0}{0}La respuesta del servidor fue: {1}", vbCrLf, ex.Message))
                        End Try
                    End If

                    ' Built after any sync, so the checkmarks attach to the grid whose data source
                    ' has just been set.
                    CheckMarkSelection = New GridCheckMarksSelection(ProjectsGridView)
                    If Not String.IsNullOrEmpty(Iniciales) Then
                        InicialesButtonEdit.Text = Iniciales
                        LoadProjectPermitions(Iniciales)
                        Me.ProjectsGridControl.Focus()
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("xPWC300010_Load: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub


    ''' <summary>
    ''' Evento de clic en el botón actualizar proyectos
    ''' </summary>
    Private Sub ActualizarProyectosBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ActualizarProyectosBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.Cursor = Cursors.WaitCursor
                If SincronizeAndCreateProjectFile() Then
                    LoadProjectPermitions(Iniciales)
                    MessageBox.Show("Sincronización realizada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("ActualizarProyectosBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Evento de clic en el botón guardar
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim permisivosProyectoHash As New Hashtable

                'Limpiar la información del grid
                ProjectsGridView.ApplyFindFilter("")
                ProjectsGridView.ClearColumnsFilter()

                For i As Integer = 0 To ProjectsGridView.RowCount - 1
                    ' The key is the project Id, so two projects with the same Id leave only the
                    ' later row's checked state.
                    permisivosProyectoHash.Item(CType(ProjectsGridControl.DataSource, List(Of CLS_ProjectInfo)).Item(i).Id) = CheckMarkSelection.IsRowSelected(i)
                Next

                Dim ProjectPermitionClass As New CLS_ProjectPermit
                ProjectPermitionClass.SaveProjectPermitions(Iniciales, permisivosProyectoHash)
                MessageBox.Show("Permisivos de proyecto guardados correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()

            Catch ex As Exception
                MessageBox.Show(String.Format("SaveBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Any failure in the service call or the serialization comes back as an exception, which
    ''' callers catch; on completion the result is True.
    ''' </summary>
    Private Function SincronizeAndCreateProjectFile() As Boolean
        Dim LicenseService As New CLS_LicenseServiceProxy
        LicenseService.LicenseServiceActive()

        ' Replaces Projects with the service's list for the configured serial, and it is rebound
        ' to the grid on the next line.
        Projects = LicenseService.GetProjects(CONFIG.LicenseSerial)

        ProjectsGridControl.DataSource = Projects

        Dim pClass As New CLS_Project
        ' Saves the fetched list through CLS_Project.
        pClass.SerializeProjects(Projects)

        Return True
    End Function

    Private Function LoadProjectPermitions(ByVal Iniciales As String) As Boolean
        ' Selection is cleared first, so projects missing from the stored table or stored as
        ' DBNull end up unchecked.
        CheckMarkSelection.ClearSelection()
        Dim projectList As List(Of CLS_ProjectInfo) = ProjectsGridControl.DataSource
        If Not projectList Is Nothing Then
            If Not String.IsNullOrEmpty(Iniciales) Then
                Dim Proyecto As New CLS_ProjectPermit
                Dim permisivosProyecto As Hashtable = Proyecto.GetProjectPermitions(Iniciales)

                If Not permisivosProyecto Is Nothing Then
                    If permisivosProyecto.Keys.Count > 0 Then
                        ProjectsGridView.ApplyFindFilter("")
                        ProjectsGridView.ClearColumnsFilter()
                        For index = 0 To projectList.Count - 1
                            Dim idProyecto As Integer = projectList(index).Id
                            ' A Hashtable lookup gives Nothing for a missing key. For example,
                            ' with stored {5: True, 7: DBNull}, the row with Id 5 is checked and
                            ' Id 7 stays unchecked.
                            Dim esPermitido As Object = permisivosProyecto.Item(idProyecto)
                            If Not esPermitido Is Nothing Then
                                If Not IsDBNull(esPermitido) Then
                                    ' The index comes from the list, not the grid, which is why
                                    ' the filters were cleared above so the two match.
                                    CheckMarkSelection.SelectRow(index, CBool(esPermitido))
                                End If
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Function
End Class
End Namespace
