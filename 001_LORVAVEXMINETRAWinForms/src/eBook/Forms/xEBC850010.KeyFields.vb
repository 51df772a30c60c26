' Builds the key-field editors and the header area of an eBook ribbon form from the integrator
' configuration, and handles the help, status-message and e-mail actions that go with them.
' LoadBookHeaderControl loads the header dataset for ClientId into
' BookHeaderXtraUserControlPrincipal, adding a blank row when there is none. CreateClaveFields and
' CreateClaveFields2 then bind one editor per CLAVE template field to that dataset's HeaderTable.
' Editors made by CreateClaveFields2 carry their template field in Properties.Tag, which
' ClaveEnter and ShowHelp read back to show hints and to open a help search filtered by
' GetParentFilter. The e-mail addresses gathered into m_eMailList while the header loads are
' handed to the template editor when a mail is sent.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.EventArguments

Namespace eBook.Forms
Partial Public Class xEBC850010
	Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Variables locales"

	''' <summary>
	''' LoadScheduleConfiguration fills this only while it is Nothing, so later calls keep the first
	''' configuration loaded.
	''' </summary>
	Private m_ScheduleConfigInfo As CLS_ScheduleConfigInfo

	''' <summary>
	''' Supplies the SMTP server, port, login, password and SSL setting for eMailTemplate_ItemClick,
	''' so it must be set before that handler sends anything.
	''' </summary>
	Private m_GeneralConfig As CLS_WelraviaConfigurationInfo

	''' <summary>
	''' Taken when the form instance is created, and passed to CheckAndGetExternalBookData and to
	''' GetFields in CreateClaveFields2.
	''' </summary>
	Private m_BookConnectionString As String = PROCNASA.GLOBAL.CONFIG.SystemConnectionString

	''' <summary>
	''' Holds the result of the last successful LoadBookSpecialEvents and is left unchanged when
	''' that lookup fails.
	''' </summary>
	Private BookSpecialEvents As List(Of BookSpecialEventInfo)

#End Region

#Region "Métodos Privados"
	''' <summary>
	''' Builds one drop-down lookup per key field. The field list comes from the view when
	''' IntegradorConfig.ViewId is above zero, and from the book's template otherwise. Each lookup
	''' lists the rows of the field's help table, filtered when the help defines a filter. An
	''' exception, for example a help table without num_doc, ends the whole loop and is shown as a
	''' message, so the fields after the failing one are not created.
	''' </summary>
	Public Sub CreateClaveFields()
		Try
			If Not IntegradorConfig Is Nothing Then
				Dim book As CLS_BookInfo = (New CLS_Book).GetBook(IntegradorConfig.BookId)
				Dim m_lstFields As List(Of CLS_Template_Fields)
				If IntegradorConfig.ViewId > 0 Then
					m_lstFields = CLS_Template_Fields.GetFields(IntegradorConfig.ViewId)
				Else
					m_lstFields = CLS_Template_Fields.GetFields(book.TemplateId)
				End If

				For Each objField As CLS_Template_Fields In m_lstFields
					If objField.FieldType = "CLAVE" AndAlso objField.HelpId > 0 Then
						Dim help As New CLS_HELP
						Dim objHelp As CLS_TabEstInfo = help.GetHelp(objField.HelpId)
						Dim filter As String = ""
						If objHelp.FilterId > 0 Then
							Dim mFilter As New CLS_TemplateFilters(objHelp.FilterId)
							filter = mFilter.FilterSelection
						End If

						Dim Clave As New LookUpEdit()
						Clave.Name = String.Format("lookupedit{0}", objField.FieldName)
						Clave.Properties.NullText = String.Format("Seleccione un(a) {0}", objField.Description)

						' HeaderTable comes from the BookDataset that LoadBookHeaderControl
						' assigns, so that method must run first; a FieldName that is missing from
						' HeaderTable makes Add throw.
						Clave.DataBindings.Add("EditValue", BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable, objField.FieldName)

						Dim dtb As DataTable = help.GetHelpTable(objHelp, filter)

						Clave.Properties.DataSource = dtb
						' The help table must contain num_doc. After it is removed, the first
						' remaining column is both the shown text and the bound value; for
						' example, a table of (num_doc, codigo, nombre) binds codigo.
						dtb.Columns.Remove("num_doc")
						Dim iOffSet As Integer = IIf(dtb.Columns.Count > 1, 1, 0)

						Clave.Properties.DisplayMember = dtb.Columns(0).ColumnName
						Clave.Properties.ValueMember = dtb.Columns(0).ColumnName
						Clave.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFit
						Dim item As LayoutItem
						item = Me.StatsLayoutControlGroup.AddItem(String.Format("{0}:", objField.Description), Clave)
						' Mandatory fields are marked only by caption colour and weight; nothing
						' in this method stops an empty value.
						If objField.isMandatory Then
							item.AppearanceItemCaption.ForeColor = Color.Red
							item.AppearanceItemCaption.Font = New Font(item.AppearanceItemCaption.Font, FontStyle.Bold)
						End If

					End If
				Next
				' The count covers every item in the group, not only those added here, so the
				' layout is hidden only when the group is empty.
				If StatsLayoutControlGroup.Items.Count <= 0 Then
					StatsLayoutControl.Visible = False
				End If
			Else
				MessageBox.Show("No se encontró la Configuración de Integrador# " & idConfigIntegrador)
			End If
		Catch ex As Exception
			MessageBox.Show("CreateFields: " & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Works like CreateClaveFields but uses button editors that open a help search instead of
	''' prefilled lookups, and only for fields whose SectionType is "E". It also resolves external
	''' book data against m_BookConnectionString and, when there is no view, reads the template
	''' fields through that connection.
	''' </summary>
	Public Sub CreateClaveFields2()
		Try
			If Not IntegradorConfig Is Nothing Then
				Dim bookBal As New CLS_Book
				Dim book As CLS_BookInfo = bookBal.GetBook(IntegradorConfig.BookId)
				bookBal.CheckAndGetExternalBookData(book, m_BookConnectionString)
				Dim m_lstFields As List(Of CLS_Template_Fields)
				If IntegradorConfig.ViewId > 0 Then
					m_lstFields = CLS_Template_Fields.GetFields(IntegradorConfig.ViewId)
				Else
					m_lstFields = CLS_Template_Fields.GetFields(m_BookConnectionString, book.TemplateId)
				End If

				For Each objField As CLS_Template_Fields In m_lstFields
					If objField.FieldType = "CLAVE" AndAlso objField.HelpId > 0 AndAlso objField.SectionType = "E" Then
						Dim help As New CLS_HELP
						Dim objHelp As CLS_TabEstInfo = help.GetHelp(objField.HelpId)
						Dim filter As String = ""
						If objHelp.FilterId > 0 Then
							Dim mFilter As New CLS_TemplateFilters(objHelp.FilterId)
							filter = mFilter.FilterSelection
						End If

						Dim btnClave As New ButtonEdit()
						btnClave.Name = String.Format("lookupedit{0}", objField.FieldName)
						btnClave.Properties.NullText = String.Format("Seleccione un(a) {0}", objField.Description)
						' Only row 0 is written, and only when the header table has rows; the
						' default fills the field only when no value was loaded for it.
						If Not String.IsNullOrEmpty(objField.DefaultValue) AndAlso BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable IsNot Nothing AndAlso BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable.Rows.Count > 0 AndAlso String.IsNullOrEmpty(BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable.Rows(0).Item(objField.FieldName).ToString) Then
							BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable.Rows(0).Item(objField.FieldName) = objField.DefaultValue
						End If

						' Binding after the default is written makes the editor show the default
						' straight away.
						btnClave.DataBindings.Add("EditValue", BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable, objField.FieldName)

						' ClaveEnter and ShowHelp read this field back from the sender, so they
						' need no lookup of their own.
						btnClave.Properties.Tag = objField
						AddHandler btnClave.KeyDown, AddressOf ClaveKeyDown
						AddHandler btnClave.DoubleClick, AddressOf ClaveDobleClick
						' ButtonClick shares the double-click handler; its arguments are accepted
						' as EventArgs because ShowHelp needs only the sender.
						AddHandler btnClave.ButtonClick, AddressOf ClaveDobleClick
						AddHandler btnClave.Enter, AddressOf ClaveEnter
						AddHandler btnClave.Leave, AddressOf ClaveLeave


						Dim item As LayoutItem
						item = StatsLayoutControlGroup.AddItem(String.Format("{0}:", objField.Description), btnClave)
						If objField.isMandatory Then
							item.AppearanceItemCaption.ForeColor = Color.Red
							item.AppearanceItemCaption.Font = New Font(item.AppearanceItemCaption.Font, FontStyle.Bold)
						End If

					End If
				Next
				If StatsLayoutControlGroup.Items.Count <= 0 Then
					StatsLayoutControl.Visible = False
				End If
			Else
				MessageBox.Show("No se encontró la Configuración de Integrador# " & idConfigIntegrador)
			End If
		Catch ex As Exception
			MessageBox.Show("CreateFields: " & ex.Message)
		End Try
	End Sub

	Private Sub ClaveKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
		' F4 is the only key that opens help; the handler leaves other keys to the editor.
		If e.KeyCode = Keys.F4 Then
			ShowHelp(sender)
		End If
	End Sub

	Private Sub ClaveDobleClick(ByVal sender As Object, ByVal e As EventArgs)
		ShowHelp(sender)
	End Sub

	Private Sub ClaveEnter(ByVal sender As Object, ByVal e As EventArgs)
		' The sender is read late-bound, so any editor with Properties.Tag works. A Tag of another
		' type makes the conversion throw.
		Dim mField As CLS_Template_Fields = sender.Properties.tag
		If Not mField Is Nothing Then
			Me.SetProgramMessage(String.Format("<F4> Para ayuda de {0}", mField.Description))
		End If
	End Sub

	Private Sub ClaveLeave(ByVal sender As Object, ByVal e As EventArgs)
		' Clears the hint that ClaveEnter set.
		Me.SetProgramMessage("")
	End Sub

	''' <summary>
	''' Opens the help search only when the field has a positive HelpId and also a loaded Help
	''' object with a positive Id; otherwise it does nothing. The filter from GetParentFilter limits
	''' the search to rows that match the parent field's current value, and the header's book id and
	''' the field's Multiple flag are passed along.
	''' </summary>
	Private Sub ShowHelp(ByVal Sender As Object)
		Dim Filter As String = ""
		Try
			Dim objField As CLS_Template_Fields = Sender.Properties.Tag
			If Not objField Is Nothing Then
				With objField
					If .HelpId > 0 AndAlso Not (.Help Is Nothing) AndAlso .Help.Id > 0 Then
						Filter = GetParentFilter(objField, Sender.Parent)
						Dim PerformHelp As New CLS_PERFORMHELP(Sender, .Help, objField.Multiple, Filter, BookHeaderXtraUserControlPrincipal.Book.Id)
						PerformHelp.PerformHelp()
					End If
				End With
			End If
		Catch ex As Exception
			' TargetSite names the method that threw, which may lie inside CLS_PERFORMHELP rather
			' than here.
			MessageBox.Show(String.Format("Error en la función CTRL_CLAVE.ShowHelp({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Parent is the field control's container, where its parent field is looked for.
	''' </summary>
	Private Function GetParentFilter(ByVal m_objField As CLS_Template_Fields, ByVal Parent As Control) As String
		Try
			If Not m_objField Is Nothing Then
				With m_objField

					' Builds a single condition from the control named ParentField, and returns ""
					' when ParentField or FilterField is blank. A parent that is a numeric field
					' with a help and a numeric Editor.Tag gives an unquoted value, so FilterField
					' cod_pais with Tag 15 gives "cod_pais = 15". Any other value is trimmed and
					' quoted with single quotes doubled, so L'Aquila gives "cod_pais =
					' 'L''Aquila'".
					If .ParentField <> "" AndAlso .FilterField <> "" Then
						' The type checks are exact, so subclasses of these containers fall
						' through to the final empty return. For tab pages, every page of the
						' owning tab control is searched, so the parent field may sit on another
						' tab.
						If GetType(TabPage).Equals(Parent.GetType()) OrElse GetType(DevExpress.XtraTab.XtraTabPage).Equals(Parent.GetType()) Then
							For Each tab As Control In CObj(Parent.Parent).TabPages
								For Each ctrl As Control In tab.Controls
									If ctrl.Name.Trim.ToUpper = .ParentField.Trim.ToUpper Then
										' The first control whose trimmed name matches
										' case-insensitively is used. If it is not a CTRL_BASE, or
										' its EditValue is Nothing in the quoted branch, the catch
										' shows a message and returns "".
										Dim ctrlBase As CTRL_BASE = ctrl
										If ctrlBase.Field.FieldType = "NUMERO" AndAlso ctrlBase.Field.HelpId > 0 AndAlso Not (ctrlBase.Editor.Tag Is Nothing) AndAlso IsNumeric(ctrlBase.Editor.Tag) Then
											Return String.Format("{0} = {1}", m_objField.FilterField, ctrlBase.Editor.Tag)
										Else
											Return String.Format("{0} = '{1}'", m_objField.FilterField, ctrlBase.Editor.EditValue.ToString.Trim.Replace("'", "''"))
										End If
									End If
								Next
							Next
						ElseIf GetType(Panel).Equals(Parent.GetType()) OrElse GetType(XtraScrollableControl).Equals(Parent.GetType()) Then
							' Only the direct children of the panel are searched, not nested
							' containers.
							For Each ctrl As Control In Parent.Controls
								If ctrl.Name.Trim.ToUpper = .ParentField.Trim.ToUpper Then
									Dim ctrlBase As CTRL_BASE = ctrl
									If ctrlBase.Field.FieldType = "NUMERO" AndAlso ctrlBase.Field.HelpId > 0 AndAlso Not (ctrlBase.Editor.Tag Is Nothing) AndAlso IsNumeric(ctrlBase.Editor.Tag) Then
										Return String.Format("{0} = {1}", m_objField.FilterField, ctrlBase.Editor.Tag)
									Else
										Return String.Format("{0} = '{1}'", m_objField.FilterField, ctrlBase.Editor.EditValue.ToString.Trim.Replace("'", "''"))
									End If
								End If
							Next
						End If
					Else
						Return ""
					End If

				End With
			Else
				Return ""
			End If
			' Reached when no control matches ParentField or the control's container is none of the
			' four handled types, so the help opens unfiltered.
			Return ""
		Catch ex As Exception
			MessageBox.Show("Error en la función CTRL_BASE.getParentFilter(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return ""
		End Try
	End Function

	''' <summary>
	''' Loads the header record for ClientId through the connection string that
	''' CheckAndGetExternalBookData leaves in connectionString, or by book id alone when it stays
	''' empty. If HeaderTable is Nothing, nothing further happens and no message is shown.
	''' </summary>
	Private Sub LoadBookHeaderControl()
		Try
			If Not IntegradorConfig Is Nothing Then
				Me.BookHeaderXtraUserControlPrincipal.BookId = IntegradorConfig.BookId
				Me.BookHeaderXtraUserControlPrincipal.TemplateId = IntegradorConfig.ViewId
				Me.BookHeaderXtraUserControlPrincipal.isView = (IntegradorConfig.ViewId > 0)
				' ClientId goes in unquoted, so it must be numeric; for example, 42 gives "NUM_DOC
				' = 42".
				Dim filter As String = String.Format("NUM_DOC = {0}", ClientId)
				Dim bookBal As New CLS_Book
				Dim book As CLS_BookInfo = bookBal.GetBook(IntegradorConfig.BookId)
				Dim connectionString As String = ""
				bookBal.CheckAndGetExternalBookData(book, connectionString)
				Dim mDatset As CLS_BookDataset
				If String.IsNullOrEmpty(connectionString) Then
					mDatset = New CLS_BookDataset(IntegradorConfig.BookId, filter)
				Else
					mDatset = New CLS_BookDataset(connectionString, book.Id, filter)
				End If
				If Not mDatset.HeaderTable Is Nothing Then
					If mDatset.HeaderTable.Rows.Count <= 0 Then
						' The blank row gives the bindings and the Rows(0) reads in this file a
						' row to work on when the client has no record yet.
						mDatset.HeaderTable.Rows.Add(mDatset.HeaderTable.NewRow)
					End If
					Me.BookHeaderXtraUserControlPrincipal.BookDataset = mDatset
					Me.BookHeaderXtraUserControlPrincipal.ProgramMessageStaticBarItem = ProgramMessageBarStaticItem
					Me.BookHeaderXtraUserControlPrincipal.LoadControls()
					' This TextBox is not added to any container here; it only carries the
					' document number for objDocumentUI.
					Me.BookHeaderXtraUserControlPrincipal.objDocumentUI.NumDocTextBox = New TextBox
					Me.BookHeaderXtraUserControlPrincipal.objDocumentUI.NumDocTextBox.Text = ClientId
					Me.BookHeaderXtraUserControlPrincipal.Dock = DockStyle.Fill
					' A positive ClientId means an existing document: its number is set, its
					' non-blank e-mail values are added to m_eMailList without duplicates, and the
					' selection-changed event is raised. Zero or less starts a new document with
					' empty defaults and raises the new-document event instead.
					If ClientId > 0 Then
						Me.BookHeaderXtraUserControlPrincipal.objDocumentUI.SetDocumentNumber(mDatset.HeaderTable)
						If Not Me.BookHeaderXtraUserControlPrincipal.Fields Is Nothing AndAlso Me.BookHeaderXtraUserControlPrincipal.Fields.Count > 0 Then
							For Each field As CLS_Template_Fields In Me.BookHeaderXtraUserControlPrincipal.Fields
								If field.IsEmail Then
									Dim tmpEmail As String = Me.BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable.Rows(0).Item(field.FieldName).ToString
									If Not String.IsNullOrEmpty(tmpEmail) AndAlso Not m_eMailList.Contains(tmpEmail) Then
										m_eMailList.Add(tmpEmail)
									End If
								End If
							Next
						End If
						FireDocumentSelectionChanged()
					Else
						Me.BookHeaderXtraUserControlPrincipal.objDocumentUI.InitDefaultValues(New Hashtable)
						Me.BookHeaderXtraUserControlPrincipal.objDocumentUI.InitializeEnvironmentVariables()
						FireNewDocumentCreating()
					End If
				End If
			Else
				MessageBox.Show("No se encontró la Configuración de Integrador# " & idConfigIntegrador)
			End If
		Catch ex As Exception
			MessageBox.Show("loadBookHeaderControl: " & ex.Message)
		End Try
	End Sub

	Private Sub LoadScheduleConfiguration()
		If m_ScheduleConfigInfo Is Nothing Then
			Dim objScheduleConfigBAL As New CLS_ScheduleConfigBAL
			If Not IntegradorConfig Is Nothing AndAlso IntegradorConfig.ScheduleId > 0 Then
				m_ScheduleConfigInfo = objScheduleConfigBAL.GetScheduleConfig(IntegradorConfig.ScheduleId)
			Else
				' Without a positive ScheduleId, the configuration is looked up by this name
				' instead of by id.
				m_ScheduleConfigInfo = objScheduleConfigBAL.GetScheduleConfig("iAgendaSistema")
			End If
		End If

	End Sub

#End Region

#Region "Eventos de los Controles"

	Private Sub eMailTemplate_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
		' bEnableEvents blocks re-entry while a send runs. The Finally block restores it, together
		' with the cursor and the status text, on every path, including the early Exit Sub when
		' the template id in the button's Tag finds no template.
		If Me.bEnableEvents Then
			Me.bEnableEvents = False
			Try
				Me.Cursor = Cursors.WaitCursor
				Dim eMailTemplateButton As BarButtonItem = TryCast(e.Item, BarButtonItem)
				Me.SetProgramMessage("Mostramos la configuración de los campos email...")
				' Only the first selected e-mail field is read. With none selected, the exception
				' thrown below ends in the catch as a message.
				Dim mEmailFields = CLS_Email.GetSelectedEmailFields(Me.BookHeaderXtraUserControlPrincipal.Fields)
				If Not mEmailFields Is Nothing AndAlso mEmailFields.Count > 0 Then
					Dim mEmailField As String = Me.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue(mEmailFields(0))
					Dim eMailClient As List(Of String) = (New String() {mEmailField}).ToList
					SetProgramMessage("Cargando la configuración del correo.")
					Dim tmpTemplateConfig As CLS_EmailTemplateInfo = (New CLS_EmailTemplate).GetEmailTemplate(eMailTemplateButton.Tag)
					If tmpTemplateConfig Is Nothing Then
						Exit Sub
					End If
					' The template is edited with ClientId, m_eMailList and the integrator id; a
					' Nothing result skips sending without any message.
					tmpTemplateConfig = CLS_Email.ShowAndEditEmailTemplateConfig(tmpTemplateConfig, ClientId, m_eMailList, IntegradorConfig.Id)
					If Not tmpTemplateConfig Is Nothing Then
						SetProgramMessage("Enviamos el correo..")
						' A send failure jumps to the catch, so its error is shown instead of the
						' success message.
						Global.LORVAVEX.EVRERA.BusinessLayer.CLS_Email.SendEmailMessage(m_GeneralConfig.SmtpServer, m_GeneralConfig.SmtpPort, m_GeneralConfig.SmtpLogin, _
										 m_GeneralConfig.SmtpPass, tmpTemplateConfig.EmailSender, tmpTemplateConfig.DisplayName, _
										 tmpTemplateConfig.Destinatarios, tmpTemplateConfig.Subject, _
										 tmpTemplateConfig.Body, False, True, tmpTemplateConfig.FilesPath, m_GeneralConfig.SmtpSSL)
						MessageBox.Show("Correo enviado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
					End If
				Else
					Throw New Exception("No tiene configurado ningun campo como tipo correo electrónico.")
				End If
			Catch ex As Exception
				MessageBox.Show(String.Format("SendEmailBarButtonItem_ItemClick: {0}", ex.Message))
			Finally
				SetProgramMessage("")
				Me.Cursor = Cursors.Default
				Me.bEnableEvents = True
			End Try
		End If

	End Sub

	Public Sub ControlMessaging(ByVal sender As Object, ByVal e As CLS_MessageEventArgs)
		' Forwards the text of each CLS_MessageEventArgs it receives to the form's status message.
		SetProgramMessage(e.Message)
	End Sub

#End Region

	Private Sub LoadBookSpecialEvents(ByVal bookId As Integer)
		Try
			' The search criterion is a BookSpecialEventInfo with BookId set, and FindBy returns
			' the matching events.
			Dim eventFilter As New BookSpecialEventInfo
			eventFilter.BookId = bookId
			BookSpecialEvents = CLS_BookSpecialEvent.FindBy(eventFilter)
		Catch ex As Exception
			MessageBox.Show(String.Format("LoadBookSpecialEvents: {0}", ex.Message))
		End Try
	End Sub

End Class
End Namespace
