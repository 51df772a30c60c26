' Edits one book tree-structure configuration (TreeCfg), which the caller assigns before the form
' first activates. On first activation the header editors are bound to TreeCfg properties. Two
' copies of a field-list control are built: one lists the book's fields, the other the fields
' chosen for the tree. Items are moved between the two lists by cloning the item and removing the
' original, and can be reordered within the chosen list. Saving commits the bindings, rebuilds
' TreeCfg.FieldCfg from the chosen list's order, validates Code and Title, persists through
' CLS_BookTreeStructCfg and closes with OK.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook
Public Class xEBC680010

    Private BookFieldsBookControl As New BookFieldsXtraUserControl
    Private SelectedFieldsBookControl As New BookFieldsXtraUserControl
    Private FieldsLoaded As Boolean
    ''' <summary>
    ''' Set through TreeCfg before activation; when it is Nothing, the first activation binds and
    ''' loads nothing.
    ''' </summary>
    Private m_TreeCfg As CLS_BookTreeStructCfgInfo

    Public Property TreeCfg() As CLS_BookTreeStructCfgInfo
        Get
            Return m_TreeCfg
        End Get
        Set(value As CLS_BookTreeStructCfgInfo)
            m_TreeCfg = value
        End Set
    End Property

    ''' <summary>
    ''' bStart makes the setup run only on the first activation, so the bindings and child controls
    ''' are not added again when the form regains focus.
    ''' </summary>
    Private Sub EC680010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False

                Cursor = Cursors.WaitCursor

                FormNameBarStaticItem.Caption = Name
                Try
                    If TreeCfg IsNot Nothing Then
                        With TreeCfg
                            ' The book name is looked up once for display and is not data-bound,
                            ' so it is never written back to TreeCfg.
                            BookTextEdit.Text = (New CLS_Book).GetBookName(.BookId)
                            'Cabecera
                            CodeTextEdit.DataBindings.Add("Text", TreeCfg, "Code")
                            TitleTextEdit.DataBindings.Add("Text", TreeCfg, "Title")
                            AllowNewCheckEdit.DataBindings.Add("EditValue", TreeCfg, "AllowAddNew")
                            AllowEditCheckEdit.DataBindings.Add("EditValue", TreeCfg, "AllowEdit")
                            AllowDeleteCheckEdit.DataBindings.Add("EditValue", TreeCfg, "AllowDelete")
                            AllowExportExcelCheckEdit.DataBindings.Add("Checked", TreeCfg, "AllowExportExcel")
                            AllowMoveCheckEdit.DataBindings.Add("Checked", TreeCfg, "AllowMoveTree")
                            AllowPrintPreviewCheckEdit.DataBindings.Add("Checked", TreeCfg, "AllowPrintPreview")
                            AccountCaracterNumberSpinEdit.DataBindings.Add("EditValue", TreeCfg, "AccountCaracterNumber")

                            SetProgramMessage("Obteniendo los campos del book desesado...")

                            'Campos del book
                            BookFieldsBookControl = New BookFieldsXtraUserControl(.BookId)
                            With BookFieldsBookControl
                                .EnableCheck = False
                                .Dock = DockStyle.Fill
                                BookFieldsGroupControl.Controls.Add(BookFieldsBookControl)
                            End With

                            'Campos seleccionados
                            SelectedFieldsBookControl = New BookFieldsXtraUserControl
                            With SelectedFieldsBookControl
                                .EnableCheck = False
                                .Dock = DockStyle.Fill
                                .GroupControl1.Text = "Campos Seleccionados"
                                .lsvCampos.SmallImageList = Nothing
                                SelectedFieldsGroupControl.Controls.Add(SelectedFieldsBookControl)
                            End With

                            ' Restores a saved selection by replaying the Select button for each
                            ' stored field. A field is matched on the list item's fourth column,
                            ' trimmed and compared case-insensitively, which is the same column
                            ' EndCurrentEdit stores as FieldName. FieldsLoaded is still False
                            ' here, so the every-five-fields warning in SelectSimpleButton_Click
                            ' is not shown during the restore.
                            If .FieldCfg IsNot Nothing AndAlso .FieldCfg.Count > 0 Then
                                For Each objField As CLS_BookTreeStructFieldInfo In .FieldCfg
                                    For Each lvItem As ListViewItem In BookFieldsBookControl.lsvCampos.Items
                                        If objField.FieldName.Trim.ToUpper = lvItem.SubItems(3).Text.Trim.ToUpper Then
                                            lvItem.Focused = True
                                            bEnableEvents = True
                                            ' The click removes the matched item from the
                                            ' collection being enumerated, so the loop has to exit
                                            ' straight afterwards. Each stored field moves at most
                                            ' one item, and a stored field with no match is
                                            ' skipped.
                                            SelectSimpleButton.PerformClick()
                                            bEnableEvents = False
                                            Exit For
                                        End If
                                    Next
                                Next
                            End If
                            FieldsLoaded = True

                            ' The character-count setting can be edited only when the
                            ' configuration is an accounting catalog.
                            AccountCaracterNumberSpinEdit.Enabled = TreeCfg.IsAccountingCatalog
                        End With
                    End If
                Catch ex As Exception
                    ' Any setup error is written to the Application event log and shown to the
                    ' user. The Finally block still re-enables events and restores the cursor.
                    Dim sMsg As String = String.Format("EC680010_Activated: {0}", ex.Message)
                    CLS_EventLog.WriteToEventLog(sMsg, "eBook", EventLogEntryType.Error, "Application")
                    MessageBox.Show(sMsg)
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the focused book field into the chosen list by cloning it and removing the original.
    ''' The clone is appended, so chosen fields keep the order in which they were selected. Only
    ''' items whose second column is "E" are accepted.
    ''' </summary>
    Private Sub SelectSimpleButton_Click(sender As Object, e As EventArgs) Handles SelectSimpleButton.Click
        Try
            If BookFieldsBookControl.lsvCampos.FocusedItem IsNot Nothing Then
                ' Once loading is finished, the user is asked for confirmation whenever the chosen
                ' list already holds a nonzero multiple of five items. For example, adding a sixth
                ' field asks, adding the seventh through tenth does not, and adding an eleventh
                ' asks again. Answering No leaves both lists unchanged.
                If FieldsLoaded AndAlso SelectedFieldsBookControl.lsvCampos.Items.Count > 0 AndAlso SelectedFieldsBookControl.lsvCampos.Items.Count Mod 5 = 0 Then
                    If MessageBox.Show("No es recomendable agregar tantos campos debido a que puede afectar el rendimiento del programa. ¿Confirma que desea seguir agregando campos?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
                End If

                If BookFieldsBookControl.lsvCampos.FocusedItem.SubItems(1).Text = "E" Then
                    SelectedFieldsBookControl.lsvCampos.Items.Add(BookFieldsBookControl.lsvCampos.FocusedItem.Clone)
                    BookFieldsBookControl.lsvCampos.FocusedItem.Remove()
                Else
                    MessageBox.Show("Solo se permiten agregar campos de la sección de encabezado.")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("SelectSimpleButton_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Moves the focused chosen field back to the book list. It is appended at the end rather than
    ''' restored to its former position.
    ''' </summary>
    Private Sub UnselectSimpleButton_Click(sender As Object, e As EventArgs) Handles UnselectSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False

            Cursor = Cursors.WaitCursor

            Try
                If SelectedFieldsBookControl.lsvCampos.FocusedItem IsNot Nothing Then
                    BookFieldsBookControl.lsvCampos.Items.Add(SelectedFieldsBookControl.lsvCampos.FocusedItem.Clone)
                    SelectedFieldsBookControl.lsvCampos.FocusedItem.Remove()
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("UnselectSimpleButton_Click: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(sMsg, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(sMsg)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' EndCurrentEdit must run first: it pushes the editor values into TreeCfg and rebuilds
    ''' FieldCfg, and FormIsValid reads those values. If EndCurrentEdit throws, the exception
    ''' reaches the Catch below, so nothing is saved and the form stays open.
    ''' </summary>
    Private Sub SaveBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            Cursor = Cursors.WaitCursor

            Try
                EndCurrentEdit()

                If FormIsValid() Then
                    Dim objBusiness As New CLS_BookTreeStructCfg
                    objBusiness.Save(TreeCfg)

                    MessageBox.Show("Configuración guardada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' Setting DialogResult before Close lets a caller that opened the form with
                    ' ShowDialog see that the save succeeded.
                    DialogResult = System.Windows.Forms.DialogResult.OK
                    Close()
                End If


            Catch ex As Exception
                Dim sMsg As String = String.Format("SaveBarLargeButtonItem_ItemClick: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(sMsg, "eBook", EventLogEntryType.Error, "Application")
                MessageBox.Show(sMsg)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub MoveUpSimpleButton_Click(sender As Object, e As EventArgs) Handles MoveUpSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False

            Cursor = Cursors.WaitCursor

            Try
                ' Moving needs at least one selected item; MoveListViewItem works only on the
                ' first one.
                If SelectedFieldsBookControl.lsvCampos.Items.Count > 0 AndAlso SelectedFieldsBookControl.lsvCampos.SelectedItems IsNot Nothing AndAlso SelectedFieldsBookControl.lsvCampos.SelectedItems.Count > 0 Then
                    MoveListViewItem(SelectedFieldsBookControl.lsvCampos)
                End If

            Catch ex As Exception
                Dim sMsg As String = String.Format("MoveUpSimpleButton_Click: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(sMsg, "eBook", EventLogEntryType.Error, "Application")
                MessageBox.Show(sMsg)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub MoveDownSimpleButton_Click(sender As Object, e As EventArgs) Handles MoveDownSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False

            Cursor = Cursors.WaitCursor

            Try
                If SelectedFieldsBookControl.lsvCampos.Items.Count > 0 AndAlso SelectedFieldsBookControl.lsvCampos.SelectedItems IsNot Nothing AndAlso SelectedFieldsBookControl.lsvCampos.SelectedItems.Count > 0 Then
                    MoveListViewItem(SelectedFieldsBookControl.lsvCampos, False)
                End If

            Catch ex As Exception
                Dim sMsg As String = String.Format("MoveDownSimpleButton_Click: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(sMsg, "eBook", EventLogEntryType.Error, "Application")
                MessageBox.Show(sMsg)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Commits every bound editor to TreeCfg, then replaces FieldCfg with a new list built from the
    ''' chosen list in display order. Errors are shown and then rethrown so the caller can stop the
    ''' save.
    ''' </summary>
    Private Sub EndCurrentEdit()
        Dim iOrder As Int32


        Try
            TitleTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            CodeTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

            AllowNewCheckEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            AllowEditCheckEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            AllowDeleteCheckEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            AllowMoveCheckEdit.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
            AllowExportExcelCheckEdit.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
            AllowPrintPreviewCheckEdit.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
            AccountCaracterNumberSpinEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()

            'Cefaleas o Encabezados seleccionados
            TreeCfg.FieldCfg = New List(Of CLS_BookTreeStructFieldInfo)

            ' Order is zero-based and follows the on-screen order. With three chosen fields, the
            ' top one gets 0 and the bottom one gets 2.
            iOrder = 0
            For Each row As ListViewItem In SelectedFieldsBookControl.lsvCampos.Items
                Dim objField As New CLS_BookTreeStructFieldInfo
                With objField

                    ' The fourth column supplies the field name and the item text supplies the
                    ' description; the Activated restore uses the same column to find the field
                    ' again.
                    .FieldName = row.SubItems(3).Text
                    .FieldDescription = row.Text
                    .TreeCfgId = TreeCfg.Id
                    .Order = iOrder
                    TreeCfg.FieldCfg.Add(objField)

                End With

                iOrder += 1
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("EndCurrentEdit: {0}", ex.Message))
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Code is checked before Title, and focus goes to the first empty editor found. Checking
    ''' TreeCfg rather than the editors is the reason EndCurrentEdit has to run first.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        Try
            If String.IsNullOrEmpty(TreeCfg.Code) Then
                MessageBox.Show("Debe especificar la clave para esta configuracion.")
                CodeTextEdit.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(TreeCfg.Title) Then
                MessageBox.Show("Debe especificar el título para esta configuracion.")
                TitleTextEdit.Focus()
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            ' After the message this branch returns nothing explicitly, so the function yields the
            ' Boolean default False and the save does not proceed.
            MessageBox.Show(String.Format("FormIsValid: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Reorders by exchanging the ImageIndex and every subitem text between the first selected item
    ''' and its neighbour, rather than moving the item objects themselves. Any other per-item data
    ''' stays where it was. Nothing happens when moving up from the first row or down from the last.
    ''' </summary>
    Private Sub MoveListViewItem(ByRef lv As ListView, Optional moveUp As Boolean = True)
        Dim i, iSelectedIndex As Int32
        Dim sText As String
        Dim iImage As Integer


        With lv
            ' With several rows selected, only the lowest-index one is moved.
            iSelectedIndex = .SelectedItems(0).Index

            If moveUp Then
                If iSelectedIndex = 0 Then
                    Exit Sub
                Else
                    iImage = .Items(iSelectedIndex - 1).ImageIndex
                    .Items(iSelectedIndex - 1).ImageIndex = .Items(iSelectedIndex).ImageIndex
                    .Items(iSelectedIndex).ImageIndex = iImage
                    ' The loop starts at subitem 0, which is the item's own Text, so the
                    ' description is exchanged as well. The count comes from the selected item's
                    ' subitems.
                    For i = 0 To .Items(iSelectedIndex).SubItems.Count - 1
                        sText = .Items(iSelectedIndex - 1).SubItems(i).Text

                        .Items(iSelectedIndex - 1).SubItems(i).Text = .Items(iSelectedIndex).SubItems(i).Text

                        .Items(iSelectedIndex).SubItems(i).Text = sText
                    Next
                    ' Example: selecting index 2 and moving up exchanges the contents of rows 1
                    ' and 2, then marks row 1 as selected so the moved content stays highlighted.
                    .Items(iSelectedIndex - 1).Selected = True

                    .Refresh()
                    .Focus()
                End If
            Else
                If iSelectedIndex = .Items.Count - 1 Then
                    Exit Sub
                Else
                    iImage = .Items(iSelectedIndex + 1).ImageIndex
                    .Items(iSelectedIndex + 1).ImageIndex = .Items(iSelectedIndex).ImageIndex
                    .Items(iSelectedIndex).ImageIndex = iImage
                    For i = 0 To .Items(iSelectedIndex).SubItems.Count - 1
                        sText = .Items(iSelectedIndex + 1).SubItems(i).Text

                        .Items(iSelectedIndex + 1).SubItems(i).Text = .Items(iSelectedIndex).SubItems(i).Text

                        .Items(iSelectedIndex).SubItems(i).Text = sText
                    Next
                    ' The downward case mirrors the upward one. With row 3 selected, rows 3 and 4
                    ' exchange contents and row 4 is selected.
                    .Items(iSelectedIndex + 1).Selected = True

                    .Refresh()
                    .Focus()
                End If
            End If
        End With
    End Sub

End Class
End Namespace
