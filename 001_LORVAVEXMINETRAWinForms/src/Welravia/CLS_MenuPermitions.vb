' Saves menu permissions for a user, a position or a group from a checked TreeView. Each public
' method walks the tree below its first root node and stores, for every node, its Tag as the menu
' id together with its Checked state. The three public/private pairs differ only in the key they
' pass and the business-layer save they call. Errors surface as a message box and a False result.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia
Imports LORVAVEX.EVRERA.Classes
Imports System.Windows.Forms

Namespace Welravia
''' <summary>Clase encargada de manejar los permisos de menú general</summary>
''' <history>
'''     <date>04/04/2013</date>
''' </history> 
Public Class CLS_MenuPermitions
    ''' <summary>
    ''' Business-layer object shared by all three walks; every save goes through it.
    ''' </summary>
    Private m_PermitionBAL As New BusinessLayer.CLS_MenuPermitions
    ''' <summary>Carga los permisos de un usuario determinado en un TVMenus generado previamente</summary>
    ''' <history>
    '''     <date>05/04/2013</date>
    ''' </history>  
    Public Function SetMenuPermitions(ByVal User As LORVAVEX.EVRERA.Classes.CLS_USUARIO, ByVal Tree As System.Windows.Forms.TreeView) As Boolean
        ' Only descendants of Tree.Nodes(0) are saved, never that root itself. An empty tree makes
        ' Nodes(0) throw, which is caught here and gives False. User saves are keyed by Iniciales.
        Try
            'recorrer e ingresar nodos hijo
            If Not InsertMenuAccess(User.Iniciales, Tree.Nodes(0)) Then Return False

            Return True
        Catch ex As Exception
            MessageBox.Show("CLS_MenuPermitions.SetMenuPermitions : " & ex.Message)
        End Try
    End Function

    Public Function SetPositionMenuPermitions(ByVal Position As LORVAVEX.EVRERA.Classes.CLS_PUESTO, ByVal Tree As System.Windows.Forms.TreeView) As Boolean
        ' Same walk as SetMenuPermitions, keyed by the position's Clave.
        Try
            'recorrer e ingresar nodos hijo
            If Not InsertPosMenuAccess(Position.Clave, Tree.Nodes(0)) Then Return False
            Return True
        Catch ex As Exception
            MessageBox.Show("Error en CLS_WELRAVIA.SetPositionMenuPermitions: " & ex.Message)
        End Try


    End Function
    Public Function SetGroupMenuPermitions(ByVal Group As LORVAVEX.EVRERA.Classes.CLS_GROUP, ByVal Tree As System.Windows.Forms.TreeView) As Boolean
        ' Same walk as SetMenuPermitions, keyed by the group's Clave.
        Try
            'recorrer e ingresar nodos hijo
            If Not InsertGroupMenuAccess(Group.Clave, Tree.Nodes(0)) Then Return False
            Return True
        Catch ex As Exception
            MessageBox.Show("Error en CLS_WELRAVIA.SetGroupMenuPermitions: " & ex.Message)
        End Try
    End Function
    ''' <summary>Inserta recursivamente las opciones activas de menú, una vez que el arbol ha sido buscado</summary>
    ''' <history>
    '''     <date>05/04/2013</date>
    ''' </history>  
    Private Function InsertMenuAccess(ByVal Usuario As String, ByVal Parent As System.Windows.Forms.TreeNode) As Boolean
        Try
            Dim ChildNode As System.Windows.Forms.TreeNode
            ' Depth-first, parent before children: for root, then A (Tag 5, checked), then B under
            ' A (Tag 7, unchecked), the saves are (user, 5, True) and then (user, 7, False).
            ' Unchecked nodes are written too.
            For Each ChildNode In Parent.Nodes
                ' CInt turns a Nothing Tag into 0, and a Tag that cannot convert throws; the
                ' message then appears and False propagates upward.
                m_PermitionBAL.SaveMenuPermition(Usuario, CInt(ChildNode.Tag), ChildNode.Checked)

                ' A failure anywhere below stops the whole walk at once, and saves already made
                ' are not undone.
                If Not InsertMenuAccess(Usuario, ChildNode) Then Return False
            Next

            Return True
        Catch ex As Exception
            MessageBox.Show("CLS_WELRAVIA.InsertMenuAccess : " & ex.Message)
        End Try

    End Function

    Private Function InsertPosMenuAccess(ByVal PositionCode As String, ByVal Parent As System.Windows.Forms.TreeNode) As Boolean
        Try
            Dim ChildNode As System.Windows.Forms.TreeNode
            For Each ChildNode In Parent.Nodes
                ' Same per-node save and recursion as InsertMenuAccess, keyed by the position
                ' code.
                m_PermitionBAL.SavePositionMenuPermition(PositionCode, CInt(ChildNode.Tag), ChildNode.Checked)
                If Not InsertPosMenuAccess(PositionCode, ChildNode) Then Return False
            Next

            Return True
        Catch ex As Exception
            MessageBox.Show("Error en CLS_WELRAVIA.InsertPosMenuAccess: " & ex.Message)
        End Try
    End Function

    Private Function InsertGroupMenuAccess(ByVal GroupCode As String, ByVal Parent As System.Windows.Forms.TreeNode) As Boolean
        Try
            Dim ChildNode As System.Windows.Forms.TreeNode
            For Each ChildNode In Parent.Nodes
                ' Same per-node save and recursion as InsertMenuAccess, keyed by the group code.
                m_PermitionBAL.SaveGroupMenuPermition(GroupCode, CInt(ChildNode.Tag), ChildNode.Checked)
                If Not InsertGroupMenuAccess(GroupCode, ChildNode) Then Return False
            Next

            Return True
        Catch ex As Exception
            MessageBox.Show("CLS_MenuPermitions.InsertGroupMenuAccess: " & ex.Message)
        End Try
    End Function

End Class

End Namespace
