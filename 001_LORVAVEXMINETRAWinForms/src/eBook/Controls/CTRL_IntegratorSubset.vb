' Shows the subsets of one integrator configuration in a grid and lets the user add, edit and
' delete them. Agregar and Editar open the xEBC890020 dialog with the current configuration, and
' Editar also passes the focused subset. Borrar asks for confirmation, then deletes the subset by
' configuration key and subset key. After any change, CargarDatos reloads the subsets for
' IntegratorConfigInfo.Key and rebinds the grid, so IntegratorConfigInfo must be set before any of
' these run.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Namespace eBOOK.Controls
Public Class CTRL_IntegratorSubset

#Region "Declaraciones"
    Private IntegratorSubsetBal As New CLS_IntegratorSubset_BAL
    Private integradorConfigBal As New CLS_IntegratorConfig_BAL
    ''' <summary>
    ''' Guards against re-entry: each action clears this flag at its start and restores it in
    ''' Finally, so a double-click or repeated call while a dialog is open is ignored rather than
    ''' run twice.
    ''' </summary>
    Private bEnableEvents As Boolean = True
#End Region


#Region "Propiedades"
    ''' <summary>
    ''' The Key of this configuration scopes every load and delete, and its Subsets list is replaced
    ''' on each reload.
    ''' </summary>
    Public Property IntegratorConfigInfo As CLS_IntegratorConfig_Info

    Public Property IntegratorSubsetInfo As CLS_IntegratorSubset_Info
#End Region

#Region "Subrutinas y Funciones"
    Private Sub SubsetGridView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles SubsetGridView.DoubleClick
        If IsRow(SubsetGridView) Then
            Editar()
        End If
    End Sub

    Public Sub Agregar()
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Using frmSubset As New LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC890020
                    frmSubset.IntegratorConfigInfo = Me.IntegratorConfigInfo
                    ' The grid reloads only when the dialog returns OK; cancelling leaves the
                    ' current list as it was.
                    If frmSubset.ShowDialog() = Windows.Forms.DialogResult.OK Then CargarDatos()
                End Using
            Catch ex As Exception
                ' Errors are shown with the action's name as a prefix instead of being propagated;
                ' this includes errors rethrown by CargarDatos.
                MessageBox.Show(String.Format("Agregar: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Public Sub Editar()
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If SubsetGridView.RowCount > 0 Then
                    ' TryCast yields Nothing when the focused row is not a subset object, and then
                    ' no dialog opens.
                    Dim objSubset As CLS_IntegratorSubset_Info = TryCast(SubsetGridView.GetFocusedRow(), CLS_IntegratorSubset_Info)
                    If objSubset IsNot Nothing Then
                        Using frmSubset As New LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC890020
                            frmSubset.IntegratorConfigInfo = Me.IntegratorConfigInfo
                            frmSubset.IntegratorSubsetInfo = objSubset
                            If frmSubset.ShowDialog() = Windows.Forms.DialogResult.OK Then CargarDatos()
                        End Using
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Editar: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try

        End If
    End Sub

    Public Sub Borrar()
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' The key is read before the row check, but the AndAlso below skips both the
                ' prompt and the delete when no row is focused.
                Dim nSubsetKey As String = SubsetGridView.GetFocusedRowCellValue(SubsetKeyGridColumn)
                If SubsetGridView.GetFocusedRow() IsNot Nothing AndAlso MessageBox.Show(String.Format("¿Borrar el subconjunto <{0}>?", nSubsetKey), "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    IntegratorSubsetBal.Delete(IntegratorConfigInfo.Key, nSubsetKey)
                    CargarDatos()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Borrar: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Public Sub CargarDatos()
        Try
            ' Storing the fetched list on the configuration keeps that object in step with what
            ' the grid shows.
            IntegratorConfigInfo.Subsets = IntegratorSubsetBal.GetSubsets(IntegratorConfigInfo.Key)
            SubsetGridControl.DataSource = IntegratorConfigInfo.Subsets
        Catch ex As Exception
            ' Errors are rethrown with a prefix, so a failed reload after editing is reported as,
            ' for example, "Editar: CargarDatos: message".
            Throw New Exception(String.Format("CargarDatos: {0}", ex.Message))
        End Try
    End Sub

#End Region

End Class
End Namespace
