' Lists the messages the current user has sent. The focused one can be deleted or opened again in
' the message editor (xPWC250010), and each change reloads the grid.
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

Namespace ABCP.Controls
''' <summary>
''' Messages sent by the user: list, delete, find, and send one again.
''' </summary>
Public Class CTRL_Outbox

    Private ReadOnly m_Bal As New CLS_Message

    Public Sub GetOutBox()
        MessagesGridControl.DataSource = m_Bal.GetAllSendedMessageByUser(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID)
        MessagesGridView.PopulateColumns()
    End Sub

    ''' <summary>
    ''' Returns the focused row's Id column, or its first column when there is no Id. It returns 0
    ''' when nothing is focused, and delete and resend then do nothing.
    ''' </summary>
    Private Function FocusedId() As Integer
        Dim row As DataRowView = TryCast(MessagesGridView.GetFocusedRow(), DataRowView)
        If row Is Nothing Then Return 0
        Return CInt(row(If(row.Row.Table.Columns.Contains("Id"), "Id", row.Row.Table.Columns(0).ColumnName)))
    End Function

    Public Sub DeleteMessage()
        Dim id As Integer = FocusedId()
        If id <= 0 Then Return
        m_Bal.DeleteSendedMail(id)
        GetOutBox()
    End Sub

    Public Sub Find()
        MessagesGridView.ShowFindPanel()
    End Sub

    ''' <summary>Opens the message being sent again with its subject and text.</summary>
    Public Sub ReSendMessage()
        Dim id As Integer = FocusedId()
        If id <= 0 Then Return
        ' The editor starts from the stored message fetched by that id, so the user sees its saved
        ' subject and text.
        Using frm As New Forms.xPWC250010 With {.MessageInfo = m_Bal.GetMessage(id)}
            frm.ShowDialog(Me)
        End Using
        GetOutBox()
    End Sub

End Class
End Namespace
