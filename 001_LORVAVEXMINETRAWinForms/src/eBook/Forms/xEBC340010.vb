Namespace eBook.Forms
''' <summary>
''' Fields of a control dashboard as the Crystal report of the dashboard reads them: the rows of its
''' configuration table.
''' </summary>
Public Class xEBC340010

    Public Property IdTablero As Integer
    Public Property AdvancedMode As Boolean

    Private Sub xEBC340010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            Try
                Dim tablero As New CoreFoundation.eBook.CLS_TABLEROCONTROL(IdTablero)
                NameLabelControl.Text = tablero.NOMBRE
                CrystalTextEdit.Text = tablero.CrystalReports
                ConfigGridControl.DataSource = tablero.getConfigTable()
                ConfigGridView.PopulateColumns()
                ConfigGridView.OptionsBehavior.Editable = AdvancedMode
            Catch ex As Exception
                MessageBox.Show(String.Format("xEBC340010_Load: {0}", ex.Message))
            End Try
        End If
    End Sub

End Class
End Namespace
