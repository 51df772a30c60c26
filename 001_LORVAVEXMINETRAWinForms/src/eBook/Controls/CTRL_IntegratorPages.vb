' Shows the pages of one integrator configuration in a grid and lets the user add, edit and delete
' them. Adding and editing open the xEBC840020 dialog, deleting asks for confirmation, and each
' success reloads the grid through CargarDatos, which asks CLS_IntegratorPage_BAL for the pages of
' the configuration's Key. Agregar, Editar and Borrar share the bEnableEvents flag and the wait
' cursor, and reset both in their Finally blocks. IntegratorConfigInfo must be assigned before
' CargarDatos or Borrar runs, since its Key is read.
Imports DevExpress.XtraPrinting.Native
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBOOK.Controls
Public Class CTRL_IntegratorPages
    Private IntegratorPageBal As New CLS_IntegratorPage_BAL
    ''' <summary>
    ''' Reentrancy guard: each action clears it on entry and restores it in Finally, so a request
    ''' that arrives while an action is running returns at once.
    ''' </summary>
    Private bEnableEvents As Boolean = True

#Region "Propiedades"

    Public Property IntegratorConfigInfo As CLS_IntegratorConfig_Info

#End Region

#Region "Eventos"


    ''' <summary>
    ''' Double-clicks count only when ModFunciones.IsRow reports a row, and then the focused row is
    ''' edited.
    ''' </summary>
    Private Sub PagesGridView_DoubleClick(sender As Object, e As EventArgs) Handles PagesGridView.DoubleClick
        If Not ModFunciones.IsRow(PagesGridView) Then
            Return
        End If

        Call Editar()
    End Sub

#End Region

#Region "Funciones"

    Public Sub Agregar()
        If Not bEnableEvents Then
            Return
        End If

        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Using frm As New Forms.xEBC840020
                ' Only the configuration is handed over, whereas Editar also passes a copy of the
                ' focused page.
                frm.IntegratorConfigInfo = IntegratorConfigInfo

                If frm.ShowDialog() = DialogResult.OK Then
                    Call CargarDatos()
                End If

            End Using


        Catch ex As Exception
            MessageBox.Show(String.Format("Agregar: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Public Sub Editar()
        If Not bEnableEvents Then
            Return
        End If
        bEnableEvents = False
        Cursor = Cursors.WaitCursor

        Try
            ' A Return inside Try still runs Finally, so the cursor and the guard flag are
            ' restored on these early exits too.
            If PagesGridView.RowCount <= 0 Then
                Return
            End If

            Dim IntegratorPageInfo As CLS_IntegratorPage_Info = TryCast(PagesGridView.GetFocusedRow(), CLS_IntegratorPage_Info)
            If IntegratorPageInfo Is Nothing Then
                Return
            End If

            Using frm As New Forms.xEBC840020
                frm.IntegratorConfigInfo = IntegratorConfigInfo
                ' The dialog receives a copy built by copypage, so it never holds the object bound
                ' to the grid row.
                frm.IntegratorPageInfo = copypage(IntegratorPageInfo)

                If frm.ShowDialog() = DialogResult.OK Then
                    Call CargarDatos()
                End If

            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format("Editar: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Public Sub Borrar()
        If Not bEnableEvents Then
            Return
        End If

        bEnableEvents = False
        Cursor = Cursors.WaitCursor

        Try
            If PagesGridView.RowCount <= 0 OrElse PagesGridView.GetFocusedRow() Is Nothing Then
                Return
            End If

            ' The page to delete is identified by this name from NameGridColumn together with the
            ' configuration Key.
            Dim PageName As String = CStr(PagesGridView.GetFocusedRowCellValue(NameGridColumn))
            Dim Result As DialogResult = MessageBox.Show(String.Format("¿Borrar la página <{0}>?", PageName), "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Result <> DialogResult.Yes Then
                Return
            End If

            IntegratorPageBal.Delete(IntegratorConfigInfo.Key, PageName)
            Call CargarDatos()

        Catch ex As Exception
            MessageBox.Show(String.Format("Borrar: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Public Sub CargarDatos()
        Try

            ' Replaces the grid's data source with the list from GetPages, so pages saved by the
            ' dialog or removed by Delete show up.
            PagesGridControl.DataSource = IntegratorPageBal.GetPages(IntegratorConfigInfo.Key)

        Catch ex As Exception
            ' Adds the method name to any failure, including an unset IntegratorConfigInfo; the
            ' Catch blocks of Agregar, Editar and Borrar then show the message.
            Throw New Exception(String.Format("CargarDatos: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Copies the page's properties, then builds a new FieldsRelations list of copied relation
    ''' objects and assigns it to the copy, so the copy keeps its own list instead of the
    ''' original's.
    ''' </summary>
    Private Function copypage(IntegratorPageInfo As CLS_IntegratorPage_Info) As CLS_IntegratorPage_Info
        '  Copiamos la información del object de negocio
        Dim TempIntegratorPageInfo As CLS_IntegratorPage_Info = CType(CLS_Reflection.CopyPropertyValues(IntegratorPageInfo), CLS_IntegratorPage_Info)

        Dim FieldsRelations As New List(Of CLS_IntegratorPage_Info.CLS_FieldRelation_Info)
        For Each PagesInfo As CLS_IntegratorPage_Info.CLS_FieldRelation_Info In IntegratorPageInfo.FieldsRelations
            Dim TempPagesInfo As CLS_IntegratorPage_Info.CLS_FieldRelation_Info = CType(CLS_Reflection.CopyPropertyValues(PagesInfo), CLS_IntegratorPage_Info.CLS_FieldRelation_Info)
            FieldsRelations.Add(TempPagesInfo)
        Next
        TempIntegratorPageInfo.FieldsRelations = FieldsRelations

        Return TempIntegratorPageInfo
    End Function

#End Region

End Class
End Namespace
