' Shows a user-administration screen. A grid lists the users loaded through CLS_User, with an
' added column holding each boss's name, and toolbar items open detail, permission and
' project-permission dialogs for the focused row. LoadData is the only refresh path, and the add,
' edit and delete actions call it afterwards so the grid shows their changes. The bStart and
' bEnableEvents flags keep guarded handlers from running while another one is busy, and each
' Finally block restores them. Most actions read the focused row's Id or initials column, so they
' need a row to be focused.
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.ABCP.Forms
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Welravia.Forms

Namespace ABCP.Forms

Public Class xPWC270010

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Events"

    Private Sub xPWC270010_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The load work runs only when both flags are set. Both are cleared while loading and
        ' restored in Finally, even if loading fails.
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.SetProgramMessage("Obteniendo informacion de los usuarios...")
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.UserGridView.ShowFindPanel()
                Dim ex As Exception
                Try
                    ' LoadData already catches and shows its own errors, so the Catch below only
                    ' sees exceptions that get past it.
                    Me.LoadData()
                Catch ex
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    Me.bEnableEvents = True
                    Me.bStart = True
                    Me.SetProgramMessage("")
                End Try
            End If
        End If
    End Sub

#Region "BarItems"

    Private Sub AddBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        ' The detail form opens without initials, which is the new-user case. The grid reloads
        ' after the dialog closes, whatever the user did in it.
        Dim UserDetailForm As xPWC100011 = New xPWC100011
        UserDetailForm.ShowDialog
        Me.LoadData()
    End Sub

    Private Sub EditBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        ' Edit reuses the double-click handler, so both paths open the same dialog and follow the
        ' same rules.
        Me.UserGridControl_DoubleClick(Me, New EventArgs)
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If UserGridView.GetFocusedRow IsNot Nothing Then
            Dim answer As Integer = MessageBox.Show(String.Format("Confirma que desea eliminar el usuario {0} ?", UserGridView.GetFocusedRowCellDisplayText(NameGridColumn)), "Eliminación de usuario", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If answer = Windows.Forms.DialogResult.Yes Then
                ' The protected internal user is checked twice. This first check compares the grid
                ' text exactly, so "lorvavex" passes it. The record's Iniciales are then compared
                ' ignoring case, which stops that value before Delete.
                Dim ci As String = UserGridView.GetFocusedRowCellDisplayText(InicialesGridColumn)
                If ci <> "LORVAVEX" Then
                    Dim userid As Integer = CType(UserGridView.GetFocusedRowCellValue(IdGridColumn), Integer)
                    ' Ids of zero or less are skipped without any message.
                    If userid > 0 Then
                        Dim u As CLS_USUARIO = CLS_USUARIO.GetUserById_(userid)
                        If u IsNot Nothing Then
                            If String.Compare(u.Iniciales, "LORVAVEX", True) = 0 Then
                                MessageBox.Show("Este usuario es interno de sistema, no es posible borrarlo.")
                                Exit Sub
                            End If
                            ' Only a result above zero counts as success. Any other result shows
                            ' nothing and leaves the grid as it is.
                            Dim result As Integer = u.Delete()
                            If result > 0 Then
                                MessageBox.Show("Usuario eliminado correctamente.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.LoadData()
                            End If
                        End If
                    End If
                Else
                    MessageBox.Show("No tiene permisos para eliminar el usuario LORVAVEX", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub

    Private Sub PreviewBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        ' This uses the same re-entry guard as Load, so a preview cannot start while another
        ' guarded action is running.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                UserGridView.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PreviewBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ExcelBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExcelBarButtonItem.ItemClick
        ' The export takes the whole grid control, so the file follows the grid's current layout.
        CLS_Excel.ExportAndOpenExcelFile(UserGridControl)
    End Sub

    Private Sub UserGridControl_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserGridControl.DoubleClick
        If UserGridView.GetFocusedRow() IsNot Nothing Then
            ' The detail form is keyed by initials, not by id. The id is resolved to a user
            ' through a CLS_User built with CONFIG.PassConnectionString, and the dialog opens only
            ' when that user has non-empty initials.
            Dim userId As Integer = CInt(UserGridView.GetFocusedRowCellValue(IdGridColumn))
            If userId > 0 Then
                Dim oUser As New CLS_User(CONFIG.PassConnectionString)
                Dim oInfo As New CLS_UserInfo()
                oInfo = oUser.GetEntityObject(userId)
                Dim UserInitial As String = oInfo.Initials
                If Not String.IsNullOrEmpty(UserInitial) Then
                    Dim UserDetailForm As New xPWC100011
                    UserDetailForm.UserInitialsParm = UserInitial
                    UserDetailForm.ShowDialog
                    ' The grid reloads after the dialog closes so that any edits appear.
                    Me.LoadData()
                End If
            End If
        End If
    End Sub

    Private Sub FindBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FindBarButtonItem.ItemClick
        UserGridView.ShowFindPanel()
    End Sub

    Private Sub ResumnPBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ResumnPBarButtonItem.ItemClick
        If Me.UserGridView.GetFocusedRow() Is Nothing Then
            Exit Sub
        End If
        ' The initials come from the grid's display text. They are checked against the user store
        ' below before the dialog opens.
        Dim Usuario As String = Me.UserGridView.GetFocusedRowCellDisplayText(Me.InicialesGridColumn).ToString()
        Dim llUser As New CLS_User(CONFIG.PassConnectionString)
        Dim leUser As New CLS_UserInfo
        leUser = llUser.GetUser(Usuario)
        ' The lookup uses the initials shown in the grid. Unknown or empty initials silently do
        ' nothing.
        If leUser Is Nothing OrElse String.IsNullOrEmpty(leUser.Initials) Then
            Exit Sub
        End If
        Dim permisos As xPWC180011 = New xPWC180011
        permisos.userInitials = Usuario
        ' Using disposes the dialog once it closes.
        Using permisos
            permisos.ShowDialog()
        End Using
    End Sub

    Private Sub PermisosMBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PermisosMBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Exit Sub inside the Try still runs Finally, so the flags and cursor are restored
                ' on this early exit too.
                If Me.UserGridView.GetFocusedRow() Is Nothing Then
                    Exit Sub
                End If
                Dim Usuario As String = Me.UserGridView.GetFocusedRowCellDisplayText(Me.InicialesGridColumn).ToString()
                Dim llUser As New CLS_User(CONFIG.PassConnectionString)
                Dim leUser As New CLS_UserInfo
                leUser = llUser.GetUser(Usuario)
                If leUser Is Nothing OrElse String.IsNullOrEmpty(leUser.Initials) Then
                    Exit Sub
                End If

                ' The permissions form receives the initials only as a suggested user.
                Dim frm As New xESC120011
                frm.suggestedUser = Usuario
                frm.ShowDialog()
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    'LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project.DeserializeProjects to load Project Collection
    Private Sub PermisosProyectosBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PermisosProyectosBarButtonItem.ItemClick

        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Try
                Me.Cursor = Cursors.WaitCursor
                ' The project-permission dialog needs both the deserialized project collection and
                ' the focused row's initials. If filling either one fails, the error is ignored
                ' and the dialog is still shown.
                Using overview As New xPWC300010
                    With overview
                        Try
                            Dim lbProject As New CLS_Project()
                            .Projects = lbProject.DeserializeProjects
                            ' GetFocusedRowCellValue returns an Object, which is assigned straight
                            ' to Iniciales.
                            .Iniciales = Me.UserGridView.GetFocusedRowCellValue(InicialesGridColumn)
                        Catch ex As Exception
                        End Try

                        .ShowDialog()
                    End With
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("PermisosProyectosBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

    Private Sub LoadData()
        Try
            Dim lbUser As New CLS_User()
            Me.SetProgramMessage("Obteniendo la información de los usuarios...")
            ' The table comes straight from GetSimpleHelpTable. GetBossName then adds the boss
            ' names before the table is bound, so the grid always gets the extra column.
            Dim dt As DataTable = lbUser.GetSimpleHelpTable()
            Me.SetProgramMessage("Obteniendo la información de los jefes...")
            dt = Me.GetBossName(dt)
            UserGridControl.DataSource = dt
            ' Rows are sorted ascending by Id, and focus moves to row handle 0, which is the first
            ' visible row.
            UserGridView.Columns.Item(IdGridColumn.FieldName).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            UserGridView.FocusedRowHandle = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a "jefe" column to the given table, fills it in place and returns the same instance. It
    ''' needs a table that doesn't have that column yet, because adding a duplicate column name
    ''' throws. LoadData meets this by fetching a new table each time.
    ''' </summary>
    Private Function GetBossName(ByVal dt As DataTable) As Data.DataTable
        Dim ObjectUser As New CLS_User
        ''Add new  column to the dt with real  names 
        Dim col As DataColumn = New DataColumn("jefe")
        dt.Columns.Add(col)
        For Each Row As DataRow In dt.Rows
            ' The boss name depends on idjefe. For example, 0 gives "Admin", 7 with no matching
            ' record also gives "Admin", and 7 with a record gives that record's Name. Each row
            ' with a positive id makes its own GetEntityObject lookup.
            Dim BossId As Integer = CInt(Row("idjefe"))
            If BossId > 0 Then
                Dim BossObject As CLS_UserInfo = ObjectUser.GetEntityObject(BossId)
                If BossObject Is Nothing Then
                    Row("jefe") = "Admin"
                Else
                    Row("jefe") = BossObject.Name
                End If
            Else
                Row("jefe") = "Admin"
            End If
        Next
        Return dt
    End Function

#End Region

End Class
End Namespace
