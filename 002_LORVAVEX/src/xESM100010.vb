' Main MDI shell form: it checks the user's project access, then builds the application menu,
' ribbon pages, shortcut bar and alert panel from database tables filtered by the signed-in user's
' permissions. It sends menu clicks, shortcuts and function keys to option execution or
' configuration forms. Load runs ValidarPermisosDelProyecto and then InitData, which rebuilds
' everything in a fixed order: SetMenuConfiguration creates the bar items in RibbonControl.Items,
' LoadRibbonConfiguration finds those same items by Tag, and GetShortcutConfiguration reuses their
' images. The handlers share the global bEnableEvents re-entrancy flag, gUsuario and CONFIG, plus
' the dtMenu, dtFile and dtPermisos tables that HasPermision and GetOptionImage read once they are
' loaded. ChangeToProject replaces CONFIG and reruns InitData, and closing the form logs the exit
' and may ask for a new login, which cancels the close.
#Region "Imports"
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Alerter
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.WELRAVIA
Imports System.IO
Imports DevExpress.XtraNavBar
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.Chk_Net
Imports LORVAVEX.MINETRA.WinForms.Chk_Net
Imports LORVAVEX.MINETRA.WinForms.DevExpressExtends
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Components
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Welravia
Imports DevExpress.Utils.Menu
Imports LORVAVEX.MINETRA.WinForms.Welravia.Forms
#End Region

Public Class xESM100010

#Region "Miembros"

    ''' <summary>
    ''' Rows of the user's menu, filled by LoadApplicationMenu and walked parent by parent through
    ''' the IdPadre00 column in CreateMenuSubItems.
    ''' </summary>
    Private dtMenu As DataTable
    ''' <summary>
    ''' Option table holding icon blobs (Icono01) keyed by IdPadre01; GetOptionImage reads it while
    ''' buttons are built, so it must be loaded before CreateMenuSubItems runs.
    ''' </summary>
    Private dtFile As DataTable
    ''' <summary>
    ''' Permission rows for the user's initials, position and group; HasPermision queries it, so
    ''' SetMenuConfiguration loads it before any menu or ribbon item is built.
    ''' </summary>
    Private dtPermisos As DataTable
    ''' <summary>
    ''' Shortcut link under the last right-click, set in UserShortcutNavBarControl_MouseUp and read
    ''' by the Open, Delete and Properties context menu handlers.
    ''' </summary>
    Private SelectedLink As DevExpress.XtraNavBar.NavBarItemLink
    ''' <summary>
    ''' Recreated on each SetMenuConfiguration with this form as parent; menu clicks, shortcuts and
    ''' LoadOptionType all run options through it, so none of them work before the menu has been
    ''' configured once.
    ''' </summary>
    Private WelraviaOption As CLS_EXEC_MENU_OPTIONS
    Private m_PermitionBAL As MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
    ''' <summary>
    ''' Created in InitData before SetMenuConfiguration, because LoadApplicationMenu calls it to get
    ''' the user's menu.
    ''' </summary>
    Private m_MenuBAL As CLS_MENU
    ''' <summary>
    ''' Client configuration loaded by ChekWizardConfigurationInfo through m_GeneralConfigBAL.
    ''' </summary>
    Private m_objConfig As CLS_WelraviaConfigurationInfo
    Private m_GeneralConfigBAL As CLS_ClientConfiguration
    ''' <summary>
    ''' When True, closing the form skips the re-login prompt and really exits; Load sets it when
    ''' the ActiveDirectory.login file is present.
    ''' </summary>
    Private m_ForceExitForm As Boolean

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Lets other code make the next close final instead of going back to the login dialog.
    ''' </summary>
    Public Property ForceExitForm() As Boolean
        Get
            Return m_ForceExitForm
        End Get
        Set(ByVal value As Boolean)
            m_ForceExitForm = value
        End Set
    End Property

#End Region

#Region "Eventos de la forma"

    ''' <summary>
    ''' Closing works as a log-off: the exit is logged, ExitFromTrainingProject may move the session
    ''' to another project, and unless ForceExitForm is set a login dialog is shown. A successful
    ''' login cancels the close and rebuilds the form for that user; a failed one lets the form
    ''' close.
    ''' </summary>
    Private Sub xESM100010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bEnableEvents Then
            ' The shared flag is cleared first so that events raised while dialogs are open skip
            ' their handlers instead of running nested.
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                'Verifico si el Usuario existe o fue eliminado
                CLS_VAL_LOGIN.UserExits(gUsuario, CONFIG.CONN_STRING_PASS)
                'Registramos la salida del Usuario en la tabla de Bitacora
                Dim Bitacora As New CLS_Bitacora()
                Bitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.LOGIN, "SALIDA DEL SISTEMA")
                ' Training cleanup runs before the re-login prompt, so a user signing back in
                ' already sees the production project or the one picked in the switch form.
                ExitFromTrainingProject()

                If Not ForceExitForm Then
                    Dim frmUsuario As New ABCP.Classes.CLS_User()
                    If frmUsuario.Login(gUsuario, Me, False, Nothing, "") Then
                        ' Cancelling keeps the shell open; the following calls rebuild menus,
                        ' ribbon, shortcuts and license checks for the user who just signed in.
                        e.Cancel = True
                        RecognizeUser()
                        InitData()
                        VerifyProductsSerialkey()
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("xESM100010_FormClosing: {0}", ex.Message))
            Finally
                ' The Finally block restores the status text, the flag and the cursor even when
                ' logging or login throws, so later events are not left blocked.
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Function-key shortcuts apply only when no MDI child is active, so open child forms keep
    ''' their own keys. Most administrative keys also require gUsuario.Nivel = 1; F1, F9, Alt+A,
    ''' Alt+Z and Space are open to every level.
    ''' </summary>
    Private Sub xESM100010_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The test is true when there are no children at all or when children exist but
                ' none is active.
                If Me.MdiChildren.Count <= 0 OrElse Me.ActiveMdiChild Is Nothing Then ' Si no hay ninguna ventana activa compruebo las teclas
                    ' For example, F12 from a level 2 user fails this test and the later branches,
                    ' so no menu configuration is shown.
                    If e.KeyCode = Keys.F12 And gUsuario.Nivel = 1 Then
                        ExecuteMenuConfig()
                    ElseIf e.KeyCode = Keys.F1 Then
                        WelraviaTrigger.PerfomWelraviaDocumentationForm()
                    ElseIf e.KeyCode = Keys.F11 And gUsuario.Nivel = 1 Then
                        WelraviaTrigger.PerformBackupProject()
                    ElseIf e.KeyCode = Keys.F5 And gUsuario.Nivel = 1 Then
                        WelraviaTrigger.PerfomWelraviaGeneralConfiguration()
                    ElseIf e.KeyCode = Keys.F9 Then
                        WelraviaTrigger.PerformProjectOrLicenseSelection()
                    ElseIf e.KeyCode = Keys.F2 And gUsuario.Nivel = 1 Then
                        WelraviaTrigger.PerformMenuPermitionForm()
                    ElseIf e.KeyCode = Keys.F8 And gUsuario.Nivel = 1 Then
                        WelraviaTrigger.PerformABCPForm()
                    ElseIf e.KeyCode = Keys.F6 And gUsuario.Nivel = 1 Then
                        WelraviaTrigger.PerformeBookForm()
                        'Probar si se actualiza el menu
                        IniAlertas()
                        'Debido a que los proyectos que se ocupan de eBook trabajan con Libros
                        'y pueden solicitar otra configuración del menu ejecutamos los siguientes metodos 
                        SetMenuConfiguration()
                        ' The ribbon reload must follow SetMenuConfiguration because it looks up
                        ' the buttons that the menu rebuild has just created.
                        LoadRibbonConfiguration()
                    ElseIf e.Control And e.KeyCode = Keys.U Then
                        'Si se presiona Ctrl+u me salgo del evento y no hago nada
                        Exit Sub
                    ElseIf e.KeyCode = Keys.F1 Then
                        'Si se presiona F1 me salgo del evento y no hago nada pues se creó la
                        'documentación de welravia
                        Exit Sub
                    ElseIf e.Alt And e.KeyCode = Keys.A Then
                        ' Alt+A opens the schedule form for any user level.
                        WelraviaTrigger.PerformScheduleForm()
                    ElseIf e.Control And e.KeyCode = Keys.R And gUsuario.Nivel = 1 Then
                        WelraviaTrigger.PerformRibbonConfigurationForm()
                        ' The ribbon is rebuilt straight after the configuration form closes so
                        ' the new page and group layout shows without restarting.
                        LoadRibbonConfiguration()
                    ElseIf e.Alt And e.KeyCode = Keys.Z Then
                        ' Alt+Z closes the form, which goes through FormClosing and its re-login
                        ' prompt like any other close.
                        Me.Close()
                    ElseIf e.KeyCode = Keys.Space Then
                        Keysend.Sendkey("%{I}", 0)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("xESM100010_KeyDown: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The title comes from the assembly name resources. Data is initialised only when
    ''' ValidarPermisosDelProyecto returns True; a False result means Application.Exit has already
    ''' been requested.
    ''' </summary>
    Private Sub xESM100010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.Text = My.Resources.AssemblyName
                blblForma.Caption = Me.Name
                Cursor = Cursors.WaitCursor
                If ValidarPermisosDelProyecto() Then
                    InitData()
                    VerifyProductsSerialkey()
                    IniAlertas()
                End If
                'Revisamos si tiene activada la valdación de directorio activo; si es verdad
                'obligamos a la salida del sistema porque no tiene consumo via ActiveDirectory
                If System.IO.File.Exists("ActiveDirectory.login") Then m_ForceExitForm = True
            Catch ex As Exception
                MessageBox.Show(String.Format("xESM100010: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub CtrL_Alertas1_ActionComplited(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CtrL_Alertas1.ActionComplited
        ' Raised by the alert panel when it finishes an action.
        ActivateButtons()
    End Sub

    ''' <summary>
    ''' Swaps the status bar alert indicator for the full alert panel; IniAlertas sets up the
    ''' reverse state, with the panel hidden and the indicator shown.
    ''' </summary>
    Private Sub ActivateAlertControl() Handles Me.ActivateControl
        Me.CtrL_Alertas1.controlIsVisible = True
        Me.CtrL_Alertas1.Visible = True
        Me.AlertBarStaticItem.Visibility = BarItemVisibility.Never
    End Sub

#End Region

#Region "Menu Principal"

    Private Sub ChangePasswordBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ChangePasswordBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                SetProgramMessage("Ejecutando cambio de contraseña...")
                ' Changes the password of the signed-in user held in gUsuario.
                Funciones.ChPass_(gUsuario)
            Catch ex As Exception
                MessageBox.Show(String.Format("ChangePasswordBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ExitBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarButtonItem.ItemClick
        ' Goes through FormClosing, so it may turn into a re-login rather than an exit.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Attached to every BarButtonItem built in CreateMenuSubItems. The sender is the ribbon's bar
    ''' manager, not the item, so the option id is read from the pressed link's item Tag, which
    ''' holds the menu row Id. For example, Tag 57 loads option 57, runs it as a menu access, logs
    ''' the caption and refreshes the alerts.
    ''' </summary>
    Private Sub MenuItem_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                ' The exact type comparison means a manager of any other type, including a
                ' subclass, is ignored without a message.
                If Not sender Is Nothing AndAlso GetType(DevExpress.XtraBars.Ribbon.RibbonBarManager).Equals(sender.GetType()) Then
                    'Obtengo la identificacion de la opcion menu
                    Dim Id As Object = CType(sender, BarManager).PressedLink.Item.Tag
                    ' Non-numeric, zero or negative tags are ignored, so items without an option
                    ' id do nothing here.
                    If Not Id Is Nothing AndAlso IsNumeric(Id) AndAlso CInt(Id) > 0 Then
                        Dim nIdFile As Integer = CInt(Id)
                        Dim MenuOptionBAL As New CLS_MENU_FILE()
                        'Obtengo los datos del archivo y su ejecutable
                        Dim MenuOptionInfo As CLS_MenuOptionInfo = MenuOptionBAL.GetMenuOption(nIdFile)
                        ' An unknown option, returned as Nothing or with Id 0, is skipped without
                        ' a message.
                        If MenuOptionInfo IsNot Nothing AndAlso MenuOptionInfo.Id > 0 Then
                            SetProgramMessage(String.Format("Ejecutando {0}...", MenuOptionInfo.ShortDescription))
                            'nTypeAccess = 1 significa que se ejecuta mediante el menu
                            WelraviaOption.ExecuteOptionMenu(MenuOptionInfo, 1, 0)
                            'Registramos el ingreso a la opcion del menu
                            Dim Bitacora As New CLS_Bitacora()
                            ' The caption carries the accelerator prefix added in
                            ' CreateMenuSubItems, so the log text looks like "Entra a Opcion: &B.
                            ' Clientes".
                            Bitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.OPTIONS, String.Format("Entra a Opcion: {0}", e.Item.Caption))
                            'Necesito actualizar las alertas 
                            CtrL_Alertas1.GetActiveAlerts()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("MenuItem_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ProgramInfoBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ProgramInfoBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                SetProgramMessage("Abriendo pantalla de acerca de...")
                ' Opens the about screen through the shared trigger.
                WelraviaTrigger.PerformAboutUs()
            Catch ex As Exception
                MessageBox.Show(String.Format("ProgramInfoBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Attached to each shortcut item in GetShortcutConfiguration; the sender is the NavBarItem,
    ''' whose Tag holds the CLS_AccesoDirecto read back here. A positive IDFILE runs that menu
    ''' option through WelraviaOption and logs it. Otherwise ARCHIVO is treated as a file path and
    ''' started as a new process.
    ''' </summary>
    Private Sub ShortcutNavBarItem_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                ' sender is typed Object, so Tag is read late-bound; a null tag ends the handler
                ' quietly.
                If Not sender Is Nothing AndAlso sender.Tag IsNot Nothing Then
                    'Obtengo el objeto que tiene los datos del archivo a abrir
                    Dim ShortCutInfo As CLS_AccesoDirecto = CType(sender.Tag, CLS_AccesoDirecto)
                    SetProgramMessage(String.Format("Ejecutando {0}...", ShortCutInfo.NOMBRE))
                    'Reviso si se ejecuta desde el menu o es un archivo físico
                    With ShortCutInfo
                        ' A positive IDFILE is a menu option id; any other value means the
                        ' shortcut points to a file.
                        If .IDFILE > 0 Then
                            Dim nIdFile As Integer = .IDFILE
                            Dim MenuOptionBAL As New CLS_MENU_FILE()
                            'Obtengo los datos del archivo y su ejecutable
                            Dim MenuOptionInfo As CLS_MenuOptionInfo = MenuOptionBAL.GetMenuOption(nIdFile)
                            If MenuOptionInfo IsNot Nothing AndAlso MenuOptionInfo.Id > 0 Then
                                'nTypeAccess = 1 significa que se ejecuta mediante el menu
                                WelraviaOption.ExecuteOptionMenu(MenuOptionInfo, 1, 0)
                                'Registramos el ingreso a la opcion del menu
                                Dim Bitacora As New CLS_Bitacora()
                                Bitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.OPTIONS, String.Format("Entra a Opcion: {0}", e.Link.Caption))
                            End If
                        Else
                            ' A missing or unreachable file is reported in a message box instead
                            ' of raising an exception from Process.Start.
                            If File.Exists(.ARCHIVO) Then
                                Dim objStartInfo As New ProcessStartInfo(.ARCHIVO)
                                Dim Proceso As New Process()
                                Proceso.StartInfo = objStartInfo
                                Proceso.Start()
                            Else
                                ' Only the message trims the path; the existence check above uses
                                ' ARCHIVO as stored.
                                MessageBox.Show(String.Format("No encuentro el archivo: {0}. Verifique que el archivo exista o que tenga acceso.", Trim(.ARCHIVO)))
                            End If
                        End If
                    End With
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("ShortcutNavBarItem_LinkClicked: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    Private Sub AddShortcutNavBarItem_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles AddShortcutNavBarItem.LinkClicked
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                SetProgramMessage("Abriendo formulario de configuracion de accesos directos...")
                ' Passing Nothing makes the configuration form create a new shortcut instead of
                ' editing one.
                UserShortcutConfiguration(Nothing)
            Catch ex As Exception
                MessageBox.Show(String.Format("AddShortcutNavBarItem_LinkClicked: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A right-click on a link remembers the link and shows the item menu (open, delete,
    ''' properties). A right-click on the empty area of the user shortcut group shows the
    ''' new-shortcut menu. Other buttons, and clicks elsewhere, are ignored.
    ''' </summary>
    Private Sub UserShortcutNavBarControl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UserShortcutNavBarControl.MouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim pnt As New Point(e.X, e.Y)
                ' Hit testing uses control client coordinates, and the same point positions the
                ' context menu.
                Dim hInfo As NavBarHitInfo = UserShortcutNavBarControl.CalcHitInfo(pnt)
                If hInfo IsNot Nothing Then
                    If hInfo.Link IsNot Nothing Then
                        SelectedLink = hInfo.Link
                        UserShortcutContextMenuStrip.Show(UserShortcutNavBarControl, pnt)
                    ElseIf hInfo.Group IsNot Nothing AndAlso hInfo.Group Is UserShortcutNavBarGroup Then
                        NewShortCutContextMenuStrip.Show(UserShortcutNavBarControl, pnt)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("UserShortcutNavBarControl_MouseUp: {0}", ex.Message))
        End Try
    End Sub

    Private Sub NuevoAccesoDirectoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoAccesoDirectoToolStripMenuItem.Click
        ' Reuses the add-shortcut handler by building event arguments from that item's first link,
        ' so AddShortcutNavBarItem must have at least one link.
        AddShortcutNavBarItem_LinkClicked(AddShortcutNavBarItem, New DevExpress.XtraNavBar.NavBarLinkEventArgs(AddShortcutNavBarItem.Links(0)))
    End Sub

    Private Sub AbrirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirToolStripMenuItem.Click
        ' PerformClick raises LinkClicked, which runs ShortcutNavBarItem_LinkClicked as if the
        ' user had clicked; the selection is then cleared so a stale link is not reused.
        If SelectedLink IsNot Nothing Then SelectedLink.PerformClick()
        SelectedLink = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the shortcut behind the right-clicked link and rebuilds the shortcut group.
    ''' </summary>
    Private Sub BorrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                SetProgramMessage("Eliminando acceso directo...")
                'Obtengo el acceso directo asociado al link
                If SelectedLink IsNot Nothing AndAlso SelectedLink.Item.Tag IsNot Nothing AndAlso TypeOf SelectedLink.Item.Tag Is CLS_AccesoDirecto Then
                    Dim Shortcut As CLS_AccesoDirecto = SelectedLink.Item.Tag
                    Shortcut.delete_()
                    MessageBox.Show("Acceso directo eliminado correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    SelectedLink = Nothing
                    ' The whole group is reloaded, so the deleted link disappears and the rest
                    ' keep the order given by the database.
                    GetShortcutConfiguration()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("BorrarToolStripMenuItem_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    Private Sub PropiedadesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropiedadesToolStripMenuItem.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                'Obtengo el acceso directo asociado al link
                If SelectedLink IsNot Nothing AndAlso SelectedLink.Item.Tag IsNot Nothing AndAlso TypeOf SelectedLink.Item.Tag Is CLS_AccesoDirecto Then
                    SetProgramMessage("Ejecutando la configuración del acceso...")
                    ' The existing shortcut object is handed to the editor;
                    ' GetShortcutConfiguration reloads the group when the editor leaves an Acceso.
                    UserShortcutConfiguration(SelectedLink.Item.Tag)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("PropiedadesToolStripMenuItem_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "Metodos de la Forma"

    ''' <summary>
    ''' The client configuration may name one menu option to open on its own at startup;
    ''' GetOptionType returns its id, and zero or less means none. This runs last in InitData
    ''' because it needs WelraviaOption, which SetMenuConfiguration creates.
    ''' </summary>
    Private Sub LoadOptionType()
        Try
            Dim ClientConfig As New CLS_ClientConfiguration()
            Dim nIdFile As Integer = ClientConfig.GetOptionType
            If nIdFile > 0 Then
                Dim MenuOptionBAL As New CLS_MENU_FILE()
                'Obtengo los datos del archivo y su ejecutable
                Dim MenuOptionInfo As CLS_MenuOptionInfo = MenuOptionBAL.GetMenuOption(nIdFile)
                If MenuOptionInfo IsNot Nothing AndAlso MenuOptionInfo.Id > 0 Then
                    SetProgramMessage(String.Format("Ejecutando {0}...", MenuOptionInfo.ShortDescription))
                    'nTypeAccess = 1 significa que se ejecuta mediante el menu
                    WelraviaOption.ExecuteOptionMenu(MenuOptionInfo, 1, 0)
                End If
            End If
        Catch ex As Exception
            ' Errors are shown and not rethrown, so InitData still finishes.
            MessageBox.Show(ex.Message, "Informacion")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the new alerts into the alert panel but keeps the panel hidden; only the status bar
    ''' indicator becomes visible, and ActivateAlertControl shows the panel on demand. With no new
    ''' alerts the panel stays hidden and the indicator is not changed. Exceptions are passed to the
    ''' caller.
    ''' </summary>
    Private Sub IniAlertas()
        Try
            'Indico que el control encargado de mostrar las alertas es el CtrL_Alertas1
            AlertControl = CtrL_Alertas1
            'Obtengo la lista de nuevas alertas
            Dim AlertBAL As New CLS_AlertasConfigBAL()
            ' The empty list is replaced at once by the result of VerifyNewAlerts, which may also
            ' be Nothing.
            Dim NewAlerts As New List(Of CLS_AlertasConfigInfo)
            NewAlerts = AlertBAL.VerifyNewAlerts()
            If Not NewAlerts Is Nothing AndAlso NewAlerts.Count >= 1 Then
                'Le pasamos al control los datos de las Alertas; se hace visible
                'cuando se activa desde la barra de estado.
                With Me.CtrL_Alertas1
                    .Visible = False
                    .controlIsVisible = False
                    .Alertas = NewAlerts
                End With
                Me.AlertBarStaticItem.Visibility = BarItemVisibility.Always
            Else
                Me.CtrL_Alertas1.Visible = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Users with the initials LORVAVEX, in any case, skip the check. Otherwise the user gets two
    ''' tries: with PK = 2 the check fails and the switch form opens, with PK = 1 the same happens,
    ''' and at PK = 0 the check runs once more before the program exits. Application.Exit does not
    ''' stop this method, so False is returned and the caller must not go on initialising.
    ''' </summary>
    Private Function ValidarPermisosDelProyecto() As Boolean
        ' The third argument makes the comparison ignore case, so any casing of the initials skips
        ' the project check.
        If String.Compare(gUsuario.Iniciales, "LORVAVEX", True) <> 0 Then
            Dim PerimitionBAL As New CLS_ProjectPermit()
            Dim PK As Integer = 2
            ' CONFIG.ProjectCode is read again on each pass, so a project chosen in the switch
            ' form is the one checked next. For example, a user denied on the first pass who picks
            ' a permitted project in the switch form gets True on the second pass.
            While PK >= 0
                If PerimitionBAL.UserHasPermitionToProject(gUsuario.Iniciales, CONFIG.ProjectCode) = False Then
                    If PK > 0 Then Me.ExecuteProjectSwitchForm()
                Else
                    Return True
                End If
                PK -= 1
            End While
            If PK <= 0 Then
                MessageBox.Show("Favor de revisar los permisivos de su usuario a los proyectos con su administrador del sistema.")
                Application.Exit()
                Return False
            End If
        End If
        Return True
    End Function


    ''' <summary>
    ''' Lets other forms suspend or resume this form's handlers through the shared flag.
    ''' </summary>
    Public Sub SetEnableEvents(ByVal EnableEvents As Boolean)
        bEnableEvents = EnableEvents
    End Sub

    ''' <summary>
    ''' Registers the session and acts on the number UserEnters returns. 0 means no duplicate.
    ''' Values 1 to 21 show a warning and the session goes on. -1, any other negative value and
    ''' anything above 21 stop the program. For example, 3 shows the warning form and 25 ends the
    ''' process.
    ''' </summary>
    Private Sub VerifyUserDuplicity()
        Try
            If Not gUsuario Is Nothing AndAlso gUsuario.ID > 0 Then
                SetProgramMessage("Verificando usuarios conectados...")
                Dim iniSesion As String = ""
                ' iniSesion is passed by reference and receives the session start text, which is
                ' copied into the user object next.
                Dim iResult As Integer = CLS_VAL_LOGIN.UserEnters(gUsuario, CONFIG.CONN_STRING_PASS, iniSesion, gIsLicenseLibrary)
                gUsuario.IniSesion = iniSesion
                Select Case iResult
                    Case -1
                        MessageBox.Show("No es posible validar al usuario", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End
                    Case 0 '' Sin usuarios duplicados
                    ' The warning is modal on this form, and the form is disposed right after it
                    ' closes.
                    Case 1 To 21 '' Usuarios Duplicados Considerando el mismo computador
                        Dim MSG As New frmMessage
                        MSG.lblInfo.Text = "Ya existe un usuario firmado con esa misma clave. Favor de comunicarse con Soporte Tecnico"
                        MSG.ShowDialog(Me)
                        MSG.Dispose()
                    ' Any value not caught by the cases above, such as -2 or 22, ends the process
                    ' here.
                    Case Else
                        MessageBox.Show("Ya hay varios usuarios firmados con esa misma clave. Favor de comunicarse con Soporte Tecnico", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End
                End Select
            Else
                End
            End If
        Catch ex As Exception
            ' Only exceptions from the check land here; the End statements above cannot be caught.
            MessageBox.Show(String.Format("VerifyUserDuplicity: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the menu from scratch: a new option runner, an empty application menu, an empty
    ''' item collection with the standard status bar items added back, the user's permissions, and
    ''' then LoadApplicationMenu. The progress item is visible only while this runs, since the
    ''' Finally block hides it again.
    ''' </summary>
    Public Sub SetMenuConfiguration()
        Try
            ProgressBarEditItem.Visibility = BarItemVisibility.Always
            ' Aqui ejecutamos la creacion de los menus
            WelraviaOption = New CLS_EXEC_MENU_OPTIONS()
            WelraviaOption.ParentForm = Me
            'Borro todas las opciones del Menu Principal Estándar
            MainApplicationMenu.ClearLinks()
            ' Clearing the item collection also removes the design-time items, so each one that is
            ' still needed is registered again below or in LoadApplicationMenu.
            RibbonControl.Items.Clear()

            'Agrego todos los status basicos
            With RibbonControl.StatusBar.ItemLinks
                ' The status bar links are added in this fixed order, which is the order shown on
                ' screen.
                .Clear()
                .Add(blblForma)
                ' Each Contains check keeps an item registered only once when this method runs
                ' again.
                If Not RibbonControl.Items.Contains(blblForma) Then RibbonControl.Items.Add(blblForma)
                .Add(blblVersion)
                If Not RibbonControl.Items.Contains(blblVersion) Then RibbonControl.Items.Add(blblVersion)
                .Add(blblUsuario)
                If Not RibbonControl.Items.Contains(blblUsuario) Then RibbonControl.Items.Add(blblUsuario)
                .Add(blblProyecto)
                If Not RibbonControl.Items.Contains(blblProyecto) Then RibbonControl.Items.Add(blblProyecto)
                .Add(ProgramMessageBarStaticItem)
                If Not RibbonControl.Items.Contains(ProgramMessageBarStaticItem) Then RibbonControl.Items.Add(ProgramMessageBarStaticItem)
                .Add(MailboxBarStaticItem)
                If Not RibbonControl.Items.Contains(MailboxBarStaticItem) Then RibbonControl.Items.Add(MailboxBarStaticItem)
                .Add(FlagsBarStaticItem)
                If Not RibbonControl.Items.Contains(FlagsBarStaticItem) Then RibbonControl.Items.Add(FlagsBarStaticItem)
                .Add(ProgressBarEditItem)
                If Not RibbonControl.Items.Contains(ProgressBarEditItem) Then RibbonControl.Items.Add(ProgressBarEditItem)
                .Add(AlertBarStaticItem)
                If Not RibbonControl.Items.Contains(AlertBarStaticItem) Then RibbonControl.Items.Add(AlertBarStaticItem)
                .Add(ActualTimeBarStaticItem)
                If Not RibbonControl.Items.Contains(ActualTimeBarStaticItem) Then RibbonControl.Items.Add(ActualTimeBarStaticItem)
            End With
            'Recuperar los permisos de acceso a menu del usuario, por posicion y por grupo
            m_PermitionBAL = New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
            ' Permissions must be in place before LoadApplicationMenu, because HasPermision
            ' filters every item built from them.
            dtPermisos = m_PermitionBAL.GetAllUserPermitions(gUsuario.Iniciales, gUsuario.PositionCode, gUsuario.GroupCode)
            'Obteniendo el menú
            SetProgramMessage(String.Format("Cargando configuracion de: {0}", gUsuario.Nombre))

            LoadApplicationMenu()
        Catch ex As Exception
            MessageBox.Show(String.Format("SetMenuConfiguration: {0}", ex.Message))
            ' Besides the message, the error is stored against the current user.
            Funciones.push_error_(gUsuario, ex)
        Finally
            ProgressBarEditItem.Visibility = BarItemVisibility.Never
        End Try
    End Sub

    ''' <summary>
    ''' Loads the user's menu and the option icons, builds the menu tree from the root rows, then
    ''' appends the fixed miscellaneous submenu (password change and about) and Exit. Because the
    ''' application menu was cleared before, these fixed items always come after the database items.
    ''' </summary>
    Private Sub LoadApplicationMenu()
        Try
            SetProgramMessage("Cargando los datos del menu...")
            ' Needs m_MenuBAL, which InitData creates before calling SetMenuConfiguration.
            dtMenu = m_MenuBAL.GetMenuForUser(gUsuario)

            'Obteniendo la configuración de íconos
            Dim MenuOptionBAL As New CLS_MENU_FILE()
            dtFile = MenuOptionBAL.GetOptionTable

            ' With an empty or missing menu the tree is skipped, but the fixed items below are
            ' still added.
            If (dtMenu IsNot Nothing) AndAlso (dtMenu.Rows.Count > 0) Then
                SetProgramMessage("Configurando el menu...")
                'Creamos los menus a partir del registro 0
                CreateMenuSubItems(dtMenu, dtFile, 0, MainApplicationMenu)
            End If
            'Escondemos los SubItems de Configuración de la Pestaña de Configuración
            With MiscelaneosBarSubItem
                ' The submenu's old links are cleared before adding, so repeated rebuilds do not
                ' duplicate password and about entries.
                .ItemLinks.Clear()
                Dim LinkItems() As BarItem = {ChangePasswordBarButtonItem, ProgramInfoBarButtonItem}
                .AddItems(LinkItems)
            End With
            Dim MenuItems() As BarItem = {MiscelaneosBarSubItem, ExitBarButtonItem}
            MainApplicationMenu.AddItems(MenuItems)

            'Agregando las configuraciones a la barra de configuracion
            If Not RibbonControl.Items.Contains(ChangePasswordBarButtonItem) Then RibbonControl.Items.Add(ChangePasswordBarButtonItem)
            If Not RibbonControl.Items.Contains(ProgramInfoBarButtonItem) Then RibbonControl.Items.Add(ProgramInfoBarButtonItem)
            If Not RibbonControl.Items.Contains(ExitBarButtonItem) Then RibbonControl.Items.Add(ExitBarButtonItem)
            If Not RibbonControl.Items.Contains(MiscelaneosBarSubItem) Then RibbonControl.Items.Add(MiscelaneosBarSubItem)
            ' The skin is set again on each rebuild.
            MainDefaultLookAndFeel.LookAndFeel.SetSkinStyle("Metro")
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadApplicationMenu: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Builds the menu depth first. Rows whose IdPadre00 equals ParentId are taken in Claves00
    ''' order, and each permitted row becomes a submenu (followed by recursion) or a clickable
    ''' button. Item Ids are row Id plus 1000 and Tag keeps the row Id for MenuItem_Click and
    ''' GetMenuButton. For example, children 5 (submenu), 7 (not permitted) and 9 (button) become
    ''' "&amp;A. ..." with Id 1005 and "&amp;B. ..." with Id 1009.
    ''' </summary>
    Private Sub CreateMenuSubItems(ByVal dtMenu As DataTable, ByVal dtFile As DataTable, ByVal ParentId As Integer, ByVal ParentMenu As Object)
        Try

            'Parent Menu puede ser o ApplicationMenu o BarSubItem
            If (ParentMenu IsNot Nothing AndAlso GetType(DevExpress.XtraBars.Ribbon.ApplicationMenu).Equals(ParentMenu.GetType())) OrElse GetType(BarSubItem).Equals(ParentMenu.GetType()) Then

                ' The accelerator letter is local to each call, so every submenu level starts
                ' again at A.
                Dim strDescriptionShortCut As String = "A"
                Dim sqlFilter As String = String.Format("{0} = {1}", "IdPadre00", ParentId)
                ' Only current rows are searched, sorted by Claves00, which sets the on-screen
                ' order.
                Dim foundRows() As DataRow = dtMenu.Select(sqlFilter, "Claves00", DataViewRowState.CurrentRows)
                If foundRows IsNot Nothing AndAlso foundRows.Length > 0 Then
                    For Each row As DataRow In foundRows
                        Dim RowId As Integer = CInt(row("Id"))

                        'Si tuviera permiso la formula se agrega pues se asume que tiene SubItems
                        If HasPermision(RowId) Then
                            ' si no existe el valor del campo Activa00 significa que es el texto de
                            ' un menú o si está vacío entonces es un menu también
                            If (Not IsDBNull(row("Activa00"))) AndAlso (row("Activa00") = 0) Then
                                'se trata de un menu desplegable
                                Dim NewSubMenu As New BarSubItem()
                                With NewSubMenu
                                    ' The offset of 1000 keeps these Ids apart from small Ids. For
                                    ' example, row 12 gets Id 1012 while its Tag stays 12.
                                    .Id = RowId + 1000
                                    .Name = String.Format("Button{0}", row("Id").ToString.Trim())
                                    .Caption = String.Format("&{0}. {1}", strDescriptionShortCut, row("Opcion00").ToString.Trim())
                                    .Description = row("Descri00").ToString.Trim()
                                    .Tag = RowId
                                    ' Submenus always use the fixed image indexes 30 and 11 and
                                    ' never a stored icon.
                                    .LargeImageIndex = 30
                                    .ImageIndex = 11
                                    .MenuDrawMode = MenuDrawMode.LargeImagesTextDescription
                                    .AllowRightClickInMenu = False

                                End With

                                ' Registering the item in RibbonControl.Items is what makes
                                ' GetMenuButton and GetMenuSubItem able to find it later.
                                RibbonControl.Items.Add(NewSubMenu)
                                'Teniendo la clave o siendo el la primera opcion del menú lo agregamos a este menu
                                'Validamos si primero va el menu de la aplicacion o un submenu
                                If GetType(DevExpress.XtraBars.Ribbon.ApplicationMenu).Equals(ParentMenu.GetType()) Then
                                    Dim ParentMenuParent As DevExpress.XtraBars.Ribbon.ApplicationMenu = ParentMenu
                                    ParentMenuParent.ItemLinks.Add(NewSubMenu)
                                ElseIf GetType(DevExpress.XtraBars.BarSubItem).Equals(ParentMenu.GetType()) Then
                                    Dim ParentSubItem As DevExpress.XtraBars.BarSubItem = ParentMenu
                                    ParentSubItem.ItemLinks.Add(NewSubMenu)
                                    ' Under a BarSubItem the link is also recorded in
                                    ' LinksPersistInfo, which the application menu branch does not
                                    ' do.
                                    ParentSubItem.LinksPersistInfo.Add(New LinkPersistInfo(NewSubMenu))
                                End If

                                ' Recursion stops at rows with no children, since the Select then
                                ' finds nothing.
                                CreateMenuSubItems(dtMenu, dtFile, row("Id"), NewSubMenu)
                            Else
                                'se trata de un ítem del menu
                                Dim NewButtonMenu As New BarButtonItem()
                                With NewButtonMenu
                                    .Id = RowId + 1000
                                    .Name = String.Format("Button{0}", row("Id").ToString.Trim())
                                    .Caption = String.Format("&{0}. {1}", strDescriptionShortCut, row("Opcion00").ToString.Trim())
                                    .Description = row("Descri00").ToString.Trim()
                                    .Tag = RowId
                                    .ButtonStyle = BarButtonStyle.Default
                                    .AllowRightClickInMenu = False
                                    ' Returns Nothing when the option has no stored icon, which
                                    ' leads to the default indexes below.
                                    Dim ItemImage As Image = GetOptionImage(RowId)

                                    'Agregamos a la lista de imagenes grandes y pequeñas y obtenemos los indices.
                                    If ItemImage IsNot Nothing Then
                                        ' The count is read before AddImage, so it is the index of
                                        ' the appended image; with 40 images in the list, the new
                                        ' one gets index 40.
                                        Dim iLargeImageIndex As Integer = LargeImage.Images.Count
                                        LargeImage.AddImage(ItemImage)
                                        .LargeImageIndex = iLargeImageIndex
                                        Dim iSmallImageIndex As Integer = SmallImageStatus.Images.Count
                                        SmallImageStatus.AddImage(ItemImage)
                                        .ImageIndex = iSmallImageIndex
                                    Else
                                        ' Buttons without their own icon share the default large
                                        ' index 29 and small index 10.
                                        .LargeImageIndex = 29
                                        .ImageIndex = 10
                                    End If

                                    ' Each rebuild creates new item objects, so each button
                                    ' carries exactly one click handler.
                                    AddHandler NewButtonMenu.ItemClick, AddressOf MenuItem_Click
                                End With
                                RibbonControl.Items.Add(NewButtonMenu)
                                'Validamos si primero va el menu de la aplicacion o un submenu
                                If GetType(DevExpress.XtraBars.Ribbon.ApplicationMenu).Equals(ParentMenu.GetType()) Then
                                    Dim ParentMenuParent As DevExpress.XtraBars.Ribbon.ApplicationMenu = ParentMenu
                                    ParentMenuParent.ItemLinks.Add(NewButtonMenu)
                                ElseIf GetType(DevExpress.XtraBars.BarSubItem).Equals(ParentMenu.GetType()) Then
                                    Dim ParentSubItem As DevExpress.XtraBars.BarSubItem = ParentMenu
                                    ParentSubItem.ItemLinks.Add(NewButtonMenu)
                                    ParentSubItem.LinksPersistInfo.Add(New LinkPersistInfo(NewButtonMenu))
                                End If

                            End If
                            ' The letter moves on only for permitted rows, so hidden rows leave no
                            ' gaps. Because only the character code is incremented, a 27th
                            ' permitted item at one level would get '[' after 'Z'.
                            strDescriptionShortCut = Chr(Asc(strDescriptionShortCut) + 1)
                        End If
                    Next
                End If
            End If
            'Necesito actualizar las alertas 
            CtrL_Alertas1.GetActiveAlerts()
        Catch ex As Exception
            MessageBox.Show(String.Format("CreateMenuSubItems: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' The option is allowed when a permission row names it in ID_ITEM, ID_ITEM2 or ID_ITEM3 and
    ''' has any of Permiso, Permiso2 or Permiso3 set; the first match returns True. For example, a
    ''' row with ID_ITEM2 = 57 and only Permiso3 set allows option 57 through the second query. Any
    ''' exception, such as dtPermisos not yet loaded, shows a message and gives False.
    ''' </summary>
    Private Function HasPermision(ByVal ItemId As Integer) As Boolean
        Try
            Dim sqlFilter As String = String.Format("ID_ITEM = {0} and (Permiso or Permiso2 or Permiso3)", ItemId)
            Dim foundRows() As DataRow = dtPermisos.Select(sqlFilter, "", DataViewRowState.CurrentRows)
            If foundRows IsNot Nothing AndAlso foundRows.Length > 0 Then
                Return True
            End If
            sqlFilter = String.Format("ID_ITEM2 = {0} and (Permiso or Permiso2 or Permiso3)", ItemId)
            foundRows = dtPermisos.Select(sqlFilter, "", DataViewRowState.CurrentRows)
            If foundRows IsNot Nothing AndAlso foundRows.Length > 0 Then
                Return True
            End If
            sqlFilter = String.Format("ID_ITEM3 = {0} and (Permiso or Permiso2 or Permiso3)", ItemId)
            foundRows = dtPermisos.Select(sqlFilter, "", DataViewRowState.CurrentRows)
            If foundRows IsNot Nothing AndAlso foundRows.Length > 0 Then
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("HasPermision: {0}", ex.Message))
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns the icon of the first option row whose IdPadre01 equals MenuId; no row or a null
    ''' Icono01 gives Nothing and decoding errors are shown and also give Nothing.
    ''' </summary>
    Private Function GetOptionImage(ByVal MenuId As Integer) As Image
        Dim ItemImage As Image = Nothing
        Try
            Dim sqlFilter As String = String.Format("IdPadre01 = {0}", MenuId)
            Dim foundRows() As DataRow = dtFile.Select(sqlFilter, "", DataViewRowState.CurrentRows)
            If foundRows IsNot Nothing AndAlso foundRows.Length > 0 AndAlso Not IsDBNull(foundRows(0)("Icono01")) Then
                Dim VblByteArray() As Byte = foundRows(0)("Icono01")
                ' The stream wraps the byte array, and it is left open because Image.FromStream
                ' needs its stream for as long as the image is used.
                Dim VobjMemoryStream As New MemoryStream(VblByteArray, 0, VblByteArray.Length)
                ' The write puts the same bytes back over the buffer and moves Position to the
                ' end, which is why Position is reset before reading.
                VobjMemoryStream.Write(VblByteArray, 0, VblByteArray.Length)
                VobjMemoryStream.Position = 0
                Dim ImagenArchivo As Image = Image.FromStream(VobjMemoryStream)
                ItemImage = ImagenArchivo
                Return ItemImage
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetOptionImage: {0}", ex.Message))
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Clears every ribbon page and group, then rebuilds a three-level tree from the ribbon
    ''' configuration table: rows with ParentId 0 become pages, their children become groups and the
    ''' grandchildren name menu options by MenuOptionId. No buttons are created here; the menu
    ''' buttons already built are found by Tag, so this must run after SetMenuConfiguration, and
    ''' options missing from the user's menu do not appear.
    ''' </summary>
    Private Sub LoadRibbonConfiguration()
        Try
            SetProgramMessage("Obteniendo datos para el ribbon control...")
            Dim RibbonConf As New CLS_RibbonConfiguration()
            Dim dtConfig As DataTable = RibbonConf.GetSimpleTable()
            Dim MenuBAL As New CLS_MENU
            ' This local table is the full menu from GetMenu and hides the dtMenu field; it is
            ' used only for tooltip descriptions.
            Dim dtMenu As DataTable = MenuBAL.GetMenu
            'Primero repaso todos los Grupos de todas las páginas para limpiar
            'los elementos.

            For Each RibbonPageItem As RibbonPage In RibbonControl.Pages
                For Each RibbonPageGroup As RibbonPageGroup In RibbonPageItem.Groups
                    ' Group links are cleared before the groups and pages are removed; the buttons
                    ' themselves stay in RibbonControl.Items.
                    RibbonPageGroup.ItemLinks.Clear()
                Next
                RibbonPageItem.Groups.Clear()
            Next
            RibbonControl.Pages.Clear()
            If dtConfig IsNot Nothing AndAlso dtConfig.Rows.Count > 0 Then
                Dim sqlFilter As String = String.Format("{0} = 0", "ParentId")
                ' Every selected row has ParentId 0, so pages follow their Order value.
                Dim foundRows() As DataRow = dtConfig.Select(sqlFilter, String.Format("{0}, {1}", "ParentId", "Order"), DataViewRowState.CurrentRows)
                If foundRows IsNot Nothing AndAlso foundRows.Length > 0 Then
                    For Each PageRow As DataRow In foundRows
                        'Creo la página
                        Dim RibbonPageItem As RibbonPage = New RibbonPage(PageRow("Description").ToString.Trim())
                        RibbonControl.Pages.Add(RibbonPageItem)
                        'Repaso los grupos
                        sqlFilter = String.Format("{0} = {1}", "ParentId", PageRow("Id"))
                        Dim foundGroups() As DataRow = dtConfig.Select(sqlFilter, "Order", DataViewRowState.CurrentRows)
                        If foundGroups IsNot Nothing AndAlso foundGroups.Length > 0 Then
                            For Each GroupRow As DataRow In foundGroups
                                'Creo el grupo
                                Dim RibbonPageGroupItem As RibbonPageGroup = New RibbonPageGroup(GroupRow("Description").ToString.Trim())
                                RibbonPageItem.Groups.Add(RibbonPageGroupItem)
                                'Ahora repaso la configuración de botones del Grupo
                                sqlFilter = String.Format("{0} = {1}", "ParentId", GroupRow("Id"))
                                Dim foundButtons() As DataRow = dtConfig.Select(sqlFilter, "Order", DataViewRowState.CurrentRows)
                                If foundButtons IsNot Nothing AndAlso foundButtons.Length > 0 Then
                                    For Each ButtonRow As DataRow In foundButtons
                                        'Verifico si el usuario tiene permiso para ver y usar la opción del menú

                                        If HasPermision(CInt(ButtonRow("MenuOptionId"))) Then
                                            'Obtengo el botón asociado al ItemId almacenado en el campo "Tag"
                                            Dim barButtonItem As BarButtonItem = GetMenuButton(ButtonRow("MenuOptionId"))

                                            Try
                                                '' Se agrega la descripción para los Tooltip
                                                Dim OptionRow() As DataRow = dtMenu.Select(String.Format("{0}={1}", "Id", ButtonRow("MenuOptionId")))
                                                ' The tooltip is built only when the option row has
                                                ' a non-blank Descri00.
                                                If OptionRow IsNot Nothing AndAlso OptionRow.Count > 0 Then
                                                    If Not String.IsNullOrWhiteSpace(OptionRow(0)("Descri00").ToString) Then
                                                        Dim Setup As New DevExpress.Utils.SuperToolTipSetupArgs()
                                                        With Setup
                                                            .Title.Text = barButtonItem.Caption
                                                            .Contents.Text = OptionRow(0)("Descri00").ToString.Trim
                                                            .Footer.Text = "Contoso Software"
                                                            .ShowFooterSeparator = True
                                                        End With
                                                        barButtonItem.SuperTip = New SuperToolTip()
                                                        barButtonItem.SuperTip.Setup(Setup)
                                                    End If
                                                End If
                                            Catch
                                            End Try
                                            ' The same BarButtonItem can be linked both in the
                                            ' application menu and in a ribbon group, so both
                                            ' share one click handler and one image.
                                            If barButtonItem IsNot Nothing Then RibbonPageGroupItem.ItemLinks.Add(barButtonItem)
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadRibbonConfiguration: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Scans RibbonControl.Items for an item of exactly type BarButtonItem whose numeric Tag equals
    ''' MenuId and returns the first one; with no match it returns Nothing. Errors are shown and
    ''' also give Nothing.
    ''' </summary>
    Private Function GetMenuButton(ByVal MenuId As Integer) As BarButtonItem
        Dim result As BarButtonItem = Nothing
        Try
            For Each menuItem As Object In RibbonControl.Items
                If GetType(BarButtonItem).Equals(menuItem.GetType()) Then
                    Dim barButtonItem As BarButtonItem = menuItem
                    If barButtonItem.Tag IsNot Nothing AndAlso IsNumeric(barButtonItem.Tag) AndAlso CInt(barButtonItem.Tag) = MenuId Then
                        Return menuItem
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("GetMenuButton: {0}", ex.Message))
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Finds the first submenu whose caption, in upper case, contains ". " plus the given text,
    ''' which skips the "&amp;A. " accelerator prefix. For example, "chk" matches "&amp;C. Chk Net"
    ''' because ". CHK" appears at position 3. Any longer caption starting with the same text also
    ''' matches.
    ''' </summary>
    Private Function GetMenuSubItem(ByVal Caption As String) As BarSubItem
        Dim result As BarSubItem = Nothing
        For Each menuItem As Object In RibbonControl.Items
            If GetType(BarSubItem).Equals(menuItem.GetType()) Then
                Dim barButtonItem As BarSubItem = menuItem
                If InStr(barButtonItem.Caption.Trim.ToUpper, ". " & Caption.Trim.ToUpper) > 0 Then
                    Return menuItem
                End If
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Walks a submenu's links recursively and disables every button it reaches. Nested submenus
    ''' are walked but not disabled themselves. The result is always True.
    ''' </summary>
    Public Function DeshabilitaSubOpciones(ByVal OpcionDeMenu As BarSubItem) As Boolean
        If OpcionDeMenu IsNot Nothing AndAlso OpcionDeMenu.ItemLinks IsNot Nothing AndAlso OpcionDeMenu.ItemLinks.Count > 0 Then
            ' Links are typed Object and their Item is read late-bound, which is what lets the
            ' recursive call take the nested BarSubItem.
            For Each ItemLink As Object In OpcionDeMenu.ItemLinks
                If GetType(BarSubItemLink).Equals(ItemLink.GetType()) Then
                    'Deshabilitamos recursivamente los hijos del submenu
                    DeshabilitaSubOpciones(ItemLink.Item)
                ElseIf GetType(BarButtonItemLink).Equals(ItemLink.GetType()) Then
                    ItemLink.Item.Enabled = False
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Logs the access, shows the menu configuration dialog and then rebuilds the menu and the
    ''' ribbon in that order, so the changes show at once.
    ''' </summary>
    Public Sub ExecuteMenuConfig()
        Try
            Dim myBitacora As New CLS_Bitacora
            myBitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.MENU_CONF, "<F12> CONFIGURACIÓN MENU")

            Using MenuConfigurationForm As New xESC100013
                MenuConfigurationForm.ShowDialog()
            End Using
            SetMenuConfiguration()
            LoadRibbonConfiguration()
        Catch ex As Exception
            MessageBox.Show(String.Format("ExecuteMenuConfig: {0}", ex.Message))
        End Try
    End Sub

    Public Sub LoadImageFromConfig()
        Try
            ' Errors from loading the centre panel image are shown here instead of being passed to
            ' the caller.
            GetCenterPanelImage()
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadImageFromConfig: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Shows the project list. If loading the list fails, the exception is ignored and the form
    ''' opens with whatever Projects it already has. The project changes only when the dialog
    ''' returns OK with a project selected.
    ''' </summary>
    Public Sub ExecuteProjectSwitchForm()
        Try
            Using ProjectSwitchForm As New xESP110011
                Dim Project As New CLS_Project
                With ProjectSwitchForm
                    Try
                        .Projects = Project.DeserializeProjects
                    Catch ex As Exception

                    End Try

                    If .ShowDialog() = DialogResult.OK AndAlso .SelectedProject IsNot Nothing Then
                        ChangeToProject(.SelectedProject)
                    End If
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("ExecuteProjectSwitchForm: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Switches the session to another project. The user's permission on the target is checked
    ''' first. If the target databases are reachable and the user exists there, an outdated Welravia
    ''' database can be upgraded, the exit is logged, and CONFIG is replaced, reloaded and saved
    ''' before the form is rebuilt. If the user is missing in the target, a login against the new
    ''' configuration is offered. If the databases cannot be reached, nothing changes and no message
    ''' is shown.
    ''' </summary>
    Public Sub ChangeToProject(ByVal SelectedProject As CLS_ProjectInfo)
        Try
            'Verifico si el Usuario existe o fue eliminado
            CLS_VAL_LOGIN.UserExits(gUsuario, CONFIG.CONN_STRING_PASS)

            Dim Proy As New CLS_Project()
            Dim NewConfg As CLS_Config99 = Proy.ReadAndGetConnectionStringsObject(SelectedProject)
            Dim PerimitionBAL As New CLS_ProjectPermit()

            ' The target project's Id is checked, not CONFIG.ProjectCode, because CONFIG still
            ' describes the current project at this point.
            If PerimitionBAL.UserHasPermitionToProject(gUsuario.Iniciales, SelectedProject.Id) = False Then
                MessageBox.Show("No tiene permiso para entrar a este proyecto, por favor contacte a su administrador del sistema.")
                Exit Sub
            End If

            If Proy.VerifyConnectionToProjectDatabases(SelectedProject) Then
                ' Se verificó la integridad de las bases de datos, procedemos a hacer todos los cambios comparando el Lorvavex.sys actual contra el nuevo
                If CLS_USUARIO.ExistUsuario_(gUsuario.Login, gUsuario.Password, NewConfg.PassConnectionString) Then ' El usuario ACTUAL SI EXISTE en la nueva configuración:

                    '  Comparamos las versiones anterior y posterior
                    Dim ProductBAL As New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo With {.ConnectionString = NewConfg.WelraviaConnectionString}
                    Dim ProductInfo As MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_ProductInfo = ProductBAL.GetEntityObject()
                    Dim VersionBD As Version = Nothing
                    If Not Version.TryParse(ProductInfo.WelraviaVersion, VersionBD) OrElse VersionBD < New Version("5.2.0.7") Then
                        If MessageBox.Show(
                            String.Format("Su versión [{0}] difiere de la versión de la base de datos [{1}]. Es importante que se actualice su base de datos para poder garantizar el correcto funcionamiento del sistema. {2}{2} ¿Confirma que desea actualizar la base de datos del proyecto?.", "5.2.0.7", ProductInfo.WelraviaVersion, vbCrLf),
                            "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                            Dim ProjectBAL As New MINETRA.Chk_Net.BusinessLayer.CLS_Project
                            ' The progress form is shown without being modal, and DoEvents lets it
                            ' paint before the blocking database check starts.
                            Using ProgressForm As New xFrmProgress(ProjectBAL.ProgressTable)
                                ProgressForm.ProgressBarControl1.Properties.Maximum = 11
                                ProgressForm.Show()
                                Application.DoEvents()
                                ProjectBAL.VerifyProjectDatabases(SelectedProject)
                                ProgressForm.Close()
                            End Using
                        End If
                    End If

                    'Verifico si el Usuario existe o fue eliminado
                    CLS_VAL_LOGIN.UserExits(gUsuario, CONFIG.CONN_STRING_PASS)

                    'Registramos la salida del proyecto en la tabla de Bitacora
                    Dim Bitacora As New CLS_Bitacora()
                    ' The exit is logged before CONFIG is replaced.
                    Bitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.LOGIN, "SALIDA DEL SISTEMA")

                    'Cambiamos al nuevo proyecto
                    CONFIG = NewConfg
                    ReloadConfiguration()
                    ' The form is rebuilt for the new project before the CONN_STRING fields are
                    ' copied from the saved configuration below.
                    InitData()
                    NewConfg.LoadXMLSchema()
                    ' The new configuration is saved and read again, and the CONN_STRING values
                    ' are copied with the same mapping as LoadLorvavexSysConfiguration.
                    CONFIG.Save()               ' Guardamos el nuevo Lorvavex.sys
                    CONFIG.Read()                 ' Releemos la configuración
                    CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
                    CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
                    CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
                    MessageBox.Show("Proyecto seleccionado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(String.Format("No puede cambiarse a ese proyecto debido a que su usuario [{0}] no ha sido dado de alta en ese proyecto.", gUsuario.Login))
                    Dim frmUsuario As New ABCP.Classes.CLS_User()
                    ' Passing True with the new configuration and its project name lets the user
                    ' sign in directly to the target project; only a successful login rebuilds the
                    ' form.
                    If frmUsuario.Login(gUsuario, Me, True, NewConfg, NewConfg.ProjectName) Then
                        RecognizeUser()
                        InitData()
                        VerifyProductsSerialkey()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ChangeToProject: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole session view in dependency order. First come the user duplicate check,
    ''' which may end the process, and the entry log. Then the menu, whose buttons the ribbon and
    ''' shortcut icons need, the ribbon, the shortcuts, the client configuration, and finally the
    ''' startup option, which needs WelraviaOption. No value is returned, so callers get the default
    ''' False.
    ''' </summary>
    Public Function InitData() As Boolean
        Try
            ' With Alt and F10 no longer opening the menu, Alt combinations such as Alt+A and
            ' Alt+Z reach this form's KeyDown handler.
            RibbonControl.Manager.UseAltKeyForMenu = False
            RibbonControl.Manager.UseF10KeyForMenu = False
            ' Must exist before SetMenuConfiguration, since LoadApplicationMenu calls it.
            m_MenuBAL = New CLS_MENU
            GetCenterPanelImage()
            VerifyUserDuplicity()
            Dim Bitacora As New CLS_Bitacora()
            Bitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.ENTER_DISK, "ENTRA AL SISTEMA")

            SetMenuConfiguration()
            LoadRibbonConfiguration()
            ' Shortcuts come after the menu because option shortcuts take their icon from the
            ' matching menu button.
            GetShortcutConfiguration()
            ChekWizardConfigurationInfo()
            LoadOptionType()
        Catch ex As Exception
            MessageBox.Show(String.Format("InitData: {0}", ex.Message))
        Finally
            SetProgramMessage("")
        End Try
    End Function

    ''' <summary>
    ''' Loads the client configuration into the form fields. Exceptions are rethrown, so a failure
    ''' here stops InitData before LoadOptionType runs.
    ''' </summary>
    Private Function ChekWizardConfigurationInfo() As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            m_GeneralConfigBAL = New CLS_ClientConfiguration
            m_objConfig = m_GeneralConfigBAL.GetConfig
            If String.IsNullOrEmpty(m_objConfig.ClientName) Then
                Dim ConfigForm As New xESC320010
            End If

        Catch ex As Exception
            Throw ex
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Reads the system configuration again, identifies the user and rebuilds the form. It returns
    ''' True on success and the default False when an exception is caught.
    ''' </summary>
    Public Function ReloadAllconfiguration() As Boolean
        Try
            LoadLorvavexSysConfiguration()
            'Cambiamos al nuevo proyecto
            RecognizeUser()
            InitData()
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("ReloadAllconfiguration: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' The mapping is SIST from the Welravia string, PASS from the Pass string, and BOOK from the
    ''' System string.
    ''' </summary>
    Private Function LoadLorvavexSysConfiguration() As Boolean
        Try
            ' Errors are shown and the function returns its default False.
            SetProgramMessage("Cargando la configuración del Lorvavex.Sys...")
            PROCNASA.GLOBAL.CONFIG.Read()
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
        Catch ex As Exception
            MessageBox.Show(String.Format("FormIsValid: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Public wrapper that keeps the required order: menu first, then the ribbon that looks up its
    ''' buttons.
    ''' </summary>
    Public Sub SetConfiguracionMenu()
        SetMenuConfiguration()
        LoadRibbonConfiguration()
    End Sub

    ''' <summary>
    ''' Rebuilds the user's shortcut group from the shortcut table. A null ID in the first row is
    ''' treated as no shortcuts, and rows with a null or non-positive ID are skipped. Each shortcut
    ''' object is stored in its item's Tag and gets the click handler. Errors are shown and the
    ''' function returns its default False.
    ''' </summary>
    Private Function GetShortcutConfiguration() As Boolean
        Try
            SetProgramMessage("Cargando la configuración de accesos directos...")
            UserShortcutNavBarGroup.ItemLinks.Clear()
            Dim dtAccesosDirectos As DataTable = CLS_AccesoDirecto.GetAllAccesosDirectosbyUser(gUsuario.Login)
            ' A first row with a null ID stops the loop before it starts.
            If (dtAccesosDirectos IsNot Nothing) AndAlso (dtAccesosDirectos.Rows.Count > 0) AndAlso (Not IsDBNull(dtAccesosDirectos.Rows(0)("ID"))) Then
                For Each row As DataRow In dtAccesosDirectos.Rows
                    If (Not IsDBNull(row("ID"))) AndAlso row("ID") > 0 Then
                        Dim AccesoDirecto As New CLS_AccesoDirecto()
                        With AccesoDirecto
                            .ID = row("ID")
                            .NOMBRE = row("NOMBRE").ToString.Trim()
                            .DESCRIPCION = row("DESCRIPCION").ToString.Trim()
                            .ARCHIVO = row("ARCHIVO").ToString.Trim()
                            .FILENAME = row("FILENAME").ToString.Trim()
                            .PARAMETROS = row("PARAMETROS").ToString.Trim()
                            ' Nullable numeric columns are copied only when present, so the
                            ' shortcut object keeps its own values for IDFILE, COORDX and COORDY
                            ' otherwise.
                            If Not IsDBNull(row("IDFILE")) Then
                                .IDFILE = row("IDFILE")
                            End If
                            If Not IsDBNull(row("COORDX")) Then
                                .COORDX = row("COORDX")
                            End If
                            If Not IsDBNull(row("COORDY")) Then
                                .COORDY = row("COORDY")
                            End If
                            .USUARIO = row("USUARIO").ToString.Trim()
                        End With
                        ' AddItem creates both the item and its link in the group; the item is
                        ' configured through the link.
                        Dim link As NavBarItemLink = UserShortcutNavBarGroup.AddItem()
                        Dim ShortCutNavBarItem As NavBarItem = link.Item
                        With ShortCutNavBarItem
                            .Caption = row("NOMBRE").ToString.Trim()
                            .Hint = AccesoDirecto.DESCRIPCION
                            'Obtenemos la imagen a mostrar
                            Dim ShortcutImage As Image = Nothing
                            If AccesoDirecto.IDFILE > 0 Then
                                Dim button As BarButtonItem = GetMenuButton(AccesoDirecto.IDFILE)
                                If button IsNot Nothing Then
                                    ' An option shortcut reuses its menu button's large image; if
                                    ' the option is not in the user's menu, GetMenuButton gives
                                    ' Nothing and the shortcut shows no image.
                                    ShortcutImage = LargeImage.Images(button.LargeImageIndex)
                                End If
                            Else
                                ShortcutImage = AccesoDirecto.obten_Imagen()
                            End If
                            .LargeImage = ShortcutImage
                            .SmallImage = ShortcutImage
                            ' The click, delete and properties handlers all read the shortcut back
                            ' from this Tag.
                            .Tag = AccesoDirecto
                        End With
                        AddHandler ShortCutNavBarItem.LinkClicked, AddressOf ShortcutNavBarItem_LinkClicked
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("FormIsValid: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Opens the shortcut editor next to the mouse, with the position turned into this form's
    ''' client coordinates. Nothing creates a new shortcut and an object edits that one. The group
    ''' is reloaded only when the editor leaves a non-null Acceso. The function returns its default
    ''' False.
    ''' </summary>
    Private Function UserShortcutConfiguration(ByVal Shortcut As CLS_AccesoDirecto) As Boolean
        Try
            Dim frmAccesoDirecto As New frmConfigAccesoDirecto()
            frmAccesoDirecto.Coord = Me.PointToClient(Control.MousePosition)
            frmAccesoDirecto.Acceso = Shortcut
            frmAccesoDirecto.ShowDialog()
            If frmAccesoDirecto.Acceso IsNot Nothing Then GetShortcutConfiguration()
            frmAccesoDirecto.Dispose()
        Catch ex As Exception
            MessageBox.Show(String.Format("UserShortcutConfiguration: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Verifica la integridad de la fecha de expiración del servicio de validación
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VerifyProductsSerialkey()
        ' For each satellite product, Daysleft is the number of days from its expiration date to
        ' now, so it is negative before expiry and positive after. From -10 to -1 a trial warning
        ' is shown, from 0 to 10 a grace warning, and above 10 the product's menu is disabled. For
        ' example, expiring in 5 days gives -5 and the first alert, 3 days past gives 3 and the
        ' second, and 12 days past gives 12 and a disabled menu. More than 10 days left shows
        ' nothing.
        Try
            Dim SatelliteBAL As New CLS_SatelliteBAL With {.ConnectionString = CONFIG.SystemConnectionString}
            Dim Satellites As List(Of CLS_SatelliteInfo) = SatelliteBAL.GetSatellites
            Dim DisableSatelliteFlag As Boolean = False
            For Each Satellite As CLS_SatelliteInfo In Satellites
                MainAlertControl.Buttons.Clear()
                ' DateDiff with the expiration date as the start is positive once that date has
                ' passed.
                Dim Daysleft As Integer = DateDiff(DateInterval.Day, Satellite.ExpirationDate, Now())
                AddHandler MainAlertControl.AlertClick, AddressOf AlertButton_Click
                If Daysleft >= -10 AndAlso Daysleft < 0 Then
                    Dim AlertMsg As New AlertInfo("Información de Licenciamiento!!", String.Format("A {0} le quedan {1} días para que la versión de prueba expire, Para mas información haga click aqui.", Satellite.ProgramCode.ToUpper, Daysleft))
                    AlertMsg.Tag = CLS_BitacoraInfo.eType.LICENSE
                    MainAlertControl.Show(DirectCast(Me, System.Windows.Forms.Form), AlertMsg)
                End If
                If Daysleft >= 0 AndAlso Daysleft <= 10 Then
                    Dim AlertMsg As New AlertInfo("Información de Licenciamiento!!", String.Format("{0} ha terminado su versión de evaluación, en {1} {2} se desactivará el sistema, favor de obtener una licencia valida.", Satellite.ProgramCode.ToUpper, Math.Abs(Daysleft), IIf(Daysleft > -10, "día", "días")))
                    AlertMsg.Tag = CLS_BitacoraInfo.eType.LICENSE
                    MainAlertControl.Show(DirectCast(Me, System.Windows.Forms.Form), AlertMsg)
                End If
                If Daysleft > 10 Then
                    MessageBox.Show(String.Format("{0} ha terminado su versión de evaluación. Favor de obtener una licencia válida.", Satellite.ProgramCode.ToUpper))
                    ' Disables the submenu whose caption contains the program code, found through
                    ' GetMenuSubItem.
                    DisableSatellite(Satellite.ProgramCode)
                    DisableSatelliteFlag = True
                End If
            Next
            ' Si por lo menos se deshabilitó algún producto entonces se debe ofrecer la pantalla para reconfigurar el sistema
            If DisableSatelliteFlag Then
                Dim ChkNetBAL As New CLS_ChkNet
                ChkNetBAL.ExecuteSatelliteManagmentForm()
            End If
        Catch ex As Exception
            ' The stack trace is shown together with the message.
            MessageBox.Show(String.Format("{0}{1}{2}", ex.Message, vbCrLf, ex.StackTrace), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking an alert opens product management only when the alert's Tag is the license type set
    ''' in VerifyProductsSerialkey.
    ''' </summary>
    Private Sub AlertButton_Click(ByVal sender As Object, ByVal e As AlertClickEventArgs)
        If e.Info.Tag = CLS_BitacoraInfo.eType.LICENSE Then
            Dim ChkNetBAL As New CLS_ChkNet
            ChkNetBAL.ExecuteSatelliteManagmentForm()
        End If
    End Sub

    ''' <summary>
    ''' Deshabilita el producto y todas sus opciones
    ''' </summary>
    ''' <remarks></remarks>
    Private Function DisableSatellite(ByVal ProgramCode As String) As Boolean
        ' Se buscan todos los SubItems cuyo Caption sea el mismo que el valor de ProgramCode y se deshabilitan sus hijos por recursividad
        Dim MenuOption As BarSubItem = GetMenuSubItem(ProgramCode)
        If MenuOption IsNot Nothing Then
            DeshabilitaSubOpciones(MenuOption)
            MenuOption.Enabled = False
        End If
        Return True
    End Function

    Private Function DisableSatelliteMenu(ByVal ParentMenuControl As Object) As Boolean

    End Function

    ''' <summary>
    ''' Activates the license service proxy and hands it to the training form; after the dialog
    ''' closes, the configuration is reloaded and the form rebuilt whatever the user did.
    ''' </summary>
    Public Sub ExecuteTrainingForm()
        Using TrainingForm As New xESC240010
            With TrainingForm
                Dim NewLicenseService As New CLS_LicenseServiceProxy
                NewLicenseService.LicenseServiceActive()
                .LicenseServiceProxy = NewLicenseService
                .ShowDialog()
                ReloadConfiguration()
                InitData()
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Las bases de datos del proyecto de capacitación debe ser temporales, eliminarlas cuando
    ''' se salga del sistema. Si no hubiera proyectos en producción directo a la capacitación
    ''' entonces se pasa a la selección del proyecto
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExitFromTrainingProject()
        ' Runs only when the current project's database can be reached and the client
        ' configuration marks it as training. The user may delete the training databases, and
        ' whatever the answer the session then moves to the last production project if it is known
        ' and found, or to the project switch form otherwise.
        If PROCNASA.DataAccess.SqlHelper.VerifyDatabaseConnection(CONFIG.PassConnectionString) Then
            Dim GeneralConfigBAL As New CLS_ClientConfiguration
            Dim objConfig As CLS_WelraviaConfigurationInfo = GeneralConfigBAL.GetConfig
            If objConfig IsNot Nothing AndAlso objConfig.IsTraining Then
                Dim LicenseServiceProxy As New CLS_LicenseServiceProxy
                LicenseServiceProxy.LicenseServiceActive()
                If MessageBox.Show("Desea eliminar las bases de deatos del area de entrenamiento.", "Importante", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If LicenseServiceProxy.DeleteProject(CONFIG.ProjectCode) Then

                    End If
                End If
                Dim ProductionProjectCode As Integer = 0
                If objConfig IsNot Nothing Then ProductionProjectCode = objConfig.LastProductionProjectId
                ' A missing or non-positive last production id leaves the user to pick a project.
                If ProductionProjectCode <= 0 Then
                    ExecuteProjectSwitchForm()
                Else
                    ' The project is looked up through the license service; if it is not found,
                    ' the switch form is shown instead.
                    Dim selectedProject As CLS_ProjectInfo = LicenseServiceProxy.GetProject(ProductionProjectCode)
                    If selectedProject IsNot Nothing Then
                        ChangeToProject(selectedProject)
                    Else
                        ExecuteProjectSwitchForm()
                    End If
                End If

            End If
        End If
    End Sub

#End Region

#Region "Control XtraMinetraToolBar"

    ''' <summary>
    ''' After the products form closes, the menu, ribbon and centre image are rebuilt so changes to
    ''' enabled products show at once.
    ''' </summary>
    Private Sub XtraMinetraToolBar1_ProductsFormClosed() Handles XtraMinetraToolBar1.ProductsFormClosed
        SetConfiguracionMenu()
        LoadImageFromConfig()
    End Sub

#End Region

End Class
