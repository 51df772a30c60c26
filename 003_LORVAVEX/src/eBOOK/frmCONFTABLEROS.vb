' Loads the dashboards and folders once when the window loads, hides the folder rows through the
' table's default view, and acts on the ID of the current row when the button is clicked or the
' grid is double-clicked. The mode passed to the constructor stays fixed for the window's life.
' Only mode 1 uses the second grid; every other value, not just 0, opens the configuration dialog.
' That dialog reads AdvancedMode at the moment of the click, so the caller can set it any time
' before then.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBOOK
''' <summary>
''' Lists the dashboards of dbEFCONF20 (folders left out). Mode 0 opens the chosen dashboard's
''' configuration (xEBC320011) with AdvancedMode; mode 1 shows the chosen dashboard's data.
''' </summary>
Public Class frmCONFTABLEROS

    Private m_Modo As Integer
    Private m_AdvancedMode As Boolean

    Public Property AdvancedMode() As Boolean
        Get
            Return m_AdvancedMode
        End Get
        Set(ByVal Value As Boolean)
            m_AdvancedMode = Value
        End Set
    End Property

    Public Sub New(ByVal Modo As Integer)
        InitializeComponent()
        m_Modo = Modo
        dgvTablero.Visible = (Modo = 1)
        If Modo = 1 Then Me.Text = "Visor de tableros"
    End Sub

    Private Sub frmCONFTABLEROS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dt As DataTable = CLS_TABLEROCONTROL.getAllTablerosandFolders()
        ' When no table comes back, the grid stays unbound and the open button finds no current
        ' row.
        If dt Is Nothing Then Return
        dt.DefaultView.RowFilter = "FORREP20 <> 'M'"
        ' The grid is bound to the view rather than the table, so each row's DataBoundItem is a
        ' DataRowView, which is what the ID lookup below casts to.
        dgvTableros.DataSource = dt.DefaultView
    End Sub

    Private Sub btnAbrir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbrir.Click, dgvTableros.DoubleClick
        If dgvTableros.CurrentRow Is Nothing Then Return
        Dim IdTablero As Integer = CInt(CType(dgvTableros.CurrentRow.DataBoundItem, DataRowView)("ID"))
        Try
            If m_Modo = 1 Then
                ' Each click replaces the second grid's data with the presentation of the
                ' dashboard just chosen.
                dgvTablero.DataSource = New CLS_TABLEROCONTROL(IdTablero, True).getDashBoardPresentation()
            Else
                Using frm As New MINETRA.WinForms.eBook.Forms.xEBC320011
                    frm.IdTablero = IdTablero
                    frm.AdvancedMode = AdvancedMode
                    frm.ShowDialog()
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show("frmCONFTABLEROS.btnAbrir_Click: " & ex.Message)
        End Try
    End Sub

End Class
End Namespace
