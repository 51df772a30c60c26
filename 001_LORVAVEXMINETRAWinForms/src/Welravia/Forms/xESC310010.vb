' Builds the menu tree from CLS_MENU.GetTreeMenuTable under a fixed root and opens an option's
' documentation address. Load fills the tree once, and AddChildren walks the table recursively by
' ParentId. Each node keeps its DataRow in Tag, so OpenDocumentation, called from the double click
' and the ribbon button, can read HasDocumentation and UrlDocumentation.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace Welravia.Forms
''' <summary>
''' Documentation tree: the menu options as a tree; an option with a documentation address opens
''' it on double click or with the ribbon button.
''' </summary>
Public Class xESC310010

    Private m_MenuTable As DataTable

    Private Sub xESC310010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart is cleared at once, so the tree is built only on the first Load.
        If bStart Then
            bStart = False
            Me.Cursor = Cursors.WaitCursor
            Try
                FormNameBarStaticItem.Caption = Me.Name
                m_MenuTable = (New CLS_MENU).GetTreeMenuTable()
                MenuTreeView.Nodes.Clear()
                Dim rootNode As New TreeNode("Menú principal")
                MenuTreeView.Nodes.Add(rootNode)
                ' Top-level options are the rows with ParentId 0.
                AddChildren(rootNode, 0)
                rootNode.Expand()
                SetProgramMessage("Doble clic para ver la documentación de la opción")
            Catch ex As Exception
                MessageBox.Show(String.Format("xESC310010_Load: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub AddChildren(ByVal ParentNode As TreeNode, ByVal ParentId As Integer)
        ' Selects the rows whose ParentId equals the given id, sorted by KeyCode. Each row then
        ' recurses on its own ID, and recursion stops at rows that no other row names as parent.
        For Each row As DataRow In m_MenuTable.Select("ParentId=" & ParentId.ToString, "KeyCode")
            Dim node As New TreeNode(Convert.ToString(row("Option")))
            node.Tag = row
            node.ToolTipText = Convert.ToString(row("Description"))
            ' Underlining marks the options that have documentation.
            If Convert.ToBoolean(row("HasDocumentation")) Then node.NodeFont = New Font(MenuTreeView.Font, FontStyle.Underline)
            ParentNode.Nodes.Add(node)
            AddChildren(node, CInt(row("ID")))
        Next
    End Sub

    Private Sub OpenDocumentation()
        Dim node As TreeNode = MenuTreeView.SelectedNode
        ' The fixed root has no Tag, so selecting it does nothing.
        If node Is Nothing OrElse node.Tag Is Nothing Then Return
        Dim row As DataRow = CType(node.Tag, DataRow)
        If Convert.ToBoolean(row("HasDocumentation")) Then
            ' Process.Start hands the address to the shell, which opens it with the program
            ' associated with it.
            Process.Start(Convert.ToString(row("UrlDocumentation")))
        Else
            SetProgramMessage("La opción no tiene documentación")
        End If
    End Sub

    Private Sub MenuTreeView_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles MenuTreeView.NodeMouseDoubleClick
        Try
            ' Selects the clicked node first, because OpenDocumentation reads SelectedNode.
            MenuTreeView.SelectedNode = e.Node
            OpenDocumentation()
        Catch ex As Exception
            MessageBox.Show(String.Format("MenuTreeView_NodeMouseDoubleClick: {0}", ex.Message))
        End Try
    End Sub

    Private Sub OpenDocumentationBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles OpenDocumentationBarButtonItem.ItemClick
        Try
            OpenDocumentation()
        Catch ex As Exception
            MessageBox.Show(String.Format("OpenDocumentationBarButtonItem_ItemClick: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
