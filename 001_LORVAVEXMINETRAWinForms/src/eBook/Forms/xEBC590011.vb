' Lists subsets in a DevExpress grid and lets the user add, edit, delete, view, print-preview or
' export them, and open the processes of the focused subset. Each handler that changes data
' refreshes the grid the same way: it calls CLS_SubSet.FindBy with a newly built CLS_SubsetInfo
' and assigns the result as the grid's DataSource. Most handlers share the bEnableEvents flag as a
' re-entrancy guard. Each one clears the flag before working and sets it back in Finally, so a
' click that arrives while a dialog or query is running is ignored. The bStart flag makes the
' first Activated event the only one that loads the list.
#Region "IMPORTS"

Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks

#End Region

Namespace eBook.Forms
Public Class xEBC590011

#Region "FORM"

#Region "General"

    ''' <summary>
    ''' Activated fires every time the form regains focus. Clearing bStart before anything else
    ''' limits the initial load to the first activation, and a failed load is not retried on later
    ''' activations.
    ''' </summary>
    Private Sub EC590011_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Activated

        If bStart Then
            bStart = False

            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                FormNameBarStaticItem.Caption = Name

                Try
                    SubsetGridView.ShowFindPanel()

                    '-- CARGAR LISTA DE SUBCONJUNTOS --
                    Dim olSubset As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
                    SubsetGridControl.DataSource = olSubset.FindBy _
                    (New CLS_SubsetInfo)

                    ' Column widths are fitted only here, after the first bind. The reloads in the
                    ' other handlers keep whatever widths the columns already have.
                    SubsetGridView.BestFitColumns()

                Catch ex As Exception
                    MessageBox.Show( _
                    String.Format("EC590011_Activated: {0}", ex.Message))
                Finally
                    ' Finally runs on success and on failure, so the guard flag and the cursor are
                    ' always restored after the load.
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try

            End If

        End If

    End Sub

    Private Sub AddBarButtonItem_ItemClick( _
    ByVal sender As System.Object, _
    ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles AddBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Try

                ' The Using block disposes the dialog once ShowDialog returns. Here the dialog's
                ' Subset is left unset, unlike in the edit handler.
                Using voForm As New xEBC580013

                    ' The grid is reloaded only when the dialog returns OK, so Cancel leaves the
                    ' current list and focus untouched.
                    If voForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        '-- CARGAR LISTA DE SUBCONJUNTOS --
                        Dim olSubset As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
                        SubsetGridControl.DataSource = olSubset.FindBy _
                        (New CLS_SubsetInfo)
                    End If

                End Using

            Catch ex As Exception
                MessageBox.Show( _
                    String.Format("AddBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try

        End If

    End Sub

    Private Sub EditBarButtonItem_ItemClick( _
    ByVal sender As System.Object, _
    ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles EditBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Try

                '-- validaciones --
                If SubsetGridView.GetFocusedRow Is Nothing Then Exit Sub

                Using voForm As New xEBC580013
                    ' The focused row object is passed to the same dialog class that the add
                    ' handler uses, and Subset is the only difference between the two calls.
                    voForm.Subset = CType(SubsetGridView.GetFocusedRow, CLS_SubsetInfo)

                    If voForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        '-- CARGAR LISTA DE SUBCONJUNTOS --
                        Dim olSubset As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
                        SubsetGridControl.DataSource = olSubset.FindBy _
                        (New CLS_SubsetInfo)
                    End If

                End Using

            Catch ex As Exception
                MessageBox.Show( _
                    String.Format("EditBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Deletes the focused subset after a Yes/No confirmation; any exception is shown in a message, and
    ''' Finally still re-enables events.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick( _
    ByVal sender As System.Object, _
    ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles DeleteBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False

            Try
                ' The Id comes from the focused row's "Id" cell. A value of zero or less skips the
                ' confirmation and the delete entirely.
                Dim nSubsetId As Integer = CInt(SubsetGridView.GetFocusedRowCellValue("Id"))
                If nSubsetId > 0 Then

                    Dim ldResult As DialogResult = _
                    MessageBox.Show( _
                    String.Format("Confirma que desea eliminarla configuración con id [{0}]", nSubsetId), _
                    "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If ldResult = DialogResult.Yes Then
                        '-- CASO FAVORABLE --
                        Dim olSubset As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet

                        ' Delete returns the number of affected rows. The grid is reloaded only
                        ' when that count is above zero, so a delete that matched nothing leaves
                        ' the list as it is.
                        Dim nAffectedRows As Integer = olSubset.Delete(nSubsetId)
                        If nAffectedRows > 0 Then
                            SubsetGridControl.DataSource = _
                            olSubset.FindBy(New CLS_SubsetInfo)
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show( _
                    String.Format("DeleteBarButtonItem_ItemClick: {0}", ex.Message))

            Finally
                ' This handler never switches to the wait cursor, but it still resets the cursor
                ' to Default.
                Cursor = Cursors.Default
                bEnableEvents = True

            End Try

        End If

    End Sub

#End Region

#Region "Buttons"

    Private Sub ViewBarButtonItem_ItemClick( _
    ByVal sender As System.Object, _
    ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles ViewBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Try

                If SubsetGridView.GetFocusedRow Is Nothing Then Exit Sub

                Dim SubsetInfo As CLS_SubsetInfo = _
                    CType(SubsetGridView.GetFocusedRow, CLS_SubsetInfo)

                Dim subsetService As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
                ' Processes are fetched only when they are Nothing, and they are stored on the row
                ' object itself. Later views of the same row reuse them without another query,
                ' until a reload replaces the row objects.
                If SubsetInfo.Processes Is Nothing Then _
                SubsetInfo.Processes = subsetService.GetSubsetProcessList(SubsetInfo.Id)

                ' The view is opened modeless with Show, so the handler returns at once and the
                ' guard is released while the view stays open. Each click opens another view.
                Dim view As New xEBC560013(SubsetInfo) With {.AllowEditLayout = True}
                view.Show()

            Catch ex As Exception
                MessageBox.Show( _
                    String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", _
                                  ex.Message))
                ' Leaving from Catch still passes through Finally, so the guard and the cursor are
                ' reset here as well.
                Exit Sub

            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub SubsetGridControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubsetGridControl.DoubleClick

        ' Routing the double-click through the Edit button gives it the same guard, focused-row
        ' check, dialog and reload as a toolbar click.
        EditBarButtonItem.PerformClick()

    End Sub

#End Region

#Region "Bar Toolbar"

    Private Sub PreviewBarButtonItem_ItemClick( _
    ByVal sender As System.Object, _
    ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles PreviewBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Try
                SetProgramMessage("Ejecutando vista preliminar...")
                ' The preview prints the grid control as it is currently shown, including any
                ' filter from the find panel.
                SubsetGridControl.ShowPrintPreview()

            Catch ex As Exception
                MessageBox.Show _
                    (String.Format("PrintPreviewBarButtonItem_ItemClick: {0}", ex.Message))

            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If


    End Sub

    Private Sub ExcelBarButtonItem_ItemClick( _
    ByVal sender As System.Object, _
    ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles ExcelBarButtonItem.ItemClick

        If bEnableEvents Then

            Try
                ' Here the guard is cleared inside Try instead of before it. Finally still
                ' restores the flag and the cursor on every path.
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                SetProgramMessage("Exportando archivo de exce...")
                ' Export and opening of the file are both left to CLS_Excel, which receives the
                ' grid control itself rather than its data.
                CLS_Excel.ExportAndOpenExcelFile(SubsetGridControl)

            Catch ex As Exception
                MessageBox.Show( _
                String.Format("ExportExcelBarButtonItem_ItemClick: {0}", ex.Message))
                Exit Sub

            Finally
                Cursor = Cursors.Default
                bEnableEvents = True

            End Try

        End If

    End Sub

    Private Sub SearchBarButtonItem_ItemClick( _
    ByVal sender As System.Object, _
    ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles SearchBarButtonItem.ItemClick

        ' Opening the find panel is not guarded by bEnableEvents, so it works even while another
        ' handler holds the flag.
        SubsetGridView.ShowFindPanel()

    End Sub

#End Region

#Region "PROCESOS DE SUBCONJUNTO"

    Private Sub ProcessesBarButtonItem_ItemClick( _
    ByVal sender As System.Object, _
    ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles ProcessesBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False

            Try

                ' When no row is focused, Exit Sub goes through Finally, which clears the program
                ' message and releases the guard.
                If SubsetGridView.GetFocusedRow Is Nothing Then Exit Sub

                Dim SubsetId As Integer = _
                    CInt(SubsetGridView.GetFocusedRowCellValue("Id"))

                If SubsetId > 0 Then
                    SetProgramMessage("Cargando los procesos del subconjunto seleccionado...")

                    Dim ProcessService As New CLS_Process

                    ' The program and section are passed as the names of CLS_ButtonInfo enum
                    ' members, together with the subset Id and this form.
                    ProcessService.OpenOptionProcesses( _
                    CLS_ButtonInfo.eProgramName.eBc590014.ToString(), _
                         CLS_ButtonInfo.eSectionProgramName.eSubset.ToString(), _
                         SubsetId, Me, Nothing, True)
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)

            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True

            End Try

        End If

    End Sub

#End Region

#End Region

End Class
End Namespace
