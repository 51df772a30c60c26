' Builds a read-only grid that compares the permissions of several user groups side by side. On
' first load the form turns the ids in GroupsIds into group objects, then LoadData builds a
' DataTable. It has one row per permission of every system, one "SI"/"NO" column per group and a
' combined column. Rows for administrator level and weekday access are appended at the end. The
' table is bound to PermisivosGridControl and grouped by system. The toolbar button hands the same
' grid to CLS_Excel for export.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Namespace ABCP.Forms
Public Class xPWC330010
    ''' <summary>
    ''' Group objects in the same order as GroupsIds. LoadData relies on this order to pair each
    ''' group with its permission set by position.
    ''' </summary>
    Private ListGroupsInfo As New List(Of PROCNASA.Classes.CLS_GROUP)

    ''' <summary>
    ''' Must be assigned before the form loads. If it is Nothing, reading Count throws, and the
    ''' Catch in the Load handler shows the message. Its order sets the left-to-right order of the
    ''' group columns.
    ''' </summary>
    Public Property GroupsIds As List(Of Integer)

    ''' <summary>
    ''' Read only inside LoadData, so changing it after the form has loaded does not affect the grid
    ''' until LoadData runs again.
    ''' </summary>
    Public Property VisibleColumnResolutivo As Boolean = True

    Private Sub xPWC330010_Load(sender As Object, e As EventArgs) Handles Me.Load

        If bStart Then
            bStart = False ' Se pone False para no volver a ejecutarse si se minimiza y maximiza

            ' Turned off while the grid is built and restored in Finally, so it is re-enabled even
            ' when loading fails.
            If bEnableEvents Then
                bEnableEvents = False

                Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Name
                Try
                    ' With an empty list no group columns are created. The grid then shows only
                    ' system and permission names, and the Resultante cells stay empty because
                    ' each combined value is set only when at least one group exists.
                    If GroupsIds.Count > 0 Then
                        GroupsIds.ForEach(
                            Sub(Id As Integer)
                                ListGroupsInfo.Add(PROCNASA.Classes.CLS_GROUP.GetGroupById_(Id))
                            End Sub)
                    End If
                    ' Runs only after ListGroupsInfo is complete, because the column layout is
                    ' taken from that list.
                    LoadData()
                Catch ex As Exception
                    MessageBox.Show($"xPWC330010_Load: {ex.Message}")
                Finally
                    SetProgramMessage("")
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try

            End If

        End If
    End Sub

    Private Sub ExportarExcelBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportarExcelBarButtonItem.ItemClick
        CLS_Excel.ExportAndOpenExcelFile(PermisivosGridControl)
    End Sub

    ''' <summary>
    ''' Builds the table in three parts: the fixed columns plus one column per group, the permission
    ''' rows for each system, and the eight summary rows. Each group column is named with the group
    ''' ID as text, and every cell lookup below uses that same key.
    ''' </summary>
    Private Sub LoadData()
        Dim dt As DataTable
        Dim column As DataColumn
        Dim row As DataRow
        Dim dtPermissions As DataTable
        Try
            dt = New DataTable
            column = New DataColumn With {.ColumnName = "Sistema", .Caption = "SISTEMA"}
            dt.Columns.Add(column)
            column = New DataColumn With {.ColumnName = "Permiso", .Caption = "PERMISO"}
            dt.Columns.Add(column)

            ListGroupsInfo.ForEach(
            Sub(group As CLS_GROUP)
                ' A duplicate id in GroupsIds would give two columns with the same name, so
                ' DataTable.Columns.Add throws and the Catch at the end of this method reports it.
                column = New DataColumn With {.ColumnName = CStr(group.ID), .Caption = group.Descripcion}
                dt.Columns.Add(column)
            End Sub)

            column = New DataColumn With {.ColumnName = "Resultante", .Caption = "RESOLUTIVO"}
            dt.Columns.Add(column)

            Dim PermisosGroup As List(Of CLS_PERMISOS)
            Dim dtSystems As DataTable = PROCNASA.Classes.CLS_SISTEMA.GetAllSistemas_()
            Dim nPermitInGroup As Integer
            Dim ResultantPermission As List(Of String)
            Dim PermissionCount As Integer
            Dim systemID As String
            For i_system As Integer = 1 To dtSystems.Rows.Count
                systemID = CStr(dtSystems.Rows(i_system - 1)("ID"))
                PermisosGroup = New List(Of CLS_PERMISOS)
                ' Loads one permission set per group for this system, in GroupsIds order, so
                ' PermisosGroup(n) belongs to the n-th entry of ListGroupsInfo.
                GroupsIds.ForEach(
                Sub(idGroup As Integer)
                    Dim PermisoGroupDt As CLS_PERMISOS = PROCNASA.Classes.CLS_PERMISOS.GetPermByGroupAndSystem_(CInt(systemID), idGroup)
                    PermisosGroup.Add(PermisoGroupDt)
                End Sub)

                dtPermissions = PROCNASA.Classes.CLS_PERMISOS.GetAllPermisosBySystem_(CInt(systemID))
                ResultantPermission = New List(Of String)
                For i_permission As Integer = 1 To dtPermissions.Rows.Count

                    row = dt.NewRow
                    ' A leading space makes these two system names sort before names that start
                    ' with a letter when the grid groups rows by Sistema.
                    If dtSystems.Rows(i_system - 1)("DESSIS99") = "Welravia" Or dtSystems.Rows(i_system - 1)("DESSIS99") = "eBOOK" Then
                        row("Sistema") = $" {dtSystems.Rows(i_system - 1)("DESSIS99")}"
                    Else
                        row("Sistema") = dtSystems.Rows(i_system - 1)("DESSIS99")
                    End If

                    row("Permiso") = dtPermissions.Rows(i_permission - 1)("DESPERMIT")
                    ' The numeric PERMISO field is used as the index into each group's
                    ' CLS_PERMISOS, so the same position means the same permission in every group.
                    PermissionCount = CInt(dtPermissions.Rows(i_permission - 1)("PERMISO"))

                    nPermitInGroup = 0
                    ListGroupsInfo.ForEach(
                    Sub(group As CLS_GROUP)
                        ' nPermitInGroup advances together with ListGroupsInfo, which keeps each
                        ' group column paired with that group's own permission set.
                        row(group.ID.ToString) = If(PermisosGroup(nPermitInGroup)(PermissionCount), "SI", "NO")
                        nPermitInGroup += 1
                    End Sub)

                    ' Reused for every row, so it is cleared first. The combined value is a
                    ' logical OR across groups. For example, with two groups holding "NO" and
                    ' "SI", Resultante becomes "SI", and it becomes "NO" only when every group
                    ' says "NO".
                    ResultantPermission.Clear()
                    If ListGroupsInfo.Count > 0 Then
                        For Each Group As CLS_GROUP In ListGroupsInfo
                            ResultantPermission.Add(CStr(row(Group.ID.ToString)))
                        Next
                        row("Resultante") = If(ResultantPermission.Contains("SI"), "SI", "NO")
                    End If
                    dt.Rows.Add(row)
                Next

            Next


            ' The summary rows use an empty Sistema, so they all fall into one grid group. An
            ' empty key sorts ahead of the system names.
            Dim ResultantPermis As New List(Of String)
            row = dt.NewRow
            row("Sistema") = ""
            row("Permiso") = "Es Administrador?"
            ListGroupsInfo.ForEach(
                    Sub(group As CLS_GROUP)
                        ' Only Nivel equal to 1 counts as administrator. Any other level shows
                        ' "NO".
                        row(group.ID.ToString) = If(group.Nivel = 1, "SI", "NO")
                    End Sub)

            ResultantPermis.Clear()
            If ListGroupsInfo.Count > 0 Then
                For Each Group As CLS_GROUP In ListGroupsInfo
                    ResultantPermis.Add(CStr(row(Group.ID.ToString)))
                Next
                row("Resultante") = If(ResultantPermis.Contains("SI"), "SI", "NO")
            End If

            dt.Rows.Add(row)


            ' Each weekday row follows the same pattern: read the day flag for each group, then OR
            ' the values into Resultante.
            row = dt.NewRow
            row("Sistema") = ""
            row("Permiso") = "Acceso Lunes"
            ListGroupsInfo.ForEach(
                    Sub(group As CLS_GROUP)
                        row(group.ID.ToString) = If(group.Lunes, "SI", "NO")
                    End Sub)


            ResultantPermis.Clear()
            If ListGroupsInfo.Count > 0 Then
                For Each Group As CLS_GROUP In ListGroupsInfo
                    ResultantPermis.Add(CStr(row(Group.ID.ToString)))
                Next
                row("Resultante") = If(ResultantPermis.Contains("SI"), "SI", "NO")
            End If

            dt.Rows.Add(row)


            row = dt.NewRow
            row("Sistema") = ""
            row("Permiso") = "Acceso Martes"
            ListGroupsInfo.ForEach(
                    Sub(group As CLS_GROUP)
                        row(group.ID.ToString) = If(group.Martes, "SI", "NO")
                    End Sub)

            ResultantPermis.Clear()
            If ListGroupsInfo.Count > 0 Then
                For Each Group As CLS_GROUP In ListGroupsInfo
                    ResultantPermis.Add(CStr(row(Group.ID.ToString)))
                Next
                row("Resultante") = If(ResultantPermis.Contains("SI"), "SI", "NO")
            End If


            dt.Rows.Add(row)

            row = dt.NewRow
            row("Sistema") = ""
            row("Permiso") = "Acceso Miercoles"
            ListGroupsInfo.ForEach(
                    Sub(group As CLS_GROUP)
                        row(group.ID.ToString) = If(group.Miercoles, "SI", "NO")
                    End Sub)

            ResultantPermis.Clear()
            If ListGroupsInfo.Count > 0 Then
                For Each Group As CLS_GROUP In ListGroupsInfo
                    ResultantPermis.Add(CStr(row(Group.ID.ToString)))
                Next
                row("Resultante") = If(ResultantPermis.Contains("SI"), "SI", "NO")
            End If

            dt.Rows.Add(row)


            row = dt.NewRow
            row("Sistema") = ""
            row("Permiso") = "Acceso Jueves"
            ListGroupsInfo.ForEach(
                    Sub(group As CLS_GROUP)
                        row(group.ID.ToString) = If(group.Jueves, "SI", "NO")
                    End Sub)

            ResultantPermis.Clear()
            If ListGroupsInfo.Count > 0 Then
                For Each Group As CLS_GROUP In ListGroupsInfo
                    ResultantPermis.Add(CStr(row(Group.ID.ToString)))
                Next
                row("Resultante") = If(ResultantPermis.Contains("SI"), "SI", "NO")
            End If

            dt.Rows.Add(row)

            row = dt.NewRow
            row("Sistema") = ""
            row("Permiso") = "Acceso Viernes"
            ListGroupsInfo.ForEach(
                    Sub(group As CLS_GROUP)
                        row(group.ID.ToString) = If(group.Viernes, "SI", "NO")
                    End Sub)

            ResultantPermis.Clear()
            If ListGroupsInfo.Count > 0 Then
                For Each Group As CLS_GROUP In ListGroupsInfo
                    ResultantPermis.Add(CStr(row(Group.ID.ToString)))
                Next
                row("Resultante") = If(ResultantPermis.Contains("SI"), "SI", "NO")
            End If

            dt.Rows.Add(row)

            row = dt.NewRow
            row("Sistema") = ""
            row("Permiso") = "Acceso Sabado"
            ListGroupsInfo.ForEach(
                    Sub(group As CLS_GROUP)
                        row(group.ID.ToString) = If(group.Sabado, "SI", "NO")
                    End Sub)

            ResultantPermis.Clear()
            If ListGroupsInfo.Count > 0 Then
                For Each Group As CLS_GROUP In ListGroupsInfo
                    ResultantPermis.Add(CStr(row(Group.ID.ToString)))
                Next
                row("Resultante") = If(ResultantPermis.Contains("SI"), "SI", "NO")
            End If

            dt.Rows.Add(row)

            row = dt.NewRow
            row("Sistema") = ""
            row("Permiso") = "Acceso Domingo"
            ListGroupsInfo.ForEach(
                    Sub(group As CLS_GROUP)
                        row(group.ID.ToString) = If(group.Domingo, "SI", "NO")
                    End Sub)

            ResultantPermis.Clear()
            If ListGroupsInfo.Count > 0 Then
                For Each Group As CLS_GROUP In ListGroupsInfo
                    ResultantPermis.Add(CStr(row(Group.ID.ToString)))
                Next
                row("Resultante") = If(ResultantPermis.Contains("SI"), "SI", "NO")
            End If
            dt.Rows.Add(row)

            ' Binding happens only after all rows exist, so the grid builds its columns from the
            ' finished table.
            PermisivosGridControl.DataSource = dt

            ' Together with the three flags below, this keeps the view from adding, editing or
            ' deleting rows.
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowNew = False
            dt.DefaultView.AllowEdit = False

            ' Columns are looked up by their DataTable column names, which exist only after
            ' DataSource has been set.
            PermisivosGridView.Columns.Item("Resultante").Visible = VisibleColumnResolutivo
            PermisivosGridView.OptionsView.ShowGroupPanel = False
            ' Grouping by Sistema turns the system name into group headers. ExpandAllGroups then
            ' opens every group so that all permission rows are visible at once.
            PermisivosGridView.Columns.Item("Sistema").GroupIndex = 1
            PermisivosGridView.ExpandAllGroups()
            PermisivosGridView.BestFitColumns()

        Catch ex As Exception
            ' Errors here are caught locally, so the Load handler's own Catch does not see them.
            MessageBox.Show("Error en populateGrid2: " & ex.Message)
        End Try
    End Sub

End Class
End Namespace
