''' <summary>
''' Form that, on load, shows its own Name in the tslFormName status label.
''' </summary>
Public Class frm_Fecha

    Private Sub frm_Fecha_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tslFormName.Text = Me.Name
    End Sub
End Class
