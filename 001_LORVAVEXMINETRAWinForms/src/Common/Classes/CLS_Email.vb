' Shared helpers that drive email from the client. Template dialogs built on xFrmMailTemplate
' create or edit a CLS_EmailTemplateInfo. DevExpress grids and pivot grids are exported to
' timestamped .xls files and passed to the RR120010 form. A one-attachment message can be sent
' straight over SMTP using the client configuration, and a picker chooses which template fields
' hold email addresses. Every method is Shared and no fields exist, so calls share no state and
' each form lives only inside its own Using block. Recipient lists travel as strings joined with
' "; " and are split back on ';'.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports System.Linq
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports DevExpress.XtraScheduler

Namespace Common.Classes
    Public Class CLS_Email

#Region " EditEmailTemplateConfig  "

        ''' <summary>
        ''' Muestra la ventana en donde se permite editar la configuración de la plantilla de email
        ''' </summary>
        Public Shared Function GetOrEditEmailTemplateConfig(ByVal EmailTemplateId As Integer) As CLS_EmailTemplateInfo
            ' Stays Nothing unless a stored template is loaded or the dialog is accepted. An
            ' exception is shown in a message box and also leaves Nothing as the result.
            Dim _Oreturn As CLS_EmailTemplateInfo = Nothing
            Try
                Dim _BC_MailTemplate As New CLS_EmailTemplate
                Dim _EmailTemplateInfo As CLS_EmailTemplateInfo = Nothing
                ' A positive id loads the stored template. Zero or a negative id opens an empty
                ' form prefilled with the logged-in user's address and name, so the user can
                ' compose a new template.
                If EmailTemplateId > 0 Then
                    _EmailTemplateInfo = _BC_MailTemplate.GetEmailTemplate(EmailTemplateId)
                Else
                    Dim _WelraviaConfiguration As New CLS_ClientConfiguration
                    Using _MailTemplate As New eBook.Forms.xFrmMailTemplate
                        ' The user record is cast to CLS_ELEMENTO to read Correo. If that value is
                        ' Nothing, the Trim call throws and the catch block reports it.
                        Dim _UsuarioInfo = CLS_USUARIO.GetUsuaurioByLogin_([GLOBAL].gUsuario.Login)
                        With _MailTemplate
                            .SenderEmailAddress = CType(_UsuarioInfo, CLS_ELEMENTO).Correo.Trim
                            ' The sender box stays editable only when the user has no stored
                            ' address, so one can still be typed in.
                            If .SenderEmailAddress.Trim <> "" Then
                                ' No permitir editar la cuenta del remitente pues no se sabe si se tiene configurado el servidor de correo
                                .EmailTextEdit.Properties.ReadOnly = True
                            End If
                            .DisplayName = gUsuario.Nombre
                            ' The save button is hidden because the result goes back to the caller
                            ' rather than being stored here.
                            .DisplaySaveButton = False
                            ' On OK a new object is built from body, display name, sender and
                            ' subject only. Id, attachments and recipients are not set by this
                            ' method.
                            If .ShowDialog = DialogResult.OK Then
                                _EmailTemplateInfo = New CLS_EmailTemplateInfo
                                With _EmailTemplateInfo
                                    .Body = _MailTemplate.EmailBody
                                    .DisplayName = _MailTemplate.DisplayName
                                    .EmailSender = _MailTemplate.SenderEmailAddress
                                    .Subject = _MailTemplate.Subject
                                End With
                            End If
                        End With
                    End Using
                End If
                _Oreturn = _EmailTemplateInfo
            Catch ex As Exception
                Dim emsg As String = String.Format("GetOrEditEmailTemplateConfig: {0}", ex.Message)
                MessageBox.Show(emsg)
            End Try
            Return _Oreturn
        End Function


        ''' <summary>
        ''' Editar los valores de la plantilla de email
        ''' </summary>
        Public Shared Function ShowAndEditEmailTemplateConfig(ByVal EmailTemplate As CLS_EmailTemplateInfo) As CLS_EmailTemplateInfo
            Dim _Oreturn As CLS_EmailTemplateInfo = Nothing
            Try
                ' Joins the recipients with "; ", for example {"a@x", "b@y"} becomes "a@x; b@y".
                ' If EmailTemplate or its Destinatarios is Nothing, the loop throws and the method
                ' returns Nothing after showing the message.
                Dim _Destinatarios As String = ""
                For Each _Destino As String In EmailTemplate.Destinatarios
                    _Destinatarios += If(_Destinatarios = "", _Destino, "; " & _Destino)
                Next
                Using _MailTemplate As New eBook.Forms.xFrmMailTemplate
                    With _MailTemplate
                        .SenderEmailAddress = EmailTemplate.EmailSender
                        If .SenderEmailAddress.Trim <> "" Then
                            ' No permitir editar la cuenta del remitente pues no se sabe si se tiene configurado el servidor de correo
                            .EmailTextEdit.Properties.ReadOnly = True
                        End If
                        ' The template Id is passed to the form, but the object built after OK
                        ' does not carry it.
                        .IdMailTemplate = EmailTemplate.Id
                        .EmailBody = EmailTemplate.Body
                        .DisplayName = EmailTemplate.DisplayName
                        .SenderEmailAddress = EmailTemplate.EmailSender
                        .Subject = EmailTemplate.Subject
                        .DisplaySaveButton = False
                        .DestinosTextEdit.Text = _Destinatarios
                        ' The new object copies body, display name, sender, subject and the
                        ' attached file paths. Unlike the four-argument overload, the recipient
                        ' box is not parsed back into Destinatarios here.
                        If .ShowDialog() = DialogResult.OK Then

                            EmailTemplate = New CLS_EmailTemplateInfo
                            With EmailTemplate
                                .Body = _MailTemplate.EmailBody
                                .DisplayName = _MailTemplate.DisplayName
                                .EmailSender = _MailTemplate.SenderEmailAddress
                                .Subject = _MailTemplate.Subject
                                .FilesPath = _MailTemplate.FilesPath
                            End With

                        Else
                            ' Cancel yields Nothing, so callers can tell a cancelled dialog from
                            ' an accepted one.
                            EmailTemplate = Nothing
                        End If
                    End With
                End Using
                _Oreturn = EmailTemplate
            Catch ex As Exception
                Dim emsg As String = String.Format("GetOrEditEmailTemplateConfig: {0}", ex.Message)
                MessageBox.Show(emsg)
            End Try
            Return _Oreturn
        End Function

        ''' <summary>
        ''' Variant of the editor that also passes ClientId to the form as DocumentId along with
        ''' IntegradorId. It prefills the recipient box from DestinosList and, on OK, parses the
        ''' edited recipients back into the returned object. A DestinosList of Nothing throws in the
        ''' loop below, and the catch then returns Nothing.
        ''' </summary>
        Public Shared Function ShowAndEditEmailTemplateConfig(ByVal EmailTemplate As CLS_EmailTemplateInfo, ByVal ClientId As Integer, ByVal DestinosList As List(Of String), ByVal IntegradorId As Integer) As CLS_EmailTemplateInfo
            Dim _Oreturn As CLS_EmailTemplateInfo = Nothing
            Try
                Using _MailTemplate As New eBook.Forms.xFrmMailTemplate
                    With _MailTemplate
                        .SenderEmailAddress = EmailTemplate.EmailSender
                        If .SenderEmailAddress.Trim <> "" Then
                            ' No permitir editar la cuenta del remitente pues no se sabe si se tiene configurado el servidor de correo
                            .EmailTextEdit.Properties.ReadOnly = True
                        End If
                        .DocumentId = ClientId
                        .IdMailTemplate = EmailTemplate.Id
                        .EmailBody = EmailTemplate.Body
                        .DisplayName = EmailTemplate.DisplayName
                        .SenderEmailAddress = EmailTemplate.EmailSender
                        .Subject = EmailTemplate.Subject
                        .DisplaySaveButton = False
                        .IntegradorId = IntegradorId
                        ' Appends each address after "; ". An empty box takes the first address
                        ' alone, so {"a@x", "b@y"} gives "a@x; b@y".
                        For Each _destino In DestinosList
                            If String.IsNullOrEmpty(.DestinosTextEdit.Text) Then
                                .DestinosTextEdit.Text = String.Format("{0}", _destino)
                            Else
                                .DestinosTextEdit.Text = String.Format("{0}; {1}", .DestinosTextEdit.Text, _destino)
                            End If
                        Next

                        If .ShowDialog() = DialogResult.OK Then

                            EmailTemplate = New CLS_EmailTemplateInfo
                            With EmailTemplate
                                .Body = _MailTemplate.EmailBody
                                .DisplayName = _MailTemplate.DisplayName
                                .EmailSender = _MailTemplate.SenderEmailAddress
                                .Subject = _MailTemplate.Subject
                                .FilesPath = _MailTemplate.FilesPath
                                ' An empty recipient box leaves Destinatarios as the new object's
                                ' default. Otherwise the text is split on ';' and each piece is
                                ' trimmed: "a@x; b@y" gives {"a@x", "b@y"}. A trailing ';' adds an
                                ' empty string entry.
                                If Not String.IsNullOrEmpty(_MailTemplate.DestinosTextEdit.Text) Then
                                    Dim _destinos = _MailTemplate.DestinosTextEdit.Text.Split(";"c)
                                    If Not _destinos Is Nothing AndAlso _destinos.Length > 0 Then
                                        EmailTemplate.Destinatarios = New List(Of String)
                                        For Each _dest In _destinos
                                            EmailTemplate.Destinatarios.Add(_dest.Trim)
                                        Next
                                    End If
                                End If
                            End With

                        Else
                            ' Cancel yields Nothing, just as in the other overload.
                            EmailTemplate = Nothing
                        End If
                    End With
                End Using
                _Oreturn = EmailTemplate
            Catch ex As Exception
                Dim emsg As String = String.Format("GetOrEditEmailTemplateConfig: {0}", ex.Message)
                MessageBox.Show(emsg)
            End Try
            Return _Oreturn
        End Function


        ''' <summary>
        ''' Editar los valores de la plantilla de email
        ''' </summary>
        Public Shared Function EditEmailTemplateConfig(ByVal EmailTemplate As CLS_EmailTemplateInfo) As CLS_EmailTemplateInfo
            ' Unlike the Show variants, this editor changes the passed object in place and returns
            ' that same instance. Id, FilesPath and Destinatarios are left untouched.
            Dim _Oreturn As CLS_EmailTemplateInfo = Nothing
            Try
                Using _MailTemplate As New eBook.Forms.xFrmMailTemplate
                    With _MailTemplate
                        .SenderEmailAddress = EmailTemplate.EmailSender
                        If .SenderEmailAddress.Trim <> "" Then
                            ' No permitir editar la cuenta del remitente pues no se sabe si se tiene configurado el servidor de correo
                            .EmailTextEdit.Properties.ReadOnly = True
                        End If
                        .EmailBody = EmailTemplate.Body
                        .DisplayName = EmailTemplate.DisplayName
                        .SenderEmailAddress = EmailTemplate.EmailSender
                        .Subject = EmailTemplate.Subject
                        ' Save is shown and send is hidden, so this form edits a template without
                        ' sending anything.
                        .DisplaySaveButton = True
                        .DisplaySendButton = False
                        ' On cancel the object keeps its original values. The caller still gets
                        ' the same instance back, so a Nothing result means only that an exception
                        ' occurred.
                        If .ShowDialog() = DialogResult.OK Then
                            EmailTemplate.Body = _MailTemplate.EmailBody
                            EmailTemplate.DisplayName = _MailTemplate.DisplayName
                            EmailTemplate.EmailSender = _MailTemplate.SenderEmailAddress
                            EmailTemplate.Subject = _MailTemplate.Subject
                        Else
                            ' No se realizan cambios
                        End If
                    End With
                End Using
                _Oreturn = EmailTemplate
            Catch ex As Exception
                MessageBox.Show(String.Format("EditEmailTemplateConfig: {0}", ex.Message))
            End Try
            Return _Oreturn
        End Function

#End Region

#Region " EmailBuilder Methods "

        ''' <summary>
        ''' Exports the grid to StartupPath\XLS\&lt;ModuleName&gt;\&lt;ModuleName&gt;_&lt;14-digit
        ''' timestamp&gt;.xls and opens RR120010 on that file. For module "Ventas" the file lands in
        ''' XLS\Ventas with a name starting "Ventas_". Errors are logged to the console and
        ''' rethrown.
        ''' </summary>
        Public Shared Function ExportToExcelAndSendByMail(ByVal GridControl As GridControl, ByVal ModuleName As String, Optional ByVal ReportConfiguration As CLS_ReportInfo = Nothing, Optional ByVal SessionId As Integer = 0) As Boolean
            Try
                Dim Directory As String = System.IO.Path.Combine(Application.StartupPath(), String.Format("XLS\{0}", ModuleName))
                ' The timestamp has one-second resolution, so two exports of the same module
                ' within one second produce the same file name.
                Dim FileName As String = String.Format("{0}_{1}.xls", ModuleName, Format(Now, "yyyyMMddHHmmss"))
                Dim ExcelFileName As String = System.IO.Path.Combine(Directory, FileName)
                ' Creates the module folder, including XLS itself, the first time that module is
                ' exported.
                If Not System.IO.Directory.Exists(Directory) Then
                    System.IO.Directory.CreateDirectory(Directory)
                End If

                ' The file is written before the form opens, so the form always receives a path to
                ' a file that already exists.
                Common.Classes.CLS_Excel.ExportDx2ExcelFile(GridControl, ExcelFileName)
                Using _MailExcel As New RR120010
                    With _MailExcel
                        .FileName = ExcelFileName
                        If ReportConfiguration IsNot Nothing Then
                            ' The help mail id is set only when a report configuration is given.
                            ' Otherwise the form keeps its own default.
                            .IdHelpMail = ReportConfiguration.IdMailHelp
                        End If
                        ' The SessionId default of 0 is passed through unchanged when the caller
                        ' omits it.
                        .SessionId = SessionId
                        .ShowDialog()
                    End With
                End Using

            Catch ex As Exception
                Dim _strFmt As String = "CLS_Excel.ExportAndOpenExcelFile: {0}"
                Dim _newMessage As String = String.Format(_strFmt, ex.Message)
                Console.WriteLine(_newMessage)
                ' Rethrown as a plain Exception carrying only the prefixed message, so the
                ' original exception type and stack trace are not kept.
                Throw New Exception(_newMessage)
            End Try
        End Function


        ''' <summary>
        ''' Same flow as the grid overload, but the pivot grid is exported instead. The folder, file
        ''' naming, form setup and error handling are identical.
        ''' </summary>
        Public Shared Function ExportToExcelAndSendByMail(ByVal PivotGridControl As DevExpress.XtraPivotGrid.PivotGridControl, ByVal ModuleName As String, Optional ByVal ReportConfiguration As CLS_ReportInfo = Nothing, Optional ByVal SessionId As Integer = 0) As Boolean
            Try
                Dim Directory As String = System.IO.Path.Combine(Application.StartupPath(), String.Format("XLS\{0}", ModuleName))
                Dim FileName As String = String.Format("{0}_{1}.xls", ModuleName, Format(Now, "yyyyMMddHHmmss"))
                Dim ExcelFileName As String = System.IO.Path.Combine(Directory, FileName)
                If Not System.IO.Directory.Exists(Directory) Then
                    System.IO.Directory.CreateDirectory(Directory)
                End If

                Common.Classes.CLS_Excel.ExportDx2ExcelFile(PivotGridControl, ExcelFileName)

                Using _MailExcel As New RR120010
                    With _MailExcel
                        .FileName = ExcelFileName
                        If ReportConfiguration IsNot Nothing Then
                            .IdHelpMail = ReportConfiguration.IdMailHelp
                        End If
                        .SessionId = SessionId
                        .ShowDialog()
                    End With
                End Using

            Catch ex As Exception
                Dim _strFmt As String = "CLS_Excel.ExportAndOpenExcelFile: {0}"
                Dim _newMessage As String = String.Format(_strFmt, ex.Message)
                Console.WriteLine(_newMessage)
                Throw New Exception(_newMessage)
            End Try

        End Function

        ''' <summary>
        ''' Sends one file by SMTP to recipients chosen in a help dialog. It returns True on success
        ''' and False when no recipient is chosen or sending fails. A missing file or an incomplete
        ''' configuration throws instead of returning False.
        ''' </summary>
        Public Shared Function SendSimpleMailWithAttachment(ByVal FileName As String, ByVal Subject As String, ByVal Body As String) As Boolean
            ' An empty name or a path to a file that does not exist reaches the exception at the
            ' end, not a False result.
            If Not String.IsNullOrEmpty(FileName) AndAlso System.IO.File.Exists(FileName) Then
                Dim _files(0) As String
                _files(0) = FileName

                Dim _BC_WelraviaConfiguration As New CLS_ClientConfiguration
                Dim _EstConfigInfo As CLS_WelraviaConfigurationInfo = _BC_WelraviaConfiguration.GetConfig
                ' A missing configuration or an SMTP port of zero or less counts as incomplete
                ' configuration.
                If Not _EstConfigInfo Is Nothing AndAlso _EstConfigInfo.SmtpPort > 0 Then
                    ' The user picks recipients here. An empty result is treated as cancellation
                    ' and returns False without sending.
                    Dim _DestinatariosText As String = PerformUsersEmailHelp()
                    If Not String.IsNullOrEmpty(_DestinatariosText) Then
                        ' Enviar...
                        Dim _CorreosDestino As String() = _DestinatariosText.Split(";")
                        Dim _Enviado As String = False
                        Try
                            With _EstConfigInfo
                                ' The SMTP login is passed both as the login and as the sender
                                ' address, and the client name is used as the display name.
                                PROCNASA.BusinessLayer.CLS_Email.SendEmailMessage(.SmtpServer, .SmtpPort, .SmtpLogin, .SmtpPass, .SmtpLogin, .ClientName, _CorreosDestino, Subject, Body, False, True, _files, _EstConfigInfo.SmtpSSL)
                            End With
                            _Enviado = True
                        Catch ex As Exception
                            _Enviado = False
                        End Try
                        Return _Enviado
                    Else
                        Return False
                    End If
                Else
                    ' The message tells the user to finish the general configuration with the F5
                    ' key.
                    Throw New Exception("La configuracion general del módulo no es valida. Complete la configuracion con la tecla F5.")
                End If
            Else
                Throw New Exception("El archivo especificado no es válido.")
            End If
        End Function

#End Region

#Region " Personalized Methods "

        ''' <summary>
        ''' Loads every user into a DataTable and opens the multi-select help over the EMAIL, INICPW
        ''' and NOMBREPW columns, titled "Email", "Iniciales" and "Nombre". The returned string is
        ''' what SendSimpleMailWithAttachment splits on ';'.
        ''' </summary>
        Public Shared Function PerformUsersEmailHelp() As String
            Dim _DtbUsEm As DataTable = CLS_USUARIO.GetAllUsuario_()
            Return Funciones.ayudaMultiplex_(_DtbUsEm, "", "Ayuda de destinatarios", "EMAIL", "Email", "INICPW", "Iniciales", "NOMBREPW", "Nombre", "", "")
        End Function

        ''' <summary>
        ''' Same export-then-mail flow as ExportToExcelAndSendByMail for a grid, with the same
        ''' folder, naming, form setup and rethrow.
        ''' </summary>
        Public Shared Function ExportToExcelAndSend(ByVal GridControl As GridControl, ByVal ModuleName As String, Optional ByVal ReportConfiguration As CLS_ReportInfo = Nothing, Optional ByVal SessionId As Integer = 0) As Boolean
            Try
                Dim Directory As String = System.IO.Path.Combine(Application.StartupPath(), String.Format("XLS\{0}", ModuleName))
                Dim FileName As String = String.Format("{0}_{1}.xls", ModuleName, Format(Now, "yyyyMMddHHmmss"))
                Dim ExcelFileName As String = System.IO.Path.Combine(Directory, FileName)
                If Not System.IO.Directory.Exists(Directory) Then
                    System.IO.Directory.CreateDirectory(Directory)
                End If

                Common.Classes.CLS_Excel.ExportDx2ExcelFile(GridControl, ExcelFileName)
                Using _MailExcel As New RR120010
                    With _MailExcel
                        .FileName = ExcelFileName
                        If ReportConfiguration IsNot Nothing Then
                            .IdHelpMail = ReportConfiguration.IdMailHelp
                        End If
                        .SessionId = SessionId
                        .ShowDialog()
                    End With
                End Using

            Catch ex As Exception
                Dim _strFmt As String = "CLS_Excel.ExportAndOpenExcelFile: {0}"
                Dim _newMessage As String = String.Format(_strFmt, ex.Message)
                Console.WriteLine(_newMessage)
                Throw New Exception(_newMessage)
            End Try
        End Function


        ''' <summary>
        ''' Pivot-grid counterpart of the method above, with an identical body apart from the
        ''' exported control.
        ''' </summary>
        Public Shared Function ExportToExcelAndSend(ByVal PivotGridControl As DevExpress.XtraPivotGrid.PivotGridControl, ByVal ModuleName As String, Optional ByVal ReportConfiguration As CLS_ReportInfo = Nothing, Optional ByVal SessionId As Integer = 0) As Boolean
            Try
                Dim Directory As String = System.IO.Path.Combine(Application.StartupPath(), String.Format("XLS\{0}", ModuleName))
                Dim FileName As String = String.Format("{0}_{1}.xls", ModuleName, Format(Now, "yyyyMMddHHmmss"))
                Dim ExcelFileName As String = System.IO.Path.Combine(Directory, FileName)
                If Not System.IO.Directory.Exists(Directory) Then
                    System.IO.Directory.CreateDirectory(Directory)
                End If

                Common.Classes.CLS_Excel.ExportDx2ExcelFile(PivotGridControl, ExcelFileName)

                Using _MailExcel As New RR120010
                    With _MailExcel
                        .FileName = ExcelFileName
                        If ReportConfiguration IsNot Nothing Then
                            .IdHelpMail = ReportConfiguration.IdMailHelp
                        End If
                        .SessionId = SessionId
                        .ShowDialog()
                    End With
                End Using

            Catch ex As Exception
                Dim _strFmt As String = "CLS_Excel.ExportAndOpenExcelFile: {0}"
                Dim _newMessage As String = String.Format(_strFmt, ex.Message)
                Console.WriteLine(_newMessage)
                Throw New Exception(_newMessage)
            End Try

        End Function

#End Region

#Region " EmailFields for mailbuilder  "

        ''' <summary>
        ''' Chooses which template fields hold email addresses and returns their FieldName values.
        ''' The result is Nothing when no email field is configured or an exception occurs. A dialog
        ''' closed without OK returns an empty list.
        ''' </summary>
        Public Shared Function GetSelectedEmailFields(ByVal Fields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection) As List(Of String)
            Dim _Oreturn As List(Of String) = Nothing

            Try
                Dim _EmailFields = Fields.GetEmailFields()
                If Not _EmailFields Is Nothing AndAlso _EmailFields.Count > 0 Then
                    Dim _Return As New List(Of String)
                    ' A single email field is returned directly without opening the dialog. Two or
                    ' more fields let the user check the ones to use.
                    If _EmailFields.Count > 1 Then
                        Using _frmSimpleMultipleHelp As New frmSimpleMultipleHelp
                        With _frmSimpleMultipleHelp
                            .lblTitle.Text = "CAMPOS DE EMAIL A USAR"
                            ' The description goes in the first column and the field name in the
                            ' second. The selection is read back from SubItems(1), so the column
                            ' order must stay as it is.
                            .lsvOptions.Columns.Add("Descripción", 112, HorizontalAlignment.Left)
                            .lsvOptions.Columns.Add("Nombre", 112, HorizontalAlignment.Left)
                            For Each _Field As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Fields In _EmailFields
                                ' Entries that are Nothing are skipped, so the list can be shorter
                                ' than the field collection.
                                If Not _Field Is Nothing Then
                                    Dim item As New ListViewItem(_Field.Description)
                                    item.SubItems.Add(_Field.FieldName)
                                    .lsvOptions.Items.Add(item)
                                End If
                            Next
                            If .ShowDialog = DialogResult.OK Then
                                If Not .lsvOptions.Items Is Nothing AndAlso .lsvOptions.Items.Count > 0 Then
                                    ' Only checked rows are added. If OK is pressed with nothing
                                    ' checked, the result is an empty list, not Nothing.
                                    For Each selectedItem As ListViewItem In .lsvOptions.Items
                                        If selectedItem.Checked Then
                                            _Return.Add(selectedItem.SubItems(1).Text)
                                        End If
                                    Next
                                End If
                            End If
                        End With
                        End Using
                    Else
                        _Return.Add(_EmailFields(0).FieldName)
                    End If
                    Return _Return
                Else
                    ' After this notice the method falls through and returns Nothing.
                    MessageBox.Show("No tiene configurado ningún campo de email. Favor de revisar la configuración de la plantilla.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                ' Exceptions are only written to the console. The caller sees them as a Nothing
                ' result.
                Console.WriteLine(String.Format("560011.GetSelectedEmailFields: {0}", ex.Message))
            End Try
            Return _Oreturn
        End Function

#End Region

    End Class
End Namespace
