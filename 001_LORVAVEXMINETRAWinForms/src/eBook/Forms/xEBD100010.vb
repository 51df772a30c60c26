' Runs a template list screen whose ribbon buttons act on the template selected in
' SelectTemplateXtraUserControl1's grid: creating, editing, copying, deleting, printing, exporting
' to Excel and opening capture views. Most handlers share one pattern: they check the shared
' bEnableEvents flag, set it False while they work, and restore it in Finally, so a second event
' that fires while one is still running is ignored instead of re-entering. When a dialog returns
' OK or a delete succeeds, LoadData is called on the user control so the grid shows the change.
' The capture views first look up books by template id through CLS_Book.FindBy, then use the
' single match or ask the user to choose one. A template is deleted only when no book refers to
' it.
Imports LORVAVEX.MINETRA.CoreFoundation

Namespace eBook.Forms
Public Class xEBD100010

    ''' <summary>
    ''' Activated fires each time the form gains focus, and bStart turns it into a one-time setup on
    ''' the first activation. bStart is cleared before bEnableEvents is checked, so if events are
    ''' disabled at that first activation, the setup is skipped on later activations too.
    ''' </summary>
    Private Sub xEBC1000010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' Puts the form's Name into the bar's static caption.
                FormNameBarStaticItem.Caption = Me.Name
                Try
                    Me.Show()
                    ' Opens the grid's find panel so the user can type a filter straight away.
                    Me.SelectTemplateXtraUserControl1.TemplatesGridView.ShowFindPanel()
                Catch ex As Exception
                    MessageBox.Show(String.Format("xEBC1000010_Activated: {0}", ex.Message))
                Finally
                    ' The Finally block runs on success and on failure. Without it, an exception
                    ' would leave bEnableEvents False and every guarded button on the form would
                    ' stop responding.
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub PrintPreviewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            ' Previews the grid view itself, so the output follows the grid's current filter and
            ' layout.
            Try
                'Previsión de la impresión de la tabla
                Me.SelectTemplateXtraUserControl1.TemplatesGridView.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub ExportExcelBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            ' The export helper receives the GridControl, not the GridView that the print preview
            ' uses.
            Try
                'Esto se agrego aquí para realiza la exportación a Excel
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.SelectTemplateXtraUserControl1.TemplatesGridControl)

            Catch ex As Exception
                MessageBox.Show(String.Format("ExportExcelBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub NewTemplateBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewTemplateBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The parameterless constructor is used for a new template. Using disposes the
                ' dialog once ShowDialog returns.
                Using frmEdit As New xEBC100013
                    ' Only an OK result reloads the grid. Cancel leaves the list as it was.
                    If frmEdit.ShowDialog(Me) = DialogResult.OK Then
                        Me.SelectTemplateXtraUserControl1.LoadData()
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("NewTemplateBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' An id of 0 or less is treated as no selection, and the handler then does
                ' nothing.
                If Me.SelectTemplateXtraUserControl1.SelectedTemplateId > 0 Then
                    ' Passing the selected id to the constructor opens that existing template
                    ' rather than a blank one.
                    Using frmEdit = New xEBC100013(Me.SelectTemplateXtraUserControl1.SelectedTemplateId)
                        If frmEdit.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Me.SelectTemplateXtraUserControl1.LoadData()
                        End If
                    End Using
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("EditBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub SelectTemplateDoubleClick(sender As Object, e As EventArgs) Handles SelectTemplateXtraUserControl1.SelectTemplateDoubleClick
        ' Routing the double-click through PerformClick means it passes through the same
        ' bEnableEvents guard and id check as the Edit button.
        Me.EditBarButtonItem.PerformClick()
    End Sub

#Region "eliminar"
    ''' <summary>
    ''' The confirmation and the checks for books that use the template are inside DeleteTemplate.
    ''' Its Boolean result is not used here.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Eliminando plantilla...")
                DeleteTemplate()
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


#Region "COPIAR"

    Private Sub CopyTemplateBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles CopyTemplateBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try

                If Me.SelectTemplateXtraUserControl1.SelectedTemplateId > 0 Then
                    SetProgramMessage("Copiando la plantilla seleccionada...")
                    Dim frmTemplate = New xEBC100013(Me.SelectTemplateXtraUserControl1.SelectedTemplateId)
                    With frmTemplate
                        ' The copy flag is set on the dialog, which was built from the selected
                        ' id, before ShowDialog. Setting it after the dialog returned would have
                        ' no effect on what the dialog shows.
                        .BePrepareForCopyTemplate = True
                        Using frmTemplate
                            ' Unlike the new and edit handlers, this dialog is shown without an
                            ' owner form.
                            If frmTemplate.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Me.SelectTemplateXtraUserControl1.LoadData()
                            End If
                        End Using
                    End With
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

    Private Sub ViewCapturaBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ViewCapturaBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try

                If Me.SelectTemplateXtraUserControl1.SelectedTemplateId > 0 Then
                    SetProgramMessage("Ejecutando la vista de la captura...")

                    ' The query object carries only TemplateId, so FindBy is asked for the books
                    ' built on the selected template.
                    Dim eBookInfo As New CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.TemplateId = Me.SelectTemplateXtraUserControl1.SelectedTemplateId}
                    Dim ebookLogic As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                    Dim books = ebookLogic.FindBy(eBookInfo)
                    ' A null or empty result opens nothing and shows no message.
                    If books IsNot Nothing AndAlso books.Count > 0 Then
                        Dim idbook As Integer = 0
                        ' With exactly one book, no choice is needed and its Id is used directly.
                        If books.Count = 1 Then
                            idbook = books(0).Id
                        Else

                            Using frmList = New EVRERA.Forms.Generic.xFrmSimpleLookUpSelector
                                frmList.LookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Nombre"))
                                frmList.LookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Descripción"))
                                frmList.LookUpEdit.Properties.DisplayMember = "Name"
                                ' ValueMember is "Id", so the lookup's EditValue holds the chosen
                                ' book's Id, which CInt converts below.
                                frmList.LookUpEdit.Properties.ValueMember = "Id"
                                frmList.LookUpEdit.Properties.DataSource = books
                                frmList.InstructionsLabelControl.Text = "Hay más de un book para esta plantilla, ¿Cuál book deseas ver?"
                                frmList.LabelControl.Text = "Book:"

                                ' If the user cancels or leaves the lookup empty, idbook stays 0.
                                If frmList.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    If frmList.LookUpEdit.EditValue IsNot Nothing Then
                                        idbook = CInt(frmList.LookUpEdit.EditValue)
                                    End If
                                End If
                            End Using

                        End If


                        ' For example, with three books for the template and Cancel pressed in the
                        ' selector, idbook is still 0, so no view is opened.
                        If idbook > 0 Then
                            ' The chosen id reaches xEBC110014 through its BookId property before
                            ' the dialog is shown.
                            Using frmView = New xEBC110014 With {.BookId = idbook}
                                frmView.ShowDialog()
                            End Using

                        End If
                    End If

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

    ''' <summary>
    ''' Unlike the other handlers, this one runs without the bEnableEvents guard or a cursor change.
    ''' It only clears the message in Finally.
    ''' </summary>
    Private Sub CapturaTabularBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles CapturaTabularBarButtonItem.ItemClick
        Try
            Dim selectedRow = Me.SelectTemplateXtraUserControl1.TemplatesGridView.GetFocusedRow

            ' Here the precondition is a focused grid row, but the book lookup below still uses
            ' SelectedTemplateId.
            If selectedRow IsNot Nothing Then

                SetProgramMessage("Ejecutando la vista de la captura...")

                Dim eBookInfo As New CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.TemplateId = Me.SelectTemplateXtraUserControl1.SelectedTemplateId}
                Dim ebookLogic As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                Dim books = ebookLogic.FindBy(eBookInfo)
                If books IsNot Nothing AndAlso books.Count > 0 Then
                    Dim idbook As Integer = 0
                    If books.Count = 1 Then
                        idbook = books(0).Id
                    Else

                        Using frmList = New EVRERA.Forms.Generic.xFrmSimpleLookUpSelector
                            frmList.LookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Nombre"))
                            frmList.LookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Descripción"))
                            frmList.LookUpEdit.Properties.DisplayMember = "Name"
                            frmList.LookUpEdit.Properties.ValueMember = "Id"
                            frmList.LookUpEdit.Properties.DataSource = books
                            frmList.InstructionsLabelControl.Text = "Hay más de un book para esta plantilla, ¿Cuál book deseas ver?"
                            frmList.LabelControl.Text = "Book:"

                            If frmList.ShowDialog = Windows.Forms.DialogResult.OK Then
                                If frmList.LookUpEdit.EditValue IsNot Nothing Then
                                    idbook = CInt(frmList.LookUpEdit.EditValue)
                                End If
                            End If
                        End Using

                    End If


                    If idbook > 0 Then
                        ' xEBC140015 gets the book id, allowEditColumns True and Busqueda False,
                        ' all set before ShowDialog so the dialog opens with them.
                        Using frmView = New xEBC140015
                            With frmView
                                .Book = idbook
                                .allowEditColumns = True
                                .Busqueda = False
                                .ShowDialog()
                            End With

                        End Using

                    End If
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("CapturaTabularBarButtonItem_ItemClick: " & ex.Message)
        Finally
            SetProgramMessage("")
        End Try
    End Sub

    ''' <summary>
    ''' Only opens the grid's find panel. It needs no guard because nothing is loaded or changed.
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        Me.SelectTemplateXtraUserControl1.TemplatesGridView.ShowFindPanel()
    End Sub


#Region "metodos"


    ''' <summary>
    ''' Returns True only when a template was deleted. It yields False when there is no selection,
    ''' the user answers No, a book still uses the template, or an exception is caught, since the
    ''' Catch ends without a Return and the Boolean default is False.
    ''' </summary>
    Private Function DeleteTemplate() As Boolean
        Try

            Dim nTempId As Integer = Me.SelectTemplateXtraUserControl1.SelectedTemplateId
            If nTempId > 0 Then
                ' The confirmation comes before any data access, so answering No makes no FindBy
                ' call.
                If MessageBox.Show("¿Esta seguro de querer eliminar la plantilla?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim eBookInfo As New CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.TemplateId = Me.SelectTemplateXtraUserControl1.SelectedTemplateId}
                    Dim ebookLogic As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                    ' The book lookup serves here as a usage check before the template is removed.
                    Dim books = ebookLogic.FindBy(eBookInfo)

                    ' For example, a template with no books is deleted. A template used by two
                    ' books is kept, and the message names only the first book returned.
                    If books Is Nothing OrElse books.Count = 0 Then
                        Dim template = New CoreFoundation.eBook.BusinessLayer.CLS_Template(Me.SelectTemplateXtraUserControl1.SelectedTemplateId)
                        If template IsNot Nothing Then
                            ' DeleteLogic is called on a CLS_Template built from the selected id.
                            template.DeleteLogic()
                            MessageBox.Show("Plantilla borrada correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Reloading the grid after deletion keeps the removed template from
                            ' staying visible and selectable.
                            Me.SelectTemplateXtraUserControl1.LoadData()
                            Return True
                        Else
                            MessageBox.Show("No se ha especificado que plantilla desea borrar.")
                        End If
                    Else
                        If books IsNot Nothing AndAlso books.Count > 0 Then
                            ' The book name is trimmed before it is placed between the brackets in
                            ' the message.
                            MessageBox.Show(String.Format("El book [{0}] usa esta plantilla y está activo, primero debe borrar el book en configuración de books.", books(0).Name.Trim), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    End If

                End If
            End If

            Return False
        Catch ex As Exception
            ' TargetSite.Name adds the name of the method where the exception was thrown to the
            ' error text.
            MessageBox.Show("Error en la función borraPlantilla(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

End Class
End Namespace
