Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
''' <summary>
''' An entry of the Welravia menu (dbNIVMEN00 in the Welravia database); IDPADRE00 links it to its
''' parent. The same rows as the launcher's WELRAVIA.CLS_ITEMS, for the screens outside it.
''' </summary>
Public Class CLS_ITEMS

    Public Property ID As Integer

    ''' <summary>
    ''' The direct children of the entry, ordered by key (CLAVES00).
    ''' </summary>
    Public Shared Function GetMenu_(ByVal Id As Integer) As DataTable
        Return SqlHelper.ExecuteDatatable("SELECT * FROM dbNIVMEN00 WHERE IDPADRE00 = @Id ORDER BY CLAVES00",
                                          New Hashtable From {{"@Id", Id}}, [GLOBAL].CONFIG.WelraviaConnectionString, 30)
    End Function

    ''' <summary>
    ''' Removes the entry and everything under it; an entry without children also loses its files
    ''' (dbDBFILE01) and ribbon buttons (dbRibbonConfiguration).
    ''' </summary>
    Public Sub Deleted()
        Delete(ID)
    End Sub

    Private Shared Sub Delete(ByVal Id As Integer)
        Dim cs As String = [GLOBAL].CONFIG.WelraviaConnectionString
        Dim pars As New Hashtable From {{"@Id", Id}}
        Dim children As DataTable = SqlHelper.ExecuteDatatable("SELECT ID FROM dbNIVMEN00 WHERE IDPADRE00 = @Id", pars, cs, 30)
        If children.Rows.Count > 0 Then
            For Each row As DataRow In children.Rows
                Delete(CInt(row("ID")))
            Next
        Else
            SqlHelper.ExecuteNonQuery("DELETE FROM dbDBFILE01 WHERE IDPADRE01 = @Id; DELETE FROM dbRibbonConfiguration WHERE MenuOptionId = @Id;", pars, cs, 30)
        End If
        SqlHelper.ExecuteNonQuery("DELETE FROM dbNIVMEN00 WHERE ID = @Id", pars, cs, 30)
    End Sub

End Class
End Namespace
