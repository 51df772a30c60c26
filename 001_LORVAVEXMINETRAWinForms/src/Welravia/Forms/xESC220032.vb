' Reorders the child nodes of a TreeView node. Load copies ParentNode's children into m_Children.
' Up and Down move the selected entry one place and redraw the list, and OK writes the new order
' back into the tree. Until OK the tree is untouched, so closing any other way leaves the children
' as they were.
Namespace Welravia.Forms
''' <summary>
''' Reorders the children of a menu tree node. On OK the children of ParentNode are left in the
''' order chosen, so the caller can recode them by position.
''' </summary>
Public Class xESC220032

    Public Property ParentNode As TreeNode
    Private m_Children As New List(Of TreeNode)

    Private Sub xESC220032_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        m_Children.Clear()
        If ParentNode IsNot Nothing Then
            For Each node As TreeNode In ParentNode.Nodes
                m_Children.Add(node)
            Next
        End If
        ShowItems(0)
    End Sub

    Private Sub ShowItems(ByVal SelectedIndex As Integer)
        ItemsListBoxControl.Items.Clear()
        For Each node As TreeNode In m_Children
            ItemsListBoxControl.Items.Add(node.Text)
        Next
        If SelectedIndex >= 0 AndAlso SelectedIndex < m_Children.Count Then ItemsListBoxControl.SelectedIndex = SelectedIndex
    End Sub

    Private Sub MoveItem(ByVal Offset As Integer)
        Dim index As Integer = ItemsListBoxControl.SelectedIndex
        Dim target As Integer = index + Offset
        ' A move with nothing selected, or one that would go past either end of the list, does
        ' nothing.
        If index < 0 OrElse target < 0 OrElse target >= m_Children.Count Then Return
        Dim node As TreeNode = m_Children(index)
        m_Children.RemoveAt(index)
        m_Children.Insert(target, node)
        ShowItems(target)
    End Sub

    Private Sub UpSimpleButton_Click(sender As Object, e As EventArgs) Handles UpSimpleButton.Click
        MoveItem(-1)
    End Sub

    Private Sub DownSimpleButton_Click(sender As Object, e As EventArgs) Handles DownSimpleButton.Click
        MoveItem(1)
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        If ParentNode Is Nothing Then Return
        ' The children are cleared and then added back in list order. The same node objects are
        ' reused, so each keeps its Tag and its own subnodes.
        ParentNode.Nodes.Clear()
        For Each node As TreeNode In m_Children
            ParentNode.Nodes.Add(node)
        Next
    End Sub

End Class
End Namespace
