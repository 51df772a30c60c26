' Lets the user search client companies and act on the row focused in the search control's grid.
' The Activated handler does one-time setup: it links the status bar to the search control, loads
' the client book and the CRM general configuration, and sets which buttons are enabled. Each
' toolbar handler reads the focused row's num_doc and nombrecomercial cells and passes them to an
' edit form, call-register, follow-up or history dialog, or to the book delete. The Excel export
' and print preview act on the whole grid instead. Every guarded handler clears the shared
' bEnableEvents flag on entry and restores it in Finally, so events raised while it runs are
' ignored.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.WinForms.Schedule.Forms
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Public Class xCRC100010

#Region "Declarations"
    ''' <summary>
    ''' Loaded once in Activated. The delete handler checks it again and does nothing if it is
    ''' Nothing or has no positive Id.
    ''' </summary>
    Dim ClientBook As CLS_BookInfo
    ''' <summary>
    ''' Book name passed to CLS_Book.GetBook. It also appears in the not-found message.
    ''' </summary>
    Const ClientBookName As String = "eClient"
    ''' <summary>
    ''' Read in Activated only for AllowFrontReplication, which decides whether deletion is offered.
    ''' </summary>
    Dim CRMGeneralConfig As CLS_GeneralConfigInfo
#End Region

#Region "Form Events"
    ''' <summary>
    ''' Activated fires each time the form regains focus. bStart is cleared before any work, so the
    ''' setup below runs only on the first activation.
    ''' </summary>
    Private Sub xCRC100010_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    StatusMinetraXtraStatusBar.FormName = Name
                    ' The status bar is assigned before InitLookUpEdit is called, so the search
                    ' control already holds it during initialisation.
                    CompanySearchXtraUserControl1.MinetraStatusBar = StatusMinetraXtraStatusBar
                    CompanySearchXtraUserControl1.InitLookUpEdit()
                    ' Only level 1 users keep New and Delete. When gUsuario is Nothing the buttons
                    ' are left as they are here.
                    If Not gUsuario Is Nothing AndAlso gUsuario.Nivel <> 1 Then
                        NewClientBarLargeButtonItem.Enabled = False
                        DeleteClientBarLargeButtonItem.Enabled = False
                    End If
                    SetProgramMessage("Obteniendo la configuración del book de clientes...")
                    'Cargar el libro de clientes.
                    Dim CLS_Book1 As New CLS_Book
                    ClientBook = CLS_Book1.GetBook(ClientBookName)
                    ' A missing book or a non-positive Id both count as not found, and the form
                    ' closes.
                    If ClientBook Is Nothing OrElse ClientBook.Id <= 0 Then
                        MessageBox.Show(String.Format("No fue posible encontrar la información del book de {0}", ClientBookName))
                        ' Close does not stop this method, so it returns here; the Finally block
                        ' still runs.
                        Close()
                        Return
                    End If
                    'Cargar la configuración general del CRM.
                    CRMGeneralConfig = CLS_GeneralConfigBAL.GetEntityObject
                    ' Delete is recomputed and replaces the result of the level check above. Level
                    ' 1 with front replication allowed gives disabled. Level 1, or no user,
                    ' without replication gives enabled. Level 2 gives disabled either way.
                    DeleteClientBarLargeButtonItem.Enabled = Not CRMGeneralConfig.AllowFrontReplication AndAlso (gUsuario Is Nothing OrElse gUsuario.Nivel = 1)
                Catch ex As Exception
                    ' If the configuration load throws, the message is shown but the form stays
                    ' open. Delete keeps whatever state the user-level check left it in.
                    MessageBox.Show(String.Format("xCRC100010_Activated: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
#End Region

#Region "Bar Button Item Events"
    ''' <summary>
    ''' Opens the client edit form with 0 as the document number, in the slot where Edit passes the
    ''' focused row's num_doc.
    ''' </summary>
    Private Sub NewClientBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewClientBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                ' The grid is refreshed only when the dialog returns OK. The flag is raised around
                ' PerformClick so handlers gated on bEnableEvents are not blocked during the
                ' refresh, then lowered again so Finally remains the one place that restores it.
                If CRM.MenuOptions.PerformClientEditForm(0, CompanySearchXtraUserControl1) = Windows.Forms.DialogResult.OK Then
                    bEnableEvents = True
                    CompanySearchXtraUserControl1.SearchSimpleButton.PerformClick()
                    bEnableEvents = False
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("NewClientBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub EditClientBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditClientBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                ' Both checks must pass: the view must have data rows, and the focused row must
                ' map to a data-source row. A negative index means no such row is focused.
                If CompanySearchXtraUserControl1.ClientGridView.DataRowCount > 0 Then
                    If CompanySearchXtraUserControl1.ClientGridView.GetFocusedDataSourceRowIndex >= 0 Then
                        ' num_doc is converted with CLng. A cell that cannot be converted throws,
                        ' and the Catch below reports it.
                        If CRM.MenuOptions.PerformClientEditForm(CLng(CompanySearchXtraUserControl1.ClientGridView.GetFocusedRowCellValue("num_doc")), CompanySearchXtraUserControl1) = Windows.Forms.DialogResult.OK Then
                            bEnableEvents = True
                            CompanySearchXtraUserControl1.SearchSimpleButton.PerformClick()
                            bEnableEvents = False
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EditClientBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Registers a call for the focused company. This handler checks that a DataSource is bound
    ''' rather than counting rows.
    ''' </summary>
    Private Sub RegisterCallBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RegisterCallBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not CompanySearchXtraUserControl1.ClientGridControl.DataSource Is Nothing Then
                    If CompanySearchXtraUserControl1.ClientGridView.GetFocusedDataSourceRowIndex >= 0 Then
                        'Mandar a llamar la forma del registro de las llamadas.
                        Using xscc150011Form As New xSCC150011
                            With xscc150011Form
                                ' gUsuario is read without a Nothing check. If it is Nothing, the
                                ' resulting exception is reported by the Catch below.
                                .UserId = gUsuario.ID
                                ' Here num_doc goes through CInt, so a value outside the Int32
                                ' range overflows and is reported as an error. The commercial name
                                ' goes into Help1Answer.
                                .HelpId1 = CInt(CompanySearchXtraUserControl1.ClientGridView.GetFocusedRowCellValue("num_doc"))
                                .Help1Answer = CStr(CompanySearchXtraUserControl1.ClientGridView.GetFocusedRowCellValue("nombrecomercial"))
                                .ShowDialog()
                            End With
                        End Using
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("RegisterCallBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same guard pattern as the call register, but it opens the follow-up form.
    ''' </summary>
    Private Sub AddFollowUpBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddFollowUpBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not CompanySearchXtraUserControl1.ClientGridControl.DataSource Is Nothing Then
                    If CompanySearchXtraUserControl1.ClientGridView.GetFocusedDataSourceRowIndex >= 0 Then
                        'Mandar a llamar la forma del registro de las llamadas.
                        Using xscc140011Form As New xSCC140011
                            With xscc140011Form
                                .UserId = gUsuario.ID
                                ' In this form Help1Answer receives the numeric num_doc, not the
                                ' company name.
                                .Help1Answer = CInt(CompanySearchXtraUserControl1.ClientGridView.GetFocusedRowCellValue("num_doc"))
                                .ShowDialog()
                            End With
                        End Using
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("AddFollowUpBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub FollowUpHistoryBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FollowUpHistoryBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not CompanySearchXtraUserControl1.ClientGridControl.DataSource Is Nothing Then
                    If CompanySearchXtraUserControl1.ClientGridView.GetFocusedDataSourceRowIndex >= 0 Then
                        'Mandar a llamar la forma del historial de llamadas.
                        Using xscc100011Form As New xSCC100011
                            With xscc100011Form
                                ' The filter is text built from the focused cell. For example,
                                ' num_doc 123 gives "idhelp1 = 123".
                                .DesiredFilter = String.Format("idhelp1 = {0}", CompanySearchXtraUserControl1.ClientGridView.GetFocusedRowCellValue("num_doc"))
                                ' The title embeds the focused row's nombrecomercial so the
                                ' history dialog shows which company it belongs to.
                                .GridTitle = String.Format("Historial de seguimientos realizados a {0}", CompanySearchXtraUserControl1.ClientGridView.GetFocusedRowCellValue("nombrecomercial"))
                                .ShowDialog()
                            End With
                        End Using
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("FollowUpHistoryBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ExcelExportBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExcelExportBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not CompanySearchXtraUserControl1.ClientGridControl.DataSource Is Nothing Then
                    ' Export runs only when a DataSource is bound and the view reports at least
                    ' one row. The status message is cleared in Finally whether the export
                    ' succeeds or fails.
                    If CompanySearchXtraUserControl1.ClientGridView.RowCount > 0 Then
                        SetProgramMessage("Generando el archivo de excel...")
                        Common.Classes.CLS_Excel.ExportAndOpenExcelFile(CompanySearchXtraUserControl1.ClientGridControl)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("ExcelExportBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletion needs three things in order: a focused data row, a Yes confirmation, and a loaded
    ''' client book.
    ''' </summary>
    Private Sub DeleteClientBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteClientBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not CompanySearchXtraUserControl1.ClientGridControl.DataSource Is Nothing Then
                    If CompanySearchXtraUserControl1.ClientGridView.GetFocusedDataSourceRowIndex >= 0 Then
                        'Pedir que se confirme la petición para borrar la empresa.
                        If MessageBox.Show(String.Format("¿Confirma que desea eliminar la empresa {0}?", CompanySearchXtraUserControl1.ClientGridView.GetFocusedRowCellValue("nombrecomercial")), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            If Not ClientBook Is Nothing AndAlso ClientBook.Id > 0 Then
                                'Eliminar la empresa seleccionada.
                                SetProgramMessage("Eliminando la empresa seleccionada...")
                                ' The document is addressed through ClientBook and the focused
                                ' row's num_doc, converted with CInt.
                                Dim CLS_Book_Document1 As New CLS_Book_Document(ClientBook)
                                CLS_Book_Document1.SetNumDocto(CInt(CompanySearchXtraUserControl1.ClientGridView.GetFocusedRowCellValue("num_doc")))
                                ' The inner Try shows the delete error's bare message. It also
                                ' ensures the success message and the grid refresh happen only
                                ' after Delete returns without throwing.
                                Try
                                    CLS_Book_Document1.Delete()
                                    MessageBox.Show("Empresa borrada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    ' The same raise-and-lower of the flag as in New and Edit, so
                                    ' the search re-runs and the deleted row drops out of the
                                    ' grid.
                                    bEnableEvents = True
                                    CompanySearchXtraUserControl1.SearchSimpleButton.PerformClick()
                                    bEnableEvents = False
                                Catch xEx As Exception
                                    MessageBox.Show(xEx.Message)
                                End Try
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("DeleteClientBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A double-click on the grid is routed through the Edit button. It therefore gets the same row
    ''' checks and bEnableEvents guard.
    ''' </summary>
    Private Sub ClientGridControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompanySearchXtraUserControl1.ClientGridDoubleClick
        EditClientBarLargeButtonItem.PerformClick()
    End Sub

    Private Sub ExitBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarLargeButtonItem.ItemClick
        ' Close is not guarded by bEnableEvents.
        Close()
    End Sub

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarLargeButtonItem.ItemClick
        ' In this handler the flag and cursor are set before the Try. Finally restores them after
        ' the preview closes or fails.
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
                CompanySearchXtraUserControl1.ClientGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ClientTreeBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ClientTreeBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' The option code string is passed as given to CRM.MenuOptions, and PerformOption
                ' runs the menu action behind it.
                Dim CRMMenuOptions As New CRM.MenuOptions("AB")
                CRMMenuOptions.PerformOption()
            Catch ex As Exception
                ' The label in this message reads ClientTreeBarButtonItem_ItemClick. This is not
                ' the handler's exact name, so searching the code for it will not match.
                MessageBox.Show(String.Format("ClientTreeBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region

End Class
