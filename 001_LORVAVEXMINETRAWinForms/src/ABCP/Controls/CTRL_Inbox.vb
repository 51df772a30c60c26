Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

Namespace ABCP.Controls
''' <summary>
''' Messages received by the user: list, new message, mark as unread, delete one or all, find.
''' </summary>
Public Class CTRL_Inbox

    Private ReadOnly m_Bal As New CLS_Message

    ''' <summary>Loads the messages of the current user; Page is the page asked for (0 the first).</summary>
    Public Sub GetInbox(ByVal Page As Integer)
        MessagesGridControl.DataSource = m_Bal.GetAllMessageByUser(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID)
        MessagesGridView.PopulateColumns()
    End Sub

    Private Function FocusedId() As Integer
        Dim row As DataRowView = TryCast(MessagesGridView.GetFocusedRow(), DataRowView)
        If row Is Nothing Then Return 0
        Return CInt(row(If(row.Row.Table.Columns.Contains("Id"), "Id", row.Row.Table.Columns(0).ColumnName)))
    End Function

    Public Sub NewMessage()
        Using frm As New Forms.xPWC250010
            frm.ShowDialog(Me)
        End Using
    End Sub

    Public Sub MarcarNoLeido()
        Dim id As Integer = FocusedId()
        If id <= 0 Then Return
        m_Bal.SetNotReaded(id)
        GetInbox(0)
    End Sub

    Public Sub DeleteMessage()
        Dim id As Integer = FocusedId()
        If id <= 0 Then Return
        m_Bal.Delete(id)
        GetInbox(0)
    End Sub

    Public Sub DeleteAllMessage()
        m_Bal.DeleteAllMessage()
        GetInbox(0)
    End Sub

    Public Sub Find()
        MessagesGridView.ShowFindPanel()
    End Sub

End Class
End Namespace
