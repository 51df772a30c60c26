Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Namespace SaveLoadExpanded

    ''' <summary>
    ''' Keeps the open branches and the focused node of a TreeList across a reload of its data
    ''' source. SaveState records the key values (KeyFieldName) of the expanded nodes and of the
    ''' focused one; LoadState, after the new data is bound, expands the nodes that still have those
    ''' keys and focuses the same node again. Nodes whose key is gone are ignored.
    ''' </summary>
    Public Class TreeListViewState
        Private ReadOnly m_TreeList As TreeList
        Private ReadOnly m_Expanded As New List(Of Object)
        Private m_FocusedKey As Object

        Public Sub New(ByVal TreeList As TreeList)
            m_TreeList = TreeList
        End Sub

        Public Sub Clear()
            m_Expanded.Clear()
            m_FocusedKey = Nothing
        End Sub

        Public Sub SaveState()
            Clear()
            If m_TreeList Is Nothing Then Exit Sub
            For Each Node As TreeListNode In m_TreeList.Nodes
                SaveExpanded(Node)
            Next
            If m_TreeList.FocusedNode IsNot Nothing Then m_FocusedKey = KeyOf(m_TreeList.FocusedNode)
        End Sub

        Private Sub SaveExpanded(ByVal Node As TreeListNode)
            If Node.Expanded AndAlso Node.Nodes.Count > 0 Then m_Expanded.Add(KeyOf(Node))
            For Each Child As TreeListNode In Node.Nodes
                SaveExpanded(Child)
            Next
        End Sub

        Public Sub LoadState()
            If m_TreeList Is Nothing Then Exit Sub
            For Each Key As Object In m_Expanded
                Dim Node As TreeListNode = m_TreeList.FindNodeByKeyID(Key)
                If Node IsNot Nothing Then Node.Expanded = True
            Next
            If m_FocusedKey IsNot Nothing Then
                Dim Focused As TreeListNode = m_TreeList.FindNodeByKeyID(m_FocusedKey)
                If Focused IsNot Nothing Then m_TreeList.FocusedNode = Focused
            End If
        End Sub

        Private Function KeyOf(ByVal Node As TreeListNode) As Object
            Return Node.GetValue(m_TreeList.KeyFieldName)
        End Function
    End Class
End Namespace
