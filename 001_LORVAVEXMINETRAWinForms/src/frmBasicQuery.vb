''' <summary>
''' Shows a result set (ModFunctions.ShowQuery) in a read-only grid; Aceptar closes with OK.
''' </summary>
Public Class frmBasicQuery

    Public Property DataSource As Object
        Get
            Return dgvQuery.DataSource
        End Get
        Set(ByVal value As Object)
            dgvQuery.DataSource = value
        End Set
    End Property

    Public Property FormTitle As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
            Me.Text = value
        End Set
    End Property
End Class
