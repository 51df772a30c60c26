' Builds and shows an e-mail from a saved template, then either saves the template or sends one
' message per recipient. Load runs once and fills the variable list from the column names of a
' book dataset. When the Save button is hidden, it also replaces each "@column" placeholder in the
' subject and body with the value from that dataset's first row. It then loads the template's
' stored attachments and linked reports into the attachment control. The caller must set
' DocumentId, IntegradorId, IdMailTemplate and DisplaySaveButton/DisplaySendButton before the form
' loads, because Load reads them. After the form closes with OK, the caller reads FilesPath and
' ReportList.
Imports System.ComponentModel
Imports System.IO
Imports System.Linq
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Public Class xFrmMailTemplate

#Region " Class Member Declarations "
#End Region

#Region " Events "

    ''' <summary>
    ''' Guarded by bStart so the setup runs only on the first Load. It is also guarded by
    ''' bEnableEvents, which blocks other handlers while the controls are being filled.
    ''' </summary>
    Private Sub xFrmMailTemplate_Load(sender As Object, e As EventArgs) Handles Me.Load
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.Text = My.Resources.AssemblyName
                FormName = "xFrmMailTemplate"
                ' Set to True only when every step in the Try block completes, so the automatic
                ' send in Finally is skipped after any exception.
                Dim bLoaded As Boolean = False
                Try
                    ' Integrator path: the integrator configuration names a book, and that book's
                    ' dataset supplies both the variables and the placeholder values.
                    If m_IntegradorId > 0 Then
                        Dim oIntegradorConfigBal As CLS_IntegradorConfigBAL = New CLS_IntegradorConfigBAL
                        Dim oIntegradorConfigInfo As CLS_IntegradorConfigInfo = oIntegradorConfigBal.GetEntityObject(m_IntegradorId)
                        If oIntegradorConfigInfo IsNot Nothing Then
                            If oIntegradorConfigInfo.Id > 0 Then
                                Dim oBookBal As CLS_Book = New CLS_Book
                                Dim oBookInfo As CLS_BookInfo = oBookBal.GetBook(oIntegradorConfigInfo.BookId)
                                If oBookInfo IsNot Nothing Then
                                    If oBookInfo.Id > 0 Then
                                        ' With no document the filter "1 > 2" matches no rows, so
                                        ' only the column schema comes back. That is enough to
                                        ' list the variables, and no placeholder is replaced. With
                                        ' DocumentId 42 the filter reads "NUM_DOC = 42".
                                        Dim sFilter As String = CStr(IIf(m_DocumentId > 0, String.Format("NUM_DOC = {0}", DocumentId), "1 > 2"))
                                        Dim oDataSource As CLS_BookDataset = New CLS_BookDataset(oBookInfo.Id, sFilter)
                                        If oDataSource IsNot Nothing AndAlso oDataSource.HeaderTable.Columns.Count > 0 Then
                                            ' The leading blank entry lets the combo show no
                                            ' variable selected.
                                            VariablesRepositoryItemComboBox.Items.Add("")
                                            For Each oColumn As DataColumn In oDataSource.HeaderTable.Columns
                                                VariablesRepositoryItemComboBox.Items.Add(String.Format("@{0}", oColumn.ColumnName))
                                            Next
                                            ' Sorting by name length, longest first, keeps a short
                                            ' name from breaking a longer one that starts with it.
                                            ' For example, with columns NUM and NUM_DOC,
                                            ' "@NUM_DOC" is replaced whole before "@NUM" could
                                            ' consume its first part.
                                            For Each oColumn As DataColumn In oDataSource.HeaderTable.Columns.Cast(Of DataColumn)().OrderByDescending(Function(c) c.ColumnName.Length)
                                                ' Values are substituted only when the form is not
                                                ' in save mode. In save mode the template must keep
                                                ' its "@" placeholders for later use.
                                                If SaveBarButtonItem.Visibility = BarItemVisibility.Never AndAlso oDataSource.HeaderTable.Rows.Count > 0 Then
                                                    ' Values come from the first header row. Longer
                                                    ' column names are replaced first by plain text
                                                    ' match, so "@NUM_DOC" is handled before "@NUM".
                                                    BodyHtmlEditor.BodyInnerHTML = BodyHtmlEditor.BodyInnerHTML.Replace(String.Format("@{0}", oColumn.ColumnName), oDataSource.HeaderTable.Rows(0).Item(oColumn.ColumnName).ToString())
                                                    SubjectTextEdit.Text = SubjectTextEdit.Text.Replace(String.Format("@{0}", oColumn.ColumnName), oDataSource.HeaderTable.Rows(0).Item(oColumn.ColumnName).ToString())
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Document-only path, used when no integrator is set. It uses the book named
                    ' "eClient", looked up by name and then fetched again by its Id; if the name
                    ' lookup finds nothing, the whole branch is skipped.
                    If DocumentId > 0 And m_IntegradorId = 0 Then
                        Dim oBookBal As CLS_Book = New CLS_Book
                        Dim oBookbinfo As CLS_BookInfo = oBookBal.GetBook("eClient")
                        Dim oBookInfo As CLS_BookInfo = If(oBookbinfo IsNot Nothing, oBookBal.GetBook(oBookbinfo.Id), Nothing)
                        If oBookInfo IsNot Nothing Then
                            If oBookInfo.Id > 0 Then
                                Dim sFilter As String = CStr(IIf(DocumentId > 0, String.Format("NUM_DOC = {0}", DocumentId), "1 > 2"))
                                ' oBookbinfo.Id equals oBookInfo.Id here, because oBookInfo was
                                ' fetched with that same Id.
                                Dim oDataSource As CLS_BookDataset = New CLS_BookDataset(oBookbinfo.Id, sFilter)
                                If oDataSource IsNot Nothing AndAlso oDataSource.HeaderTable.Columns.Count > 0 Then
                                    VariablesRepositoryItemComboBox.Items.Add("")
                                    For Each oColumn As DataColumn In oDataSource.HeaderTable.Columns
                                        VariablesRepositoryItemComboBox.Items.Add(String.Format("@{0}", oColumn.ColumnName))
                                    Next
                                    For Each oColumn As DataColumn In oDataSource.HeaderTable.Columns.Cast(Of DataColumn)().OrderByDescending(Function(c) c.ColumnName.Length)
                                        ' Here the replacement reads Rows(0) without a row-count
                                        ' test. It depends on the "NUM_DOC" filter returning at
                                        ' least one row for this DocumentId.
                                        If SaveBarButtonItem.Visibility = BarItemVisibility.Never Then
                                            BodyHtmlEditor.BodyInnerHTML = BodyHtmlEditor.BodyInnerHTML.Replace(String.Format("@{0}", oColumn.ColumnName), oDataSource.HeaderTable.Rows(0).Item(oColumn.ColumnName).ToString())
                                            SubjectTextEdit.Text = SubjectTextEdit.Text.Replace(String.Format("@{0}", oColumn.ColumnName), oDataSource.HeaderTable.Rows(0).Item(oColumn.ColumnName).ToString())
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If

                    ' Loads the template's stored attachments and linked reports so they show in
                    ' the attachment control.
                    If m_IdMailTemplate > 0 Then
                        Dim oFileAttachBal = New CLS_FileAttach With {.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString}
                        ' Attachments belong to the template through IdSec and are told apart from
                        ' other stored files by the ProgramSec tag "MailAttach".
                        Dim oFileAttachInfoList = oFileAttachBal.FindBy(New CLS_FileAttachInfo With {.IdSec = m_IdMailTemplate, .ProgramSec = "MailAttach"}, True)
                        If oFileAttachInfoList IsNot Nothing AndAlso oFileAttachInfoList.Count > 0 Then
                            For Each oFileAttachInfo In oFileAttachInfoList
                                ' Each stored file is written to disk under the application folder
                                ' so the attachment control can work with a real file path.
                                Dim sFilePath As String = Path.Combine(Application.StartupPath, "MailFilesTMP")
                                Dim fullFilePath As String = Path.Combine(sFilePath, oFileAttachInfo.FileName)
                                If Not Directory.Exists(sFilePath) Then
                                    Directory.CreateDirectory(sFilePath)
                                End If
                                ' A file with the same name left from an earlier run is deleted
                                ' first, so the written file holds this template's bytes.
                                If File.Exists(fullFilePath) Then File.Delete(fullFilePath)
                                Call PROCNASA.BusinessLayer.CLS_FileAccess.WriteFile(fullFilePath, oFileAttachInfo.FileData)
                                CtL_MailFilesAttached1.AddFiles(fullFilePath)
                            Next

                        End If

                        ' The relation rows map this template to report Ids. Each Id is added to
                        ' the attachment control, and the reports are exported only when the mail
                        ' is sent.
                        Dim OReportRelations = New CLS_BookDataset("MailReportRelationBAL", String.Format("MailTemplateId = {0}", m_IdMailTemplate))
                        If OReportRelations IsNot Nothing Then
                            For Each Oreportrelation As DataRow In OReportRelations.HeaderTable.Rows
                                CtL_MailFilesAttached1.AddReport(CInt(Oreportrelation("ReportId")))
                            Next
                        End If


                        ' Passing the template Id lets the attachment control link what it adds to
                        ' this template.
                        CtL_MailFilesAttached1.MailTemplateId = m_IdMailTemplate
                    End If
                    bLoaded = True
                Catch ex As Exception
                    ' Load errors are shown and not rethrown, so the form still opens with
                    ' whatever was filled before the failure.
                    MessageBox.Show(String.Format("xFrmMailTemplate_Load: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                    ' This sits in Finally and runs after bEnableEvents is set back to True,
                    ' because the Send handler does nothing while it is False. With a document and
                    ' no integrator, the form sends by itself only when loading finished.
                    If bLoaded AndAlso DocumentId > 0 And m_IntegradorId = 0 Then SendBarButtonItem.PerformClick()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends the mail. Inputs are validated first, then one message is saved per recipient, then
    ''' linked Crystal reports are exported to PDF and added to the file list for the caller.
    ''' </summary>
    Private Sub SendBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SendBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' When validation fails, the handler returns without closing, and the form stays
                ' open for correction.
                If ActualDataisValid() Then
                    ' Lets pending window messages run so the screen repaints before the saves
                    ' start.
                    Application.DoEvents()
                    ' DialogResult is set to OK only after all messages are saved and reports
                    ' exported.
                    Dim IdMensaje As Integer = 0
                    Dim oMessage As New CoreFoundation.ABCP.BusinessLayer.CLS_Message
                    Dim oUsusarioAdmin = New PROCNASA.Classes.CLS_USUARIO
                    ' Every saved message gets this one user as its destination user; the actual
                    ' e-mail addresses go in DestinoMails.
                    oUsusarioAdmin = PROCNASA.Classes.CLS_USUARIO.GetUserByName_("USUARIO LORVAVEX")

                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    SetProgramMessage("Guardando la configuracion realizada")

                    Dim emails() As String = DestinosTextEdit.Text.Trim().Split(";"c)

                    For i As Integer = 0 To emails.Length - 1
                        If Not String.IsNullOrEmpty(emails(i).ToString().Trim()) Then
                            Dim New_Message = New CoreFoundation.ABCP.EntityObjects.CLS_MessageInfo

                            With New_Message
                                .SenderName = PROCNASA.GLOBAL.gUsuario.Nombre
                                .SenderId = PROCNASA.GLOBAL.gUsuario.ID
                                .DestinationId = oUsusarioAdmin.ID
                                .DestinoMails = emails(i)
                                .InitialDate = Date.Now
                                .Asunto = SubjectTextEdit.Text
                                .HTMLField = BodyHtmlEditor.BodyInnerHTML
                                .MessageType = CoreFoundation.ABCP.EntityObjects.CLS_MessageInfo.eMessageType.All
                                .NeedReadConfirmation = False
                                .Status = CoreFoundation.ABCP.EntityObjects.CLS_MessageInfo.eStatus.Unread
                            End With
                            ' Each call returns the new message Id, so after the loop IdMensaje
                            ' holds only the Id of the last saved message.
                            IdMensaje = oMessage.Save(New_Message)
                        End If
                    Next

                    ' Starts from the files already attached in the control. Exported report PDFs
                    ' are appended to this list, which the caller reads through FilesPath.
                    m_FilesPath = CtL_MailFilesAttached1.FilesPath
                    If CtL_MailFilesAttached1.ReportAttached IsNot Nothing AndAlso CtL_MailFilesAttached1.ReportAttached.Count > 0 Then
                        Dim oReportBal As New CLS_ReportBAL
                        SetProgramMessage("Buscando archivos adjuntos")

                        ' Only reports that IsCrystalReport accepts are exported. Other report
                        ' Ids, and Ids whose report is not found or has Id 0, add nothing.
                        For Each nReportId As Integer In CtL_MailFilesAttached1.ReportAttached
                            Dim oReportInfo As CLS_ReportInfo = oReportBal.GetReport(nReportId)
                            SetProgramMessage("Obteniendo información")

                            If oReportInfo IsNot Nothing AndAlso oReportInfo.Id > 0 Then
                                Dim oReport As New CLS_Report
                                If oReportBal.IsCrystalReport(nReportId) Then
                                    SetProgramMessage("Ejecutando reporte " & oReportInfo.Name & "")
                                    Dim ReportParameters As ArrayList = New ArrayList
                                    ' The report receives a single parameter, the current
                                    ' DocumentId, so each PDF is produced for this document.
                                    ReportParameters.Add(m_DocumentId)
                                    ' The PDF goes to the same MailFilesTMP folder as the template
                                    ' attachments. An empty returned path means nothing was
                                    ' exported and nothing is added.
                                    Dim sJasperReportFilePath As String = oReport.ExportReportToPDF(oReportInfo.Name, ReportParameters, System.IO.Path.Combine(Application.StartupPath, "MailFilesTMP"))
                                    If Not String.IsNullOrEmpty(sJasperReportFilePath) Then
                                        If m_FilesPath Is Nothing Then m_FilesPath = New List(Of String)
                                        ' Skipping a path already in the list keeps the same file
                                        ' from being attached twice.
                                        If Not m_FilesPath.Contains(sJasperReportFilePath) Then
                                            SetProgramMessage("Añadiendo a la lista....")
                                            m_FilesPath.Add(sJasperReportFilePath)
                                        End If
                                    End If
                                Else
                                End If
                            Else

                            End If
                        Next
                    End If
                    ' Reached only after every message is saved and every report is exported, so
                    ' OK tells the caller the whole send succeeded.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                ' An error leaves DialogResult unchanged and the form open. Messages saved before
                ' the failure stay saved.
                MessageBox.Show(String.Format("SendBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the event keeps focus in the sender box until its text is a valid address.
    ''' </summary>
    Private Sub EmailTextEdit_Validating(sender As Object, e As CancelEventArgs) Handles EmailTextEdit.Validating
        If Not PROCNASA.BusinessLayer.CLS_Email.IsValidEmailAddress(EmailTextEdit.Text.Trim()) Then
            MessageBox.Show("La dirección de correo del remitente no es válida.")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Save mode closes with OK and hands the attached file paths and report Ids to the caller.
    ''' Nothing is stored here.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If ActualDataisValid() Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    m_FilesPath = CtL_MailFilesAttached1.FilesPath
                    ' Report Ids are passed on as they are, not exported, so the caller decides
                    ' what to do with them.
                    m_ReportList = CtL_MailFilesAttached1.ReportAttached
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("SendBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Both attach actions are handled entirely by the attachment control.
    ''' </summary>
    Private Sub AdjuntarArchivosBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AdjuntarArchivosBarButtonItem.ItemClick
        CtL_MailFilesAttached1.AddFiles()
    End Sub

    Private Sub ReportBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ReportBarButtonItem.ItemClick
        CtL_MailFilesAttached1.AddReport()
    End Sub
    Private Sub VariablesBarEditItem_EditValueChanged(sender As Object, e As EventArgs) Handles VariablesBarEditItem.EditValueChanged
        BodyHtmlEditor.BodyInnerHTML = $"{BodyHtmlEditor.BodyInnerHTML} {VariablesBarEditItem.EditValue}"
    End Sub

#End Region

#Region " Class Methods "

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure: sender address present,
    ''' sender address valid, display name, subject, then body. Each failed check shows a message
    ''' and focuses its field, except the body check, which focuses nothing.
    ''' </summary>
    Private Function ActualDataisValid() As Boolean
        Try
            If String.IsNullOrEmpty(EmailTextEdit.Text) Then
                MessageBox.Show("Debe especificar la dirección de correo saliente.")
                EmailTextEdit.Focus()
                Return False
            End If
            If Not PROCNASA.BusinessLayer.CLS_Email.IsValidEmailAddress(EmailTextEdit.Text.Trim()) Then
                MessageBox.Show("La dirección de correo del remitente no es válida.")
                EmailTextEdit.Focus()
                Return False
            End If
            If String.IsNullOrEmpty(DisplayNameTextEdit.Text) Then
                MessageBox.Show("Debe especificar el nombre del remitente.")
                DisplayNameTextEdit.Focus()
                Return False
            End If
            If String.IsNullOrEmpty(SubjectTextEdit.Text) Then
                MessageBox.Show("Debe especificar el asunto del correo.")
                SubjectTextEdit.Focus()
                Return False
            End If
            ' The body is tested after trimming, so HTML made only of whitespace counts as empty.
            If BodyHtmlEditor.BodyInnerHTML Is Nothing OrElse BodyHtmlEditor.BodyInnerHTML.Trim = "" Then
                MessageBox.Show("Debe especificar el cuerpo del correo electrónico.")
                Return False
            End If
            Return True
        Catch ex As Exception
            ' After an exception the function ends without a Return, so Visual Basic gives back
            ' False and both Send and Save treat the data as invalid.
            MessageBox.Show(String.Format("xFrmMailTemplate.ActualDataisValid: {0}", ex.Message))
        End Try
    End Function

#End Region

#Region " Class Properties "
    Private m_DocumentId As Integer
    ''' <summary>
    ''' Read in Load to pick the dataset row and to decide whether the form sends by itself. Send
    ''' also passes it to each exported report.
    ''' </summary>
    Public Property DocumentId As Integer
        Get
            Return m_DocumentId
        End Get
        Set(value As Integer)
            m_DocumentId = value
        End Set
    End Property

    Private m_IdMailTemplate As Integer
    ''' <summary>
    ''' A positive value makes Load fetch the template's attachments and report links.
    ''' </summary>
    Public Property IdMailTemplate As Integer
        Get
            Return m_IdMailTemplate
        End Get
        Set(value As Integer)
            m_IdMailTemplate = value
        End Set
    End Property

    Private m_FilesPath As List(Of String)
    ''' <summary>
    ''' Holds the attached file paths after Send or Save. It can be Nothing if the form closed
    ''' without either of them running.
    ''' </summary>
    Public Property FilesPath As List(Of String)
        Get
            Return m_FilesPath
        End Get
        Set(value As List(Of String))
            m_FilesPath = value
        End Set
    End Property

    Private m_ReportList As List(Of Integer)
    ''' <summary>
    ''' Filled only by Save. Send leaves it unchanged.
    ''' </summary>
    Public Property ReportList As List(Of Integer)
        Get
            Return m_ReportList
        End Get
        Set(value As List(Of Integer))
            m_ReportList = value
        End Set
    End Property

    Private m_IntegradorId As Integer
    ''' <summary>
    ''' A positive value selects the integrator path in Load and turns off the automatic send.
    ''' </summary>
    Public Property IntegradorId As Integer
        Get
            Return m_IntegradorId
        End Get
        Set(value As Integer)
            m_IntegradorId = value
        End Set
    End Property

    ''' <summary>
    ''' Has no field of its own; the value lives in the caption of the status bar item.
    ''' </summary>
    Public Property FormName As String
        Get
            Return FormNameBarStaticItem.Caption
        End Get
        Set(ByVal value As String)
            FormNameBarStaticItem.Caption = value
        End Set
    End Property

    Public Property SenderEmailAddress As String
        Get
            Return Me.EmailTextEdit.Text
        End Get
        Set(ByVal value As String)
            Me.EmailTextEdit.Text = value
        End Set
    End Property

    Public Property DisplayName As String
        Get
            Return DisplayNameTextEdit.Text
        End Get
        Set(ByVal value As String)
            DisplayNameTextEdit.Text = value
        End Set
    End Property

    Public Property Subject As String
        Get
            Return SubjectTextEdit.Text
        End Get
        Set(ByVal value As String)
            SubjectTextEdit.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the editor's inner HTML directly, so placeholder replacement and the
    ''' variable picker both change this value.
    ''' </summary>
    Public Property EmailBody As String
        Get
            Return Me.BodyHtmlEditor.BodyInnerHTML
        End Get
        Set(ByVal value As String)
            Me.BodyHtmlEditor.BodyInnerHTML = value
        End Set
    End Property

    ''' <summary>
    ''' Only stored in the check box; nothing in this class reads it.
    ''' </summary>
    Public Property SendViaMinetraWebService As Boolean
        Get
            Return Me.SendViaMinetraWebServiceCheckEdit.Checked
        End Get
        Set(value As Boolean)
            Me.SendViaMinetraWebServiceCheckEdit.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Hiding the Send button also hides the recipient label and box, since recipients only matter
    ''' when sending.
    ''' </summary>
    Public WriteOnly Property DisplaySendButton As Boolean
        Set(value As Boolean)
            Me.SendBarButtonItem.Visibility = CType(IIf(value, BarItemVisibility.Always, BarItemVisibility.Never), BarItemVisibility)
            DestinoLabelControl.Visible = value
            DestinosTextEdit.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this to False before Load puts the form in send mode: it hides the report button,
    ''' and Load then replaces the placeholders with document values.
    ''' </summary>
    Public WriteOnly Property DisplaySaveButton As Boolean
        Set(value As Boolean)
            Me.SaveBarButtonItem.Visibility = CType(IIf(value, BarItemVisibility.Always, BarItemVisibility.Never), BarItemVisibility)
            Me.ReportBarButtonItem.Visibility = CType(IIf(value, BarItemVisibility.Always, BarItemVisibility.Never), BarItemVisibility)
        End Set
    End Property

#End Region


End Class
End Namespace
