' Emails a report file as an attachment to addresses typed, picked or looked up on this form. On
' load it optionally turns on F4 recipient help, then seeds the recipient and subject from session
' variables and, given a book, from the matching document's header row. The flag primera marks
' that the recipient box still holds only the help prompt, so the first picker or F4 use clears it
' instead of appending. FileName, IdHelpMail and SessionId are read during Load, so they must be
' set before the form is shown.
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Common.Classes
Imports DevExpress.XtraBars

Public Class RR120010


    ''' <summary>
    ''' Full path of the attachment; whether it exists is checked only when sending.
    ''' </summary>
    Private m_FileName As String
    ''' <summary>
    ''' Id handed to CLS_HELP.GetHelp; a value of 0 or less turns off F4 help and the prompt
    ''' handling.
    ''' </summary>
    Private m_IdHelpMail As Integer
    ''' <summary>
    ''' Session whose variables prefill recipient and subject; a value of 0 or less skips that
    ''' prefill.
    ''' </summary>
    Private m_SessionId As Integer

    Public Property FileName As String
        Get
            Return m_FileName
        End Get
        Set(value As String)
            m_FileName = value
        End Set
    End Property

    Public Property IdHelpMail As Integer
        Get
            Return m_IdHelpMail
        End Get
        Set(value As Integer)
            m_IdHelpMail = value
        End Set
    End Property

    Public Property SessionId As Integer
        Get
            Return m_SessionId
        End Get
        Set(value As Integer)
            m_SessionId = value
        End Set
    End Property

    Private Sub RR120010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = My.Resources.AssemblyName
            Me.FormNameBarStaticItem.Caption = Me.Name

            ' The prompt goes into the recipient box itself, and primera records that the box
            ' holds no real address yet.
            If IdHelpMail > 0 Then
                Me.SimpleHelpBarButtonItem.Enabled = True
                Me.SimpleHelpBarButtonItem.Visibility = BarItemVisibility.Always
                Me.SendEmailTextEdit.Text = "<F4> Ayuda de Emails"
                Me.ProgramMessageBarStaticItem.Caption = "<F4> Ayuda de Emails"
                primera = True
            End If

            ' Runs after the prompt is set, so when a session exists its writes replace the
            ' prompt, while primera stays True unless an address is found.
            loadEmailsDefault()
        Catch ex As Exception
            MessageBox.Show("RR120010_Load: " & ex.Message)
        Finally

        End Try


    End Sub
    ''' <summary>
    ''' Each session variable left empty keeps its default, and a non-numeric id is swallowed by the
    ''' empty Catch, leaving 0 so the book lookup is skipped.
    ''' </summary>
    Private Sub loadEmailsDefault()
        Dim vars As CLS_SESS_VARS
        Dim val As String
        Dim msgError As Boolean
        Try
            If SessionId > 0 Then
                vars = New CLS_SESS_VARS(SessionId)
                Dim BookId As Integer = 0
                Dim DocNumber As Integer = 0
                Dim EmailField As String = ""
                Dim EmailSubject As String = ""
                val = vars.getVar("REPORTE.BOOK_ID", msgError)
                If val.Length > 0 Then
                    Try
                        BookId = CInt(val)
                    Catch ex As Exception

                    End Try
                End If
                val = vars.getVar("REPORTE.DOC_NUMBER", msgError)
                If val.Length > 0 Then
                    Try
                        DocNumber = CInt(val)
                    Catch ex As Exception

                    End Try
                End If
                val = vars.getVar("REPORTE.EMAIL_FIELD", msgError)
                If val.Length > 0 Then
                    Try
                        EmailField = val
                    Catch ex As Exception

                    End Try
                End If
                val = vars.getVar("REPORTE.EMAIL_SUBJECT", msgError)
                If val.Length > 0 Then
                    Try
                        EmailSubject = val
                    Catch ex As Exception

                    End Try
                End If
                ' The recipient box first receives the column name itself, so with no book or no
                ' value found it shows a name such as EMAIL rather than an address.
                Me.SendEmailTextEdit.Text = EmailField
                Me.SubjectTextEdit.Text = EmailSubject

                ' With BookId 5, DocNumber 120 and EmailField EMAIL, book 5 is loaded, positioned
                ' on document 120, and column EMAIL of the first header row becomes the recipient
                ' if it is not blank.
                If BookId > 0 Then
                    Dim emailAddr As String = ""
                    Dim oBook As New CLS_Book
                    Dim objBo As New CLS_BookInfo
                    objBo = oBook.GetBook(BookId)
                    If Not objBo Is Nothing Then
                        Dim bd As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(objBo)
                        bd.SetNumDocto(DocNumber)
                        ' Guards against both a column name missing from the header table and a
                        ' document with no header row.
                        If bd.dtEnc.Columns.Contains(EmailField) AndAlso bd.dtEnc.Rows.Count > 0 Then
                            emailAddr = bd.dtEnc(0).Item(EmailField).ToString.Trim
                            If emailAddr <> "" Then
                                Me.SendEmailTextEdit.Text = emailAddr
                                ' A real address is now present, so later picks append to it
                                ' instead of clearing it.
                                primera = False
                            End If
                        End If

                    End If
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("loadEmailsDefault: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The form is closed and disposed whether or not the mail went out; only an exception leaves
    ''' it open.
    ''' </summary>
    Private Sub EmailBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EmailBarButtonItem.ItemClick
        Try
            ' A blank subject falls back to "Minetra".
            If SendSimpleMailWithAttachment(Me.FileName, IIf(Not String.IsNullOrEmpty(Me.SubjectTextEdit.Text), Me.SubjectTextEdit.Text, "Minetra"),
                                            "Se envia como archivo adjunto el Reporte.") Then
                MessageBox.Show("Email enviado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("El correo no pudo ser enviado.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            MessageBox.Show("EmailBarButtonItem_ItemClick:" & ex.Message)
        Finally
            ' Runs on every outcome, clearing the status message and restoring the cursor and
            ' event flag.
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            Me.bEnableEvents = True
        End Try
    End Sub

    Private Sub HelpBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SimpleHelpBarButtonItem.ItemClick
        F4Help()
    End Sub
    ''' <summary>
    ''' Shared by Load, loadEmailsDefault, the user picker and F4Help to tell prompt text from
    ''' entered addresses.
    ''' </summary>
    Dim primera As Boolean = False
    ''' <summary>
    ''' The picked user is joined with ";", the separator SendSimpleMailWithAttachment splits on;
    ''' for example "a@x" plus a pick of "b@y" gives "a@x;b@y".
    ''' </summary>
    Private Sub UsersBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles UsersBarButtonItem.ItemClick
        Try

            If IdHelpMail > 0 Then
                ' Only the first pick after the prompt clears the box, so the prompt text never
                ' ends up in the recipient list.
                If primera Then
                    Me.SendEmailTextEdit.Text = ""
                    primera = False
                End If
            End If
            Dim usr As String = CLS_Email.PerformUsersEmailHelp
            If Me.SendEmailTextEdit.Text.Trim = "" Then
                Me.SendEmailTextEdit.Text = usr
            Else
                Me.SendEmailTextEdit.Text &= ";" & usr
            End If
        Catch ex As Exception
            MessageBox.Show("UsersBarButtonItem_ItemClick:" & ex.Message)
        End Try

    End Sub

    Private Sub SendEmailTextEdit_DoubleClick(sender As Object, e As EventArgs) Handles SendEmailTextEdit.DoubleClick
        F4Help()
    End Sub

    Private Sub SendEmailTextEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles SendEmailTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            F4Help()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when IdHelpMail is 0 or less; otherwise it empties the recipient box and lets
    ''' CLS_PERFORMHELP fill that control from the help definition.
    ''' </summary>
    Private Sub F4Help()
        Try
            If IdHelpMail > 0 Then
                primera = False
                Me.SendEmailTextEdit.Text = ""
                Dim ph As CLS_PERFORMHELP
                Dim help As New CLS_HELP
                Dim horaInf As CLS_TabEstInfo = help.GetHelp(IdHelpMail)
                ph = New CLS_PERFORMHELP(Me.SendEmailTextEdit, horaInf, False, "", 0)
                ph.PerformHelp()
            End If

        Catch ex As Exception
            MessageBox.Show("F4Help: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when SendEmailMessage completes without throwing. An empty recipient box
    ''' returns False silently, and a missing file or unusable SMTP configuration throws into the
    ''' outer Catch, which shows the message and leaves the default False as the result.
    ''' </summary>
    Private Function SendSimpleMailWithAttachment(FileName As String, Subject As String, Body As String) As Boolean

        Try
            If Not String.IsNullOrEmpty(FileName) AndAlso IO.File.Exists(FileName) Then
                Dim attachments(0) As String
                attachments(0) = FileName
                Dim c As New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
                Dim cc As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo = c.GetConfig
                ' A configuration with no positive SMTP port counts as missing.
                If Not cc Is Nothing AndAlso cc.SmtpPort > 0 Then
                    Dim f As String = Me.SendEmailTextEdit.Text

                    If Not String.IsNullOrEmpty(f) Then
                        Dim emailTo() As String = f.Split(";")
                        ' Holds the Boolean in string form; Return converts it back to Boolean.
                        Dim result As String = False
                        Try

                            With cc
                                ' The SMTP login is passed both as the credential and as the
                                ' sender address, with ClientName as the sender's display name.
                                PROCNASA.BusinessLayer.CLS_Email.SendEmailMessage(.SmtpServer, .SmtpPort, .SmtpLogin, .SmtpPass,
                                                              .SmtpLogin, .ClientName,
                                                              emailTo, Subject, Body,
                                                              False, True, attachments,
                                                              cc.SmtpSSL)
                            End With
                            result = True
                        Catch ex As Exception
                            result = False
                        End Try
                        Return result
                    End If
                Else
                    Throw New Exception("La configuracion general del módulo no es valida. Complete la configuracion con la tecla F5.")
                End If
            Else
                Throw New Exception("El archivo especificado no es válido.")
            End If
        Catch ex As Exception
            MessageBox.Show("SendSimpleMailWithAttachment:" & ex.Message)
        End Try

    End Function
End Class
