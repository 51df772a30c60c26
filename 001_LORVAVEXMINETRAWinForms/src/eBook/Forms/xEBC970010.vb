' Lists the configured alerts in a grid and handles add, edit and delete through one
' business-layer object held for the form's life. Add and edit both open the modal editor
' xEBC980010: Add passes Nothing, and Edit passes the entity loaded by the focused row's id. The
' grid reloads after the editor closes, whatever its result. Delete asks for confirmation, removes
' by id and reloads on success. Load fills the grid only while bStart is still set, so later Load
' events leave it alone.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Alerts: the list, and xEBC980010 to add or edit one.
''' </summary>
Public Class xEBC970010

    ''' <summary>
    ''' One instance serves every load, fetch and delete of this form.
    ''' </summary>
    Private ReadOnly m_Bal As New CLS_AlertasConfigBAL

    Private Sub xEBC970010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            AlertsGridControl.DataSource = m_Bal.GetSimpleHelpTable()
            ' PopulateColumns rebuilds the columns from whatever the help table returns. FocusedId
            ' relies on the id being the table's first column.
            AlertsGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC970010.LoadData: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when no row is focused or the focused row is not a DataRowView, and callers treat
    ''' 0 or less as no selection. Otherwise the id is read from column 0, so a row whose first cell
    ''' is 7 yields 7.
    ''' </summary>
    Private Function FocusedId() As Integer
        Dim row As DataRowView = TryCast(AlertsGridView.GetFocusedRow(), DataRowView)
        If row Is Nothing Then Return 0
        Return CInt(row(0))
    End Function

    Private Sub OpenAlert(ByVal Info As CLS_AlertasConfigInfo)
        Using frm As New xEBC980010 With {.AlertasConfigInfo = Info}
            frm.ShowDialog(Me)
        End Using
        ' The reload runs after the dialog closes, on OK or cancel alike, so any save made inside
        ' the editor shows up.
        LoadData()
    End Sub

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        OpenAlert(Nothing)
    End Sub

    ''' <summary>
    ''' Serves both the ribbon button and a double click on the grid.
    ''' </summary>
    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick, AlertsGridView.DoubleClick
        Dim id As Integer = FocusedId()
        If id > 0 Then OpenAlert(m_Bal.GetEntityObject(id))
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        Dim id As Integer = FocusedId()
        If id <= 0 Then Return
        If MessageBox.Show("¿Desea borrar la alerta seleccionada?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Try
            m_Bal.Delete(id)
            LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC970010.Delete: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
