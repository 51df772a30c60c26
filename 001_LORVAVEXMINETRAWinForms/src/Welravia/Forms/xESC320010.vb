' Edits the client configuration in a DevExpress wizard: company name, SMTP, backup settings, menu
' option, background and logo images, and proxy. On first activation it loads the general
' configuration through CLS_ClientConfiguration, fills the backup-frequency combo and the two
' lookups, and binds the editors to m_objConfig through BindControls. The selection page lets the
' user choose the general or a per-user configuration, which swaps m_objConfig and rebinds.
' Committing the backup page pushes pending edits into the object, reads the images from the file
' paths that FileDialog left in each image editor's Tag, copies the proxy values, saves, and
' stores the logo as a file attachment. Most handlers clear the shared bEnableEvents flag while
' they run so that events raised by their own changes are ignored.
Imports DevExpress.XtraWizard
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation

Namespace Welravia.Forms
Public Class xESC320010

#Region "Variables"
    ''' <summary>
    ''' This is the object the editors are data-bound to. It is loaded in Activated and may be
    ''' replaced by a per-user copy, or by the general one read again, in
    ''' SelectConfigurationWizardPage_PageValidating, after which BindControls must run again.
    ''' </summary>
    Private m_objConfig As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo
    ''' <summary>
    ''' Created in xESC320010_Activated and used there to load the general configuration. The commit
    ''' saves through it, and the general branch of page selection reloads through it, with no new
    ''' instance made in either place, so both rely on Activated having run first.
    ''' </summary>
    Private m_GeneralConfigBAL As CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Does the actual save, with nothing returned. It first disables Back and Next on the
    ''' completion page. It then pushes editor values into m_objConfig, validates, loads any newly
    ''' picked images, copies the proxy values, and saves. Completion Next is turned on again only
    ''' when the logo attachment is saved.
    ''' </summary>
    Private Sub BackUpWizardPage_PageCommit(sender As Object, e As EventArgs) Handles BackUpWizardPage.PageCommit
        ' Both arrays start empty rather than Nothing. A branch that clears an image therefore
        ' stores a zero-length array.
        Dim ImageByte As Byte() = New Byte() {}
        Dim imageByte1 As Byte() = New Byte() {}


        CompletionWizardPage1.AllowBack = False
        CompletionWizardPage1.AllowNext = False

        ' If the flag is already cleared, another handler is running and the whole commit is
        ' skipped.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                'Escribiendo en los DataBindedControls
                'We need to make sure that we got the last changes in the database
                'Esto es para que se actualice el objeto con lo que escribe el usuario
                'en los valores de la pantalla que estan vinculados 
                CType(Me.NombreTextEdit.DataBindings("Text"), System.Windows.Forms.Binding).BindingManagerBase.EndCurrentEdit()
                CType(Me.ServerTextEdit.DataBindings("Text"), System.Windows.Forms.Binding).BindingManagerBase.EndCurrentEdit()
                CType(Me.SmtpPortSpinEdit.DataBindings("EditValue"), System.Windows.Forms.Binding).BindingManagerBase.EndCurrentEdit()
                CType(Me.smtploginTextEdit.DataBindings("Text"), System.Windows.Forms.Binding).BindingManagerBase.EndCurrentEdit()
                CType(Me.SmtpPassTextEdit.DataBindings("Text"), System.Windows.Forms.Binding).BindingManagerBase.EndCurrentEdit()
                CType(Me.SmtpSSLCheckEdit.DataBindings("Checked"), System.Windows.Forms.Binding).BindingManagerBase.EndCurrentEdit()
                CType(Me.RespaldoAvisosCheckEdit.DataBindings("Checked"), System.Windows.Forms.Binding).BindingManagerBase.EndCurrentEdit()
                CType(Me.DiasRespaldoAvisosSpinEdit.DataBindings("EditValue"), System.Windows.Forms.Binding).BindingManagerBase.EndCurrentEdit()
                CType(Me.DirectorioRespaldoTextEdit.DataBindings("Text"), System.Windows.Forms.Binding).BindingManagerBase.EndCurrentEdit()
                ' The selected position is stored directly as the enum value, so index 2 becomes
                ' value 2. This relies on Activated having filled the combo with the enum names in
                ' value order.
                m_objConfig.BackupFrecuency = CType(Me.backupFrecuencyComboBoxEdit.SelectedIndex, CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo.backupsFrecuency)
                ' The lookup is also bound to OptionTypeId; this copies its current value
                ' explicitly. A Nothing EditValue converts to 0, which is the Id of the "Ninguno"
                ' row added in Activated.
                m_objConfig.OptionTypeId = CInt(OptionTypeLookUpEdit.EditValue)

                SetProgramMessage("Guardando la configuración. Espere un momento por favor...")

                ' FormIsValid returns False both for a bad administrator address and when it
                ' throws. In either case nothing is saved, and the Finally block below still
                ' restores the flag and the cursor.
                If FormIsValid() Then
                    ' Text is checked to see whether the editor shows an image. Tag holds the full
                    ' path that FileDialog stored when the user picked a file.
                    If Not String.IsNullOrEmpty(FondoImageEdit.Text.Trim) Then
                        If Not String.IsNullOrEmpty(FondoImageEdit.Tag.Trim) Then
                            Dim filename As New System.IO.FileInfo(FondoImageEdit.Tag.Trim)
                            If filename.Exists Then
                                Using ifile As New System.IO.FileStream(filename.FullName, IO.FileMode.Open, IO.FileAccess.Read)
                                ' In VB the bound is the upper index, so (Length + 1) - 1 gives
                                ' exactly Length elements. For example, a 500-byte file gives
                                ' bounds 0 to 499.
                                ImageByte = New Byte((ifile.Length + 1) - 1) {}
                                ifile.Read(ImageByte, 0, ifile.Length)
                                ' A file longer than 10485760 bytes stops the whole commit before
                                ' anything is saved. Exit Sub still runs the outer Finally, which
                                ' resets the message, the flag and the cursor.
                                If ifile.Length > 10485760 Then
                                    System.Windows.Forms.MessageBox.Show("El archivo no puede ser mayor a 3 MB", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                    Exit Sub
                                Else
                                    With m_objConfig
                                        .Image = ImageByte
                                        .ImageName = filename.Name
                                        ifile.Close()
                                    End With
                                End If
                                End Using
                            Else
                                ' The path picked earlier no longer exists on disk. The commit
                                ' stops and focus returns to the editor so the user can pick
                                ' again.
                                System.Windows.Forms.MessageBox.Show(String.Format("No fue posible encontrar el archivo {0}", FondoImageEdit.Text.Trim))
                                FondoImageEdit.Focus()
                                Exit Sub
                            End If
                        Else
                            ' An image that shows with no path in Tag was not picked through
                            ' FileDialog. The stored background is then set to an empty array with
                            ' an empty name. When Text is empty, the loaded image fields are left
                            ' as they were.
                            With m_objConfig
                                .Image = ImageByte
                                .ImageName = ""
                            End With
                        End If
                    End If

                    ' Same steps as the background image above, but the result goes to
                    ' LogoFileData and LogoFileName.
                    If Not String.IsNullOrEmpty(LogoImageEdit.Text.Trim) Then
                        If Not String.IsNullOrEmpty(LogoImageEdit.Tag.Trim) Then
                            Dim filename As New System.IO.FileInfo(LogoImageEdit.Tag.Trim)
                            If filename.Exists Then
                                Using ifile As New System.IO.FileStream(filename.FullName, IO.FileMode.Open, IO.FileAccess.Read)
                                imageByte1 = New Byte((ifile.Length + 1) - 1) {}
                                ifile.Read(imageByte1, 0, ifile.Length)
                                If ifile.Length > 10485760 Then
                                    System.Windows.Forms.MessageBox.Show("El archivo no puede ser mayor a 3 MB", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                    Exit Sub
                                Else
                                    With m_objConfig
                                        .LogoFileData = imageByte1
                                        .LogoFileName = filename.Name

                                        ifile.Close()
                                    End With
                                End If
                                End Using
                            Else
                                System.Windows.Forms.MessageBox.Show(String.Format("No fue posible encontrar el archivo {0}", LogoImageEdit.Text.Trim))
                                LogoImageEdit.Focus()
                                Exit Sub
                            End If
                        Else
                            With m_objConfig
                                ' An empty LogoFileName here also means the attachment step after
                                ' Save is skipped for this commit.
                                .LogoFileData = imageByte1
                                .LogoFileName = ""
                            End With
                        End If
                    End If


                    'Añadiendo los datos del proxy al config local
                    With m_objConfig
                        ' Proxy values are not data-bound. BindControls copies them into the user
                        ' control, and this is the only place edits made there reach m_objConfig.
                        .ProxyServer = ProxyConfigurationXtraUserControl1.ProxyServer
                        .ProxyPort = ProxyConfigurationXtraUserControl1.ProxyPort
                        .ProxyDomain = ProxyConfigurationXtraUserControl1.ProxyDomain
                        .ProxyLogin = ProxyConfigurationXtraUserControl1.ProxyUserName
                        .ProxyPass = ProxyConfigurationXtraUserControl1.ProxyPass
                    End With

                    'Obtener la configuracion general 
                    'SE GUARDA
                    Try
                        ' The whole object is persisted. For a per-user copy set up in
                        ' SelectConfigurationWizardPage_PageValidating, UserName is the chosen
                        ' login and Id may be 0 at this point.
                        m_GeneralConfigBAL.Save(Me.m_objConfig)
                        'aqui se le asocia el logo en la clase logo minetra 
                        'Cuando solo se quiera modificar la imgen del logo 
                        If Not String.IsNullOrEmpty(m_objConfig.LogoFileName) AndAlso Not m_objConfig.LogoFileData Is Nothing Then
                            Dim objFileAttach As New CoreFoundation.eBook.BusinessLayer.CLS_FileAttach
                            ' There is a single attachment under key "LogoMinetra" with Id 1. It
                            ' is created on first use and updated in place afterwards.
                            Dim objComunicado As CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo = objFileAttach.GetFileAttach("LogoMinetra", 1, False)

                            ' The first save creates the attachment record with the current time.
                            ' Later saves change only its data and file name, so AttachDate keeps
                            ' its first value.
                            If objComunicado Is Nothing Then
                                objComunicado = New CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo With
                                    {
                                    .ProgramSec = "LogoMinetra",
                                    .IdSec = "1",
                                    .AttachDate = Now,
                                    .FileName = Me.m_objConfig.LogoFileName,
                                    .FileData = Me.m_objConfig.LogoFileData
                                    }
                            Else
                                objComunicado.FileData = Me.m_objConfig.LogoFileData
                                objComunicado.FileName = Me.m_objConfig.LogoFileName
                            End If

                            objFileAttach.Save(objComunicado)
                            ' This is the only place the completion page's Next is re-enabled. Any
                            ' other path leaves it disabled as set at the top of the method.
                            CompletionWizardPage1.AllowNext = True
                        End If

                    Catch ex As Exception
                        ' Wrapping the error sends it to the outer Catch. There it is logged and
                        ' shown once, together with this message text.
                        Throw New Exception(String.Format("Se produjo un error insesperado a la hora de intentar guardar: {0}", ex.Message))
                    End Try


                End If


            Catch ex As Exception
                ' The prefix is fixed text, whichever step failed. The message goes to the
                ' Application event log under source "Welravia" and is then shown to the user.
                Dim strMensaje As String = String.Format("SaveBarLargeButtonItem_ItemClick: {0}", ex.Message)
                PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(strMensaje, "Welravia", EventLogEntryType.Error, "Application")
                System.Windows.Forms.MessageBox.Show(strMensaje)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub


#Region "Image edit"


    ''' <summary>
    ''' Double-click and the editor's button both open the same image picker. FileDialog decides
    ''' which editor to update by comparing sender.
    ''' </summary>
    Private Sub FondoImageEdit_DoubleClick(sender As Object, e As EventArgs) Handles FondoImageEdit.DoubleClick
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                'Llamada al dialogo
                FileDialog(sender)
            Catch ex As Exception
                ' FileDialog catches and shows its own errors, so this rethrow is reached only if
                ' setting the flag or the cursor throws.
                Throw ex
            End Try

            'Always be sure to end with these 2 line below
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Button variant of the background picker. It behaves the same as the double-click handler
    ''' above.
    ''' </summary>
    Private Sub FondoImageEdit_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles FondoImageEdit.ButtonPressed
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                'Llamada al dialogo
                FileDialog(sender)
            Catch ex As Exception
                Throw ex
            End Try

            'Always be sure to end with these 2 line below
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Logo counterpart of the background handlers. FileDialog sends any sender other than
    ''' FondoImageEdit to the logo editor.
    ''' </summary>
    Private Sub LogoImageEdit_DoubleClick(sender As Object, e As EventArgs) Handles LogoImageEdit.DoubleClick
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                'Llamada al dialogo
                FileDialog(sender)
            Catch ex As Exception
                Throw ex
            End Try

            'Always be sure to end with these 2 line below
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Button variant of the logo picker. It behaves the same as the logo double-click handler.
    ''' </summary>
    Private Sub LogoImageEdit_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles LogoImageEdit.ButtonPressed
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                'Llamada al dialogo
                FileDialog(sender)
            Catch ex As Exception
                Throw ex
            End Try

            'Always be sure to end with these 2 line below
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region

#Region "General"
    ''' <summary>
    ''' Blocks only forward navigation, and only when the name is empty. The wizard shows ErrorText
    ''' to the user. A name made only of spaces passes, because the text is not trimmed.
    ''' </summary>
    Private Sub GeneralWizardPage_PageValidating(sender As Object, e As WizardPageValidatingEventArgs) Handles GeneralWizardPage.PageValidating
#Region "Validar Valores de Pantalla"
        Try
            If e.Direction = Direction.Forward Then
                If String.IsNullOrEmpty(Me.NombreTextEdit.Text) Then
                    e.Valid = False
                    e.ErrorText = "Debe especificar el Nombre de la empresa."
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Debe especificar el Nombre de la empresa", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

#End Region

    End Sub
#End Region

#Region "Smtp"
    Private Sub SmtpWizardPage_PageValidating(sender As Object, e As WizardPageValidatingEventArgs) Handles SmtpWizardPage.PageValidating
        ' Only forward navigation is checked, so going back is never blocked by an empty server.
        If e.Direction <> Direction.Forward Then Return
        If String.IsNullOrEmpty(Me.ServerTextEdit.Text) Then
            e.Valid = False
            e.ErrorText = "Debe espesificar el servidor de correo de salida."
        End If
        ' EditValue is converted to a string, so a Nothing value counts as empty. When both server
        ' and port are empty, ErrorText ends up as the port message because it is set last.
        If String.IsNullOrEmpty(Me.SmtpPortSpinEdit.EditValue) Then
            e.Valid = False
            e.ErrorText = "Debe espesificar el puerto del serdidor de corre."
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Activated fires each time the form regains focus. bStart limits the loading to the first
    ''' activation, and bEnableEvents keeps the handlers run by the changes below from acting.
    ''' </summary>
    Private Sub xESC320010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Try

                    FormNameBarStaticItem.Caption = Me.Name
                    m_GeneralConfigBAL = New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
                    'Obtener la configuracion general 

                    m_objConfig = m_GeneralConfigBAL.GetConfig()



                    Dim enumArray() As String =
                            System.Enum.GetNames(GetType(CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo.backupsFrecuency))

                    ' Enum.GetNames returns names in the order of their values. Each item's
                    ' position therefore lines up with the value that the commit casts back from
                    ' SelectedIndex.
                    backupFrecuencyComboBoxEdit.Properties.Items.AddRange(enumArray)
                    ' Changing the index raises backupFrecuencyComboBoxEdit_SelectedIndexChanged,
                    ' which has no flag check and sets the description label. The Select Case
                    ' below then sets the label again from the enum value.
                    backupFrecuencyComboBoxEdit.SelectedIndex = CInt(m_objConfig.BackupFrecuency)

                    If m_objConfig IsNot Nothing Then
                        Select Case m_objConfig.BackupFrecuency
                            Case CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo.backupsFrecuency.Nunca
                                Me.descriptionLabelControl.Text = "No se realizara el respaldo de la base de datos cada vez que se instale un producto."

                            Case CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo.backupsFrecuency.Siempre
                                Me.descriptionLabelControl.Text = "Se realizara el respaldo de la base de datos cada vez que se instale un producto."

                            Case CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo.backupsFrecuency.PorDia
                                Me.descriptionLabelControl.Text = "Se realizara el respaldo de la base de datos solo si no se ha realizado uno en el dia."
                        End Select
                    End If


                    Call BindControls()

                    'start creating the binding needed to establish the binding between
                    'the entities and the user interface
                    Dim oOptionTypeBAL = New CoreFoundation.Welravia.BusinessLayer.CLS_MENU
                    Dim oOptionsTable = oOptionTypeBAL.GetMenu


                    ' A "Ninguno" row with Id 0 is placed first, so the lookup offers an explicit
                    ' no-option choice. Its Id matches what the commit stores for an empty
                    ' selection.
                    Dim oRow = oOptionsTable.NewRow
                    oRow.BeginEdit()
                    oRow("Id") = 0
                    oRow("Opcion00") = "Ninguno"

                    oOptionsTable.Rows.InsertAt(oRow, 0)

                    'Starting to bind each one of the values needed
                    OptionTypeLookUpEdit.Properties.DisplayMember = oOptionsTable.Columns(3).ColumnName
                    ' The lookup shows the column at index 3 and stores the column at index 0. The
                    ' inserted row fills only "Id" and "Opcion00".
                    OptionTypeLookUpEdit.Properties.ValueMember = oOptionsTable.Columns(0).ColumnName
                    OptionTypeLookUpEdit.Properties.DataSource = oOptionsTable


                    Dim oUserBAL As New CoreFoundation.ABCP.BusinessLayer.CLS_User
                    ' The lookup shows column 2 and stores column 1.
                    ' SelectConfigurationWizardPage_PageValidating reads the selected row's
                    ' "login" column by name.
                    Dim oUserTable As DataTable = oUserBAL.GetSimpleHelpTable
                    UserLookUpEdit.Properties.DataSource = oUserTable
                    UserLookUpEdit.Properties.DisplayMember = oUserTable.Columns(2).ColumnName
                    UserLookUpEdit.Properties.ValueMember = oUserTable.Columns(1).ColumnName


                Catch ex As Exception
                    Dim strMensaje As String = String.Format("xESC320010_Activated: {0}", ex.Message)
                    PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(strMensaje, "Welravia", EventLogEntryType.Error, "Application")
                    System.Windows.Forms.MessageBox.Show(strMensaje)
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends a test message using the values currently in the editors rather than m_objConfig, so
    ''' unsaved SMTP settings can be tried. The SMTP login also serves as the sender address.
    ''' </summary>
    Private Sub TestMailSimpleButton_Click(sender As Object, e As EventArgs) Handles TestMailSimpleButton.Click
        Try
            Dim destinataio As String
            ' Cancelling InputBox gives an empty string. That splits into one empty entry, which
            ' is checked like any other address.
            destinataio = InputBox("Correo destino", "Información")

            ' The input is split on ";" into recipients, and the check below is applied to
            ' each part.
            Dim toAdress As List(Of String) = destinataio.Split(";").ToList

            If toAdress.TrueForAll(Function(a) PROCNASA.BusinessLayer.CLS_Email.IsValidEmailAddress(a.Trim)) Then
                Dim result As Integer = PROCNASA.BusinessLayer.CLS_Email.SendEmailMessage(
                    Me.ServerTextEdit.Text, Convert.ToInt32(Me.SmtpPortSpinEdit.Value),
                    Me.smtploginTextEdit.Text, Me.SmtpPassTextEdit.Text, Me.smtploginTextEdit.Text,
                    "Correo de prueba", toAdress, "Correo de Prueba", "Mensaje de prueba", False, True, Nothing, Me.SmtpSSLCheckEdit.Checked)

                ' A result of 0 is reported as success. Any other value is reported as a wrong
                ' configuration, with no further detail.
                If result = 0 Then
                    System.Windows.Forms.MessageBox.Show("Correo electrónico configurado correctamente", "Información")
                Else
                    System.Windows.Forms.MessageBox.Show("Configuración incorrecta", "Información")
                End If
            Else
                System.Windows.Forms.MessageBox.Show("Correo electrónico inválido", "Información")
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("SC130011_TestMailSimpleButton_Click: {0}", ex.Message))
        End Try
    End Sub

#Region "Seleccion de la configuracion a editar"


    ''' <summary>
    ''' Seleccion de la configuracion elegida en la pantalla 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadioGroup1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioGroup1.SelectedIndexChanged
        ' Index 1 means a per-user configuration and enables the user picker. Any change clears
        ' the chosen user, so the picker must be filled again before moving forward.
        If RadioGroup1.SelectedIndex = 1 Then
            Me.UserLabelControl.Enabled = True
            Me.UserLookUpEdit.Enabled = True
            Me.UserLookUpEdit.EditValue = Nothing
        Else
            Me.UserLabelControl.Enabled = False
            Me.UserLookUpEdit.Enabled = False
            Me.UserLookUpEdit.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Validar la seleccion de la configuracion 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SelectConfigurationWizardPage_PageValidating(sender As Object, e As WizardPageValidatingEventArgs) Handles SelectConfigurationWizardPage.PageValidating
        ' Runs when leaving the selection page and chooses which object the following pages edit.
        ' Any index outside 0 to 1, such as -1 when nothing is chosen, blocks the move.
        If bEnableEvents Then
            bEnableEvents = False

            Try
                SetProgramMessage("Validando el formulario...")
                If e.Direction = Direction.Forward Then
                    If RadioGroup1.SelectedIndex < 0 OrElse RadioGroup1.SelectedIndex > 1 Then
                        e.ErrorText = "Debe seleccionar la opción a editar."
                        e.Valid = False
                    ElseIf RadioGroup1.SelectedIndex = 1 AndAlso UserLookUpEdit.EditValue Is Nothing Then
                        e.ErrorText = "Debe seleccionar un usuario."
                        e.Valid = False
                    ElseIf RadioGroup1.SelectedIndex = 1 AndAlso UserLookUpEdit.EditValue IsNot Nothing Then
                        'si se elegio la configuracion de usuario 
                        Dim generalConfigSelectedUser = New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration()
                        ' The per-user configuration is looked up by the chosen login. When none
                        ' is found, m_objConfig stays as whatever object is currently bound.
                        Dim configSelectedByUser = generalConfigSelectedUser.GetConfig(CStr(UserLookUpEdit.GetColumnValue("login")))
                        If configSelectedByUser IsNot Nothing Then
                            m_objConfig = configSelectedByUser
                        End If

                        ' An object without a user name, for example the general one kept because
                        ' the user has none, is stamped with the login and Id 0. Its current
                        ' values become the starting point for that user's configuration.
                        If String.IsNullOrEmpty(m_objConfig.UserName) Then
                            'If this value is empty then I have to set the username in it and change the ID = 0
                            m_objConfig.UserName = CStr(UserLookUpEdit.GetColumnValue("login"))
                            m_objConfig.Id = 0
                        End If

                        ' Rebinding is required after m_objConfig is replaced. Otherwise the
                        ' editors would keep writing into the previous object.
                        Call BindControls()
                        e.Valid = True
                    ElseIf RadioGroup1.SelectedIndex = 0 Then
                        'si se elegio la configuracion general, se vuelve a cargar por si antes se eligio la de un usuario
                        m_objConfig = m_GeneralConfigBAL.GetConfig()
                        Call BindControls()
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
#End Region

    ''' <summary>
    ''' Establece la relacion entre la entidad y la forma 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function BindControls() As Boolean
        '======================================================================
        'Borrar los enlaces CLS_WelraviaConfigurationInfo -> Entidad (m_objConfig)
        'con la Forma 
        '========================================================================

        'GENERAL
        Me.NombreTextEdit.DataBindings.Clear()
        ' Every editor's bindings are cleared before being added again. Adding a second binding to
        ' the same control property throws, and this method runs again each time m_objConfig is
        ' replaced.
        Me.AddressTextEdit.DataBindings.Clear()
        'SMTP
        Me.EmailTextEdit.DataBindings.Clear()
        Me.ServerTextEdit.DataBindings.Clear()
        Me.SmtpPortSpinEdit.DataBindings.Clear()
        Me.smtploginTextEdit.DataBindings.Clear()
        Me.SmtpPassTextEdit.DataBindings.Clear()
        Me.SmtpSSLCheckEdit.DataBindings.Clear()
        Me.RespaldoAvisosCheckEdit.DataBindings.Clear()
        Me.DiasRespaldoAvisosSpinEdit.DataBindings.Clear()
        Me.DirectorioRespaldoTextEdit.DataBindings.Clear()
        Me.OptionTypeLookUpEdit.DataBindings.Clear()


        'Enlace pantalla -> entidad
        Me.NombreTextEdit.DataBindings.Add("Text", m_objConfig, "ClientName")

        ' Each binding names a property of m_objConfig by string, so a renamed property fails only
        ' at run time. The default update mode writes back on validation, which is why the commit
        ' calls EndCurrentEdit.
        Me.AddressTextEdit.DataBindings.Add("Text", m_objConfig, "ClientAddress")
        Me.EmailTextEdit.DataBindings.Add("Text", m_objConfig, "AdministratorEmail")
        Me.ServerTextEdit.DataBindings.Add("Text", m_objConfig, "SmtpServer")
        Me.SmtpPortSpinEdit.DataBindings.Add("EditValue", m_objConfig, "SmtpPort")
        Me.smtploginTextEdit.DataBindings.Add("Text", m_objConfig, "SmtpLogin")
        Me.SmtpPassTextEdit.DataBindings.Add("Text", m_objConfig, "SmtpPass")
        Me.SmtpSSLCheckEdit.DataBindings.Add("Checked", m_objConfig, "SmtpSSL")

        'Agregar tertules de respaldos
        Me.RespaldoAvisosCheckEdit.DataBindings.Add("Checked", m_objConfig, "BackupNotification")
        Me.DiasRespaldoAvisosSpinEdit.DataBindings.Add("EditValue", m_objConfig, "BackupNotificationDays")
        Me.DirectorioRespaldoTextEdit.DataBindings.Add("Text", m_objConfig, "BackupDirectory")
        Me.OptionTypeLookUpEdit.DataBindings.Add("EditValue", m_objConfig, "OptionTypeId")


        '*********************************************************
        'Eventor para clonar el valor del proxy 
        '**********************************************************
        ProxyConfigurationXtraUserControl1.ProxyServer = m_objConfig.ProxyServer
        ' The proxy fields are copied into the user control once rather than bound. Edits flow
        ' back only through the explicit copy in BackUpWizardPage_PageCommit.
        ProxyConfigurationXtraUserControl1.ProxyPort = m_objConfig.ProxyPort
        ProxyConfigurationXtraUserControl1.ProxyDomain = m_objConfig.ProxyDomain
        ProxyConfigurationXtraUserControl1.ProxyUserName = m_objConfig.ProxyLogin
        ProxyConfigurationXtraUserControl1.ProxyPass = m_objConfig.ProxyPass

    End Function


    ''' <summary>
    ''' Opens the image picker and, on a non-empty file name, shows the image and stores the path in
    ''' Tag for the commit to read. A cancelled picker leaves the editor unchanged. It always
    ''' returns False, and errors are shown here rather than thrown.
    ''' </summary>
    Private Function FileDialog(sender As Object) As Boolean
        Try
            'Desplegar dialogo que selecciona el logotipo.
            Dim ifilename As String = Common.Classes.CLS_FileAccess.PerformOpenFileDialog(
                            "Selecciona un archivo de imagen",
                            "Archivos de imagen(*.jpg,*.bmp,*.gif,*.png)|*.jpg;*.bmp;*.gif;*.png", "")
            If sender Is Me.FondoImageEdit Then
                If Not String.IsNullOrEmpty(ifilename) Then
                    FondoImageEdit.Tag = ifilename
                    ' The old image is disposed only after the new one is assigned, so the editor
                    ' never holds a disposed image.
                    Dim oldImage As System.Drawing.Image = FondoImageEdit.Image
                    FondoImageEdit.Image = New System.Drawing.Bitmap(ifilename)
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                    FondoImageEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
                End If
            Else
                If Not String.IsNullOrEmpty(ifilename) Then
                    LogoImageEdit.Tag = ifilename
                    Dim oldImage As System.Drawing.Image = LogoImageEdit.Image
                    LogoImageEdit.Image = New System.Drawing.Bitmap(ifilename)
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                    LogoImageEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
                End If
            End If
            Return False
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Error en {0}: {1}", System.Reflection.MethodBase.GetCurrentMethod.Name, ex.Message), "Precaución", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End Try
    End Function
    ''' <summary>
    ''' Validar si la pantalla tiene no errores
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FormIsValid() As Boolean
        ' Checks only the administrator email field, and an empty field passes. Several addresses
        ' may be separated by ";" and each part is trimmed and checked. A trailing ";" yields an
        ' empty part that is checked like the rest.
        Try

            If Not String.IsNullOrEmpty(Me.EmailTextEdit.Text) Then
                Dim arrEmails As String()
                arrEmails = Split(Me.EmailTextEdit.Text, ";")

                For Each strEmail As String In arrEmails
                    If PROCNASA.BusinessLayer.CLS_Email.IsValidEmailAddress(strEmail.Trim) = False Then
                        System.Windows.Forms.MessageBox.Show("El formato de correo electrónico del administrador no es válido.")
                        Me.EmailTextEdit.Focus()
                        Return False
                    End If
                Next
            End If

            Return True
        Catch ex As Exception
            ' No value is returned on this path, so the function yields False and the commit skips
            ' the save.
            Dim strMensaje = String.Format("FormIsValid: {0}", ex.Message)
            PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(strMensaje, "Welravia", EventLogEntryType.Error, "Application")
            System.Windows.Forms.MessageBox.Show(strMensaje)
        End Try
    End Function

    ''' <summary>
    ''' Indexes 0, 1 and 2 show the same texts that Activated shows for Nunca, Siempre and PorDia.
    ''' Any other index leaves the label as it was.
    ''' </summary>
    Private Sub backupFrecuencyComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles backupFrecuencyComboBoxEdit.SelectedIndexChanged
        Try
            Select Case backupFrecuencyComboBoxEdit.SelectedIndex
                Case 0
                    Me.descriptionLabelControl.Text = "No se realizara el respaldo de la base de datos cada vez que se instale un producto."
                Case 1
                    Me.descriptionLabelControl.Text = "Se realizara el respaldo de la base de datos cada vez que se instale un producto."
                Case 2
                    Me.descriptionLabelControl.Text = "Se realizara el respaldo de la base de datos solo si no se ha realizado uno en el dia."
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("backupFrecuencyComboBoxEdit_SelectedIndexChanged: {0}",
                                          ex.Message), "Información", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End Try
    End Sub

End Class
End Namespace
