' Lets a user assign menu permissions to a user group through a checkbox tree. On load, the form
' caches all groups in dtGroups and builds a disabled menu tree with no group selected. When the
' group field loses focus, VerifyChanges looks the code up in that cache. For a known group, it
' rebuilds the tree with each item checked from the group's permission rows and enables the tree.
' Saving hands the group and the tree to m_Permition, then resets the form to its empty state.
Namespace Welravia.Forms
Public Class xESC140011
    Private mGroup As PROCNASA.Classes.CLS_GROUP 'validación de grupo como usuario
    Private m_Permition As CLS_MenuPermitions
    Private m_PermitionBAL As CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
    Private dtGroups, dtPERMISOS As DataTable
    ''' <summary>
    ''' While False, VerifyChanges does nothing. It is cleared around GroupHelp so the lookup dialog
    ''' taking focus from txtIniciales does not trigger a lookup of a half-typed code.
    ''' </summary>
    Dim lContinua As Boolean = True
    ''' <summary>
    ''' If the caller sets this before the form loads, Load fills the group field and runs the
    ''' lookup at once.
    ''' </summary>
    Public suggestedUser As String
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormNameBarStaticItem.Caption = Me.Name
        m_Permition = New CLS_MenuPermitions
        m_PermitionBAL = New CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
        ' dtGroups must be filled before VerifyChanges or GroupHelp read it.
        SetCatalogosGenerales()

        ' An empty group code builds the full menu structure with no group's permissions behind
        ' it.
        SetMenuTreeView("")
        ' The root was created checked, so unchecking it fires AfterCheck and clears every node
        ' beneath it.
        treeMenu.Nodes(0).Checked = False
        treeMenu.Enabled = False
      If suggestedUser IsNot Nothing Then
        txtIniciales.Text = suggestedUser.ToString.Trim
        VerifyChanges()
      End If


    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control as Tab would.
    ''' </summary>
    Private Sub SC120010_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
        End If
    End Sub

#Region " Group "
    Private Sub txtIniciales_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIniciales.Leave
        SetProgramMessage("")
    End Sub
    Private Sub txtIniciales_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIniciales.Enter
        SetProgramMessage("<F4> Catálogo de Puestos")
    End Sub
    Private Sub txtIniciales_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIniciales.DoubleClick
        lContinua = False
        GroupHelp()
        lContinua = True
    End Sub
    Private Sub txtIniciales_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIniciales.KeyDown
        If e.KeyCode = Keys.F4 Then
            lContinua = False
            GroupHelp()
            lContinua = True
        End If
    End Sub
    Private Sub txtIniciales_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIniciales.LostFocus
        Try
            VerifyChanges()
        Catch ex As Exception
            MessageBox.Show("Error en txtIniciales_LostFocus: " & ex.Message)
        End Try
    End Sub
#End Region
    Private Sub SaveBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Try
            If validaDatos() Then
                Cursor.Current = Cursors.WaitCursor
                ' Writes the current check states of the tree as mGroup's permissions.
                m_Permition.SetGroupMenuPermitions(mGroup, treeMenu)
                Cursor.Current = Cursors.Default
                MessageBox.Show("Permisivos actualizados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtIniciales.Text = ""
                DescrTextEdit.Text = ""
                txtIniciales.Focus()
                treeMenu.CollapseAll()
                treeMenu.Nodes(0).Checked = False
                treeMenu.Nodes(0).Expand()
                treeMenu.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error en btnGuardar_Click: " & ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Private Sub VerifyChanges()
        If lContinua Then
            SetProgramMessage("")
            If txtIniciales.Text.Trim <> String.Empty Then
                ' Single quotes are doubled for the DataTable filter syntax, so O'Neil becomes
                ' 'O''Neil' and matches GROUP_NAME exactly.
                Dim dr As DataRow() = dtGroups.Select("GROUP_NAME='" & txtIniciales.Text.Trim.Replace("'", "''") & "'")
                If dr.Length > 0 Then
                    mGroup = PROCNASA.Classes.CLS_GROUP.GetGroupByCode_(txtIniciales.Text.Trim)
                    With mGroup
                        ' The field is rewritten with the stored code of the group.
                        txtIniciales.Text = .Clave
                        DescrTextEdit.Text = .Descripcion
                    End With
                    SetMenuTreeView(mGroup.Clave)
                    treeMenu.Enabled = True
                Else
                    MessageBox.Show("Grupo no registrado.", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtIniciales.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub SetCatalogosGenerales()
        dtGroups = PROCNASA.Classes.CLS_GROUP.GetAllGroups_
    End Sub

#Region " Permitions "
    Private Sub SetMenuTreeView(ByVal GroupCode As String)
        Try
            ' The tree is rebuilt from scratch, and dtPERMISOS is reloaded so the recursive
            ' builder reads this group's rows.
            treeMenu.Nodes.Clear()
            dtPERMISOS = m_PermitionBAL.GetMenuPermitionByGroupCode(GroupCode)
            Dim nodo As New TreeNode("Menu principal")
            ' Children are fetched by their parent's Tag, so the root's 0 asks GetMenu_ for the
            ' top-level items.
            nodo.Tag = 0
            nodo.Checked = True
            treeMenu.Nodes.Add(nodo)
            SetMenuTreeViewAux(GroupCode, nodo)
            nodo.Expand()
        Catch ex As Exception
            MessageBox.Show("Error en SetMenuTreeView: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the subtree under Parent depth first. Each item becomes a node tagged with its ID,
    ''' and its own children are fetched with that ID.
    ''' </summary>
    Private Function SetMenuTreeViewAux(ByVal Usuario As String, ByVal Parent As System.Windows.Forms.TreeNode) As Integer
        Dim dt As DataTable
        Dim dr As DataRow()
        Try
            dt = PROCNASA.Classes.CLS_ITEMS.GetMenu_(CInt(Parent.Tag))
            For Each row As DataRow In dt.Rows
                Dim ItemID As Integer = CInt(row.Item("ID"))
                'permiso
                dr = dtPERMISOS.Select("ID_ITEM=" & ItemID.ToString & " and permiso=1")
                Dim cOPCION00 As String = CStr(IIf(Not IsDBNull(row.Item("opcion00")), row.Item("opcion00"), ""))
                Dim MiNodo As New TreeNode(cOPCION00)
                MiNodo.Tag = ItemID
                'asigna el permiso al nodo recorrido
                If dr.Length > 0 Then MiNodo.Checked = True Else MiNodo.Checked = False
                ' The subtree is built before MiNodo is attached to Parent. Recursion ends where
                ' GetMenu_ returns no rows.
                SetMenuTreeViewAux(Usuario, MiNodo)
                Parent.Nodes.Add(MiNodo)
            Next
        Catch ex As Exception
            MessageBox.Show("SetMenuTreeView : " & ex.Message)
        End Try
    End Function
    Private Sub GroupHelp()
        Try
            Dim moRow As DataRow
            ' Shows a picker over the cached groups. It returns the chosen row, or Nothing when
            ' nothing is chosen.
            moRow = PROCNASA.Funciones.ayudaF4x_(dtGroups, txtIniciales.Text, "Catálogo de Grupos", "GROUP_NAME", "Nombre", _
                                                          "GROUP_DESCRIPTION", "Descripcion", "", "", "", "")
            If moRow IsNot Nothing Then
                ' This only fills the field; the lookup runs later, when the field loses focus
                ' with lContinua set back to True.
                txtIniciales.Text = moRow("GROUP_NAME").ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show("Error en GroupHelp: " & ex.Message)
        End Try
    End Sub
#End Region

#Region " TreeView "
    ''' <summary>
    ''' Setting a child's Checked raises this event again for that child, so a change cascades down
    ''' to every descendant. Parents are never updated from their children.
    ''' </summary>
    Private Sub treeMenu_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeMenu.AfterCheck
        Dim myNode As TreeNode = e.Node
        For Each MyChildNode As TreeNode In myNode.Nodes
            If myNode.Checked Then
                MyChildNode.Checked = True 'Selecciona todos los hijos
            Else
                MyChildNode.Checked = False ' deselecciona todos los hijos
            End If
        Next
    End Sub
#End Region
    Private Function validaDatos() As Boolean
        ' The tree is enabled only after a known group was loaded, so a disabled tree means there
        ' is no group to save.
        If txtIniciales.Text.Trim = String.Empty OrElse Not treeMenu.Enabled Then
            MessageBox.Show("Indique Clave de Grupo", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtIniciales.Focus()
            Return False
        End If
        Return True
    End Function

End Class
End Namespace
