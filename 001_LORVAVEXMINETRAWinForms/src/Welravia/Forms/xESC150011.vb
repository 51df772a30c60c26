' Edits which menu options a position (puesto) may use, shown as a checkable tree. On load it
' caches the full position catalog and builds a disabled tree. Leaving the code box checks the
' code against that cache, loads the position and rebuilds the tree with checks from its
' permission rows. The lContinua flag turns that check off while the F4 or double-click lookup
' runs. Saving needs a position that has been checked, passes it with the tree to m_Permition,
' then resets the form.
Imports LORVAVEX.EVRERA.Classes

Namespace Welravia.Forms
Public Class xESC150011

    'OBJETOS
    Private mPosition As CLS_PUESTO
    ''' <summary>
    ''' Two objects share the class name but come from different namespaces: this one saves the
    ''' tree, m_PermitionBAL reads the stored permissions.
    ''' </summary>
    Private m_Permition As CLS_MenuPermitions
    Private m_PermitionBAL As LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
    ''' <summary>
    ''' Position catalog loaded once at form load, then read by txtIniciales_Leave and PositionHelp.
    ''' </summary>
    Private dtPositions As DataTable
    ''' <summary>
    ''' Permission rows for the position now shown, replaced on each SetMenuTreeView and read by
    ''' SetMenuTreeViewAux, so it must be filled before the recursion starts.
    ''' </summary>
    Private dtPERMISOS As DataTable
    ''' <summary>
    ''' False while the lookup dialog is open, so focus moving to the dialog does not validate the
    ''' code box.
    ''' </summary>
    Private lContinua As Boolean = True
    Public suggestedUser As String

#Region "Load"
    Private Sub SC120010_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        FormNameBarStaticItem.Caption = Me.Name
        m_Permition = New CLS_MenuPermitions
        m_PermitionBAL = New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions

        ' The catalog must exist before any Leave validation or lookup reads dtPositions.
        SetCatalogosGenerales()
        SetMenuTreeView("")
        ' The root is built checked, so unchecking it here lets treeMenu_AfterCheck push the
        ' unchecked state down to its children.
        Me.treeMenu.Nodes(0).Checked = False
        Me.treeMenu.Enabled = False

        ' suggestedUser is a public field the caller may set before the form loads, to prefill the
        ' code.
        If Not suggestedUser Is Nothing Then Me.txtIniciales.Text = suggestedUser.ToString.Trim
        txtIniciales.Focus()

    End Sub

    Private Sub SC120010_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts like Tab, so pressing Enter in the code box also fires its Leave validation.
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
        End If
    End Sub
#End Region

#Region "Puesto"

#Region "Tecleo"
    Private Sub txtIniciales_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtIniciales.GotFocus
        SetProgramMessage("<F4> Catálogo de Puestos")
    End Sub

    Private Sub txtIniciales_Leave(sender As System.Object, e As System.EventArgs) Handles txtIniciales.Leave
        Try
            If lContinua Then
                SetProgramMessage("")
                If Me.txtIniciales.Text.Trim <> String.Empty Then
                    ' Single quotes are doubled for the DataTable.Select filter, so a code O'X
                    ' becomes CVEPUESS='O''X'.
                    Dim found() As DataRow = _
                            dtPositions.Select("CVEPUESS='" & Me.txtIniciales.Text.Trim.Replace("'", "''") & "'")
                    If found.Length > 0 Then
                        ' The text box and label are replaced with the loaded position's own Clave
                        ' and Descripcion.
                        mPosition = CLS_PUESTO.GetPuestoByClave_(Me.txtIniciales.Text.Trim)
                        With mPosition
                            Me.txtIniciales.Text = .Clave
                            Me.lblNombre.Text = .Descripcion
                        End With
                        ' The tree is rebuilt with this position's permissions and only then
                        ' enabled for editing.
                        SetMenuTreeView(mPosition.Clave)
                        Me.treeMenu.Enabled = True
                    Else
                        MessageBox.Show("Puesto no registrado.", _
                                        "Presione el botón para continuar", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Exclamation)

                        ' On an unknown code mPosition keeps any earlier value; validaDatos then
                        ' rejects the save because the text no longer matches it.
                        Me.txtIniciales.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en txtIniciales_LostFocus: " & ex.Message)
        End Try
    End Sub

    Private Sub txtIniciales_DoubleClick(sender As Object, e As System.EventArgs) Handles txtIniciales.DoubleClick
        ' Validation is off while the lookup runs and back on afterwards, so the chosen code is
        ' checked on the next Leave.
        lContinua = False
        Call PositionHelp()
        lContinua = True
    End Sub

    Private Sub txtIniciales_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtIniciales.KeyDown
        If e.KeyCode = Keys.F4 Then
            lContinua = False
            Call PositionHelp()
            lContinua = True
        End If
    End Sub

    Private Sub txtIniciales_LostFocus(sender As Object, e As System.EventArgs)

    End Sub
#End Region

#Region "Browsers"
    Private Sub SetCatalogosGenerales()
        dtPositions = CLS_PUESTO.GetAllPuestos_
    End Sub
#End Region

#Region "Menu"
    Private Sub SetMenuTreeView(ByVal PositionCode As String)
        Try
            ' Every call rebuilds the whole tree: a root "Menu principal" with Tag 0, then items
            ' loaded below it.
            Me.treeMenu.Nodes.Clear()
            dtPERMISOS = m_PermitionBAL.GetMenuPermitionByPositionCode(PositionCode)

            Dim mNode As TreeNode
            mNode = New TreeNode("Menu principal")
            mNode.Tag = 0
            mNode.Checked = True
            Me.treeMenu.Nodes.Add(mNode)
            SetMenuTreeViewAux(PositionCode, mNode)
            mNode.Expand()
        Catch ex As Exception
            MessageBox.Show("Error en SetMenuTreeView: " & ex.Message)
        End Try

    End Sub

    Private Function SetMenuTreeViewAux(ByVal Usuario As String, ByVal Parent As TreeNode) As Integer
        Try
            ' Children come from the menu items returned for the parent's Tag, each child's ID
            ' becoming its own Tag, so the recursion walks the menu depth-first.
            Dim drDependents As DataTable = CLS_ITEMS.GetMenu_(CInt(Parent.Tag))
            Dim drPermitions() As DataRow
            Dim mCaption As String, ID As Integer
            Dim mNode As TreeNode

            For Each drChild As DataRow In drDependents.Rows
                ID = CInt(drChild.Item("ID"))
                ' An item is checked only when a row for its ID has permiso=1; for ID 15 the
                ' filter is ID_ITEM=15 and permiso=1.
                drPermitions = dtPERMISOS.Select("ID_ITEM=" & ID.ToString & " and permiso=1")
                ' A null caption becomes an empty node text.
                mCaption = CStr(IIf(Not IsDBNull(drChild.Item("opcion00")), drChild.Item("opcion00"), ""))
                mNode = New TreeNode(mCaption)
                mNode.Tag = ID

                If drPermitions.Length > 0 Then
                    mNode.Checked = True
                Else
                    mNode.Checked = False
                End If

                ' Each node is filled and checked before it is added to its parent, so its own
                ' check state is set while it is not yet in the tree.
                Call SetMenuTreeViewAux(Usuario, mNode)
                Parent.Nodes.Add(mNode)
            Next
        Catch exx As Exception
            MessageBox.Show("SetMenuTreeView : " & exx.Message)
        End Try
    End Function
#End Region

#Region "Helps"
    Private Sub PositionHelp()
        Try
            ' Opens a lookup over dtPositions showing CVEPUESS as Clave and DESPUESS as Nombre; it
            ' returns the chosen row or Nothing.
            Dim mPosition As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(dtPositions, _
                                                                            txtIniciales.Text, _
                                                                            "Catálogo de Puestos", _
                                                                            "CVEPUESS", _
                                                                            "Clave", _
                                                                            "DESPUESS", _
                                                                            "Nombre", _
                                                                            "", _
                                                                            "", _
                                                                            "", _
                                                                            "")

            If Not mPosition Is Nothing Then
                ' Only the text is set here; the position is loaded later, when the code box loses
                ' focus.
                Me.txtIniciales.Text = CStr(mPosition.Item("CVEPUESS"))
            End If

        Catch ex As Exception
            MessageBox.Show("Error en PositionHelp: " & ex.Message)
        End Try
    End Sub
#End Region

#End Region

#Region "Menu"
    Private Sub treeMenu_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles treeMenu.AfterCheck
        Dim chilNode As TreeNode, parentNode As TreeNode
        parentNode = e.Node

        ' Setting a child's Checked raises this handler again for that child, so the state
        ' cascades through all descendants; checking a child never changes its parent.
        For Each chilNode In parentNode.Nodes
            If parentNode.Checked = True Then
                chilNode.Checked = True
            Else
                chilNode.Checked = False
            End If
        Next
    End Sub
#End Region

#Region "Validations"
    Private Function validaDatos() As Boolean
        ' A save needs a loaded position whose Clave still matches the typed text, which catches
        ' codes edited after the last successful Leave.
        If Me.txtIniciales.Text.Trim = String.Empty OrElse mPosition Is Nothing OrElse _
                Me.txtIniciales.Text.Trim <> mPosition.Clave.Trim Then
            MessageBox.Show("Indique Clave de Puesto", _
                            "Presione el botón para continuar", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            Me.txtIniciales.Focus()
            Return False
        Else
            Return True
        End If
    End Function


#End Region

#Region "Toolbar"

    Private Sub SaveBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Try
            If validaDatos() Then
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' The tree's check states are passed as they are, so the saved permissions are
                ' whatever the user left checked.
                Call m_Permition.SetPositionMenuPermitions(mPosition, treeMenu)
                Windows.Forms.Cursor.Current = Cursors.Default

                MessageBox.Show("Permisivos actualizados", _
                                   "Presione el botón para continuar", _
                                   MessageBoxButtons.OK, _
                                   MessageBoxIcon.Asterisk)
                Me.txtIniciales.Text = ""
                Me.lblNombre.Text = ""
                ' Clearing the position forces a new lookup and validation before the next save.
                mPosition = Nothing
                Me.txtIniciales.Focus()
                Me.treeMenu.CollapseAll()

                ' The tree is not rebuilt; unchecking the root cascades the cleared state down and
                ' the tree is disabled until a new position is chosen.
                Me.treeMenu.Nodes(0).Checked = False
                Me.treeMenu.Nodes(0).Expand()
                Me.treeMenu.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error en btnGuardar_Click: " & ex.Message)
        Finally
            ' Restores the cursor even when validation or saving throws.
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

End Class
End Namespace
