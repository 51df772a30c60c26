' Lists the current user's flag messages in a grid and opens the message editor (xPWC250010) to
' create a flag or edit the focused one. The grid is reloaded after each dialog closes.
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

Namespace ABCP.Controls
''' <summary>
''' Notices (flags) of the user: list, new notice and edit of the one selected.
''' </summary>
Public Class CTRL_Aviso

    Private ReadOnly m_Bal As New CLS_Message

    Public Sub GetFlags()
        MessagesGridControl.DataSource = m_Bal.GetAllFlagsByUser(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID)
        MessagesGridView.PopulateColumns()
    End Sub

    ''' <summary>
    ''' Returns the focused row's Id column, or its first column when there is no Id. It returns 0
    ''' when no row is focused, and the edit action then does nothing.
    ''' </summary>
    Private Function FocusedId() As Integer
        Dim row As DataRowView = TryCast(MessagesGridView.GetFocusedRow(), DataRowView)
        If row Is Nothing Then Return 0
        Return CInt(row(If(row.Row.Table.Columns.Contains("Id"), "Id", row.Row.Table.Columns(0).ColumnName)))
    End Function

    Public Sub NewFlag()
        ' A new flag starts from an empty CLS_MessageInfo whose type is preset to Flag.
        Using frm As New Forms.xPWC250010 With {.MessageInfo = New CLS_MessageInfo With {.MessageType = CLS_MessageInfo.eMessageType.Flag}}
            frm.ShowDialog(Me)
        End Using
        GetFlags()
    End Sub

    Public Sub EditFlag()
        Dim id As Integer = FocusedId()
        If id <= 0 Then Return
        Using frm As New Forms.xPWC250010 With {.MessageInfo = m_Bal.GetMessage(id)}
            frm.ShowDialog(Me)
        End Using
        GetFlags()
    End Sub

End Class
End Namespace
