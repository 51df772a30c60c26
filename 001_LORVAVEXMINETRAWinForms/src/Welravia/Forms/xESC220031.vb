' Lets the user reorder TreeList nodes in a list box. Load copies Nodes into a private list. The
' Up and Down buttons move the selected entry one place through MoveItem, and each move redraws
' the list with ShowItems so the moved entry stays selected. The TreeList itself is not changed;
' the caller reads the new order from NodeArray.
Imports DevExpress.XtraTreeList.Nodes

Namespace Welravia.Forms
''' <summary>
''' Reorders sibling nodes of a TreeList. The caller gives the nodes and the column shown for each;
''' on OK, NodeArray holds the same nodes in the order the user left them.
''' </summary>
Public Class xESC220031

    Public Property Nodes As TreeListNodes
    Public Property DisplayTextIndex As Integer
    Private m_NodeArray As New List(Of TreeListNode)

    Public ReadOnly Property NodeArray As TreeListNode()
        Get
            ' Returns a copy of the list, so a caller cannot reorder m_NodeArray through it.
            Return m_NodeArray.ToArray()
        End Get
    End Property

    Private Sub xESC220031_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        m_NodeArray.Clear()
        If Nodes IsNot Nothing Then
            For Each node As TreeListNode In Nodes
                m_NodeArray.Add(node)
            Next
        End If
        ShowItems(0)
    End Sub

    Private Sub ShowItems(ByVal SelectedIndex As Integer)
        ItemsListBoxControl.Items.Clear()
        For Each node As TreeListNode In m_NodeArray
            ItemsListBoxControl.Items.Add(Convert.ToString(node.GetValue(DisplayTextIndex)))
        Next
        If SelectedIndex >= 0 AndAlso SelectedIndex < m_NodeArray.Count Then ItemsListBoxControl.SelectedIndex = SelectedIndex
    End Sub

    Private Sub MoveItem(ByVal Offset As Integer)
        Dim index As Integer = ItemsListBoxControl.SelectedIndex
        Dim target As Integer = index + Offset
        ' Example: with 3 items, Up on index 0 gives target -1 and Down on index 2 gives 3, and
        ' both are ignored; no selection (index -1) is ignored as well.
        If index < 0 OrElse target < 0 OrElse target >= m_NodeArray.Count Then Return
        Dim node As TreeListNode = m_NodeArray(index)
        m_NodeArray.RemoveAt(index)
        m_NodeArray.Insert(target, node)
        ShowItems(target)
    End Sub

    Private Sub UpSimpleButton_Click(sender As Object, e As EventArgs) Handles UpSimpleButton.Click
        MoveItem(-1)
    End Sub

    Private Sub DownSimpleButton_Click(sender As Object, e As EventArgs) Handles DownSimpleButton.Click
        MoveItem(1)
    End Sub

End Class
End Namespace
