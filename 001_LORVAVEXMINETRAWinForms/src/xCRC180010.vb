' Lets the user choose one client from a grid of duplicate clients. Double-clicking the grid or
' clicking the select button stores the focused row's Id in ClientId, sets DialogResult to OK and
' closes the dialog. ClientId stays 0 unless a choice is made.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Public Class xCRC180010
    ''' <summary>
    ''' Re-entry guard that ignores further clicks while one is being handled.
    ''' </summary>
    Private bEnableEvents As Boolean = True
    Private m_ClientId As Integer

    Public ReadOnly Property ClientId() As Integer
        Get
            Return m_ClientId
        End Get
    End Property

    Private Sub DuplicateClientsGridControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DuplicateClientsGridControl.DoubleClick, SelectCompanySimpleButton.Click
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = System.Windows.Forms.Cursors.WaitCursor
                ' With no data source or no rows, nothing happens and the dialog stays open.
                If Not DuplicateClientsGridControl.DataSource Is Nothing AndAlso DuplicatedClientsGridView.RowCount > 0 Then
                    m_ClientId = CInt(DuplicatedClientsGridView.GetFocusedRowCellValue(Me.IdGridColumn))
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("DuplicateClientsGridControl_DoubleClick: {0}", ex.Message))

            Finally
                Cursor = System.Windows.Forms.Cursors.Default
                ' Reset in Finally, so the handler works again even after an error.
                bEnableEvents = True

            End Try

        End If

    End Sub
End Class
