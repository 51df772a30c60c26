' Lists, adds, edits, deletes and exports the email templates stored in an internal book,
' optionally scoped to one program and record through ProgramSec and IdSec. Every toolbar handler
' except search follows the same pattern: it clears bEnableEvents so overlapping events are
' ignored, shows a wait cursor, and restores both in Finally. Add and edit open xFrmMailTemplate
' and then persist through CLS_EmailTemplate.Save, and add also stores attachments and report
' links keyed by the new template id. Each successful save, and the first activation, refreshes
' the grid through LoadEmailTemplates, so the grid's DataSource is the list that the add handler
' checks names against.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.EVRERA

Namespace eBook.Forms

Public Class xEBC570011

    ''' <summary>
    ''' Scope key set by the caller before the form is activated; it filters the loaded list and is
    ''' stamped onto each new template.
    ''' </summary>
    Private m_ProgramSec As String
    ''' <summary>
    ''' Record id that pairs with m_ProgramSec; it is only used as a filter when m_ProgramSec is
    ''' non-empty.
    ''' </summary>
    Private m_IdSec As Integer

    Public Property ProgramSec() As String
        Get
            Return m_ProgramSec
        End Get
        Set(value As String)
            m_ProgramSec = value
        End Set
    End Property

    Public Property IdSec() As Integer
        Get
            Return m_IdSec
        End Get
        Set(value As Integer)
            m_IdSec = value
        End Set
    End Property

    ''' <summary>
    ''' Creates a template in four steps: compose it in xFrmMailTemplate, choose a unique name in
    ''' xSaveAs, save the template, then save its attachments and report links. Nothing is saved if
    ''' either dialog is cancelled.
    ''' </summary>
    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If Me.bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                Dim programConfig As New CLS_ClientConfiguration()
                Dim programConfigInfo As CLS_WelraviaConfigurationInfo = programConfig.GetConfig()

                ' Without an SMTP server in the client configuration, the handler skips both
                ' dialogs and only shows the message in the Else branch.
                If Not String.IsNullOrEmpty(programConfigInfo.SmtpServer) Then
                    Dim frm As New xFrmMailTemplate()
                    With frm
                        .DisplaySendButton = False

                        ' The sender is prefilled only when the current user has a non-blank
                        ' address, so the form keeps its own default otherwise.
                        If [GLOBAL].gUsuario.Correo IsNot Nothing AndAlso [GLOBAL].gUsuario.Correo.Trim() <> "" Then
                            .SenderEmailAddress = [GLOBAL].gUsuario.Correo
                        End If

                        .DisplayName = [GLOBAL].gUsuario.Nombre

                        ' The Integrador tools group is shown only when ProgramSec matches that
                        ' enum name exactly, and the form then receives IdSec as the integrator
                        ' id.
                        If Not String.IsNullOrEmpty(Me.ProgramSec) AndAlso ProgramSec = CLS_EmailTemplateInfo.MailTypes.Integrador.ToString() Then
                            .ToolsRibbonPageGroup.Visible = True
                            .IntegradorId = Me.IdSec
                        End If

                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            Dim strAlreadyUsedNames As List(Of String) = Nothing
                            ' Names come from the full DataSource list rather than the visible
                            ' rows. When the grid is empty, NotAllowedNames stays Nothing instead
                            ' of an empty list.
                            If TemplateGridView.RowCount > 0 Then
                                strAlreadyUsedNames = New List(Of String)
                                For Each t As CLS_EmailTemplateInfo In Me.TemplateGridControl.DataSource
                                    strAlreadyUsedNames.Add(t.Name)
                                Next
                            End If
                            Dim dialog As New xSaveAs()
                            With dialog
                                .Text = "GUARDAR COMO"
                                .Intructions = "Escriba el nombre con el cual quiere guardar esta plantilla de correo electrónico."
                                .FieldPrompt = "Guardar como:"
                                .NotAllowedNames = strAlreadyUsedNames
                                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    Dim template As New CLS_EmailTemplateInfo()
                                    With template
                                        .Body = frm.EmailBody
                                        .DisplayName = frm.DisplayName
                                        .EmailSender = frm.SenderEmailAddress
                                        .Name = dialog.SelectedName
                                        .Subject = frm.Subject
                                        .SendViaMinetraWebService = frm.SendViaMinetraWebService
                                        ' The new template takes the form's own scope, so
                                        ' LoadEmailTemplates will show it after the reload below.
                                        .ProgramSec = Me.m_ProgramSec
                                        .IdSec = Me.m_IdSec

                                        Try
                                            Dim bal As New CLS_EmailTemplate()
                                            ' Save returns the new template id. Attachments and
                                            ' report links need that id, so they are written only
                                            ' after a positive result.
                                            Dim mailid As Integer = bal.Save(template)
                                            If mailid > 0 Then
                                                Dim fileattachbal As New CLS_FileAttach()
                                                If frm.FilesPath IsNot Nothing AndAlso frm.FilesPath.Count > 0 Then
                                                    For Each fp As String In frm.FilesPath
                                                        Dim fileAttach As New CLS_FileAttachInfo()
                                                        fileAttach.AttachDate = Now().Date
                                                        fileAttach.IdSec = mailid
                                                        ' Attachments are tied to the template by IdSec =
                                                        ' mailid under the fixed key "MailAttach", not under
                                                        ' the form's ProgramSec.
                                                        fileAttach.ProgramSec = "MailAttach"
                                                        ' FileName keeps the text after the last backslash
                                                        ' and ContentType the text after the last dot,
                                                        ' upper-cased. For example, C:\Docs\plan.final.pdf
                                                        ' gives plan.final.pdf and PDF, while a name with no
                                                        ' dot, such as README, gives README for both.
                                                        fileAttach.FileName = fp.Split("\"c).Last()
                                                        fileAttach.FileData = System.IO.File.ReadAllBytes(fp)
                                                        fileAttach.ContentType = fp.Split("\"c).Last().Split("."c).Last().ToString().ToUpper()

                                                        fileattachbal.Save(fileAttach)
                                                    Next
                                                End If

                                                ' Each selected report id becomes one row linking
                                                ' ReportId to MailTemplateId in the
                                                ' MailReportRelationBAL dataset.
                                                If frm.ReportList IsNot Nothing AndAlso frm.ReportList.Count > 0 Then
                                                    Dim reportBal As New CLS_ReportBAL()
                                                    Dim reportDs As New CLS_BookDataset("MailReportRelationBAL")
                                                    For Each repid As Integer In frm.ReportList
                                                        Dim rowReport As DataRow = reportDs.HeaderTable.NewRow()
                                                        rowReport("ReportId") = repid
                                                        rowReport("MailTemplateId") = mailid
                                                        reportDs.HeaderTable.Rows.Add(rowReport)
                                                        ' Update runs after each added row, so the links are
                                                        ' written one at a time inside the loop.
                                                        reportDs.Update()
                                                    Next
                                                End If

                                                LoadEmailTemplates()
                                                MessageBox.Show("Plantilla de correo grabada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            End If
                                        Catch ex As Exception
                                            ' Failures in the save, attachment or report steps are
                                            ' caught here and only their message is shown. Parts
                                            ' written before the failure are kept.
                                            MessageBox.Show(ex.Message)
                                        End Try
                                    End With
                                End If
                            End With
                        End If
                    End With
                Else
                    MessageBox.Show("No puede utilizar esta opción antes de que configure un servidor SMTP en la opción F5 del Welravia.")
                End If
            Catch ex As Exception
                MessageBox.Show("AddBarButtonItem_ItemClick: " & ex.Message)
            Finally
                ' Finally restores the cursor and re-enables events even after an exception,
                ' otherwise every handler would stay blocked.
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edits the focused template in place, copying the form's values back only when the dialog
    ''' returns OK. Name, ProgramSec and IdSec are not changed here.
    ''' </summary>
    Private Sub EditBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If Me.bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                ' GetType().Equals requires the focused row to be exactly CLS_EmailTemplateInfo,
                ' so a null row, a group row or a derived type is ignored.
                If TemplateGridView.GetFocusedRow() IsNot Nothing AndAlso GetType(CLS_EmailTemplateInfo).Equals(TemplateGridView.GetFocusedRow().GetType()) Then
                    Dim template As CLS_EmailTemplateInfo = TemplateGridView.GetFocusedRow()

                    Dim frm As New xFrmMailTemplate()
                    With frm
                        ' Passing the existing Id lets the mail form work against this template's
                        ' stored data.
                        .IdMailTemplate = template.Id
                        .SenderEmailAddress = template.EmailSender
                        .DisplayName = template.DisplayName
                        .Subject = template.Subject
                        .EmailBody = template.Body
                        .SendViaMinetraWebService = template.SendViaMinetraWebService
                        .DisplaySendButton = False

                        If Not String.IsNullOrEmpty(ProgramSec) AndAlso ProgramSec = CLS_EmailTemplateInfo.MailTypes.Integrador.ToString() Then
                            .ToolsRibbonPageGroup.Visible = True
                            .IntegradorId = Me.IdSec
                        End If

                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            template.EmailSender = frm.SenderEmailAddress
                            template.DisplayName = frm.DisplayName
                            template.Subject = frm.Subject
                            template.Body = frm.EmailBody
                            template.SendViaMinetraWebService = frm.SendViaMinetraWebService

                            Try
                                Dim bal As New CLS_EmailTemplate()
                                Dim rtn As Integer = bal.Save(template)
                                ' The list is reloaded and a confirmation shown only when Save
                                ' returns a positive value.
                                If rtn > 0 Then
                                    LoadEmailTemplates()
                                    MessageBox.Show("Plantilla de correo grabada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                    End With
                End If
            Catch ex As Exception
                MessageBox.Show("EditBarButtonItem_ItemClick: " & ex.Message)
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletion is requested by saving the template with its Id negated, for example 42 becomes
    ''' -42, after the user confirms.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If Me.bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                If TemplateGridView.GetFocusedRow() IsNot Nothing AndAlso GetType(CLS_EmailTemplateInfo).Equals(TemplateGridView.GetFocusedRow().GetType()) Then
                    Dim template As CLS_EmailTemplateInfo = TemplateGridView.GetFocusedRow()
                    If MessageBox.Show(String.Format("¿Confirma que desea eliminar la plantilla {0}?", template.Name), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' An Id of 0 is skipped because negating it still gives 0, which could not
                        ' signal a delete.
                        If template.Id <> 0 Then
                            template.Id *= -1
                            Try
                                Dim bal As New CLS_EmailTemplate()
                                Dim rtn As Integer = bal.Save(template)
                                ' Any result of zero or more counts as success and reloads the
                                ' grid, which drops the deleted row.
                                If Not rtn < 0 Then
                                    LoadEmailTemplates()
                                End If
                            Catch ex As Exception
                                ' If Save throws, the sign is flipped back, so the object in the
                                ' grid keeps its original positive Id.
                                template.Id *= -1
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("DeleteBarButtonItem_ItemClick: " & ex.Message)
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ExportBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                SetProgramMessage("Espere un momento por favor...")
                ' DoEvents processes pending window messages so the wait message can paint before
                ' the export blocks the UI thread.
                Application.DoEvents()

                ' Exports the grid control as bound, then opens the resulting Excel file.
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.TemplateGridControl)

            Catch ex As Exception
                MessageBox.Show("tsbExportExcel_Click: " & ex.Message)
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Initial load, guarded by bStart so it runs only on the first activation and not each time
    ''' the form regains focus.
    ''' </summary>
    Private Sub xEBC570011_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If bStart Then
            bStart = False
            If Me.bEnableEvents = True Then
                Try
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor

                    FormNameBarStaticItem.Caption = Me.Name

                    Me.TemplateGridView.ShowFindPanel()
                    SetProgramMessage("Obteniendo las plantillas de correo existentes...")
                    Dim bookbal As New CLS_Book()
                    ' The templates live in an internal book. If the book named by
                    ' CLS_EmailTemplate.BookName is missing, the form closes instead of loading.
                    If bookbal.ChkifBookExists((New CLS_EmailTemplate()).BookName) Then
                        LoadEmailTemplates()
                    Else
                        MessageBox.Show("No existe el book interno para poder usar esta configuración. Favor de ejecutar la revisión de tablas.")
                        Me.Close()
                    End If
                Catch ex As Exception
                    MessageBox.Show("xEBC570011_Activated: " & ex.Message)
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler clears bEnableEvents before its Try block, but Finally still restores the flag
    ''' and cursor whenever the preview throws.
    ''' </summary>
    Private Sub VistaPreviaBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles VistaPreviaBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                TemplateGridView.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("VistaPreviaBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ' This handler has no bEnableEvents guard, so it also runs while another handler is busy.
        Me.TemplateGridView.ShowFindPanel()
    End Sub

#Region "Helper Methods"
    ''' <summary>
    ''' Rebinds the grid to the templates returned by FindBy. The add, edit and delete handlers call
    ''' it after a successful save.
    ''' </summary>
    Private Sub LoadEmailTemplates()
        Dim bal As New CLS_EmailTemplate()
        Dim template As New CLS_EmailTemplateInfo()
        ' When ProgramSec is empty, the search object is passed with no scope set, so FindBy
        ' receives no program or record filter.
        If Not String.IsNullOrEmpty(Me.m_ProgramSec) Then
            template.ProgramSec = Me.m_ProgramSec
            template.IdSec = Me.m_IdSec
        End If
        Me.TemplateGridControl.DataSource = bal.FindBy(template)
        ' Columns are resized after each rebind to fit the newly loaded content.
        TemplateGridView.BestFitColumns()
    End Sub
#End Region

End Class
End Namespace
