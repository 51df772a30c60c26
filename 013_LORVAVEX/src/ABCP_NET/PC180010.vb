' Shows one user's access profile in a window: header labels with the user's identity, and a
' read-only grid that compares what the user gets directly, through their position (Puesto) and
' through their group, with a combined "Resultante" column. The caller sets userInitials before
' the form loads. The Load handler looks up the user, fills the labels and hands the user object
' to populateDG. populateDG builds a DataTable with one row per permission of every system, then
' appends summary rows for administrator level, days, hours and each weekday, and binds the table
' to the grid. Failures in either stage are reported in a message box instead of being raised to
' the caller.
Imports LORVAVEX.EVRERA.Classes
Namespace ABCP_NET
Public Class PC180010
  Inherits Form
  ''' <summary>
  ''' Must be assigned before the form's Load event runs; an empty string makes Load return early,
  ''' leaving every label and the grid unfilled.
  ''' </summary>
  Public userInitials As String

  Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSalir.Click
    ' Closing is done by disposing the form, which also releases its controls.
    Me.Dispose()
  End Sub

  ''' <summary>
  ''' Fills the header labels from the user found by initials, then builds the grid from that same
  ''' user object so both views describe one lookup.
  ''' </summary>
  Private Sub PC180010_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    If userInitials.Length = 0 Then Return
    Try
      Dim user As CLS_USUARIO = CLS_USUARIO.GetUsuarioByIniciales_(Me.userInitials)
      Me.lblInitials.Text = user.Iniciales
      Me.lblNombre.Text = user.Nombre
      Me.lblCorreo.Text = user.Correo
      Me.lblUsuario.Text = user.Login
      Me.lblPosition.Text = user.PositionCode
      Me.lblGroup.Text = user.GroupCode
      ' Runs only after all labels are set; populateDG has its own error handler, so a grid
      ' failure does not undo the labels.
      Me.populateDG(user)
    Catch ex As Exception
      MessageBox.Show("Error en PC180010_Load: " + ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Every column is created without a DataType, so it holds text; all cells are filled with
  ''' "SI"/"NO" flags or formatted range strings.
  ''' </summary>
  Private Sub populateDG(ByVal user As CLS_USUARIO)
    Dim result As DataRow
    Dim tabla As New DataTable()
    Dim col As New DataColumn()
    col.ColumnName = "Sistema"
    col.Caption = "Sistema"
    tabla.Columns.Add(col)

    col = New DataColumn()
    col.ColumnName = "Permiso"
    col.Caption = "Permiso"
    tabla.Columns.Add(col)

    col = New DataColumn()
    col.ColumnName = "Usuario"
    col.Caption = "Usuario"
    tabla.Columns.Add(col)

    col = New DataColumn()
    col.ColumnName = "Puesto"
    col.Caption = "Puesto"
    tabla.Columns.Add(col)

    col = New DataColumn()
    col.ColumnName = "Grupo"
    col.Caption = "Grupo"
    tabla.Columns.Add(col)

    col = New DataColumn()
    col.ColumnName = "Resultante"
    col.Caption = "Resultante"
    tabla.Columns.Add(col)

    Try
      ' Position and group records are fetched once here and used only by the summary rows after
      ' the per-system loop.
      Dim puestoElem As CLS_PUESTO = CLS_PUESTO.GetPuestoById_(user.Puesto)
      Dim group As CLS_GROUP = CLS_GROUP.GetGroupById_(user.GroupId)
      ' A second user record, fetched by the same initials, supplies only the Resultante values of
      ' the Days and Hours rows.
      Dim resultanteUser As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(user.Iniciales)
      Dim sistemaDT As DataTable = CLS_SISTEMA.GetAllSistemas_()
      ' The counter runs from 1 and indexes with i - 1; an empty systems table skips the loop and
      ' leaves only the summary rows.
      For i As Integer = 1 To sistemaDT.Rows.Count
        Dim sistemaID As String = sistemaDT.Rows(i - 1).Item("ID")
        ' These three permission objects are loaded once per system and reused for every
        ' permission row of that system.
        Dim userPermiso As CLS_PERMISOS = CLS_PERMISOS.GetPermisosByUserAndSystem_(CInt(sistemaID), user.ID)
        Dim puestoPermiso As CLS_PERMISOS = CLS_PERMISOS.GetPermisosByPuestoAndSystem_(CInt(sistemaID), user.Puesto)
        Dim groupPermiso As CLS_PERMISOS = CLS_PERMISOS.GetPermByGroupAndSystem_(CInt(sistemaID), user.GroupId)
        Dim permisosDT As DataTable = CLS_PERMISOS.GetAllPermisosBySystem_(CInt(sistemaID))
        For u As Integer = 1 To permisosDT.Rows.Count
          result = tabla.NewRow()
          result.Item("Sistema") = sistemaDT.Rows(i - 1).Item("DESSIS99")
          result.Item("Permiso") = permisosDT.Rows(u - 1).Item("DESPERMIT")
          ' The PERMISO number from the row is the index passed to each of the three permission
          ' objects to read that permission's flag.
          Dim permisoNum As Integer = permisosDT.Rows(u - 1).Item("PERMISO")
          If userPermiso(permisoNum) Then
            result.Item("Usuario") = "SI"
          Else
            result.Item("Usuario") = "NO"
          End If
          If puestoPermiso(permisoNum) Then
            result.Item("Puesto") = "SI"
          Else
            result.Item("Puesto") = "NO"
          End If
          If groupPermiso(permisoNum) Then
            result.Item("Grupo") = "SI"
          Else
            result.Item("Grupo") = "NO"
          End If
          ' Resultante is "SI" when any source grants the permission; for example Usuario "NO",
          ' Puesto "SI", Grupo "NO" gives "SI". Only an all-"NO" row yields "NO".
          If result.Item("Usuario") = "SI" Or result.Item("Puesto") = "SI" Or result.Item("Grupo") = "SI" Then
            result.Item("Resultante") = "SI"
          Else
            result.Item("Resultante") = "NO"
          End If
          tabla.Rows.Add(result)
        Next
      Next
      ' Summary rows have an empty Sistema so they follow the per-system rows and are not tied to
      ' any one system.
      result = tabla.NewRow()
      result.Item("Sistema") = ""
      result.Item("Permiso") = "Es Administrador?"
      ' A Nivel of 1 on the user, position or group is shown as administrator for that column.
      If user.Nivel = 1 Then
        result.Item("Usuario") = "SI"
      Else
        result.Item("Usuario") = "NO"
      End If
      If puestoElem.Nivel = 1 Then
        result.Item("Puesto") = "SI"
      Else
        result.Item("Puesto") = "NO"
      End If
      If group.Nivel = 1 Then
        result.Item("Grupo") = "SI"
      Else
        result.Item("Grupo") = "NO"
      End If
      If result.Item("Usuario") = "SI" Or result.Item("Puesto") = "SI" Or result.Item("Grupo") = "SI" Then
        result.Item("Resultante") = "SI"
      Else
        result.Item("Resultante") = "NO"
      End If
      tabla.Rows.Add(result)
      result = tabla.NewRow()
      result.Item("Sistema") = ""
      result.Item("Permiso") = "Dias"
      ' Day ranges are joined as "start-end", so DiaInicio 1 and DiaFin 5 show as "1-5".
      ' Resultante is not combined from the other three columns.
      result.Item("Usuario") = user.DiaInicio & "-" & user.DiaFin
      result.Item("Puesto") = puestoElem.DiaInicio & "-" & puestoElem.DiaFin
      result.Item("Grupo") = group.DiaInicio & "-" & group.DiaFin
      result.Item("Resultante") = resultanteUser.DiaInicio & "-" & resultanteUser.DiaFin
      tabla.Rows.Add(result)
      result = tabla.NewRow()
      result.Item("Sistema") = ""
      result.Item("Permiso") = "Horas"
      ' Format with "00" zero-pads each part: hour 8, minute 5, hour 17, minute 30 give
      ' "08:05-17:30".
      result.Item("Usuario") = Format(user.HoraInicial, "00") & ":" & Format(user.MinutoInicial, "00") & "-" & Format(user.HoraFinal, "00") & ":" & Format(user.MinutoFinal, "00")
      result.Item("Puesto") = Format(puestoElem.HoraInicial, "00") & ":" & Format(puestoElem.MinutoInicial, "00") & "-" & Format(puestoElem.HoraFinal, "00") & ":" & Format(puestoElem.MinutoFinal, "00")
      result.Item("Grupo") = Format(group.HoraInicial, "00") & ":" & Format(group.MinutoInicial, "00") & "-" & Format(group.HoraFinal, "00") & ":" & Format(group.MinutoFinal, "00")
      result.Item("Resultante") = Format(resultanteUser.HoraInicial, "00") & ":" & Format(resultanteUser.MinutoInicial, "00") & "-" & Format(resultanteUser.HoraFinal, "00") & ":" & Format(resultanteUser.MinutoFinal, "00")
      tabla.Rows.Add(result)
      result = tabla.NewRow()
      result.Item("Sistema") = ""
      result.Item("Permiso") = "Acceso Lunes"
      ' Each weekday row from here on uses the same rule: one "SI"/"NO" per source, combined with
      ' the any-source rule used for permissions.
      If user.Lunes Then
        result.Item("Usuario") = "SI"
      Else
        result.Item("Usuario") = "NO"
      End If
      If puestoElem.Lunes Then
        result.Item("Puesto") = "SI"
      Else
        result.Item("Puesto") = "NO"
      End If
      If group.Lunes Then
        result.Item("Grupo") = "SI"
      Else
        result.Item("Grupo") = "NO"
      End If
      If result.Item("Usuario") = "SI" Or result.Item("Puesto") = "SI" Or result.Item("Grupo") = "SI" Then
        result.Item("Resultante") = "SI"
      Else
        result.Item("Resultante") = "NO"
      End If
      tabla.Rows.Add(result)
      result = tabla.NewRow()
      result.Item("Sistema") = ""
      result.Item("Permiso") = "Acceso Martes"
      If user.Martes Then
        result.Item("Usuario") = "SI"
      Else
        result.Item("Usuario") = "NO"
      End If
      If puestoElem.Martes Then
        result.Item("Puesto") = "SI"
      Else
        result.Item("Puesto") = "NO"
      End If
      If group.Martes Then
        result.Item("Grupo") = "SI"
      Else
        result.Item("Grupo") = "NO"
      End If
      If result.Item("Usuario") = "SI" Or result.Item("Puesto") = "SI" Or result.Item("Grupo") = "SI" Then
        result.Item("Resultante") = "SI"
      Else
        result.Item("Resultante") = "NO"
      End If
      tabla.Rows.Add(result)
      result = tabla.NewRow()
      result.Item("Sistema") = ""
      result.Item("Permiso") = "Acceso Miercoles"
      If user.Miercoles Then
        result.Item("Usuario") = "SI"
      Else
        result.Item("Usuario") = "NO"
      End If
      If puestoElem.Miercoles Then
        result.Item("Puesto") = "SI"
      Else
        result.Item("Puesto") = "NO"
      End If
      If group.Miercoles Then
        result.Item("Grupo") = "SI"
      Else
        result.Item("Grupo") = "NO"
      End If
      If result.Item("Usuario") = "SI" Or result.Item("Puesto") = "SI" Or result.Item("Grupo") = "SI" Then
        result.Item("Resultante") = "SI"
      Else
        result.Item("Resultante") = "NO"
      End If
      tabla.Rows.Add(result)
      result = tabla.NewRow()
      result.Item("Sistema") = ""
      result.Item("Permiso") = "Acceso Jueves"
      If user.Jueves Then
        result.Item("Usuario") = "SI"
      Else
        result.Item("Usuario") = "NO"
      End If
      If puestoElem.Jueves Then
        result.Item("Puesto") = "SI"
      Else
        result.Item("Puesto") = "NO"
      End If
      If group.Jueves Then
        result.Item("Grupo") = "SI"
      Else
        result.Item("Grupo") = "NO"
      End If
      If result.Item("Usuario") = "SI" Or result.Item("Puesto") = "SI" Or result.Item("Grupo") = "SI" Then
        result.Item("Resultante") = "SI"
      Else
        result.Item("Resultante") = "NO"
      End If
      tabla.Rows.Add(result)
      result = tabla.NewRow()
      result.Item("Sistema") = ""
      result.Item("Permiso") = "Acceso Viernes"
      If user.Viernes Then
        result.Item("Usuario") = "SI"
      Else
        result.Item("Usuario") = "NO"
      End If
      If puestoElem.Viernes Then
        result.Item("Puesto") = "SI"
      Else
        result.Item("Puesto") = "NO"
      End If
      If group.Viernes Then
        result.Item("Grupo") = "SI"
      Else
        result.Item("Grupo") = "NO"
      End If
      If result.Item("Usuario") = "SI" Or result.Item("Puesto") = "SI" Or result.Item("Grupo") = "SI" Then
        result.Item("Resultante") = "SI"
      Else
        result.Item("Resultante") = "NO"
      End If
      tabla.Rows.Add(result)
      result = tabla.NewRow()
      result.Item("Sistema") = ""
      result.Item("Permiso") = "Acceso Sabado"
      If user.Sabado Then
        result.Item("Usuario") = "SI"
      Else
        result.Item("Usuario") = "NO"
      End If
      If puestoElem.Sabado Then
        result.Item("Puesto") = "SI"
      Else
        result.Item("Puesto") = "NO"
      End If
      If group.Sabado Then
        result.Item("Grupo") = "SI"
      Else
        result.Item("Grupo") = "NO"
      End If
      If result.Item("Usuario") = "SI" Or result.Item("Puesto") = "SI" Or result.Item("Grupo") = "SI" Then
        result.Item("Resultante") = "SI"
      Else
        result.Item("Resultante") = "NO"
      End If
      tabla.Rows.Add(result)
      result = tabla.NewRow()
      result.Item("Sistema") = ""
      result.Item("Permiso") = "Acceso Domingo"
      If user.Domingo Then
        result.Item("Usuario") = "SI"
      Else
        result.Item("Usuario") = "NO"
      End If
      If puestoElem.Domingo Then
        result.Item("Puesto") = "SI"
      Else
        result.Item("Puesto") = "NO"
      End If
      If group.Domingo Then
        result.Item("Grupo") = "SI"
      Else
        result.Item("Grupo") = "NO"
      End If
      If result.Item("Usuario") = "SI" Or result.Item("Puesto") = "SI" Or result.Item("Grupo") = "SI" Then
        result.Item("Resultante") = "SI"
      Else
        result.Item("Resultante") = "NO"
      End If
      tabla.Rows.Add(result)
      ' Binding happens only after every row is added. An exception earlier in the Try skips it,
      ' so the grid keeps whatever it showed before.
      DataGrid1.DataSource = tabla
      ' These DefaultView flags make the bound grid read-only: rows cannot be deleted, added or
      ' edited.
      tabla.DefaultView.AllowDelete = False
      tabla.DefaultView.AllowNew = False
      tabla.DefaultView.AllowEdit = False
    Catch ex As Exception
      ' Any failed lookup or conversion inside the loop or the summary rows stops the build at
      ' that point, and the partial table is discarded.
      MessageBox.Show("Error en populateGrid: " & ex.Message)
    End Try
  End Sub

End Class
End Namespace
