' Adds or edits a user group: its code, description, level, an allowed day-of-month and time
' window, allowed weekdays and per-system permissions. Load fills the combos and lays out one
' button per system. When GroupCodeParm carries a group id, Load resolves it to a code and lets
' VerifyChanges load that group into mGROUP. Each system button opens the permission dialog and
' keeps its result in aPERMISOS, one entry per system. Save writes the group first, updating when
' mGROUP is set and inserting otherwise, then writes every entry in aPERMISOS under the group's
' id.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Funciones
Imports DevExpress.XtraEditors

Namespace ABCP.Forms
Public Class xPWC170011
  ''' <summary>
  ''' Group loaded by VerifyChanges. Nothing means no stored group matched the code, so Save inserts
  ''' through mGRP instead of updating this one.
  ''' </summary>
  Private mGROUP As CLS_GROUP
  ''' <summary>
  ''' Group object used only by the insert path of Save; its ID is set from Insert's return value.
  ''' </summary>
  Private mGRP As New CLS_GROUP
  ''' <summary>
  ''' Permissions edited in this session, at most one per system id. Systems never opened here are
  ''' not in the list and are not written on Save. VerifyChanges clears it.
  ''' </summary>
  Private aPERMISOS As New CLS_PERMISOS_COLLECTION
  ''' <summary>
  ''' Holds a group id as text; the list form passes CStr of the grid ID. Empty opens the form for a
  ''' new group. Load converts it with CInt, so non-numeric text raises an error that Load's inner
  ''' handler shows.
  ''' </summary>
  Public GroupCodeParm As String = ""

  ''' <summary>
  ''' Constructor
  ''' </summary>
  Public Sub New()
    Me.InitializeComponent()
  End Sub

  Private Sub xPWC170011_Load(sender As Object, e As EventArgs) Handles Me.Load
    ' bStart lets the setup below run only on the first Load. bEnableEvents is then held False so
    ' handlers that check it return early while combos and fields are filled.
    If Not Me.bStart Then Return
    Me.bStart = False
    If Not Me.bEnableEvents Then Return
    Me.bEnableEvents = False
    Me.Cursor = Cursors.WaitCursor
    Me.FormNameBarStaticItem.Caption = Me.Name
    Try
      ' Combos are filled before any SelectedIndex is set, because an index needs its items to
      ' exist. Index 0 is day 1 in the day combos and 0 in the hour and minute combos.
      Llena_combo_(Me.cmbDiaIni, 1, 31)
      Llena_combo_(Me.cmbDiaFin, 1, 31)
      Llena_combo_(Me.cmbHrIni, 0, 23)
      Llena_combo_(Me.cmbHrFin, 0, 23)
      Llena_combo_(Me.cmbMinIni, 0, 59)
      Llena_combo_(Me.cmbMinFin, 0, 59)
      '
      'Default values
      '
      Me.cmbDiaIni.SelectedIndex = 0
      ' With no stored group, the form defaults to the widest window: day 1 to day 31, 00:00 to
      ' 23:59.
      Me.cmbDiaFin.SelectedIndex = Me.cmbDiaFin.Items.Count - 1
      Me.cmbHrIni.SelectedIndex = 0
      Me.cmbMinIni.SelectedIndex = 0
      Me.cmbHrFin.SelectedIndex = Me.cmbHrFin.Items.Count - 1
      Me.cmbMinFin.SelectedIndex = Me.cmbMinFin.Items.Count - 1
      '
      Show_sistemas_()
      ' Buttons are laid out for every system but start disabled; txtClave_Validating enables them
      ' once the code is not blank.
      enableSistemas_(False)
      '
      ' Verify only if code is specified
      '
      If GroupCodeParm.Length > 0 Then
        Try
          ' Tag keeps the id text passed in, while the code box's Text is then replaced by the
          ' group's code.
          Me.txtClave.Tag = GroupCodeParm
          ' Example: editing grid row 7 passes "7". The group with id 7 is fetched and its code
          ' put in txtClave. VerifyChanges reads it back by code, which sets mGROUP so Save
          ' updates instead of inserting.
          Dim oGrupo = CLS_GROUP.GetGroupById_(CInt(Me.txtClave.Tag))
          If Not oGrupo Is Nothing Then
            '
            ' Get values
            '
            Me.txtClave.Text = oGrupo.Clave
            VerifyChanges()
          End If
        Catch ex As Exception
          ' An error while loading the group, such as non-numeric id text or a stored schedule
          ' outside the combos, is shown here and the rest of Load continues.
          MessageBox.Show(String.Format("xPWC170011_Load: {0}", ex.Message))
        End Try
      End If
    Catch Ex As Exception
      MessageBox.Show(String.Format("xCNC150010_Load: {0}", Ex.Message))
    Finally
      Me.SetProgramMessage("")
      Me.Cursor = Cursors.Default
      ' Handlers are re-armed only after all initial values are set, whether or not loading
      ' failed.
      Me.bEnableEvents = True
    End Try
  End Sub

  Private Sub xPWC170011_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Enter Then
      ' Enter moves focus to the next control as Tab would; any other key goes to the shared
      ' Teclas_ handler with the current user.
      ProcessTabKey(True)
    Else
      Teclas_(Me.ActiveControl, e, gUsuario)
    End If
  End Sub

  Private Sub txtClave_GotFocus(sender As Object, e As EventArgs) Handles txtClave.GotFocus
    ' Hints at the F4 lookup handled in txtClave_KeyDown.
    Me.SetProgramMessage("<F4> Ayuda de grupos")
  End Sub

  Private Sub txtClave_LostFocus(sender As Object, e As EventArgs) Handles txtClave.LostFocus
    If Not Me.bEnableEvents Then Return
    Me.bEnableEvents = False
    Me.Cursor = Cursors.WaitCursor
    Try
    Catch ex As Exception
      MessageBox.Show(String.Format("txtClave_LostFocus: {0}", ex.Message))
    Finally
      Me.SetProgramMessage("")
      Me.Cursor = Cursors.Default
      Me.bEnableEvents = True
    End Try

  End Sub

  ''' <summary>
  ''' The subsystem buttons stay disabled until a group code is typed, so permissions are always
  ''' edited for a named group.
  ''' </summary>
  Private Sub txtClave_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtClave.Validating
    If Me.txtClave.Text.Trim <> "" Then
      enableSistemas_(True)
    Else
      enableSistemas_(False)
    End If
  End Sub

  ''' <summary>
  ''' Actualiza de valores
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As EventArgs) Handles SaveBarButtonItem.ItemClick
    ' Ignores the click while another guarded handler is running.
    If Not Me.bEnableEvents Then Return

    Me.bEnableEvents = False
    Me.Cursor = Cursors.WaitCursor
    Try
      ' Exit Sub inside Try still runs Finally, so the cursor and bEnableEvents are restored after
      ' a failed validation.
      If Not validaCampos_() Then
        Exit Sub
      End If
      '
      If Me.txtClave.Text.Trim <> String.Empty Then
        Dim lastId As Integer
        ' Update when VerifyChanges found a stored group for the code, insert otherwise.
        If Not mGROUP Is Nothing Then
          '
          ' Update
          '
          mGROUP.Descripcion = Me.txtDescripcion.Text
          ' Clave is not copied in this branch, so an update keeps the code the group was loaded
          ' with. A checked level is stored as 1 and unchecked as 99. VerifyChanges checks the box
          ' only for 1.
          If Me.chkLevel.Checked = True Then
            mGROUP.Nivel = 1
          Else
            mGROUP.Nivel = 99
          End If
          ' Day combos start at "01", so the index is one less than the day: picking "15" gives
          ' index 14 and DiaInicio 15. Hour and minute combos start at "00", so their index is the
          ' value itself.
          mGROUP.DiaInicio = Me.cmbDiaIni.SelectedIndex + 1
          mGROUP.DiaFin = Me.cmbDiaFin.SelectedIndex + 1
          mGROUP.HoraInicial = Me.cmbHrIni.SelectedIndex
          mGROUP.MinutoInicial = Me.cmbMinIni.SelectedIndex
          mGROUP.HoraFinal = Me.cmbHrFin.SelectedIndex
          mGROUP.MinutoFinal = Me.cmbMinFin.SelectedIndex
          ' chkDia0 to chkDia6 map Monday to Sunday in that order, here and in VerifyChanges.
          mGROUP.Lunes = Me.chkDia0.Checked
          mGROUP.Martes = Me.chkDia1.Checked
          mGROUP.Miercoles = Me.chkDia2.Checked
          mGROUP.Jueves = Me.chkDia3.Checked
          mGROUP.Viernes = Me.chkDia4.Checked
          mGROUP.Sabado = Me.chkDia5.Checked
          mGROUP.Domingo = Me.chkDia6.Checked
          ' The group is written before its permissions, so each permission can be tied to
          ' mGROUP.ID.
          lastId = mGROUP.Update()
          '
          For Each cPermiso As CLS_PERMISOS In aPERMISOS
            ' Each permission edited in this session is written against the group's id; systems
            ' not opened keep whatever is stored.
            lastId = cPermiso.SetPermGroup_(mGROUP.ID)
          Next
        Else
          '
          ' Insert
          '
          mGRP.Clave = Me.txtClave.Text
          ' The insert takes the typed code; the remaining fields follow the same mapping as the
          ' update branch.
          mGRP.Descripcion = Me.txtDescripcion.Text
          If Me.chkLevel.Checked = True Then
            mGRP.Nivel = 1
          Else
            mGRP.Nivel = 99
          End If
          mGRP.DiaInicio = Me.cmbDiaIni.SelectedIndex + 1
          mGRP.DiaFin = Me.cmbDiaFin.SelectedIndex + 1
          mGRP.HoraInicial = Me.cmbHrIni.SelectedIndex
          mGRP.MinutoInicial = Me.cmbMinIni.SelectedIndex
          mGRP.HoraFinal = Me.cmbHrFin.SelectedIndex
          mGRP.MinutoFinal = Me.cmbMinFin.SelectedIndex
          mGRP.Lunes = Me.chkDia0.Checked
          mGRP.Martes = Me.chkDia1.Checked
          mGRP.Miercoles = Me.chkDia2.Checked
          mGRP.Jueves = Me.chkDia3.Checked
          mGRP.Viernes = Me.chkDia4.Checked
          mGRP.Sabado = Me.chkDia5.Checked
          mGRP.Domingo = Me.chkDia6.Checked
          ' Insert's return becomes the new group's ID, which the permission loop below needs to
          ' tie each entry to this group.
          mGRP.ID = mGRP.Insert()
          '
          For Each cPermiso As CLS_PERMISOS In aPERMISOS
            lastId = cPermiso.SetPermGroup_(mGRP.ID)
          Next

        End If
        '
        MessageBox.Show("La información ha sido actualizada.", _
         "Presione el botón para continuar", _
         MessageBoxButtons.OK, _
         MessageBoxIcon.Information)
        ' Clears the fields and disables the system buttons before the form closes.
        Limpia_campos_()
        enableSistemas_(False)
        Me.txtClave.Focus()
      Else
        MessageBox.Show("Especifique iniciales del usuario.", _
        "Presione el botón para continuar", _
        MessageBoxButtons.OK, _
        MessageBoxIcon.Exclamation)
        Me.txtClave.Focus()
      End If
      ' Reached after either branch of the code check, so a completed save closes the form; an
      ' exception skips this and is shown below.
      Me.Close()
    Catch Ex As Exception
      MessageBox.Show(String.Format("SaveBarButtonItem_ItemClick: {0}", Ex.Message))
    Finally
      Me.SetProgramMessage("")
      Me.Cursor = Cursors.Default
      Me.bEnableEvents = True
    End Try
  End Sub

  ''' <summary>
  ''' Llamada a pantalla de permisos por Sistema
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btnSistema_Click(sender As Object, e As EventArgs) Handles btnSistema0.Click, btnSistema1.Click, _
                                                                                        btnSistema2.Click, btnSistema3.Click, _
                                                                                        btnSistema4.Click, btnSistema5.Click, _
                                                                                        btnSistema6.Click, btnSistema7.Click, _
                                                                                        btnSistema8.Click, btnSistema9.Click, _
                                                                                        btnSistema10.Click, btnSistema11.Click
    ' Same reentrancy guard as Save.
    If Not Me.bEnableEvents Then Return
    Me.bEnableEvents = False
    Me.Cursor = Cursors.WaitCursor
    Try
      ' The twelve handled controls are Buttons; their Tag holds the system id set by
      ' Show_sistemas_.
      Dim btn = DirectCast(sender, Button)
      Dim index As Integer
      Dim cPermiso As CLS_PERMISOS
      Dim f As xPWC110012
      ' Looks for an entry already edited for this system in this session, matched on the entry's
      ' Sistema.
      index = aPERMISOS.GetIndexByID_(CInt(btn.Tag))
      If Not mGROUP Is Nothing Then
        ' For an existing group, an entry edited earlier wins over the stored one, so reopening a
        ' system shows the unsaved changes.
        If Not index < 0 Then
          cPermiso = aPERMISOS(index)
        Else
          ' For an existing group, permissions not yet edited are loaded from storage. For a
          ' new group, they start as an empty CLS_PERMISOS.
          cPermiso = CLS_PERMISOS.GetPermByGroupAndSystem_(CInt(btn.Tag), mGROUP.ID)
        End If
        ' The dialog gets the system id and the entry object itself; whatever it changes on that
        ' object is what is stored back below.
        f = New xPWC110012(CInt(btn.Tag), cPermiso)
      Else
        If Not index < 0 Then
          cPermiso = aPERMISOS(index)
        Else
          cPermiso = New CLS_PERMISOS
        End If
        f = New xPWC110012(CInt(btn.Tag), cPermiso)
      End If
      ' *  Ubicamos la posición modificada en el repository
      f.ShowDialog(Me)
      f.Dispose()
      ' The second lookup replaces the entry found for the system or appends it. Matching uses the
      ' entry's Sistema, so a new entry is found again on a later click only once its Sistema
      ' holds the system id.
      index = aPERMISOS.GetIndexByID_(CInt(btn.Tag))
      If Not index < 0 Then
        aPERMISOS(index) = cPermiso
      Else
        aPERMISOS.Add(cPermiso)
      End If
    Catch Ex As Exception
      MessageBox.Show(String.Format("btnSistema_Click: {0}", Ex.Message))
    Finally
      Me.SetProgramMessage("")
      Me.Cursor = Cursors.Default
      Me.bEnableEvents = True
    End Try
  End Sub

  Private Sub txtClave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClave.KeyDown
    ' F4 and a double click both open the group lookup.
    If e.KeyCode = Keys.F4 Then
      ayudaGrupos_()
    End If
  End Sub

  Private Sub txtClave_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClave.DoubleClick
    ayudaGrupos_()
  End Sub

  Private Sub MenuPermitionsBarButtonItem_ItemClick(sender As Object, e As EventArgs) Handles MenuPermitionsBarButtonItem.ItemClick
    If Not Me.bEnableEvents Then Return
    Me.bEnableEvents = False
    Me.Cursor = Cursors.WaitCursor
    Try
      CONFIG = CONFIG

      ' Opens the permission menu screen modally, with the typed code as its suggested user, and
      ' disposes it after it closes.
      Dim xPERMISOS As New LORVAVEX.MINETRA.WinForms.Welravia.Forms.xESC140011
      xPERMISOS.suggestedUser = Me.txtClave.Text.Trim
      xPERMISOS.ShowDialog()
      xPERMISOS.Dispose()
    Catch Ex As Exception
      MessageBox.Show(String.Format("MenuPermitionsBarButtonItem_ItemClick: {0}", Ex.Message))
    Finally
      Me.SetProgramMessage("")
      Me.Cursor = Cursors.Default
      Me.bEnableEvents = True
    End Try
  End Sub

  ''' <summary>
  ''' Loads the group matching the typed code and drops any permissions edited so far. When
  ''' nothing matches, mGROUP stays Nothing, so the next Save inserts, and the form is cleared with
  ''' every weekday unchecked.
  ''' </summary>
  Private Sub VerifyChanges()
    ' The lookup uses the text as typed, without trimming.
    Dim ValueByUserId As String = Me.txtClave.Text

    Me.SetProgramMessage("")
    '
    ' Reset information
    '
    aPERMISOS.Clear()
    mGROUP = CLS_GROUP.GetGroupByCode_(ValueByUserId)
    '
    If Not mGROUP Is Nothing Then
      '
      ' Get values
      '
      Me.txtClave.Text = mGROUP.Clave
      Me.txtDescripcion.Text = mGROUP.Descripcion
      ' The level and schedule fields are read through the CLS_ELEMENTO type of the group.
      If DirectCast(mGROUP, CLS_ELEMENTO).Nivel = 1 Then
        Me.chkLevel.Checked = True
      Else
        Me.chkLevel.Checked = False
      End If
      ' Reverses Save's mapping: stored day 15 selects index 14 ("15"). A stored day 0 gives -1,
      ' which clears the selection; a value past the list end throws.
      Me.cmbDiaIni.SelectedIndex = DirectCast(mGROUP, CLS_ELEMENTO).DiaInicio - 1
      Me.cmbDiaFin.SelectedIndex = DirectCast(mGROUP, CLS_ELEMENTO).DiaFin - 1
      Me.cmbHrIni.SelectedIndex = DirectCast(mGROUP, CLS_ELEMENTO).HoraInicial
      Me.cmbMinIni.SelectedIndex = DirectCast(mGROUP, CLS_ELEMENTO).MinutoInicial
      Me.cmbHrFin.SelectedIndex = DirectCast(mGROUP, CLS_ELEMENTO).HoraFinal
      Me.cmbMinFin.SelectedIndex = DirectCast(mGROUP, CLS_ELEMENTO).MinutoFinal
      ' Weekday boxes follow the same Monday-to-Sunday order as Save.
      Me.chkDia0.Checked = DirectCast(mGROUP, CLS_ELEMENTO).Lunes
      Me.chkDia1.Checked = DirectCast(mGROUP, CLS_ELEMENTO).Martes
      Me.chkDia2.Checked = DirectCast(mGROUP, CLS_ELEMENTO).Miercoles
      Me.chkDia3.Checked = DirectCast(mGROUP, CLS_ELEMENTO).Jueves
      Me.chkDia4.Checked = DirectCast(mGROUP, CLS_ELEMENTO).Viernes
      Me.chkDia5.Checked = DirectCast(mGROUP, CLS_ELEMENTO).Sabado
      Me.chkDia6.Checked = DirectCast(mGROUP, CLS_ELEMENTO).Domingo

    Else
      'Reset values
      Me.txtDescripcion.Text = ""
      ' With no match, the form returns to the widest window, but with the level and every weekday
      ' unchecked.
      Me.chkLevel.Checked = False
      Me.cmbDiaIni.SelectedIndex = 0
      Me.cmbDiaFin.SelectedIndex = Me.cmbDiaFin.Items.Count - 1
      Me.cmbHrIni.SelectedIndex = 0
      Me.cmbMinIni.SelectedIndex = 0
      Me.cmbHrFin.SelectedIndex = Me.cmbHrFin.Items.Count - 1
      Me.cmbMinFin.SelectedIndex = Me.cmbMinFin.Items.Count - 1
      Me.chkDia0.Checked = False
      Me.chkDia1.Checked = False
      Me.chkDia2.Checked = False
      Me.chkDia3.Checked = False
      Me.chkDia4.Checked = False
      Me.chkDia5.Checked = False
      Me.chkDia6.Checked = False
    End If
  End Sub

  ''' <summary>
  ''' Fills at most 12 subsystem buttons, and extra rows are ignored. The button is found by
  ''' group in gbSistemas.Controls, which follows the order the designer adds btnSistema0 to
  ''' btnSistema11. Reordering those adds changes which button gets which subsystem.
  ''' </summary>
  Private Sub Show_sistemas_()
    Dim Index As Integer = 0
    ' Twelve matches btnSistema0 to btnSistema11, the buttons wired in btnSistema_Click; a
    ' thirteenth system row gets no button.
    Dim MaxBotones As Short = 12
    Try
      Dim dt As DataTable = CLS_SISTEMA.GetAllSistemas_()
      If Not dt Is Nothing Then
        For Each dr As DataRow In dt.Rows
          'Evitamos exceder la cantidad de botones disponibles
          If Index < MaxBotones Then
            ' The control at that position must be a Button; any other type makes the cast throw,
            ' and the catch below shows the message. Buttons past the number of systems keep their
            ' designer visibility.
            Dim btn = DirectCast(gbSistemas.Controls(Index), Button)
            ' Tag holds the system id that btnSistema_Click passes on; Text shows the DESSIS99
            ' column.
            btn.Tag = dr.Item("ID")
            btn.Text = dr.Item("DESSIS99")
            btn.Visible = True

            Index += 1
          End If
        Next
      End If
    Catch e1 As Exception
      MessageBox.Show("Error 305: +" + e1.Message)
    End Try
  End Sub

  Private Sub enableSistemas_(ByVal Flag As Boolean)
    Try
      Dim m As Button
      ' Every control in gbSistemas is treated as a Button; another control type makes the loop
      ' throw, and only the message is shown.
      For Each m In gbSistemas.Controls
        m.Enabled = Flag
      Next m
    Catch e1 As Exception
      MessageBox.Show("enableSistemas_: " + e1.Message)
    End Try
  End Sub

  Private Sub Llena_combo_(ByVal cmb As ComboBox, ByVal nini As Integer, ByVal nfin As Integer)
    Dim f As Integer
    Dim dato As String
    ' The range is inclusive: 1 to 31 adds 31 items.
    For f = nini To nfin
      ' Pads single digits: 5 becomes "05", while 12 stays "12".
      dato = IIf(f < 10, "0" & f.ToString, f.ToString)
      cmb.Items.Add(dato)
    Next
  End Sub

  ''' <summary>
  ''' Leaves the form with level checked, day 1 to day 1, 00:00 to 23:59 and every weekday checked.
  ''' </summary>
  Private Sub Limpia_campos_()
    Me.txtClave.Text = ""
    Me.txtDescripcion.Text = ""
    Me.chkLevel.Checked = True
    Me.cmbDiaIni.SelectedIndex = 0
    Me.cmbDiaFin.SelectedIndex = 0
    Me.cmbHrIni.SelectedIndex = 0
    Me.cmbMinIni.SelectedIndex = 0
    Me.cmbHrFin.SelectedIndex = Me.cmbHrFin.Items.Count - 1
    Me.cmbMinFin.SelectedIndex = Me.cmbMinFin.Items.Count - 1
    Me.chkDia0.Checked = True
    Me.chkDia1.Checked = True
    Me.chkDia2.Checked = True
    Me.chkDia3.Checked = True
    Me.chkDia4.Checked = True
    Me.chkDia5.Checked = True
    Me.chkDia6.Checked = True
  End Sub

  ''' <summary>
  ''' Checks the code, then the description, and focuses the first blank one; whitespace-only text
  ''' counts as blank.
  ''' </summary>
  Private Function validaCampos_() As Boolean
    If Me.txtClave.Text.Trim = "" Then
      MessageBox.Show("Especifique clave del grupo", _
      "Presione el botón para continuar", _
      MessageBoxButtons.OK, _
      MessageBoxIcon.Exclamation)
      Me.txtClave.Focus()
      Return False
    ElseIf Me.txtDescripcion.Text.Trim = "" Then
      MessageBox.Show("Especifique descripción del grupo", _
          "Presione el botón para continuar", _
          MessageBoxButtons.OK, _
          MessageBoxIcon.Exclamation)
      Me.txtDescripcion.Focus()
      Return False
    Else
      Return True
    End If
  End Function

  ''' <summary>
  ''' Opens the lookup over all groups, filtered by the current code, and copies the chosen
  ''' CVEPUESS into the code box.
  ''' </summary>
  Private Sub ayudaGrupos_()
    Try
      ' Every group is offered, and the trimmed typed code is passed along to the lookup.
      Dim dt As DataTable = CLS_GROUP.GetAllGroups_()
      Dim dr As DataRow = ayudaF4x_(dt, Me.txtClave.Text.Trim, "Ayuda de grupos", "GROUP_NAME", "Clave", "GROUP_DESCRIPTION", "Descrpción", "", "", "", "")
      ' A cancelled lookup (Nothing) leaves the code unchanged. VerifyChanges is not called here,
      ' so picking a code does not load that group's data into the form.
      If Not dr Is Nothing Then Me.txtClave.Text = dr.Item("GROUP_NAME")
    Catch Ex As Exception
      MessageBox.Show("ayudaGrupos_: " + Ex.Message)
    End Try
  End Sub
End Class
End Namespace
