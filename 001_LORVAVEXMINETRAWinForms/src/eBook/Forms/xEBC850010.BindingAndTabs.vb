' Manages a client (company) record: its contacts are bound to a grid and an edit panel, one tab
' is built per additional book configured for the integrator, and ribbon buttons are added for
' e-mail templates and configured processes. BindControls loads the client's contacts into
' ContactDataset, and both the grid and the edit controls read that dataset's HeaderTable.
' CreateAdditionalInfoTabs fills AdditionalBooks, appends one tab page per book and gathers e-mail
' addresses into m_eMailList. FormIsValid and SaveAdditionalBooks later walk the same tab pages
' from index 1 and match each page back to its AdditionalBooks entry by BookId, so the tabs must
' exist before either runs. A related record is linked to a value taken from RowSelected when one
' applies, and to ClientId otherwise.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports DevExpress.XtraBars

Namespace eBook.Forms
    Partial Public Class xEBC850010
        Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

        ''' <summary>
        ''' Holds only the current client's contacts, filtered in BindControls; its HeaderTable is
        ''' the shared source for the grid and every contact edit control.
        ''' </summary>
        Private ContactDataset As CLS_BookDataset 'The contact dataset
        ''' <summary>
        ''' VerifyEmailTemplateIcon reads its Id, so it must be set before that method is called.
        ''' </summary>
        Private IntegradorConfig As CLS_IntegradorConfigInfo

        ''' <summary>
        ''' Together with SectionName and idConfigIntegrador, this picks which process buttons
        ''' LoadAdditionalProcess adds to the ribbon.
        ''' </summary>
        Const ProgramName As String = "Integrador"
        Const SectionName As String = "IntegradorDetalle"

        ''' <summary>
        ''' Distinct, non-empty addresses read from the e-mail fields of the additional books.
        ''' CreateAdditionalInfoTabs calls Contains and Add on it without creating it, so the list
        ''' must already exist when the tabs are built.
        ''' </summary>
        Private m_eMailList As List(Of String)

        ''' <summary>
        ''' Adds a ribbon button for each e-mail template configured for the integrator.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub VerifyEmailTemplateIcon()

            'Verfica si existen mensajes de correo que 
            Dim templateBL As New CLS_EmailTemplate
            ' ProgramSec is compared against the enum member's name as text, so only templates
            ' registered under the integrator type for this configuration's Id are returned.
            Dim templates As List(Of CLS_EmailTemplateInfo) = templateBL.FindBy(New CLS_EmailTemplateInfo With {.IdSec = IntegradorConfig.Id, .ProgramSec = CLS_EmailTemplateInfo.MailTypes.Integrador.ToString})
            ' A missing or empty template list adds no buttons and leaves the ribbon unchanged.
            If templates IsNot Nothing AndAlso templates.Count > 0 Then
                For Each template As CLS_EmailTemplateInfo In templates
                    Dim bar As New DevExpress.XtraBars.BarButtonItem
                    With bar
                        .Caption = template.Name
                        .Description = template.Name
                        .Name = "Button" & template.Name
                        ' Every template button uses the same large image index, 8, whatever the
                        ' template is.
                        .LargeImageIndex = 8
                        ' Only the template Id goes in Tag; eMailTemplate_ItemClick has to rely on
                        ' it to know which template was clicked.
                        .Tag = template.Id
                    End With

                    ' Each button is inserted just before the group's current last link, so that
                    ' link stays last and templates keep query order; for example, a group [A, Z]
                    ' with templates T1, T2 becomes [A, T1, T2, Z].
                    OtherRibbonPageGroup.ItemLinks.Insert(OtherRibbonPageGroup.ItemLinks.Count - 1, bar)

                    ' All template buttons share one handler and are told apart only by Tag.
                    AddHandler bar.ItemClick, AddressOf eMailTemplate_ItemClick

                Next
            End If
        End Sub


        ''' <summary>
        ''' Loads the contacts of ClientId and binds them to the grid and the edit panel, leaving
        ''' the panel hidden. It should run once per form instance: WinForms rejects a second
        ''' binding to the same control property, and that exception would end up in the Catch
        ''' below.
        ''' </summary>
        Sub BindControls()
            Try

                SetProgramMessage("Obteniendo los datos de la empresa...")

                'Loads the master dataset (from the grid)
                SetProgramMessage("Cargando los contactos de esta empresa...")
                ' The filter is built by plain formatting; with ClientId 42 it reads "ClientId =
                ' 42".
                ContactDataset = New CLS_BookDataset("eEndUser", String.Format("{0} = {1}", "ClientId", ClientId))
                'Prepares the grid based on the master table
                ContactsGridControl.DataSource = ContactDataset.HeaderTable


                ' These defaults make a row added from the grid belong to this client and start as
                ' not being the decision maker, without the user filling either column.
                ContactDataset.HeaderTable.Columns("ClientId").DefaultValue = ClientId
                ContactDataset.HeaderTable.Columns("IsWhoDecides").DefaultValue = False

                'Binds the contact row containers to the contact dataset
                ContactNameTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Name")
                ' Every edit control binds to the same HeaderTable object as the grid, so they
                ' show whichever contact row is current.
                ContactPositionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Position")
                ContactEmailTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Email")
                ContactPhoneTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Telephone")
                ContactExtensionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Extension")
                ContactFaxTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Fax")
                ContactFaxExtensionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "FaxExtension")
                ' A new row's Checked state comes from the IsWhoDecides default of False set
                ' above.
                IsWhoDecidesCheckEdit.DataBindings.Add("Checked", ContactDataset.HeaderTable, "IsWhoDecides")

                'Enables or disables controls
                DisableContactEditingControl()
            Catch ex As Exception
                ' Any failure is only reported; the form continues with whatever bindings were
                ' added before the error.
                MessageBox.Show(String.Format("BindControls: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Ends the current edit in every control of the stats group.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub EndControlEdit()
            ' Each item in StatsLayoutControlGroup is cast to LayoutControlItem, so the group must
            ' hold only items of that kind.
            For controlIndex As Integer = 0 To Me.StatsLayoutControlGroup.Items.Count - 1
                With CType(StatsLayoutControlGroup(controlIndex), DevExpress.XtraLayout.LayoutControlItem)
                    ' Commits the EditValue of each stats control into its data source, so values
                    ' still being typed are not lost before validation or saving.
                    EndControlCurrentEdit(.Control, "EditValue")
                End With
            Next

        End Sub

        ''' <summary>
        ''' Commits the pending edit of the binding manager behind one bound property. Controls with
        ''' no bindings are skipped; a control must be bound on PropertyName if it is bound at all,
        ''' or the lookup fails and the error is reported.
        ''' </summary>
        Private Sub EndControlCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
            Try
                If Sender.DataBindings.Count > 0 Then
                    If Sender.DataBindings.Item(PropertyName).BindingManagerBase IsNot Nothing Then
                        ' EndCurrentEdit writes the edited values into the current item of the
                        ' bound list.
                        Sender.DataBindings.Item(PropertyName).BindingManagerBase.EndCurrentEdit()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EndControlCurrentEdit: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Mirror of EndControlCurrentEdit that throws the pending edit away instead of committing
        ''' it, under the same precondition on PropertyName.
        ''' </summary>
        Private Sub CancelControlCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
            Try
                If Sender.DataBindings.Count > 0 Then
                    If Sender.DataBindings.Item(PropertyName).BindingManagerBase IsNot Nothing Then
                        ' CancelCurrentEdit restores the current item to its values before the
                        ' edit began.
                        Sender.DataBindings.Item(PropertyName).BindingManagerBase.CancelCurrentEdit()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("CancelControlCurrentEdit: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Runs three checks in order and stops at the first failure: header-style additional book
        ''' tabs, required stats fields, then the FireBeforeSavingDocument hook. If an exception
        ''' occurs, the message is shown and the function returns False, its default value.
        ''' </summary>
        Private Function FormIsValid() As Boolean
            Try
                'Additional Books validation
                If Not AdditionalBooks Is Nothing AndAlso AdditionalBooks.Count > 0 Then
                    ' Tab page 0 is not an additional-book tab; the book tabs that
                    ' CreateAdditionalInfoTabs appends are checked from index 1 onward.
                    For tabPage As Integer = 1 To Me.AditionalInfoXtraTabControl.TabPages.Count - 1
                        Dim pageContentsObject As Object = AditionalInfoXtraTabControl.TabPages(tabPage).Controls(0)
                        ' The type must match exactly, so only one-to-one book tabs are validated
                        ' here; tabular tabs are not checked.
                        If GetType(BookHeaderXtraUserControl).Equals(pageContentsObject.GetType) Then
                            If Not CType(pageContentsObject, BookHeaderXtraUserControl).objDocumentUI.DataIsValid Then
                                Return False
                            End If
                        End If
                    Next
                End If

                For controlIndex As Integer = 0 To Me.StatsLayoutControlGroup.Items.Count - 1

                    Dim lyCtrlGroup As DevExpress.XtraLayout.LayoutItem = Me.StatsLayoutControlGroup(controlIndex)
                    Dim currentLayoutControlGroup As DevExpress.XtraLayout.LayoutControlItem = Me.StatsLayoutControlGroup(controlIndex)

                    ' A bold caption marks a required field. An empty control Text fails, and the
                    ' caption is shown without colons; for example, a caption "Giro:" produces
                    ' "Debe seleccionar el(la) Giro de la empresa."
                    If lyCtrlGroup.AppearanceItemCaption.Font.Bold AndAlso
                            String.IsNullOrEmpty(currentLayoutControlGroup.Control.Text) Then

                        MessageBox.Show(String.Format("Debe seleccionar el(la) {0} de la empresa.", Replace(lyCtrlGroup.Text, ":", String.Empty)))

                        FormIsValid = False
                        Exit Function
                    End If
                Next

                ' The before-save hook runs only after every local check has passed and can still
                ' veto the save.
                If Not FireBeforeSavingDocument() Then
                    FormIsValid = False
                    Exit Function
                End If

                FormIsValid = True
            Catch ex As Exception
                MessageBox.Show(String.Format("FormIsValid: {0}", ex.Message))
            End Try
        End Function

#Region "Contact Editing Controls"
        ''' <summary>
        ''' Editing mode shows the contact panel and locks the grid and its toolbar, so the current
        ''' contact row cannot change while its bound fields are being edited.
        ''' </summary>
        Private Sub EnableContactEditingControl()
            ContactEditPanelControl.Enabled = True
            ContactEditPanelControl.Visible = True

            ContactsGridControl.Enabled = False
            ContactPrincipalControlToolStrip.Enabled = False
        End Sub

        ''' <summary>
        ''' The reverse of EnableContactEditingControl: the panel is hidden and disabled, and the
        ''' grid and toolbar are usable again.
        ''' </summary>
        Private Sub DisableContactEditingControl()
            ContactEditPanelControl.Enabled = False
            ContactEditPanelControl.Visible = False

            ContactsGridControl.Enabled = True
            ContactPrincipalControlToolStrip.Enabled = True
        End Sub

        Private Function ContactConfigurationIsValid() As Boolean
            Try
                ' The name is trimmed first, so a name made only of spaces is rejected; focus goes
                ' back to the name field for correction.
                If String.IsNullOrEmpty(ContactNameTextEdit.Text.Trim) Then
                    MessageBox.Show("Debe especificar el nombre del contacto.")
                    ContactNameTextEdit.Focus()
                    Return False
                End If
                Return True
            Catch ex As Exception
                ' After an exception the function returns its default value, False.
                MessageBox.Show(String.Format("ContactConfigurationIsValid: {0}", ex.Message))
            End Try
        End Function
#End Region

#Region "Sub forms and sub tabs"

        ''' <summary>
        ''' A ClientId of zero or less means the company has not been saved yet, so options that
        ''' need a client key are refused with a message.
        ''' </summary>
        Private Function CompanyHasBeenSaved() As Boolean
            If ClientId <= 0 Then
                MessageBox.Show("Para utilizar esta opción debe primero guardar los datos generales de la empresa.")
                Return False
            End If
            Return True
        End Function


        Private Function ReplicateCompany() As String
            Return Nothing
        End Function

#End Region

#Region "Additional Information"


        ''' <summary>
        ''' Creates the companies Additional information Tab pages.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CreateAdditionalInfoTabs()
            ' Builds the additional-information tabs only when an integrator configuration is set
            ' (idConfigIntegrador greater than zero); otherwise the tab control is left as it is.
            Try

                If idConfigIntegrador > 0 Then
                    'Creates the additional information tabs
                    'This control should happen in the AfterShow event
                    SetProgramMessage("Configurando los books de información adicional...")

                    'Loads all additional books that belong to the company
                    Dim intpestanasBAL As New CLS_IntegradorPestanasBAL
                    Dim intpestanasValue As New CLS_IntegradorPestanasInfo
                    Dim strRelValue As String = String.Empty
                    intpestanasValue.IdConfiguracion = idConfigIntegrador
                    ' AdditionalBooks is the list that FormIsValid and SaveAdditionalBooks later
                    ' use to match each tab back to its configuration by BookId.
                    AdditionalBooks = intpestanasBAL.FindBy(intpestanasValue)

                    'Creates a tab for each one of the books
                    If Not AdditionalBooks Is Nothing AndAlso AdditionalBooks.Count > 0 Then

                        For Each additionalBook As CLS_IntegradorPestanasInfo In AdditionalBooks
                            ' Computes the parent value that links the book to this record. It is
                            ' taken from RowSelected's column CampoPadreRelacional only when that
                            ' name is set, is not "NUM_DOC", a row is selected and the cell is not
                            ' DBNull; in every other case it is "", and ClientId is used instead.
                            ' GetRelationValue applies the same rule at save time.
                            strRelValue = CStr(If(additionalBook.CampoPadreRelacional IsNot Nothing,
                                                  If(additionalBook.CampoPadreRelacional <> "NUM_DOC",
                                                     If(RowSelected IsNot Nothing,
                                                        If(Not IsDBNull(RowSelected(additionalBook.CampoPadreRelacional)), RowSelected(additionalBook.CampoPadreRelacional), ""),
                                                        ""),
                                                     ""),
                                                  ""))

                            'Initializes the new tabPage
                            Dim tabPage As New DevExpress.XtraTab.XtraTabPage
                            With tabPage
                                ' Each book becomes one tab, captioned with the page name and
                                ' described by its tooltip.
                                .Text = additionalBook.PageName
                                .Tooltip = additionalBook.PageDescription

                                'An instance of the BookHeaderXtraUserControl is added to the page
                                If additionalBook.RelationType = CLS_IntegradorPestanasInfo.eRelationType.onetoone Then
                                    ' A one-to-one book shows a single header record in a
                                    ' BookHeaderXtraUserControl.
                                    Dim bookControl As New BookHeaderXtraUserControl
                                    With bookControl
                                        .BookId = additionalBook.BookId
                                        .TemplateId = additionalBook.ViewId
                                        ' The relation value is written into the filter without
                                        ' quotes; for example, RelationFieldName "ClientId" with
                                        ' no parent value and ClientId 42 gives "ClientId = 42".
                                        Dim strFilter As String = $"{additionalBook.RelationFieldName} = {If(strRelValue <> "", strRelValue, ClientId)}"
                                        Dim bookDts As New CLS_BookDataset(additionalBook.BookId, strFilter)
                                        If bookDts.HeaderTable IsNot Nothing Then

                                            ' The relation column's default ties any row created
                                            ' later to the same parent value used in the filter.
                                            bookDts.HeaderTable.Columns(additionalBook.RelationFieldName).DefaultValue = If(strRelValue <> "", strRelValue, ClientId)
                                            ' When no record exists yet, one empty row is added so
                                            ' the header control always has a row to edit and
                                            ' save.
                                            If bookDts.HeaderTable.Rows.Count <= 0 Then
                                                bookDts.HeaderTable.Rows.Add(bookDts.HeaderTable.NewRow)
                                            End If

                                            .BookDataset = bookDts

                                            ' The book control writes its progress messages to
                                            ' this form's status bar item.
                                            .ProgramMessageStaticBarItem = Me.ProgramMessageBarStaticItem

                                            .LoadControls()


                                            .Dock = DockStyle.Fill

                                            ' The relation field is written into the header
                                            ' document explicitly, in addition to the column
                                            ' default set above.
                                            .objDocumentUI.WriteinHeaderField(additionalBook.RelationFieldName, If(strRelValue <> "", strRelValue, ClientId))

                                            ' A saved client or a known parent value means an
                                            ' existing record: its document number is loaded and
                                            ' its e-mail addresses are collected. A company not
                                            ' saved yet and without a parent value only has its
                                            ' environment variables initialized.
                                            If ClientId > 0 OrElse (strRelValue <> "") Then
                                                'Loads the document Id
                                                .objDocumentUI.SetDocumentNumber(bookDts.HeaderTable)


                                                If Not .Fields Is Nothing AndAlso .Fields.Count > 0 Then
                                                    For Each item As CLS_Template_Fields In .Fields
                                                        ' Every field flagged as e-mail is read from each
                                                        ' header row; a DBNull cell gives an empty string
                                                        ' and is skipped, and an address already in the list
                                                        ' is not added again.
                                                        If item.IsEmail Then
                                                            For Each logmail As DataRow In .BookDataset.HeaderTable.Rows
                                                                Dim email As String = logmail(item.FieldName).ToString
                                                                If Not String.IsNullOrEmpty(email) AndAlso
                                                                    Not m_eMailList.Contains(email) Then
                                                                    m_eMailList.Add(email)
                                                                End If
                                                            Next

                                                        End If
                                                    Next
                                                End If
                                            Else
                                                'Inicializa las variables de ambiente
                                                .objDocumentUI.InitializeEnvironmentVariables()
                                            End If
                                        End If
                                    End With


                                    ' The book control becomes the page's first control, which is
                                    ' the Controls(0) that FormIsValid and SaveAdditionalBooks
                                    ' read back.
                                    .Controls.Add(bookControl)
                                ElseIf additionalBook.RelationType = CLS_IntegradorPestanasInfo.eRelationType.onetomany Then
                                    ' A one-to-many book is shown as a grid in a
                                    ' TabularBookXtraUserControl. Unlike the one-to-one case, no
                                    ' empty row is added, so the grid may start empty.
                                    Dim bookControl As New TabularBookXtraUserControl
                                    With bookControl
                                        .TemplateId = additionalBook.ViewId
                                        Dim strFilter As String = $"{additionalBook.RelationFieldName} = {If(strRelValue <> "", strRelValue, ClientId)}"
                                        Dim bookDts As New CLS_BookDataset(additionalBook.BookId, strFilter)
                                        If bookDts.HeaderTable IsNot Nothing Then
                                            bookDts.HeaderTable.Columns(additionalBook.RelationFieldName).DefaultValue = If(strRelValue <> "", strRelValue, ClientId)
                                            .BookDataset = bookDts
                                            .BookId = additionalBook.BookId
                                            .Dock = DockStyle.Fill

                                        End If

                                        ' E-mail collection follows the same rules as the
                                        ' one-to-one case, but it reads HeaderFields and also runs
                                        ' for an unsaved company.
                                        If Not .HeaderFields Is Nothing AndAlso .HeaderFields.Count > 0 Then
                                            For Each item As CLS_Template_Fields In .HeaderFields
                                                If item.IsEmail Then
                                                    For Each logmail As DataRow In .BookDataset.HeaderTable.Rows
                                                        Dim email As String = logmail(item.FieldName).ToString
                                                        If Not String.IsNullOrEmpty(email) AndAlso
                                                            Not m_eMailList.Contains(email) Then
                                                            m_eMailList.Add(email)
                                                        End If
                                                    Next

                                                End If
                                            Next
                                        End If

                                    End With


                                    ' A relation type that is neither one-to-one nor one-to-many
                                    ' gets a tab page with no content control.
                                    .Controls.Add(bookControl)
                                End If
                            End With
                            'The control is displayed on the tab
                            AditionalInfoXtraTabControl.TabPages.Add(tabPage)
                        Next

                    Else
                        ' With no additional books configured, the tab side of the split is hidden
                        ' and the main panel takes the whole area.
                        Me.GeneralSplitContainerControl.Panel2.Visible = False
                        Me.GeneralSplitContainerControl.Panel1.Dock = DockStyle.Fill
                    End If
                End If
            Catch ex As Exception
                ' An exception stops tab creation; pages added before it stay on the form.
                MessageBox.Show(String.Format("CreateAdditionalInfoTabs: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Returns the parent value from RowSelected under the same conditions as the inline rule
        ''' in CreateAdditionalInfoTabs, or ClientId otherwise. For example, CampoPadreRelacional
        ''' "NUM_DOC" always gives ClientId, and so does a cell holding an empty string.
        ''' </summary>
        Private Function GetRelationValue(ByVal info As CLS_IntegradorPestanasInfo) As Object
            If info.CampoPadreRelacional IsNot Nothing AndAlso info.CampoPadreRelacional <> "NUM_DOC" AndAlso
                    RowSelected IsNot Nothing AndAlso Not IsDBNull(RowSelected(info.CampoPadreRelacional)) Then
                Dim relValue As String = CStr(RowSelected(info.CampoPadreRelacional))
                If relValue <> "" Then Return relValue
            End If
            Return ClientId
        End Function

        ''' <summary>
        ''' Saves every additional-book tab, using each tab's book configuration to relink its data
        ''' first. It returns True when the loop finishes; after an exception the error is shown and
        ''' the function returns its default value, False.
        ''' </summary>
        Private Function SaveAdditionalBooks() As Boolean
            Try
                ' When only the first tab exists, AdditionalBooks is never read, because AndAlso
                ' stops at the first condition.
                If AditionalInfoXtraTabControl.TabPages.Count > 1 AndAlso AdditionalBooks.Count > 0 Then
                    For routCal As Integer = 1 To AditionalInfoXtraTabControl.TabPages.Count - 1
                        Dim thisContentsObject As Object = AditionalInfoXtraTabControl.TabPages(routCal).Controls(0)
                        If thisContentsObject IsNot Nothing Then
                            ' One-to-one tabs are saved through the header control's own Save
                            ' after the relation field is rewritten.
                            If GetType(BookHeaderXtraUserControl).Equals(thisContentsObject.GetType) Then
                                Dim headerEditor As BookHeaderXtraUserControl = CType(thisContentsObject, BookHeaderXtraUserControl)

                                Dim additionalInfo As CLS_IntegradorPestanasInfo = Nothing
                                ' The loop exits early on the book whose BookId matches this tab,
                                ' leaving additionalInfo set to that entry.
                                For Each additionalInfo In AdditionalBooks
                                    If additionalInfo.BookId = headerEditor.Book.Id Then
                                        Exit For
                                    End If
                                Next

                                If additionalInfo IsNot Nothing Then
                                    ' The relation field is rewritten with the parent value, or
                                    ' ClientId when there is none, just before saving. A record
                                    ' opened before the client had an Id is linked this way.
                                    headerEditor.objDocumentUI.WriteinHeaderField(additionalInfo.RelationFieldName, GetRelationValue(additionalInfo))
                                    headerEditor.Save()
                                End If

                            ElseIf GetType(TabularBookXtraUserControl).Equals(thisContentsObject.GetType) Then
                                Dim headerEditor As TabularBookXtraUserControl = CType(thisContentsObject, TabularBookXtraUserControl)

                                Dim additionalInfo As CLS_IntegradorPestanasInfo = Nothing
                                For Each additionalInfo In AdditionalBooks
                                    If additionalInfo.BookId = headerEditor.Book.Id Then
                                        Exit For
                                    End If
                                Next


                                If additionalInfo IsNot Nothing Then
                                    ' CurrentRows leaves out deleted rows; every remaining row is
                                    ' pointed at the parent value, or this client when there is none.
                                    Dim relationValue As Object = GetRelationValue(additionalInfo)
                                    For Each row As DataRow In CType(headerEditor.BookGridControl.DataSource, DataTable).Select("", "", DataViewRowState.CurrentRows)
                                        row.Item(additionalInfo.RelationFieldName) = relationValue
                                    Next

                                    ' The rows are written to the database before attachments are
                                    ' uploaded, so the upload reads the values that were just
                                    ' saved.
                                    headerEditor.BookDataset.Update()

                                    ' File and text field contents of the saved rows are sent as
                                    ' attachments, keyed by each row's cve_enc.
                                    upLoadFiles_FromGrid_AdditionalBooks(headerEditor, headerEditor.Book.Id)
                                End If

                            End If
                        End If
                    Next
                End If
                ' True only means that no exception was raised; a tab without a content control or
                ' with an unknown control type is simply skipped.
                Return True
            Catch ex As Exception
                MessageBox.Show(String.Format("SaveAdditionalBooks: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Funcion que permite cargar todos los archivos que exista en cualquier campo tipo Texto o Archivo sobre 
        ''' la informacion contenida en el grid
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub upLoadFiles_FromGrid_AdditionalBooks(ByVal HeaderEditor As TabularBookXtraUserControl, ByVal BookId As Integer)

            Try

                ' Reads the dataset's HeaderTable, which must hold the grid's rows after Update
                ' has run.
                Dim thisTable As DataTable = HeaderEditor.BookDataset.HeaderTable
                If thisTable IsNot Nothing AndAlso thisTable.Rows.Count > 0 Then
                    ' CurrentRows leaves out deleted rows, whose values can no longer be read.
                    Dim sourceRows As DataRow() = thisTable.Select("", "", DataViewRowState.CurrentRows)
                    If sourceRows.Length > 0 Then

                        For Each sRecord As DataRow In sourceRows

                            For Each template_field As CLS_Template_Fields In HeaderEditor.HeaderFields
                                With template_field
                                    ' Every field whose FieldType is "TEXTO" or "ARCHIVO" is
                                    ' uploaded; for example, 3 rows with 2 such fields make 6
                                    ' UploadFile calls.
                                    If .FieldType = "TEXTO" Or .FieldType = "ARCHIVO" Then
                                        Dim Bal As New CLS_FileFieldAttachmentBAL
                                        ' A row whose cve_enc key is still DBNull has no record to
                                        ' attach to, so it is skipped.
                                        If Not IsDBNull(sRecord("cve_enc")) Then
                                            ' Sends the trimmed cell value for this field under
                                            ' the book Id, the constant "E", the trimmed key and
                                            ' the current user's initials.
                                            Bal.UploadFile(BookId, "E", sRecord("cve_enc").ToString.Trim, .FieldName, LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, sRecord(.FieldName.Trim).ToString.Trim)
                                        End If

                                    End If
                                End With
                            Next
                        Next
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("upLoadFiles_FromGrid_AdditionalBooks: {0}", ex.Message))
            End Try
        End Sub

#End Region

        ''' <summary>
        ''' Adds one ribbon button for each configured process of this screen, loading its icon from
        ''' disk or downloading it. It returns True when done; after an exception the message is
        ''' shown and the function returns False, keeping any buttons already added.
        ''' </summary>
        Private Function LoadAdditionalProcess() As Boolean
            Try
                Dim ButtonInfoValue As New CLS_ButtonInfo
                With ButtonInfoValue
                    .ProgramName = ProgramName
                    .ProgramSectionName = SectionName
                    'Carga el registro del programa 
                    .IdConfiguracion = idConfigIntegrador
                End With

                Dim ButtonBal As New CLS_Button
                ' Process buttons are looked up by program name, section name and integrator
                ' configuration together.
                Dim ButtonList As List(Of CLS_ButtonInfo) = ButtonBal.FindBy(ButtonInfoValue)

                If ButtonList IsNot Nothing AndAlso ButtonList.Count > 0 Then
                    'Crea el arreglo de botones para los procesos
                    Dim imageindex As Integer = 0
                    For Each ButtonInfoEntity As CLS_ButtonInfo In ButtonList
                        ' Entries that are Nothing or have an Id of zero or less get no button,
                        ' but imageindex still advances for them.
                        If ButtonInfoEntity IsNot Nothing AndAlso ButtonInfoEntity.Id > 0 Then
                            ' The image count taken before loading tells whether an icon was
                            ' actually added for this button.
                            Dim iImageCount As Integer = LargeImageCollection.Images.Count
                            ' A missing local icon file is downloaded from the button record; an
                            ' empty or missing download adds no image.
                            If Not IO.File.Exists(ButtonInfoEntity.IconPath) Then

                                Dim btnIcon As Byte() = ButtonBal.DownloadIconImageFile(ButtonInfoEntity.Id)

                                If btnIcon IsNot Nothing AndAlso btnIcon.Length > 0 Then
                                    ' The MemoryStream is left open, which GDI+ needs for as long
                                    ' as an image created from a stream is in use.
                                    LargeImageCollection.AddImage(Image.FromStream(New IO.MemoryStream(btnIcon)))
                                End If
                            Else
                                'Almacena el ícono en el control de imágenes
                                LargeImageCollection.AddImage(Image.FromFile(ButtonInfoEntity.IconPath))
                            End If

                            Dim bar As New DevExpress.XtraBars.BarButtonItem
                            With bar
                                .Caption = ButtonInfoEntity.Prompt
                                .Description = ButtonInfoEntity.Description
                                ' The name follows list position, not the number of buttons added;
                                ' entries [valid, Id 0, valid] produce Button0 and Button2.
                                .Name = "Button" & imageindex
                                ' The button uses the image added for it, or none when none was
                                ' added.
                                .LargeImageIndex = If(LargeImageCollection.Images.Count > iImageCount, LargeImageCollection.Images.Count - 1, -1)
                                ' The whole button entity is stored in Tag for
                                ' ProcessButtonItem_ItemClick, unlike the template buttons, which
                                ' store only an Id.
                                .Tag = ButtonInfoEntity
                            End With

                            ' Process buttons are appended to the end of the group in the order of
                            ' the query results.
                            ProcessesRibbonPageGroup.ItemLinks.Add(bar)
                            AddHandler bar.ItemClick, AddressOf ProcessButtonItem_ItemClick
                        End If
                        imageindex += 1
                    Next
                Else
                    ' With no configured processes the whole process group is hidden instead of
                    ' being shown empty.
                    Me.ProcessesRibbonPageGroup.Visible = False
                End If

                Return True
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Function

    End Class
End Namespace
