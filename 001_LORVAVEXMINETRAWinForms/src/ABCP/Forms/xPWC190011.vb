' Shows the position's name and description, and a grid of the users whose PUESTO column equals
' PosId, limited to INICPW, NOMBREPW and LOGIN.
Imports LORVAVEX.EVRERA.Classes

Namespace ABCP.Forms
''' <summary>
''' Users that hold a position.
''' </summary>
Public Class xPWC190011

    Public Property PosName As String
    Public Property PosDesc As String
    Public Property PosId As String

    Private Sub xPWC190011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PositionTextEdit.Text = String.Format("{0} - {1}", PosName, PosDesc)
        Try
            Dim users As New DataView(CLS_USUARIO.GetAllUsuario_())
            ' Val, then CInt, turns PosId text into a number, which is 0 when the text is not
            ' numeric, so the filter expression stays valid.
            users.RowFilter = String.Format("PUESTO = {0}", CInt(Val(PosId)))
            UsersGridControl.DataSource = users.ToTable(False, "INICPW", "NOMBREPW", "LOGIN")
            UsersGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xPWC190011_Load: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
