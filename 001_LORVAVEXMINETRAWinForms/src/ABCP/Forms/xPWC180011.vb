' Shows a read-only breakdown of one user's effective permissions, looked up from the initials in
' userInitials. The load handler fills the header labels from the user record and caches one group
' record per group id of the user. It then hands the user to populateDG, which builds a DataTable
' with one row per permission of every system. Rows for the administrator flag, allowed days,
' allowed hours and each weekday follow, comparing what the user, the position and the groups
' grant. The cached group list and the per-system group permission list are both built from the
' same GroupsIds, so their indexes line up.
Imports LORVAVEX.EVRERA.Classes
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.Data


Namespace ABCP.Forms
Public Class xPWC180011
    ''' <summary>
    ''' Initials of the user to show; a caller sets it before the form loads, and an empty value
    ''' leaves the labels and grid unfilled.
    ''' </summary>
    Public userInitials As String
    ''' <summary>
    ''' One group record per entry of the user's GroupsIds, in the same order; populateDG pairs its
    ''' items by index with the per-system group permissions, so both must come from the same id
    ''' list.
    ''' </summary>
    Dim ListGroupsInfo As New List(Of CLS_GROUP)

    Private Sub xPWC180011_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The shared start flag is cleared on the first pass so the body runs only once; the event
        ' flag is then held off until the Finally block restores it, even on early return or
        ' error.
        If Not bStart Then Return
        bStart = False

        If Not bEnableEvents Then Return
        bEnableEvents = False

        Cursor = Cursors.WaitCursor
        Me.FormNameBarStaticItem.Caption = Me.Name

        Try

            ' Returning inside the Try still runs the Finally block, so the cursor and event flag
            ' are reset.
            If userInitials.Length = 0 Then Return
            Dim user As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(userInitials)

            lblInitials.Text = user.Iniciales
            lblNombre.Text = user.Nombre
            lblCorreo.Text = user.Correo
            lblUsuario.Text = user.Login
            lblPosition.Text = user.PositionCode
            ' With two or more group ids the label can't name a single group, so it shows a
            ' placeholder instead of GroupCode.
            lblGroup.Text = If(user.GroupsIds.Count >= 2, "<Más de un Grupo>", user.GroupCode)

            ' The cache is filled before populateDG, which reads it for the Grupo column of the
            ' permission, admin and weekday rows.
            If user.GroupsIds.Count > 0 Then user.GroupsIds.ForEach(Sub(Id)
                                                                        ListGroupsInfo.Add(CLS_GROUP.GetGroupById_(Id))
                                                                    End Sub)

            populateDG(user)

        Catch ex As Exception
            MessageBox.Show($"xPWC180011_Load: {ex.Message}")
        Finally
            ' Runs whether loading succeeded, failed or returned early.
            SetProgramMessage("")
            Cursor = Cursors.Default
            bEnableEvents = True

        End Try

    End Sub

    ''' <summary>
    ''' Builds the permission comparison table and binds it to the grid. Each permission row carries
    ''' SI or NO for the user, position and groups, and Resultante is SI when any of the three is
    ''' SI. The Dias and Horas rows instead show ranges, with Grupo from the primary GroupId only
    ''' and Resultante from the user record re-read by initials.
    ''' </summary>
    Private Sub populateDG(user As CLS_USUARIO)

        Dim dt As New DataTable
        Dim dc As DataColumn

        dc = New DataColumn
        dc.ColumnName = "Sistema"
        dc.Caption = "Sistema"
        dt.Columns.Add(dc)

        dc = New DataColumn
        dc.ColumnName = "Permiso"
        dc.Caption = "Permiso"
        dt.Columns.Add(dc)

        dc = New DataColumn
        dc.ColumnName = "Usuario"
        dc.Caption = "Usuario"
        dt.Columns.Add(dc)

        dc = New DataColumn
        dc.ColumnName = "Puesto"
        dc.Caption = "Puesto"
        dt.Columns.Add(dc)

        dc = New DataColumn
        dc.ColumnName = "Grupo"
        dc.Caption = "Grupo"
        dt.Columns.Add(dc)

        dc = New DataColumn
        dc.ColumnName = "Resultante"
        dc.Caption = "Resultante"
        dt.Columns.Add(dc)

        Dim dr As DataRow

        Try

            ' Position and primary group records feed the admin, Dias and Horas rows below; the
            ' user is reloaded by initials so the Dias and Horas Resultante come from that record.
            Dim puesto As CLS_PUESTO = CLS_PUESTO.GetPuestoById_(user.Puesto)
            Dim group As CLS_GROUP = CLS_GROUP.GetGroupById_(user.GroupId)
            Dim userrowvalues As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(user.Iniciales)
            Dim dtsistemas As DataTable = CLS_SISTEMA.GetAllSistemas_
            Dim dtpermisos As DataTable

            ' The loops are 1-based, so rows are read at i - 1 and j - 1.
            For i = 1 To dtsistemas.Rows.Count
                Dim sistema As String = dtsistemas.Rows(i - 1)("ID")

                ' Each of these permission objects is indexed by the permission code read from the
                ' PERMISO column below and yields a Boolean.
                Dim userpermiso As CLS_PERMISOS = CLS_PERMISOS.GetPermisosByUserAndSystem_(sistema, user.ID)
                Dim positionpermiso As CLS_PERMISOS = CLS_PERMISOS.GetPermisosByPuestoAndSystem_(sistema, user.Puesto)
                Dim grouppermiso As CLS_PERMISOS = CLS_PERMISOS.GetPermByGroupAndSystem_(sistema, user.GroupId)

                dtpermisos = CLS_PERMISOS.GetAllPermisosBySystem_(sistema)

                Dim Groupspermiso As New List(Of CLS_PERMISOS)

                ' One entry per group id, in GroupsIds order, matching ListGroupsInfo item for
                ' item.
                user.GroupsIds.ForEach(Sub(idGroup)
                                           Groupspermiso.Add(CLS_PERMISOS.GetPermByGroupAndSystem_(sistema, idGroup))
                                       End Sub)

                For j = 1 To dtpermisos.Rows.Count

                    Dim Groupspermisovalues As New List(Of String)

                    dr = dt.NewRow

                    ' For these two names only, the value shown and grouped on gets a leading
                    ' space, so it differs from the plain system name in the Sistema group.
                    If dtsistemas.Rows(i - 1)("DESSIS99") = "Welravia" Or dtsistemas.Rows(i - 1)("DESSIS99") = "eBOOK" Then
                        dr("Sistema") = $" {dtsistemas.Rows(i - 1)("DESSIS99")}"
                    Else
                        dr("Sistema") = dtsistemas.Rows(i - 1)("DESSIS99")
                    End If

                    dr("Permiso") = dtpermisos.Rows(j - 1)("DESPERMIT")

                    Dim permiCod As Integer = dtpermisos.Rows(j - 1)("PERMISO")

                    If userpermiso(permiCod) Then dr("Usuario") = "SI" Else dr("Usuario") = "NO"
                    If positionpermiso(permiCod) Then dr("Puesto") = "SI" Else dr("Puesto") = "NO"

                    Groupspermisovalues.Clear()

                    ' GroupIndex walks ListGroupsInfo and Groupspermiso in step, so each group's
                    ' answer is taken from its own permission record.
                    Dim GroupIndex As Integer = 0
                    ListGroupsInfo.ForEach(Sub(groupitem)

                                               Groupspermisovalues.Add(If(Groupspermiso(GroupIndex)(permiCod), "SI", "NO"))
                                               GroupIndex += 1

                                           End Sub)

                    ' Any group granting the permission is enough: for two groups giving NO and SI
                    ' the cell is SI; with no groups the list stays empty and the cell is NO.
                    dr("Grupo") = If(Groupspermisovalues.Contains("SI"), "SI", "NO")

                    ' Or evaluates all three tests; for example Usuario NO, Puesto NO, Grupo SI
                    ' gives Resultante SI.
                    If dr("Usuario") = "SI" Or dr("Puesto") = "SI" Or dr("Grupo") = "SI" Then dr("Resultante") = "SI" Else dr("Resultante") = "NO"

                    dt.Rows.Add(dr)

                Next

            Next

            Dim grouppermisovalues As New List(Of String)

            ' The summary rows below have an empty Sistema, so the grid gathers them under one
            ' group of their own.
            dr = dt.NewRow

            dr("Sistema") = ""
            dr("Permiso") = "Es Administrador?"

            ' A Nivel of 1 is what this row reports as administrator, for the user, the position
            ' and each cached group.
            If user.Nivel = 1 Then dr("Usuario") = "SI" Else dr("Usuario") = "NO"
            If puesto.Nivel = 1 Then dr("Puesto") = "SI" Else dr("Puesto") = "NO"

            grouppermisovalues.Clear()
            ListGroupsInfo.ForEach(Sub(groupitem)
                                       grouppermisovalues.Add(If(groupitem.Nivel = 1, "SI", "NO"))
                                   End Sub)


            dr("Grupo") = If(grouppermisovalues.Contains("SI"), "SI", "NO")


            If dr("Usuario") = "SI" Or dr("Puesto") = "SI" Or dr("Grupo") = "SI" Then dr("Resultante") = "SI" Else dr("Resultante") = "NO"

            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Sistema") = ""
            dr("Permiso") = "Dias"
            ' Ranges are joined as start-end; Grupo uses only the group from GroupId, not every
            ' cached group.
            dr("Usuario") = user.DiaInicio & "-" & user.DiaFin
            dr("Puesto") = puesto.DiaInicio & "-" & puesto.DiaFin
            dr("Grupo") = group.DiaInicio & "-" & group.DiaFin
            dr("Resultante") = userrowvalues.DiaInicio & "-" & userrowvalues.DiaFin
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Sistema") = ""
            dr("Permiso") = "Horas"
            ' Each part is padded to two digits, so hour 8, minute 5, hour 17, minute 30 gives
            ' 08:05-17:30.
            dr("Usuario") = Format(user.HoraInicial, "00") & ":" & Format(user.MinutoInicial, "00") & "-" & Format(user.HoraFinal, "00") & ":" & Format(user.MinutoFinal, "00")
            dr("Puesto") = Format(puesto.HoraInicial, "00") & ":" & Format(puesto.MinutoInicial, "00") & "-" & Format(puesto.HoraFinal, "00") & ":" & Format(puesto.MinutoFinal, "00")
            dr("Grupo") = Format(group.HoraInicial, "00") & ":" & Format(group.MinutoInicial, "00") & "-" & Format(group.HoraFinal, "00") & ":" & Format(group.MinutoFinal, "00")
            dr("Resultante") = Format(userrowvalues.HoraInicial, "00") & ":" & Format(userrowvalues.MinutoInicial, "00") & "-" & Format(userrowvalues.HoraFinal, "00") & ":" & Format(userrowvalues.MinutoFinal, "00")
            dt.Rows.Add(dr)

            ' The weekday rows repeat the admin row's logic: user and position flags directly, SI
            ' for groups when any cached group allows the day, and Resultante as their Or.
            dr = dt.NewRow
            dr("Sistema") = ""
            dr("Permiso") = "Acceso Lunes"
            If user.Lunes Then dr("Usuario") = "SI" Else dr("Usuario") = "NO"
            If puesto.Lunes Then dr("Puesto") = "SI" Else dr("Puesto") = "NO"

            grouppermisovalues.Clear()
            ListGroupsInfo.ForEach(Sub(groupitem)
                                       grouppermisovalues.Add(If(groupitem.Lunes = True, "SI", "NO"))
                                   End Sub)
            dr("Grupo") = If(grouppermisovalues.Contains("SI"), "SI", "NO")

            If dr("Usuario") = "SI" Or dr("Puesto") = "SI" Or dr("Grupo") = "SI" Then dr("Resultante") = "SI" Else dr("Resultante") = "NO"

            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Sistema") = ""
            dr("Permiso") = "Acceso Martes"
            If user.Martes Then dr("Usuario") = "SI" Else dr("Usuario") = "NO"
            If puesto.Martes Then dr("Puesto") = "SI" Else dr("Puesto") = "NO"

            grouppermisovalues.Clear()
            ListGroupsInfo.ForEach(Sub(groupitem)
                                       grouppermisovalues.Add(If(groupitem.Martes = True, "SI", "NO"))
                                   End Sub)
            dr("Grupo") = If(grouppermisovalues.Contains("SI"), "SI", "NO")

            If dr("Usuario") = "SI" Or dr("Puesto") = "SI" Or dr("Grupo") = "SI" Then dr("Resultante") = "SI" Else dr("Resultante") = "NO"

            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Sistema") = ""
            dr("Permiso") = "Acceso Miercoles"
            If user.Miercoles Then dr("Usuario") = "SI" Else dr("Usuario") = "NO"
            If puesto.Miercoles Then dr("Puesto") = "SI" Else dr("Puesto") = "NO"

            grouppermisovalues.Clear()
            ListGroupsInfo.ForEach(Sub(groupitem)
                                       grouppermisovalues.Add(If(groupitem.Miercoles = True, "SI", "NO"))
                                   End Sub)
            dr("Grupo") = If(grouppermisovalues.Contains("SI"), "SI", "NO")

            If dr("Usuario") = "SI" Or dr("Puesto") = "SI" Or dr("Grupo") = "SI" Then dr("Resultante") = "SI" Else dr("Resultante") = "NO"

            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Sistema") = ""
            dr("Permiso") = "Acceso Jueves"
            If user.Jueves Then dr("Usuario") = "SI" Else dr("Usuario") = "NO"
            If puesto.Jueves Then dr("Puesto") = "SI" Else dr("Puesto") = "NO"

            grouppermisovalues.Clear()
            ListGroupsInfo.ForEach(Sub(groupitem)
                                       grouppermisovalues.Add(If(groupitem.Jueves = True, "SI", "NO"))
                                   End Sub)
            dr("Grupo") = If(grouppermisovalues.Contains("SI"), "SI", "NO")

            If dr("Usuario") = "SI" Or dr("Puesto") = "SI" Or dr("Grupo") = "SI" Then dr("Resultante") = "SI" Else dr("Resultante") = "NO"

            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Sistema") = ""
            dr("Permiso") = "Acceso Viernes"
            If user.Viernes Then dr("Usuario") = "SI" Else dr("Usuario") = "NO"
            If puesto.Viernes Then dr("Puesto") = "SI" Else dr("Puesto") = "NO"

            grouppermisovalues.Clear()
            ListGroupsInfo.ForEach(Sub(groupitem)
                                       grouppermisovalues.Add(If(groupitem.Viernes = True, "SI", "NO"))
                                   End Sub)
            dr("Grupo") = If(grouppermisovalues.Contains("SI"), "SI", "NO")

            If dr("Usuario") = "SI" Or dr("Puesto") = "SI" Or dr("Grupo") = "SI" Then dr("Resultante") = "SI" Else dr("Resultante") = "NO"

            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Sistema") = ""
            dr("Permiso") = "Acceso Sabado"
            If user.Sabado Then dr("Usuario") = "SI" Else dr("Usuario") = "NO"
            If puesto.Sabado Then dr("Puesto") = "SI" Else dr("Puesto") = "NO"

            grouppermisovalues.Clear()
            ListGroupsInfo.ForEach(Sub(groupitem)
                                       grouppermisovalues.Add(If(groupitem.Sabado = True, "SI", "NO"))
                                   End Sub)
            dr("Grupo") = If(grouppermisovalues.Contains("SI"), "SI", "NO")

            If dr("Usuario") = "SI" Or dr("Puesto") = "SI" Or dr("Grupo") = "SI" Then dr("Resultante") = "SI" Else dr("Resultante") = "NO"

            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Sistema") = ""
            dr("Permiso") = "Acceso Domingo"
            If user.Domingo Then dr("Usuario") = "SI" Else dr("Usuario") = "NO"
            If puesto.Domingo Then dr("Puesto") = "SI" Else dr("Puesto") = "NO"

            grouppermisovalues.Clear()
            ListGroupsInfo.ForEach(Sub(groupitem)
                                       grouppermisovalues.Add(If(groupitem.Domingo = True, "SI", "NO"))
                                   End Sub)
            dr("Grupo") = If(grouppermisovalues.Contains("SI"), "SI", "NO")

            If dr("Usuario") = "SI" Or dr("Puesto") = "SI" Or dr("Grupo") = "SI" Then dr("Resultante") = "SI" Else dr("Resultante") = "NO"

            dt.Rows.Add(dr)

            ' Binding happens only after every row is built, so an exception above leaves the grid
            ' without this table.
            PermisivosGridControl.DataSource = dt

            PermisivosGridView.OptionsView.ShowGroupPanel = False
            ' Setting a GroupIndex groups the grid by Sistema; with the group panel hidden the
            ' user can't change the grouping.
            PermisivosGridView.Columns("Sistema").GroupIndex = 1
            PermisivosGridView.BestFitColumns()
            PermisivosGridView.ExpandAllGroups()

            ' The view forbids delete, insert and edit, so the grid only displays the computed
            ' values.
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowNew = False
            dt.DefaultView.AllowEdit = False

        Catch ex As Exception
            ' A failed lookup or row build lands here and is reported by message; the grid's data
            ' source is left unchanged.
            MessageBox.Show("Error en populateGrid: " & ex.Message)
        End Try


    End Sub


End Class
End Namespace
