' Edits a template header's pages alongside the TabControl that displays them, keeping the two in
' step by position. loadObjectTable copies each live page (not Nothing, Id zero or more) into the
' dtObjects table that the grid shows. It then renumbers the pages' Order values from zero in
' pageorder sequence. The add, delete, move and edit handlers change PageCollection and the tab
' pages, then call it to refresh. The handlers assume that grid row i, tab page i and the live
' page whose Order is i all describe the same page. The shared bEnableEvents flag is cleared while
' a handler runs, so events raised by its own changes are ignored, and each Finally sets it back.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports DevExpress.XtraVerticalGrid.Events
Imports LORVAVEX.MINETRA.WinForms.Common.Forms
Namespace eBook.Forms
Public Class xEBC460011

#Region "Propiedades"
    ''' <summary>
    ''' Pages being edited, supplied through this public property. Entries may be Nothing (dropped
    ''' unsaved pages) or carry a negative Id (saved pages marked deleted), and the grid hides both
    ''' kinds.
    ''' </summary>
    Public Property PageCollection As List(Of CLS_TemplateHeaderPageInfo)
    ''' <summary>
    ''' Tab control whose TabPages are added, removed and reordered to mirror PageCollection. The
    ''' handlers mostly reach it through the backing field _TabControl.
    ''' </summary>
    Public Property TabControl As TabControl
#End Region

#Region "Eventos"

    ''' <summary>
    ''' Runs the setup on the first activation only, guarded by bStart: it shows the form name,
    ''' opens the grid's find panel and fills the table from PageCollection.
    ''' </summary>
    Private Sub frmPages_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If bStart = True Then
                bStart = False
                If bEnableEvents = True Then
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor

                    FormNameBarStaticItem.Caption = Me.Name
                    TabPagesGridView.ShowFindPanel()

                    loadObjectTable()

                    If TabPagesGridView.RowCount > 0 Then
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("frmPages_Activated(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            ' This runs on every activation, including those that skip the setup, so the flag is
            ' set again whenever this handler ends.
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' Handles a committed cell edit: pushes the focused row's edited name and description back
    ''' into the matching live page and renames the tab at the same position.
    ''' </summary>
    Private Sub dgObjects_CurrentCellChanged(sender As Object, e As EventArgs) Handles TabPagesGridView.CellValueChanged
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                ' With no focused row nothing is written back.
                If (TabPagesGridView.GetFocusedRow IsNot Nothing) Then
                    Dim dr As DataRow
                    Dim oTabPage As TabPage
                    ' This uses one index for the view row and the tab page. The PageCollection
                    ' item is the visible page whose Order equals that index.
                    dr = dvObjects.Item(TabPagesGridView.GetFocusedDataSourceRowIndex()).Row
                    oTabPage = TabControl.TabPages.Item(TabPagesGridView.GetFocusedDataSourceRowIndex())
                    For Each oPage As CLS_TemplateHeaderPageInfo In PageCollection
                        ' Entries with a negative Id are deleted pages, so they are skipped and
                        ' cannot take the edit even if their Order equals the index.
                        If oPage IsNot Nothing AndAlso oPage.Id >= 0 AndAlso oPage.Order = TabPagesGridView.GetFocusedDataSourceRowIndex() Then
                            oPage.Name = dr("pagename").ToString().Trim()
                            oPage.Description = dr("pagedescription").ToString().Trim()
                            Exit For
                        End If
                    Next
                    ' The tab gets the same trimmed name that was stored in the page.
                    oTabPage.Text = dr("pagename").ToString().Trim()
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función dgObjects_CurrentCellChanged(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds a page at the end: it asks for a name through xSaveAs, refusing names already in the
    ''' table, then appends a tab and a page entry and reloads the grid.
    ''' </summary>
    Private Sub btnNueva_Click(sender As Object, e As EventArgs) Handles AddTabpageBarButtonItem.ItemClick
        Try
            If bEnableEvents = True Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                Dim xSaveAs = New xSaveAs()
                Dim aNotAllowed As List(Of String) = Nothing

                Dim drl As DataRow()
                ' loadObjectTable skips negative Ids, so this selects every visible page.
                ' DataTable.Select returns an empty array, not Nothing, when no row matches.
                drl = Me.dtObjects.Select("num_doc >= 0", "", DataViewRowState.CurrentRows)
                If (drl IsNot Nothing AndAlso drl.Length > 0) Then
                    aNotAllowed = New List(Of String)
                    For Each dr In drl
                        aNotAllowed.Add(dr("pagename").ToString.Trim)
                    Next
                End If
                ' Left as Nothing when the table has no rows, so the dialog then gets no list of
                ' names.
                xSaveAs.NotAllowedNames = aNotAllowed
                xSaveAs.ShowDialog()

                ' The dialog needs OK and a non-empty name; otherwise nothing changes.
                If xSaveAs.DialogResult = Windows.Forms.DialogResult.OK AndAlso xSaveAs.SelectedName <> String.Empty Then
                    Dim oNewTabPage As TabPage

                    Dim templateheaderpageinfoentity = New CLS_TemplateHeaderPageInfo
                    With templateheaderpageinfoentity
                        .Name = xSaveAs.SelectedName
                        .Description = ""
                        ' The count of visible pages is the next free position. With pages at
                        ' Order 0, 1 and 2 the new page gets 3, matching its tab appended fourth.
                        .Order = drl.Count()
                    End With

                    Dim iOrder As Integer
                    oNewTabPage = New TabPage(xSaveAs.SelectedName)
                    With oNewTabPage
                        .ToolTipText = ""
                        .Tag = iOrder
                        .AllowDrop = True
                        .AutoScroll = True
                    End With


                    Try
                        ' The tab is added before the entry, so if adding the tab throws,
                        ' PageCollection is untouched and only the information message appears.
                        Me._TabControl.TabPages.Add(oNewTabPage)
                        PageCollection.Add(templateheaderpageinfoentity)
                        Me.TabPagesGridControl.RefreshDataSource()
                        ' The reload shows the new row and renumbers Order from zero.
                        Me.loadObjectTable()
                    Catch ex As Exception
                        MessageBox.Show("No es posible agregar la pestaña " & xSaveAs.SelectedName & " a las paginas actuales.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Try
                    templateheaderpageinfoentity = Nothing
                End If


            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función btnNueva_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' Copies the name and description of the page shown in PropertyGridControl1 onto the tab at
    ''' the focused row's position, then reloads the table so the grid shows the new values.
    ''' </summary>
    Private Sub PropertyGrid1_PropertyValueChanged(s As Object, e As CellValueChangedEventArgs)
        Try
            If bEnableEvents = True Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                If (PropertyGridControl1.SelectedObject IsNot Nothing) Then
                    Dim templateheaderpageinfoentity = CType(PropertyGridControl1.SelectedObject, CLS_TemplateHeaderPageInfo)

                    ' The upper bound check avoids a tab lookup past the end when the grid has
                    ' more rows than there are tabs; the reload still runs in that case.
                    If (Me.TabPagesGridView.GetFocusedDataSourceRowIndex < _TabControl.TabPages.Count) Then
                        _TabControl.TabPages(Me.TabPagesGridView.GetFocusedDataSourceRowIndex).Text = templateheaderpageinfoentity.Name
                        _TabControl.TabPages(Me.TabPagesGridView.GetFocusedDataSourceRowIndex).ToolTipText = templateheaderpageinfoentity.Description
                    End If

                    Me.loadObjectTable()
                    templateheaderpageinfoentity = Nothing
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función btnVer_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' Compacts PageCollection by copying each non-Nothing entry, in order, into a new list. Pages
    ''' marked deleted with a negative Id are kept.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs)
        Dim aTemplateHeaderPageCollection As List(Of CLS_TemplateHeaderPageInfo) = New List(Of CLS_TemplateHeaderPageInfo)
        Try
            If bEnableEvents = True Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                For i As Integer = 0 To PageCollection.Count - 1
                    If (PageCollection(i) IsNot Nothing) Then
                        aTemplateHeaderPageCollection.Add(PageCollection(i))
                    End If
                Next i
                ' The property gets a new list rather than the old one being edited, so a caller
                ' that still holds the old list reference does not see the compaction.
                PageCollection = aTemplateHeaderPageCollection
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función btnAceptar_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused page after three checks: the grid has at least two rows, its tab holds
    ''' no controls, and the user confirms.
    ''' </summary>
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles DeleteTabPageBarButtonItem.ItemClick

        Dim oTabPage As TabPage
        Dim dr As DataRow
        Dim order As String = ""
        Dim iDeleteOrder As Integer = 0

        Try
            If (bEnableEvents = True) Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Me.TabPagesGridView.GetFocusedDataSourceRowIndex >= 0 Then

                    If (Me.TabPagesGridView.RowCount <= 1) Then
                        MessageBox.Show("No es posible borrar la página. Es necesario al menos una página para la plantilla.")
                        ' Exit Sub inside the Try still runs Finally, so the cursor and the event
                        ' flag are restored.
                        Exit Sub
                    Else
                        oTabPage = _TabControl.TabPages(Me.TabPagesGridView.GetFocusedDataSourceRowIndex)

                        If (oTabPage.Controls.Count > 0) Then
                            MessageBox.Show("No es posible eliminar esta pestaña debido a que tiene campos dentro de ella.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        Else
                            If (MessageBox.Show("¿Desea eliminar esta pestaña?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                                If oTabPage IsNot Nothing Then
                                    _TabControl.TabPages.Remove(oTabPage)
                                End If

                                Dim i As Integer
                                ' A saved page (Id above zero) stays in the list with its Id
                                ' negated, for example 15 becomes -15, which hides it from the
                                ' grid. A page with Id zero is replaced by Nothing.
                                For i = 0 To PageCollection.Count - 1
                                    If (PageCollection(i) IsNot Nothing) Then
                                        If (PageCollection(i).Order = Me.TabPagesGridView.GetFocusedDataSourceRowIndex()) Then
                                            If (PageCollection(i).Id > 0) Then
                                                PageCollection(i).Id *= -1
                                            Else
                                                If (PageCollection(i).Id = 0) Then
                                                    PageCollection(i) = Nothing
                                                End If
                                            End If
                                        End If
                                    End If
                                Next i

                                ' Closes the gap left by the deleted page. With Orders 0, 1, 2 and
                                ' 3 and index 1 deleted, the pages at 2 and 3 become 1 and 2. This
                                ' loop does not test Id, so pages already marked deleted are
                                ' shifted too.
                                For i = 0 To PageCollection.Count - 1
                                    If (PageCollection(i) IsNot Nothing) Then
                                        If (PageCollection(i).Order > Me.TabPagesGridView.GetFocusedDataSourceRowIndex()) Then
                                            PageCollection(i).Order -= 1
                                        End If
                                    End If
                                Next i

                                ' The reload rebuilds the grid without the deleted page and
                                ' renumbers the remaining pages.
                                loadObjectTable()

                                bEnableEvents = True

                                bEnableEvents = False
                                MessageBox.Show("Pestaña borrada correctamente.")
                            End If
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("btnBorrar_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' Moves the focused page one place up: it swaps its Order with the live page above, swaps the
    ''' two tabs, reloads, then focuses and selects the moved row.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles MoveUpSimpleButton.Click
        If (bEnableEvents = True) Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Dim rowHandle As Integer = Me.TabPagesGridView.GetRowHandle(TabPagesGridView.GetFocusedDataSourceRowIndex)
                Dim selectedIndex As Integer = TabPagesGridView.GetFocusedDataSourceRowIndex()
                ' Index 0 is already at the top, and a negative index means no row is focused;
                ' both leave through Finally.
                If selectedIndex < 1 Then Exit Sub
                Dim i As Integer

                ' Example: with selectedIndex 2, the page at Order 2 becomes 1 and the page at
                ' Order 1 becomes 2. The Else keeps a just-moved entry from matching the second
                ' test and being swapped back.
                For i = 0 To PageCollection.Count - 1
                    If (PageCollection(i) IsNot Nothing) Then
                        If (PageCollection(i).Id >= 0) Then
                            If (PageCollection(i).Order = selectedIndex) Then
                                PageCollection(i).Order = selectedIndex - 1
                            Else
                                If (PageCollection(i).Order = (selectedIndex - 1)) Then
                                    PageCollection(i).Order = selectedIndex
                                End If
                            End If
                        End If
                    End If
                Next

                ' Swaps the tab pages at selectedIndex - 1 and selectedIndex so the tabs follow
                ' the new Order values.
                Dim temp As TabPage = _TabControl.TabPages(selectedIndex - 1)
                _TabControl.TabPages(selectedIndex - 1) = _TabControl.TabPages(selectedIndex)
                _TabControl.TabPages(selectedIndex) = temp

                loadObjectTable()

                ' rowHandle was read before the reload. Focus goes to the row above; the selection
                ' is cleared with multi-select off, then only that row is selected with
                ' multi-select back on.
                TabPagesGridView.MoveBy(rowHandle - 1)
                TabPagesGridView.OptionsSelection.MultiSelect = False
                TabPagesGridView.ClearSelection()
                TabPagesGridView.FocusedRowHandle = rowHandle - 1
                TabPagesGridView.OptionsSelection.MultiSelect = True
                TabPagesGridView.SelectRow(rowHandle - 1)
                bEnableEvents = True
                bEnableEvents = False

            Catch ex As Exception
                MessageBox.Show("Error en la función btnUp_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Mirror of btnUp_Click: swaps the focused page with the live page below it in both
    ''' PageCollection and the tabs, then refocuses the moved row.
    ''' </summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles MoveDownSimpleButton.Click
        If (bEnableEvents = True) Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Dim rowHandle As Integer = Me.TabPagesGridView.GetRowHandle(TabPagesGridView.GetFocusedDataSourceRowIndex)
                Dim selectedIndex As Integer = TabPagesGridView.GetFocusedDataSourceRowIndex()
                ' The last row cannot move down. With three rows, index 2 fails the check against
                ' RowCount - 1 = 2.
                If (selectedIndex < 0 OrElse selectedIndex >= (TabPagesGridView.RowCount - 1)) Then Exit Sub
                Dim i As Integer

                For i = 0 To PageCollection.Count - 1
                    If (PageCollection(i) IsNot Nothing) Then
                        If (PageCollection(i).Id >= 0) Then
                            If (PageCollection(i).Order = selectedIndex) Then
                                PageCollection(i).Order = selectedIndex + 1
                            Else
                                If (PageCollection(i).Order = (selectedIndex + 1)) Then
                                    PageCollection(i).Order = selectedIndex
                                End If
                            End If
                        End If
                    End If
                Next

                Dim temp As TabPage = _TabControl.TabPages(selectedIndex + 1)
                _TabControl.TabPages(selectedIndex + 1) = _TabControl.TabPages(selectedIndex)
                ' Focus has not moved yet, so the focused index here still equals selectedIndex.
                _TabControl.TabPages(TabPagesGridView.GetFocusedDataSourceRowIndex) = temp

                loadObjectTable()

                ' Focus and selection move to the row below, where the page now sits.
                TabPagesGridView.MoveBy(rowHandle + 1)
                TabPagesGridView.OptionsSelection.MultiSelect = False
                TabPagesGridView.ClearSelection()
                TabPagesGridView.FocusedRowHandle = rowHandle + 1
                TabPagesGridView.OptionsSelection.MultiSelect = True
                TabPagesGridView.SelectRow(rowHandle + 1)
                bEnableEvents = True

                bEnableEvents = False
            Catch ex As Exception
                MessageBox.Show("Error en la función btnDown_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

#Region "Funciones"

    ''' <summary>
    ''' Rebuilds dtObjects from PageCollection, then renumbers the live pages' Order values so they
    ''' run from zero without gaps.
    ''' </summary>
    Private Sub loadObjectTable()
        Try

            If (PageCollection IsNot Nothing AndAlso dtObjects IsNot Nothing) Then
                dtObjects.Clear()
                Dim dr As DataRow
                For Each templateheaderpageinfoentity In PageCollection
                    If (templateheaderpageinfoentity IsNot Nothing) Then
                        ' Pages with a negative Id are marked deleted and get no row.
                        If (templateheaderpageinfoentity.Id >= 0) Then
                            dr = dtObjects.NewRow
                            dr("num_doc") = templateheaderpageinfoentity.Id
                            dr("pagedescription") = templateheaderpageinfoentity.Description
                            dr("pagename") = templateheaderpageinfoentity.Name
                            dr("pageorder") = templateheaderpageinfoentity.Order
                            dtObjects.Rows.Add(dr)
                        End If
                    End If
                Next

                Dim drl As DataRow()
                ' Rows are walked in current pageorder sequence, and each matching page gets its
                ' position as Order: Orders 0, 2 and 5 become 0, 1 and 2. The rows keep their old
                ' pageorder values until the next reload.
                drl = dtObjects.Select("num_doc >= 0", "pageorder", DataViewRowState.CurrentRows)
                If drl.Length > 0 Then
                    For i As Integer = 0 To drl.Length - 1
                        For Each templateheaderpageinfoentity In PageCollection
                            If templateheaderpageinfoentity IsNot Nothing Then
                                ' A page matches only by both Id and trimmed, case-insensitive
                                ' name, so two entries with the same Id are told apart by name
                                ' alone.
                                If drl(i).Item("num_doc") = templateheaderpageinfoentity.Id AndAlso drl(i).Item("pagename").ToString.Trim.ToUpper = templateheaderpageinfoentity.Name.Trim.ToUpper Then
                                    templateheaderpageinfoentity.Order = i
                                    Exit For
                                End If
                            End If
                        Next
                    Next
                End If
            End If

            ' Sorting the view by pageorder lines up grid positions with Order values, which the
            ' handlers rely on when they use the focused data-source row index as a tab index.
            dvObjects.Sort = "pageorder"
        Catch ex As Exception
            MessageBox.Show("Error en la función EC460010.loadObjectTable(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
