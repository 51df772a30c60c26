' Lets an operator pick a user by initials and then view and edit which menu items that user may
' open, shown as a checkable tree. User rows are loaded once into dtUSUARIOS. When initials are
' typed and the box is left, or chosen from the F4/double-click lookup, LoadUserMenuPermitions
' fetches the user, reloads dtPERMISOS for that user's initials, position and group, and rebuilds
' the tree from the menu items. Node labels carry P, G and effective flags computed from
' dtPERMISOS, and checking a node cascades through its subtree and refreshes the labels. Saving
' passes mUSUARIO and the tree to m_Permitions, then resets the form to its disabled, unchecked
' state.
Imports LORVAVEX.MINETRA
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.WinForms.Welravia.ClassFunctions
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace Welravia.Forms
Public Class xESC120011
    ''' <summary>
    ''' User currently loaded; Nothing until a lookup succeeds and again after a save, which
    ''' validaDatos uses to block saving.
    ''' </summary>
    Private mUSUARIO As CLS_USUARIO
    Private m_Permitions As CLS_MenuPermitions
    Private m_PermitionBAL As CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
    Private dtUSUARIOS As DataTable
    ''' <summary>
    ''' Permission rows for the current user, position and group, queried by both label builders; it
    ''' is replaced every time the tree is rebuilt.
    ''' </summary>
    Private dtPERMISOS As DataTable
    ''' <summary>
    ''' Cleared while the lookup dialog is open and tested by InicialesTextEdit_LostFocus before it
    ''' loads permissions.
    ''' </summary>
    Private lContinua As Boolean = True
    Public suggestedUser As String

    Private Sub xESC120011_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormNameBarStaticItem.Caption = Name
        m_Permitions = New CLS_MenuPermitions()
        m_PermitionBAL = New CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions()
        SetCatalogosGenerales()
        ' Builds the tree with no user, so labels carry no permission suffix; unchecking the root
        ' then cascades False to every node through AfterCheck.
        SetMenuTreeView("", "", "")
        treeMenu.Nodes(0).Checked = False
        treeMenu.Enabled = False
        If Not (suggestedUser Is Nothing) Then
            InicialesTextEdit.Text = suggestedUser.ToString.Trim()
            LoadUserMenuPermitions(suggestedUser.ToString)
        End If
    End Sub

    Private Sub SetMenuTreeView(ByVal Usuario As String, ByVal positionCode As String, ByVal groupCode As String)
        Try
            treeMenu.Nodes.Clear()
            dtPERMISOS = m_PermitionBAL.GetAllUserPermitions(Usuario, positionCode, groupCode)
            ' Tag 0 on the root is the parent id passed to CLS_ITEMS.GetMenu_ for the top-level
            ' menu items.
            Dim raiz As New TreeNode("Menu principal")
            raiz.Tag = 0
            raiz.Checked = True
            treeMenu.Nodes.Add(raiz)
            SetMenuTreeViewAux(Usuario, groupCode, positionCode, raiz)
            raiz.Expand()
        Catch ex As Exception
            MessageBox.Show("Error en SetMenuView: " & ex.Message)
        End Try
    End Sub
    Private Sub SetCatalogosGenerales()
        dtUSUARIOS = CLS_USUARIO.GetAllUsuario_()
    End Sub
    Private Sub LoadUserMenuPermitions(Initials As String)
        Try
            If Me.InicialesTextEdit.Text.Trim <> String.Empty Then
                ' Single quotes are doubled so initials containing a quote still form a valid
                ' DataTable filter.
                Dim usuario() As DataRow = Me.dtUSUARIOS.Select("inicpw='" & Replace(Initials, "'", "''") & "'")
                If usuario.Length > 0 Then
                    mUSUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(Initials)
                    With mUSUARIO
                        InicialesTextEdit.Text = .Iniciales
                        NombreTextEdit.Text = .Nombre
                        CorreoTextEdit.Text = .Correo
                        UsuarioTextEdit.Text = .Login
                        PositionTextEdit.Text = .PositionCode
                        GroupTextEdit.Text = .GroupCode
                    End With
                    ' Rebuilding with the user's codes reloads dtPERMISOS, so labels and
                    ' checkboxes reflect this user.
                    SetMenuTreeView(mUSUARIO.Iniciales, mUSUARIO.PositionCode, mUSUARIO.GroupCode)
                    treeMenu.Enabled = True
                Else
                    MessageBox.Show("Usuario no registrado.", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    InicialesTextEdit.Focus()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub ayudaUsuarios()
        Try
            Dim dataRowSelected As DataRow = Funciones.ayudaF4x_(dtUSUARIOS, InicialesTextEdit.Text, "Catálogo de Usuarios", "INICPW", "Iniciales", "NOMBREPW", "Nombre", "", "", "", "")
            If Not dataRowSelected Is Nothing Then

                InicialesTextEdit.Text = dataRowSelected("inicpw").ToString.Trim
                treeMenu.Focus()
                ' Focusing the tree first makes InicialesTextEdit leave, and its Leave handler
                ' loads permissions for the chosen initials as well.
                LoadUserMenuPermitions(InicialesTextEdit.Text.Trim())
            End If

        Catch ex As Exception
            MessageBox.Show("ayudaUsuarios : " & ex.Message)
        End Try
    End Sub

    Private Sub treeMenu_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles treeMenu.AfterCheck
        Dim parentNode As TreeNode = e.Node
        Dim childNode As TreeNode

        ' The label is rebuilt from its text with any earlier suffix stripped, so the "=" flag
        ' follows the node's new checkbox state.
        Dim newDescription As String = getNodeDescription2(parentNode.Tag, getInitialLabel(parentNode.Text), InicialesTextEdit.Text.Trim, parentNode.Checked)
        parentNode.Text = newDescription

        For Each childNode In parentNode.Nodes
            If parentNode.Checked Then
                ' Setting a child's Checked raises AfterCheck for that child in turn, so a change
                ' cascades down the whole subtree.
                childNode.Checked = True
            Else
                childNode.Checked = False
            End If
            newDescription = getNodeDescription2(childNode.Tag, getInitialLabel(childNode.Text), InicialesTextEdit.Text.Trim, childNode.Checked)
            childNode.Text = newDescription

        Next

    End Sub

    Private Sub SaveBarButtonItem_ItemClick_1(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Try
            If validaDatos() Then
                Cursor.Current = Cursors.WaitCursor
                ' Hands the loaded user and the tree in its current checked state to
                ' m_Permitions.SetMenuPermitions.
                m_Permitions.SetMenuPermitions(mUSUARIO, treeMenu)
                Cursor.Current = Cursors.Default
                MessageBox.Show("Permisivos actualizados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                InicialesTextEdit.Text = ""
                NombreTextEdit.Text = ""
                CorreoTextEdit.Text = ""
                UsuarioTextEdit.Text = ""
                PositionTextEdit.Text = ""
                GroupTextEdit.Text = ""
                mUSUARIO = Nothing
                InicialesTextEdit.Focus()
                treeMenu.CollapseAll()
                ' Text boxes are cleared first, so the cascading uncheck relabels every node
                ' without a permission suffix.
                treeMenu.Nodes(0).Checked = False
                treeMenu.Nodes(0).Expand()
                treeMenu.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show("btnGuardar_Click : " & ex.Message)
        Finally
            ' Restores the cursor even when saving throws.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub InicialesTextEdit_LostFocus(sender As Object, e As System.EventArgs)

        Try
            If lContinua Then
                LoadUserMenuPermitions(InicialesTextEdit.Text.Trim())

            End If
        Catch ex As Exception
            MessageBox.Show("InicialesTextEdit_LostFocus : " & ex.Message)
        End Try
    End Sub

    Private Sub InicialesTextEdit_DoubleClick(sender As System.Object, e As System.EventArgs) Handles InicialesTextEdit.DoubleClick
        lContinua = False
        ayudaUsuarios()
        lContinua = True
    End Sub

    Private Sub InicialesTextEdit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles InicialesTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            lContinua = False
            ayudaUsuarios()
            lContinua = True
        End If
    End Sub

    Private Sub SC120010_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, as Tab would.
            Me.ProcessTabKey(True)
        End If
    End Sub

    Private Sub InicialesTextEdit_Enter(sender As Object, e As System.EventArgs) Handles InicialesTextEdit.Enter
        SetProgramMessage("<F4> Ayuda de Iniciales")
    End Sub

    Private Sub InicialesTextEdit_Leave(sender As Object, e As System.EventArgs) Handles InicialesTextEdit.Leave
        ' Runs on every exit from the box; with empty text LoadUserMenuPermitions does nothing.
        LoadUserMenuPermitions(InicialesTextEdit.Text.Trim())
        SetProgramMessage("")
    End Sub

    ''' <summary>
    ''' Builds a node label and reports through userPerm whether the user has a row of their own.
    ''' Example: user "ABC", no ID_ITEM2 match, one ID_ITEM3 match, no ID_ITEM match gives "Ventas
    ''' [P:NO G:SI =SI]" and userPerm False. With an empty user, only the label is returned and
    ''' userPerm is left unchanged.
    ''' </summary>
    Private Function getNodeDescription(ByVal idH As Integer, ByVal initialLabel As String, ByVal usuario As String, ByRef userPerm As Boolean) As String
        Dim Programa As String
        Dim result As String
        Dim perRow() As DataRow = Me.dtPERMISOS.Select("ID_ITEM=" & idH.ToString & " and permiso=1")
        Dim perRow2() As DataRow = Me.dtPERMISOS.Select("ID_ITEM2=" & idH.ToString & " and permiso2")
        Dim perRow3() As DataRow = Me.dtPERMISOS.Select("ID_ITEM3=" & idH.ToString & " and permiso3")

        Programa = initialLabel
        result = Programa
        If usuario.Length > 0 Then
            If perRow2.Length > 0 Then
                result = result + " [P:SI"
            Else
                result = result + " [P:NO"
            End If
            If perRow3.Length > 0 Then
                result = result + " G:SI"
            Else
                result = result + " G:NO"
            End If
            ' The effective flag is SI when any of the three row sets grants the item.
            If perRow2.Length > 0 Or perRow3.Length > 0 Or perRow.Length > 0 Then
                result = result + " =SI]"
            Else
                result = result + " =NO]"
            End If
            If perRow.Length > 0 Then
                userPerm = True
            Else
                userPerm = False
            End If

        End If

        Return result
    End Function

    ''' <summary>
    ''' Adds the menu items under Parent's Tag depth-first, recursing into each child before
    ''' attaching it, so a node's subtree is complete when it joins the tree.
    ''' </summary>
    Private Function SetMenuTreeViewAux(ByVal Usuario As String, ByVal groupCode As String, ByVal positionCode As String, ByVal Parent As TreeNode) As Integer
        Try
            Dim dt As DataTable = CLS_ITEMS.GetMenu_(Parent.Tag)
            For Each dr As DataRow In dt.Rows
                Dim hijoID As Integer = dr("ID")
                ' A null opcion00 becomes an empty label.
                Dim hijoDescripcion As String = IIf(IsDBNull(dr("opcion00")) = False, dr("opcion00"), "")
                ' A VB local declared inside a loop without an initializer keeps its value across
                ' iterations; it stays False while no user is given.
                Dim userPerm As Boolean

                hijoDescripcion = getNodeDescription(hijoID, hijoDescripcion, Usuario, userPerm)
                Dim hijo As New TreeNode(hijoDescripcion)
                hijo.Tag = hijoID
                If userPerm = True Then
                    hijo.Checked = True
                Else
                    hijo.Checked = False
                End If
                SetMenuTreeViewAux(Usuario, groupCode, positionCode, hijo)
                Parent.Nodes.Add(hijo)
            Next
        Catch ex As Exception
            ' An error stops the loop only at this level; nodes already added remain.
            MessageBox.Show("Error en SetMenuTreeViewAux: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Removes a permission suffix and the space before it. Example: "Ventas [P:SI G:NO =SI]" has
    ''' "[" at 7, so Substring(0, 6) gives "Ventas".
    ''' </summary>
    Private Function getInitialLabel(ByVal source As String) As String
        Dim i As Integer
        Dim result As String
        i = source.IndexOf("[")
        If i < 0 Then
            result = source
        Else
            result = source.Substring(0, i - 1)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Same as getNodeDescription, except that the effective flag uses the node's checkbox instead
    ''' of the user's own rows. An unchecked node still shows =SI when the P or G rows grant it.
    ''' </summary>
    Private Function getNodeDescription2(ByVal idH As Integer, ByVal initialLabel As String, ByVal usuario As String, ByVal userPerm As Boolean) As String
        Dim Programa As String
        Dim result As String
        Dim perRow() As DataRow = Me.dtPERMISOS.Select("ID_ITEM=" & idH.ToString & " and permiso=1")
        Dim perRow2() As DataRow = Me.dtPERMISOS.Select("ID_ITEM2=" & idH.ToString & " and permiso2")
        Dim perRow3() As DataRow = Me.dtPERMISOS.Select("ID_ITEM3=" & idH.ToString & " and permiso3")

        Programa = initialLabel
        result = Programa
        If usuario.Length > 0 Then
            If perRow2.Length > 0 Then
                result = result + " [P:SI"
            Else
                result = result + " [P:NO"
            End If
            If perRow3.Length > 0 Then
                result = result + " G:SI"
            Else
                result = result + " G:NO"
            End If
            If perRow2.Length > 0 Or perRow3.Length > 0 Or userPerm Then
                result = result + " =SI]"
            Else
                result = result + " =NO]"
            End If
        End If

        Return result
    End Function
    ''' <summary>
    ''' Saving needs non-empty initials and a user loaded by LoadUserMenuPermitions. Typed but
    ''' unverified initials leave mUSUARIO Nothing.
    ''' </summary>
    Private Function validaDatos() As Boolean
        If InicialesTextEdit.Text.Trim = String.Empty Then
            MessageBox.Show("Indique iniciales de Usuario", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            InicialesTextEdit.Focus()
            Return False
        End If
        If mUSUARIO Is Nothing Then
            MessageBox.Show("Usuario no registrado.", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            InicialesTextEdit.Focus()
            Return False
        End If
        Return True
    End Function
End Class
End Namespace
