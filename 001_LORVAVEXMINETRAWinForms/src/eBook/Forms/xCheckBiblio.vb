' Copies the configuration of a chosen library project database into the current project database:
' books with their templates, views, filters, helps, reports with attached files, query subsets,
' and integrators with their subset links and tabs. The user first enters a license key, and
' validating it loads that license's projects into a lookup. Choosing a project and validating it
' builds and tests a connection string, and only a passing test turns on the run button. The run
' handler keeps switching the shared PROCNASA.GLOBAL.CONFIG.SystemConnectionString between the
' library and current connection strings, reading each object on one side and saving it on the
' other. It matches objects and cross-references by name, description or code rather than by id,
' because ids differ between the two databases.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects

Namespace eBook.Forms
Public Class xCheckBiblio

    ''' <summary>
    ''' License service proxy shared by the validating handler, which creates a new one if this is
    ''' Nothing, and by the Validate click, which fetches the chosen project through it.
    ''' </summary>
    Private LicenseServiceProxy As New CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
    ''' <summary>
    ''' License found by the last lookup of the entered key; its SerialKey picks which projects are
    ''' listed in the lookup.
    ''' </summary>
    Private LicenseInfo As New CoreFoundation.CHK_NET.EntityObjects.CLS_LicenseInfo
    ''' <summary>
    ''' Current project connection string, read from CONN_STRING_BOOK at the start of each run. All
    ''' writes of the copy go through it, and the shared connection is restored to it when the run
    ''' ends.
    ''' </summary>
    Private ConnectionStringActual As String = ""
    ''' <summary>
    ''' Library project connection string; it is set only after VerifyDatabaseConnection succeeds
    ''' for the chosen project, and the run button is first enabled at that same point.
    ''' </summary>
    Private ConnectionStringBiblioteca As String = ""

    ''' <summary>
    ''' One-time setup on the first activation: clearing bStart stops the body from running again,
    ''' and bEnableEvents stays false while it runs so that other handlers guarded by it do nothing.
    ''' The run button starts disabled so nothing can be copied before a library connection has been
    ''' validated.
    ''' </summary>
    Private Sub xCheckBiblio_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' The window caption comes from the assembly name resource, and the status bar
                ' item shows the form's Name.
                Me.Text = My.Resources.AssemblyName
                Me.FormNameBarStaticItem.Caption = Me.Name

                Me.EjecutarBarButtonItem.Enabled = False

                Try
                Catch ex As Exception
                    MessageBox.Show(String.Format("xCheckBiblio_Activated: {0}", ex.Message))
                Finally
                    ' The Finally clears the message line, re-enables event handling and restores
                    ' the cursor whether or not the block threw.
                    Me.SetProgramMessage("")
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when the license field loses focus. Any edit disables the run button first, so a
    ''' library connection validated earlier must be validated again. Empty input only shows a
    ''' message and lets focus leave. A key of the wrong length is cleared and focus is held through
    ''' e.Cancel. A key of the right length is looked up and, if valid, its projects fill the lookup
    ''' with ConfigurationName shown and Id as the value.
    ''' </summary>
    Private Sub LicenciaTextEdit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles LicenciaTextEdit.Validating
        EjecutarBarButtonItem.Enabled = False

        Try
            ' Text made only of spaces trims to empty and counts as missing input.
            If (String.IsNullOrEmpty(LicenciaTextEdit.Text.Trim())) Then
                MessageBox.Show("Favor de capturar la Licencia donde se encuentra la Biblioteca.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf Not String.IsNullOrEmpty(LicenciaTextEdit.Text.Trim()) Then
                ' The length test uses the untrimmed text, while the lookup below uses the trimmed
                ' text. For example, 17 characters plus two trailing spaces pass this check and
                ' are then looked up as a 17-character key.
                If LicenciaTextEdit.Text.Length <> 19 Then
                    MessageBox.Show("Favor de capturar la Licencia donde se encuentra la Biblioteca.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    LicenciaTextEdit.Text = ""
                    e.Cancel = True
                Else
                    ' The proxy is recreated here if it is Nothing, so both the lookup below and a
                    ' later Validate click have one to use.
                    If LicenseServiceProxy Is Nothing Then LicenseServiceProxy = New CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
                    Dim msg = String.Format("Servidor: {0}", LicenseServiceProxy.LicenseServiceActive.ToString)

                    ' A Nothing result means the key is unknown. Setting e.Cancel keeps focus in
                    ' the field, and Return leaves the project lookup holding whatever DataSource
                    ' it had before.
                    LicenseInfo = LicenseServiceProxy.GetLicense(LicenciaTextEdit.Text.Trim)
                    If LicenseInfo Is Nothing Then
                        MessageBox.Show("La Licencia capturada no es válida, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        e.Cancel = True
                        Return
                    End If

                    If Not String.IsNullOrEmpty(LicenciaTextEdit.Text.Trim()) Then
                        ' Only a license that passes ValidateLicense fills the project list. A
                        ' license that fails leaves the lookup unchanged and shows no message.
                        If LicenseServiceProxy.ValidateLicense(LicenseInfo) Then
                            Dim tempProjectCollection = LicenseServiceProxy.GetProjects(LicenseInfo.SerialKey)

                            ' Because Id is the value member, the lookup's EditValue becomes the
                            ' project Id that the Validate click converts with CInt and passes to
                            ' GetProject.
                            ProyectosLookUpEdit1.Properties.DataSource = tempProjectCollection
                            ProyectosLookUpEdit1.Properties.DisplayMember = "ConfigurationName"
                            ProyectosLookUpEdit1.Properties.ValueMember = "Id"
                        End If
                    End If

                End If

            End If
        Catch ex As Exception
            ' Service or lookup errors are only shown. e.Cancel is not set on this path, so focus
            ' can leave the field and the run button stays disabled.
            MessageBox.Show("LicenciaTextEdit: " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the chosen project's connection string from its server, database, user and password,
    ''' then tests it. Only a successful test stores the string as the library connection and
    ''' enables the run button. A missing selection, an empty string or a failed test leave both the
    ''' stored string and the button as they were. The bEnableEvents guard ignores clicks while
    ''' another guarded handler is running.
    ''' </summary>
    Private Sub ValidateSimpleButton_Click(sender As Object, e As EventArgs) Handles ValidateSimpleButton.Click
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' An EditValue of Nothing means no project has been picked from the list yet.
                If (ProyectosLookUpEdit1.EditValue Is Nothing) Then
                    MessageBox.Show("Debe elegir el Proyecto Biblioteca.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Dim ProjectId As Integer = CInt(ProyectosLookUpEdit1.EditValue)
                    Dim projectValue = LicenseServiceProxy.GetProject(ProjectId)

                    Dim DatabaseConnectionInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo()
                    DatabaseConnectionInfo.Server = projectValue.EbookServer
                    DatabaseConnectionInfo.Database = projectValue.EbookDatabase
                    DatabaseConnectionInfo.UserName = projectValue.EbookUser
                    DatabaseConnectionInfo.Password = projectValue.EbookPassword

                    Dim DatabaseConnectionBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DatabaseConnection()
                    ' GetConnectionString composes the string from the four fields copied above,
                    ' and an empty result is reported as a failure to obtain it.
                    Dim ConnectionString = DatabaseConnectionBAL.GetConnectionString(DatabaseConnectionInfo)

                    If (Not String.IsNullOrEmpty(ConnectionString)) Then
                        ' VerifyDatabaseConnection tests whether the project database can be
                        ' reached from this machine with that string, and nothing is stored unless
                        ' it returns True.
                        If PROCNASA.DataAccess.SqlHelper.VerifyDatabaseConnection(ConnectionString) = True Then
                            MessageBox.Show("La conexión fué realizada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ConnectionStringBiblioteca = ConnectionString
                            EjecutarBarButtonItem.Enabled = True
                        Else
                            MessageBox.Show("No fué posible realizar la conexión, favor de verificar que la BDD del Proyecto esté visible desde este equipo.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else
                        MessageBox.Show("Error: No fué posible obtener el string de conexión del Proyecto.")
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("ValidateBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                ' The message line, event flag and cursor are reset even when building or testing
                ' the connection threw.
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Picking another project disables the run until Validate succeeds again, so the run cannot
    ''' start with a connection that was validated for the previously selected project.
    ''' </summary>
    Private Sub ProyectosLookUpEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles ProyectosLookUpEdit1.EditValueChanged
        EjecutarBarButtonItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs the copy in this order: books, views, filters, helps, help-reference fix-up, reports,
    ''' subsets and integrators. The order matters because each section looks up by name what
    ''' earlier sections saved. Views look up books; filters look up views; helps look up books and
    ''' filters; subsets look up books, reports and views; integrators look up books and subsets. An
    ''' exception stops the run at that point and keeps everything already saved. The Finally then
    ''' restores the shared connection to the current project.
    ''' </summary>
    Private Sub EjecutarBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EjecutarBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            EjecutarBarButtonItem.Enabled = False
            ' Counts books processed so the progress message can show, for example, "Book #3 de
            ' 20".
            Dim cont As Integer = 0
            Try
                ConnectionStringBiblioteca = ConnectionStringBiblioteca
                ' Read once per run. Every later switch back to the current project uses this
                ' value.
                ConnectionStringActual = PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK

                ' Answering No copies nothing. The Finally below still re-enables the button and
                ' restores the shared connection.
                If (MessageBox.Show("¿Desea bajar la configuración del Proyecto Biblioteca al Proyecto Actual?.", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                    ' Lists every nonzero help reference in three tables. Each row carries its own
                    ' table, value column and key column names, so the fix-up UPDATE further down
                    ' can be built from the row alone.
                    Dim sql As String = "SELECT  ID_CVE02 as ID, C_CLAVE AS IDHELP, 'dbDOC_CVE02' as NombreTabla, 'C_CLAVE' as NombreCampo, 'ID_CVE02' as NombreIdCampo FROM dbDOC_CVE02 WHERE C_CLAVE>0  UNION ALL "
                    sql &= "SELECT ID_DATO01 as ID, C_DATO AS IDHELP, 'dbDOC_GRL01' as NombreTabla, 'C_DATO' as NombreCampo, 'ID_DATO01' as NombreIdCampo FROM dbDOC_GRL01 WHERE C_DATO>0  UNION ALL "
                    sql &= "SELECT ID_NUM as ID, C_NUM AS IDHELP, 'dbDOC_NUM03' as NombreTabla, 'C_NUM' as NombreCampo, 'ID_NUM' as NombreIdCampo         FROM dbDOC_NUM03 WHERE C_NUM>0"
                    ' Help references held before the copy already point at the current project's helps.
                    Dim tablePrevia As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionStringActual)

                    ' oBook reads from the library through its own ConnectionString. It is used
                    ' again in the reports section for the library book list.
                    Dim oBook = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                    oBook.ConnectionString = ConnectionStringBiblioteca
                    ' Lists the library books. The CVE_BLOQ column of each row is the library book
                    ' id used below.
                    Dim tableHelp = oBook.GetSimpleHelpTable()

                    For Each reg As DataRow In tableHelp.Rows
                        cont = cont + 1
                        Me.SetProgramMessage("Book #" & cont & " de " & tableHelp.Rows.Count)

                        ' This is set again on every pass because the end of the loop body
                        ' switches the shared connection to the current project, and GetBook and
                        ' the template load must read from the library.
                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca

                        Dim BookId As Integer = CInt(reg("CVE_BLOQ"))
                        Dim oBookBAL = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                        Dim bookValue As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = oBookBAL.GetBook(BookId)

                        Dim newBook As New CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                        newBook.Name = bookValue.Name
                        ' A header table name starting with DBENC, compared after trimming and
                        ' upper-casing, is not carried over. For example, "dbENC07" is dropped
                        ' while "CLIENTES" is kept. The next test treats DBDET detail names the
                        ' same way. The reports section maps such DBENC and DBDET names between
                        ' projects by book description.
                        If Not Mid(bookValue.HeaderTableName.ToString.ToUpper.Trim(), 1, 5) = "DBENC" Then
                            newBook.HeaderTableName = bookValue.HeaderTableName
                        End If
                        If Not Mid(bookValue.DetailTableName.ToString.ToUpper.Trim(), 1, 5) = "DBDET" Then
                            newBook.DetailTableName = bookValue.DetailTableName
                        End If

                        newBook.IsExcelBook = bookValue.IsExcelBook
                        newBook.IsForModule = bookValue.IsForModule
                        newBook.IsInternalBook = bookValue.IsInternalBook
                        newBook.isMonthlyBook = bookValue.isMonthlyBook
                        newBook.IsVirtualBook = bookValue.IsVirtualBook
                        newBook.IsWorkSpace = bookValue.IsWorkSpace
                        newBook.Description = bookValue.Description
                        newBook.MandatoryParameters = bookValue.MandatoryParameters
                        newBook.MandatoryProcess = bookValue.MandatoryProcess
                        newBook.OptionalParameters = bookValue.OptionalParameters
                        newBook.OptionalProcess = bookValue.OptionalProcess

                        Me.SetProgramMessage("Obteniendo Book origen..." & bookValue.Description)
                        ' The book's template is loaded by its library TemplateId while the shared
                        ' connection still points to the library.
                        Dim template = New CoreFoundation.eBook.BusinessLayer.CLS_Template(bookValue.TemplateId)

                        Dim aftField = template.Fields
                        ' Only the description, type, fields and pages go into the new template;
                        ' no template id is taken from the library.
                        Dim newTemplate As New CoreFoundation.eBook.BusinessLayer.CLS_Template
                        With newTemplate
                            .Description = template.Description
                            .TemplateType = template.TemplateType
                            .Fields = aftField
                            .Pages = template.Pages
                        End With

                        ' Switching before VerifyBookStruct makes the book structure, built from
                        ' the name, tables and template above, be checked and created in the
                        ' current project.
                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual
                        Dim Existe As Boolean = False
                        Dim BookStructureId = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().VerifyBookStruct(New CoreFoundation.eBook.BusinessLayer.CLS_BookStructure("eBook", newBook, "", newTemplate), Existe)
                        If Existe = True Then
                        Else
                        End If

                    Next


                    ''Vistas
                    Dim oBookBaseView = New CoreFoundation.eBook.BusinessLayer.CLS_View()

                    ' Views section. The library view list is read here, and its CVE_DOC column is
                    ' the library view id.
                    PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                    Dim vistas As DataTable = CoreFoundation.eBook.BusinessLayer.CLS_View.GetSimpleHelpTable()

                    For Each regView As DataRow In vistas.Rows
                        Me.SetProgramMessage("Obteniendo Vista origen...")
                        Dim TemplateId As Integer = CInt(regView("CVE_DOC"))

                        ' This is repeated inside the loop because the second half of each pass
                        ' switches the shared connection to the current project.
                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        Dim Template As CoreFoundation.eBook.BusinessLayer.CLS_View = Nothing
                        Template = New CoreFoundation.eBook.BusinessLayer.CLS_View(TemplateId)

                        Me.SetProgramMessage("Obteniendo Vista origen..." & Template.Description)


                        Dim CantidadCampos = Template.Fields.Count
                        Dim CantidadPaginas As Integer = 0

                        ' A view whose Pages is Nothing counts as having zero pages.
                        If Not Template.Pages Is Nothing Then
                            CantidadPaginas = Template.Pages.Count
                        End If

                        ' The parent view id and the book id are library ids. They are turned into
                        ' names here, while still on the library connection, and looked up again
                        ' by name in the current project below.
                        Dim VistaOrigenId As Integer = Template.ParentTemplate
                        Dim NewView = New CoreFoundation.eBook.BusinessLayer.CLS_View(VistaOrigenId)
                        Dim NombreVistaOrigen As String = NewView.Description
                        Dim BookOrigenId As Integer = Template.BookId
                        Dim NewBook = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                        Dim NombreOrigenBook As String = NewBook.GetBookName(BookOrigenId)

                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual
                        Dim oBaseViewBAL = New CoreFoundation.eBook.BusinessLayer.CLS_View()
                        Dim vistaNew As CoreFoundation.eBook.BusinessLayer.CLS_View = Nothing
                        vistaNew = New CoreFoundation.eBook.BusinessLayer.CLS_View()

                        ' The Id is looked up by the view's description in the current project. A
                        ' view already present there under the same description gets that id,
                        ' which Save then uses.
                        vistaNew.Id = 0
                        vistaNew.Id = oBaseViewBAL.GetId(Template.Description)
                        ' The parent is found by its description. If the library lists a parent
                        ' after its child, this lookup runs before the parent has been saved in
                        ' this run.
                        vistaNew.ParentTemplate = oBaseViewBAL.GetId(NombreVistaOrigen)

                        ' NewBook reads the book name from the library through the shared
                        ' connection, then has its ConnectionString set to the current project so
                        ' GetId searches the current project's books.
                        NewBook.ConnectionString = ConnectionStringActual
                        vistaNew.BookId = NewBook.GetId(NombreOrigenBook)
                        vistaNew.Description = Template.Description

                        vistaNew.Fields = Template.Fields
                        vistaNew.Pages = Template.Pages
                        vistaNew.Save()
                    Next

                    ''Filtros
                    PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                    ' Filters section. The library filter list is read here, and its NUM_DOC
                    ' column is the filter id.
                    Dim oBookBaseFilter = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters()
                    Dim Filtros As DataTable = CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.GetSimpleHelpTable()
                    For Each regFilter As DataRow In Filtros.Rows
                        Me.SetProgramMessage("Obteniendo Filtro origen...")
                        Dim FiltroId As Integer = CInt(regFilter("NUM_DOC"))
                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        Dim objFiltro As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters = Nothing
                        objFiltro = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters(FiltroId)
                        Me.SetProgramMessage("Obteniendo Filtro origen..." & objFiltro.FilterDescription)

                        ' The filter's view is loaded from the library only to get its
                        ' description, which locates the matching view in the current project.
                        Dim NewView = New CoreFoundation.eBook.BusinessLayer.CLS_View(objFiltro.TemplateId)
                        Dim NombreVistaOrigen = NewView.Description
                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual
                        Dim oFiltroDest As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters = Nothing
                        oFiltroDest = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters()

                        ' The destination filter id comes from looking up the filter description
                        ' in the current project, so a filter with the same description there is
                        ' the one that gets saved over.
                        oFiltroDest.FilterId = 0
                        oFiltroDest.FilterId = CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.GetFilterId(objFiltro.FilterDescription)

                        oFiltroDest.FilterDescription = objFiltro.FilterDescription
                        Dim oView = New CoreFoundation.eBook.BusinessLayer.CLS_View()
                        ' This depends on the views section having already saved a view with that
                        ' description in the current project.
                        oFiltroDest.TemplateId = oView.GetId(NombreVistaOrigen)
                        oFiltroDest.FilterSelection = objFiltro.FilterSelection

                        ' The details are rebuilt as new objects, copying them one field at a
                        ' time, and only the fields listed here are carried over. A library filter
                        ' whose FilterCollection is Nothing is saved with an empty list.
                        oFiltroDest.FilterCollection = New List(Of CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail)

                        If Not objFiltro.FilterCollection Is Nothing Then
                            For Each oFilterDefinition As CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail In objFiltro.FilterCollection
                                Dim filterDetailValue = New CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail()
                                filterDetailValue.VariableName = oFilterDefinition.VariableName
                                filterDetailValue.Concatena = oFilterDefinition.Concatena
                                filterDetailValue.FieldName = oFilterDefinition.FieldName
                                filterDetailValue.FieldDescription = oFilterDefinition.FieldDescription
                                filterDetailValue.FieldBookType = oFilterDefinition.FieldBookType
                                filterDetailValue.SectionType = oFilterDefinition.SectionType
                                filterDetailValue.Operator = oFilterDefinition.Operator
                                filterDetailValue.DefValue = oFilterDefinition.DefValue


                                oFiltroDest.FilterCollection.Add(filterDetailValue)
                            Next
                        End If
                        Dim FiltroId2 = oFiltroDest.Save()
                    Next


                    ''Ayudas
                    PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                    ' Helps section. It lists active library rows of dbTAB_EST whose CLAVE matches
                    ' the LIKE pattern, with their ids and descriptions.
                    Dim oBookBaseHELP = New CoreFoundation.eBook.BusinessLayer.CLS_HELP()
                    Dim sqlHELP As String = "SELECT tab_id as id, descrip as description FROM dbTAB_EST WHERE CLAVE like 'AF4%' AND ESTATUS = 'A'"
                    Dim tableHelp2 As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlHELP, ConnectionStringBiblioteca)
                    For Each regHELP2 As DataRow In tableHelp2.Rows
                        Me.SetProgramMessage("Obteniendo Ayuda origen...")
                        ' DataRow lookup by column name ignores case when the name is unique, so
                        ' "ID" reads the lower-case alias "id" from the query.
                        Dim HelpId As Integer = CInt(regHELP2("ID"))
                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        Dim HelpValue As CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = Nothing
                        HelpValue = New CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo()
                        HelpValue = oBookBaseHELP.GetHelp(HelpId)

                        Me.SetProgramMessage("Obteniendo Ayuda origen..." & HelpValue.Description)
                        Dim NewBook = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                        ' The help's TableName is a library table name. It is turned into the
                        ' book's id and then the book's name, so the current project's table for
                        ' the same book can be found further down.
                        Dim iBookId As Integer = NewBook.GetBookId(HelpValue.TableName)
                        Dim sBookName As String = NewBook.GetBookName(iBookId)

                        Dim NombreVistaOrigen As String = ""
                        ' A FilterId of zero or less means the help has no filter. Otherwise the
                        ' library filter's description is kept for the lookup on the current side.
                        If HelpValue.FilterId > 0 Then
                            Dim oFilter = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters(HelpValue.FilterId)
                            NombreVistaOrigen = oFilter.FilterDescription
                        End If

                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual
                        Dim oHelpBAL = New CoreFoundation.eBook.BusinessLayer.CLS_HELP()
                        Dim helpValue2 As CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = Nothing

                        helpValue2 = New CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo()
                        helpValue2.Id = 0
                        ' The id is matched by description in the current project, so a help with
                        ' the same description there is the one that gets saved over.
                        helpValue2.Id = oHelpBAL.GetHelpId(HelpValue.Description)
                        helpValue2.Field1 = HelpValue.Field1
                        helpValue2.Field2 = HelpValue.Field2
                        helpValue2.Field3 = HelpValue.Field3
                        helpValue2.Field4 = HelpValue.Field4
                        helpValue2.Field5 = HelpValue.Field5
                        helpValue2.Field6 = HelpValue.Field6

                        helpValue2.Header1 = HelpValue.Header1
                        helpValue2.Header2 = HelpValue.Header2
                        helpValue2.Header3 = HelpValue.Header3
                        helpValue2.Header4 = HelpValue.Header4
                        helpValue2.Header5 = HelpValue.Header5
                        helpValue2.Header6 = HelpValue.Header6

                        Dim oHelpBook = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                        Dim Book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = New CoreFoundation.eBook.EntityObjects.CLS_BookInfo()
                        ' The book is found by name in the current project, and its header table
                        ' replaces the library table name. For example, a help on library table
                        ' dbENC12 of book "Clientes" gets the header table of "Clientes" in the
                        ' current project.
                        Book = oHelpBook.GetBook(sBookName)
                        helpValue2.TableName = Book.HeaderTableName

                        helpValue2.Description = HelpValue.Description
                        helpValue2.Code = HelpValue.Code

                        ' Copied helps are always saved as Active.
                        helpValue2.Status = CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo.eStatus.Active


                        ' If the library help has no filter, helpValue2.FilterId keeps the value
                        ' set by the new object's constructor.
                        If HelpValue.FilterId > 0 Then
                            Dim oFilter As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters()

                            helpValue2.FilterId = CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.GetFilterId(NombreVistaOrigen)
                        End If

                        Dim Help2Id = oHelpBAL.Save(helpValue2)
                    Next

                    ''Ayudas
                    Dim sqlHELP2 As String = "SELECT tab_id as id, descrip as description FROM dbTAB_EST WHERE CLAVE like 'AF4%' AND ESTATUS = 'A'"
                    Dim tableHelp3 As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlHELP2, ConnectionStringBiblioteca)
                    Dim sqlHELP3 As String = "SELECT tab_id as id, descrip as description FROM dbTAB_EST WHERE CLAVE like 'AF4%' AND ESTATUS = 'A'"
                    Dim tableHelp4 As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlHELP3, ConnectionStringActual)

                    ' Reruns the help-reference query against the current project after the copy,
                    ' so rows that are new since the snapshot can be told apart.
                    Dim table As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionStringActual)

                    ' Each value is read as a library help id and translated through its
                    ' description. For example, library help 15 "Clientes" found as help 42 in the
                    ' current project rewrites the field from 15 to 42. Rows whose value is the
                    ' same as before the copy are left as they are.
                    For Each regHELP3 As DataRow In table.Rows
                        Dim IdPadre As Integer = CInt(regHELP3("ID"))
                        Me.SetProgramMessage("Obteniendo Campo para Ayuda..." & CStr(IdPadre))
                        Dim IdHelp As Integer = CInt(regHELP3("IDHELP"))
                        ' A row that matches the earlier snapshot on table, key and help value is
                        ' skipped. For example, (dbDOC_GRL01, 7, 42) found in both queries is left
                        ' alone, while (dbDOC_GRL01, 9, 15) appears only after the copy and is
                        ' translated.
                        If tablePrevia.Select("NombreTabla='" & regHELP3("NombreTabla").ToString() & "' AND ID=" & IdPadre & " AND IDHELP=" & IdHelp).Length > 0 Then Continue For
                        ' If the help id is not in the library list, HELPNombre stays empty and no
                        ' current help is matched.
                        Dim TablaNombreHELP As DataRow() = tableHelp3.Select("Id=" & IdHelp)
                        Dim HELPNombre As String = ""

                        If (TablaNombreHELP IsNot Nothing AndAlso TablaNombreHELP.Length > 0) Then
                            HELPNombre = TablaNombreHELP(0)("Description").ToString.Trim()
                        End If

                        Dim IdHelp2 As Integer = 0
                        ' Doubling single quotes keeps the DataTable.Select literal intact; for
                        ' example, O'Neil becomes 'O''Neil'. With no match, IdHelp2 stays 0 and
                        ' the UPDATE writes 0 into the field.
                        Dim TablaNombreHELP2 As DataRow() = tableHelp4.Select("Description='" & HELPNombre.Replace("'", "''") & "'")
                        If (TablaNombreHELP2 IsNot Nothing AndAlso TablaNombreHELP2.Length > 0) Then
                            IdHelp2 = CInt(TablaNombreHELP2(0)("Id").ToString.Trim())
                        End If

                        Me.SetProgramMessage("Actualizando Campo..." & CStr(IdPadre))

                        Dim NombreTabla As String = regHELP3("NombreTabla").ToString()
                        Dim NombreCampo As String = regHELP3("NombreCampo").ToString()
                        Dim NombreIdCampo As String = regHELP3("NombreIdCampo").ToString()

                        ' The statement is built only from the row's own table, column and key
                        ' names plus the two integers.
                        sql = "UPDATE " & NombreTabla & " SET " & NombreCampo & "=" & IdHelp2 & " WHERE " & NombreIdCampo & "=" & IdPadre

                        PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(sql, ConnectionStringActual)
                    Next


                    ''Reportes
                    Dim BookList As DataTable = oBook.GetBookSimpleReport()
                    PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual
                    Dim oBook2 As CoreFoundation.eBOOK.BusinessLayer.CLS_Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                    Dim BookList2 As DataTable = oBook2.GetBookSimpleReport()

                    PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca

                    Dim ReportBal1_O = New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL()
                    ' Reports section. The ID column of each row is the library report id.
                    Dim ReportList2D As DataTable = ReportBal1_O.GetSimpleHelpTable()
                    For Each reg4 As DataRow In ReportList2D.Rows
                        Dim ReportId = CInt(reg4("ID"))
                        Me.SetProgramMessage("Obteniendo Reporte..." & CStr(ReportId))

                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        Dim ReportValue As CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = New CoreFoundation.eBook.EntityObjects.CLS_ReportInfo()
                        ReportValue = ReportBal1_O.GetReport(ReportId)

                        Dim ReportName As String = ReportValue.Name
                        Dim ReportVariables As List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) =
                            ReportBal1_O.GetReportVariables(ReportId)

                        Me.SetProgramMessage("Obteniendo Reporte...#" & CStr(ReportId) & "-" & ReportValue.Name)


                        ' Recupero el Archivo del Reporte
                        Dim oFileAttachBal = New CoreFoundation.eBook.BusinessLayer.CLS_FileAttach()
                        ' The report's attached file is read while the shared connection points to
                        ' the library, keyed by dbCONF_REPORTES and the library report id.
                        Dim aftDoc As CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo = oFileAttachBal.GetFileAttach("dbCONF_REPORTES", ReportId, True)

                        Dim SQLToBook1 As String

                        Dim ArrayCad1 As New ArrayList
                        Dim ArrayCad2 As New ArrayList
                        SQLToBook1 = ReportValue.SQLStatement
                        ' For each library book, a header or detail table name that appears in the
                        ' statement followed by a space, and that starts with DBENC or DBDET, is
                        ' paired with the table of the current book that has the same des_bloq.
                        ' For example, tab_enc "dbENC12" of "Clientes" pairs with "dbENC30" if
                        ' that is the current header table of "Clientes". A matched name with no
                        ' current book of that description makes rows4(0) throw, which ends the
                        ' run in the Catch.
                        For Each Book1Row As DataRow In BookList.Rows
                            Dim tab_enc1 As String = Book1Row("tab_enc").ToString.Trim
                            Dim tab_det1 As String = Book1Row("tab_det").ToString.Trim

                            Dim Posicion1 As Integer = 0
                            Dim des_bloq4 As String
                            Dim rows4 As DataRow()
                            Dim BookDestino4 As String

                            ' InStr is 1-based and returns 0 when the text is not found. Requiring
                            ' a trailing space means a table name at the very end of the statement
                            ' is not matched.
                            Posicion1 = InStr(SQLToBook1.ToUpper, tab_enc1.ToUpper & " ")
                            If Posicion1 <> 0 And Mid(tab_enc1.ToUpper, 1, 5) = "DBENC" Then
                                des_bloq4 = Book1Row("des_bloq").ToString.Trim
                                rows4 = BookList2.Select("des_bloq='" & des_bloq4.Replace("'", "''") & "'")
                                BookDestino4 = rows4(0)("tab_ENC").ToString.Trim
                                ArrayCad1.Add(tab_enc1.ToUpper)
                                ArrayCad2.Add(BookDestino4.ToUpper)
                            End If

                            'Detalle
                            Dim Posicion2 As Integer = 0

                            Dim des_bloq5 As String
                            Dim rows5() As DataRow
                            Dim BookDestino5 As String

                            Posicion2 = InStr(SQLToBook1.ToUpper, tab_det1.ToUpper & " ")
                            If Posicion2 <> 0 And Mid(tab_det1.ToUpper, 1, 5) = "DBDET" Then
                                des_bloq5 = Book1Row("des_bloq").ToString.Trim
                                rows5 = BookList2.Select("des_bloq='" & des_bloq5.Replace("'", "''") & "'")
                                BookDestino5 = rows5(0)("tab_DET").ToString.Trim

                                ArrayCad1.Add(tab_det1.ToUpper)
                                ArrayCad2.Add(BookDestino5.ToUpper)
                            End If
                        Next
                        ' Only the first pairing of a library table name is kept, so duplicates
                        ' found through two books do not break the dictionary.
                        If ArrayCad1.Count > 0 Then
                            Dim NewNames As New Dictionary(Of String, String)
                            For count2 As Integer = 0 To ArrayCad1.Count - 1
                                If Not NewNames.ContainsKey(ArrayCad1(count2).ToString()) Then NewNames.Add(ArrayCad1(count2).ToString(), ArrayCad2(count2).ToString())
                            Next
                            ' The replacement runs on the upper-cased statement, so any
                            ' rewritten statement is saved entirely in upper case, string
                            ' literals included. For example, with library table dbENC12
                            ' mapped to current DBENC30, "select * from dbENC12 a" becomes
                            ' "SELECT * FROM DBENC30 A".
                            SQLToBook1 = CoreFoundation.eBook.BusinessLayer.CLS_ChkLibrary_BAL.ReplaceTableNames(SQLToBook1, NewNames)
                        End If

                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual
                        Dim reportBal2 = New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL()
                        Dim ReporteBD = reportBal2.GetReport(ReportName)
                        ' An existing report with the same name in the current project is updated;
                        ' otherwise a new report object is saved.
                        If ReporteBD Is Nothing OrElse ReporteBD.Id <= 0 Then ReporteBD = New CoreFoundation.eBook.EntityObjects.CLS_ReportInfo()

                        With ReporteBD
                            .Name = ReportValue.Name
                            .Description = ReportValue.Description
                            .ReportType = ReportValue.ReportType
                            .ActualizarPorChk = ReportValue.ActualizarPorChk
                            .StoredProcedure = ReportValue.StoredProcedure
                            .SQLStatement = SQLToBook1
                        End With

                        ' Report variables are rebuilt one by one, with help ids translated
                        ' through the library and current help tables by description. A library
                        ' help id that has no match in the current project becomes 0.
                        Dim ReportVariableValues As New List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)()
                        If Not ReportVariables Is Nothing AndAlso ReportVariables.Count > 0 Then
                            For Each ReportDefinition As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo In ReportVariables
                                Dim variablesValue As New CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo()
                                variablesValue.FilterName = ReportDefinition.FilterName
                                variablesValue.FilterPrompt = ReportDefinition.FilterPrompt
                                variablesValue.FieldType = ReportDefinition.FieldType
                                variablesValue.CompareOperator = ReportDefinition.CompareOperator
                                variablesValue.DefaultValue = ReportDefinition.DefaultValue
                                ' A HelpId of zero or less is not translated, and the new variable
                                ' keeps its constructor value.
                                If ReportDefinition.HelpId > 0 Then
                                    Dim Helps1 As DataRow() = tableHelp3.Select("Id=" & ReportDefinition.HelpId)
                                    Dim nombrehelp4 As String = ""
                                    If (Helps1 IsNot Nothing AndAlso Helps1.Length > 0) Then
                                        nombrehelp4 = Helps1(0)("Description").ToString.Trim()
                                    End If
                                    Dim Idhelp4 As Integer = 0
                                    Dim Helps2 = tableHelp4.Select("Description='" & nombrehelp4.Replace("'", "''") & "'")
                                    If (Helps2 IsNot Nothing AndAlso Helps2.Length > 0) Then
                                        Idhelp4 = CInt(Helps2(0)("Id").ToString.Trim())
                                    End If
                                    variablesValue.HelpId = Idhelp4
                                End If

                                ReportVariableValues.Add(variablesValue)
                            Next
                        End If

                        reportBal2.Save(ReporteBD, ReportVariableValues)
                        ' ReporteBD.Id is read after Save as the report's id in the current
                        ' project, and the attachment below is keyed by that id.
                        Dim ReportId2 As Integer = ReporteBD.Id

                        ' A file is copied only when the library report has one. An existing
                        ' attachment of the current report is overwritten; otherwise a new one is
                        ' keyed by dbCONF_REPORTES and the new report id. AttachDate is always set
                        ' to the moment of the copy.
                        If aftDoc IsNot Nothing AndAlso aftDoc.Id > 0 Then ' SI Tiene un Archivo de reporte
                            Dim oFileAttachBal2 = New CoreFoundation.eBook.BusinessLayer.CLS_FileAttach()
                            Dim aftDoc_6 As CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo = oFileAttachBal2.GetFileAttach("dbCONF_REPORTES", ReportId2, False)
                            If aftDoc_6 Is Nothing OrElse aftDoc_6.Id <= 0 Then aftDoc_6 = New CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo() With {.ProgramSec = "dbCONF_REPORTES", .IdSec = ReportId2}
                            aftDoc_6.AttachDate = Now
                            aftDoc_6.FileName = aftDoc.FileName
                            aftDoc_6.FileData = aftDoc.FileData
                            oFileAttachBal2.Save(aftDoc_6)
                        End If

                    Next


                    ''Subconjuntos de Consulta
                    PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                    ' Subsets section. Each library subset's NUM_DOC is its id, and its Code is
                    ' the key for finding it in the current project.
                    Dim oBookBalSubconjunto = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet()

                    Dim Subconjuntos As DataTable = oBookBalSubconjunto.GetSimpleHelpTable()

                    For Each regSub As DataRow In Subconjuntos.Rows
                        Me.SetProgramMessage("Obteniendo SUBCONJUNTO origen...")
                        Dim SubconjuntoId As Integer = CInt(regSub("NUM_DOC"))

                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        Dim view As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = Nothing
                        view = oBookBalSubconjunto.GetSubSetConfiguration(SubconjuntoId)
                        Dim Code As String = view.Code

                        Me.SetProgramMessage("Obteniendo SUBCONJUNTO origen..." & view.Code)

                        Dim sSourceName As String = ""

                        ' The source is carried across as a name. Nothing, and any type not listed
                        ' here, leaves sSourceName empty.
                        Select Case view.SourceType
                            Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.[Nothing]
                                sSourceName = ""
                            Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.Documental
                                ' A book source id is a library book id, so it is carried as the
                                ' book's name.
                                Dim BookId As Integer = view.SourceId
                                Dim objBook = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                                Dim BookName As String = objBook.GetBookName(BookId)
                                sSourceName = BookName
                            Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.ReportTable
                                ' A report source is carried as the report name, which the reports
                                ' section has already saved in the current project.
                                Dim ReportId As Integer = CInt(view.SourceId)
                                Dim objReport = New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL()
                                Dim ReportName As String = objReport.GetReportName(ReportId)
                                sSourceName = ReportName
                            Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.ViewDocument
                                ' A view source is carried as the view's description.
                                Dim VistaOrigenId As Integer = view.SourceId
                                Dim vista = New CoreFoundation.eBook.BusinessLayer.CLS_View(VistaOrigenId)
                                Dim NombreVista As String = vista.Description
                                sSourceName = NombreVista
                        End Select

                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual
                        Dim SubBal = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet()
                        Dim Subconjunto As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = Nothing

                        ' Looked up by Code in the current project; if none is found, or its Id is
                        ' zero or less, a new subset object is filled and saved.
                        Subconjunto = SubBal.GetSubSetConfiguration(Code)
                        If Subconjunto Is Nothing OrElse Subconjunto.Id <= 0 Then Subconjunto = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo()
                        With Subconjunto
                            .AllowNew = view.AllowNew
                            .AllowEdit = view.AllowEdit
                            .AllowEditOnGrid = view.AllowEditOnGrid
                            .AllowDelete = view.AllowDelete
                            .Code = view.Code
                            .DisplayEmailButton = view.DisplayEmailButton
                            .DisplayExcelButton = view.DisplayExcelButton
                            .DisplayPreviewButton = view.DisplayPreviewButton
                            ' MultiSelect and ReadOnly take the destination's own values, so an
                            ' existing subset keeps its settings and a new one keeps the values
                            ' set by the constructor.
                            .MultiSelect = Subconjunto.MultiSelect
                            .ReadOnly = Subconjunto.ReadOnly
                            ' The source id is resolved in the current project from the source
                            ' type and the name found above. An empty name, for a subset with no
                            ' source, is passed as it is.
                            .SourceId = SubBal.GetSourceId_BySourceTypeSourceName(view.SourceType, sSourceName)
                            .SourceType = view.SourceType
                            .Title = CStr(view.Title)

                        End With
                        Dim newSubconjuntoId As Integer = SubBal.Save(Subconjunto)

                    Next


                    ''Tab Maintenance
                    PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca

                    ' Integrators section. Each row gives the library integrator id (num_Doc) and
                    ' its Clave, which is the key used on both sides.
                    Dim oBookBALIntegrador = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL()

                    Dim TabsMaintenance As DataTable = oBookBALIntegrador.GetSimpleReport()

                    ''Integradores
                    For Each regIntegrador As DataRow In TabsMaintenance.Rows
                        Dim NumDoc As Integer = CInt(regIntegrador("num_Doc"))
                        Dim Clave As String = CStr(regIntegrador("Clave"))

                        Me.SetProgramMessage("Obteniendo INTEGRADOR..." & CStr(NumDoc))
                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                        Dim TemplateIntegrador As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo = oBookBALIntegrador.GetEntityObject(Clave)
                        Dim BookId As Integer = TemplateIntegrador.BookId

                        Dim NewBook = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                        Dim BookName As String = NewBook.GetBookName(BookId)

                        Dim oSubConjuntosBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubConjuntosIntegradorBAL()
                        ' The integrator's subset links and tabs are both read on the library
                        ' connection, by the library integrator id, before switching to the
                        ' current project.
                        Dim TablaSubconjuntos As DataTable = oSubConjuntosBAL.getSimpleTableByIdConfig(NumDoc)
                        Dim oTabs As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorPestanasBAL()
                        Dim TablaPestanas As DataTable = oTabs.GetSimpleReportByIdConfig(NumDoc)


                        PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual
                        Dim oIntegradorBAl = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL()
                        ' Looked up by Clave in the current project; if none is found, or its Id
                        ' is zero or less, a new integrator object is filled and saved.
                        Dim IntegradorSafiLight = oIntegradorBAl.GetEntityObject(Clave)
                        If IntegradorSafiLight Is Nothing OrElse IntegradorSafiLight.Id <= 0 Then IntegradorSafiLight = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo()
                        With IntegradorSafiLight
                            Dim oBookDestino = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                            .BookId = oBookDestino.GetId(BookName)
                            .Clave = Clave
                            .Descripcion = TemplateIntegrador.Descripcion
                            .Nombre = TemplateIntegrador.Nombre
                            .ScheduleId = TemplateIntegrador.ScheduleId
                            .UsarAgenda = TemplateIntegrador.UsarAgenda
                            .ShowEmailButton = TemplateIntegrador.ShowEmailButton
                        End With
                        Dim IntegradorId As Integer = oIntegradorBAl.Save(IntegradorSafiLight)
                        ' The id used for links and tabs is read from the object after Save, which
                        ' replaces the value Save returned.
                        IntegradorId = IntegradorSafiLight.Id

                        Me.SetProgramMessage("Obteniendo INTEGRADOR..." & Clave)

                        If Not TablaSubconjuntos Is Nothing AndAlso TablaSubconjuntos.Rows.Count > 0 Then
                            For Each regSubconjunto As DataRow In TablaSubconjuntos.Rows
                                Dim SubconjuntoId As Integer = CInt(regSubconjunto("SubconjuntoId"))

                                PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca
                                Dim oSubConjuntoBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet()
                                Dim SubconjuntoValue As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = Nothing
                                ' The library subset is loaded by id only for its Code, which
                                ' finds the copy saved earlier in the subsets section of this run.
                                SubconjuntoValue = oSubConjuntoBAL.GetSubSetConfiguration(SubconjuntoId)

                                PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual
                                Dim oSubConjuntosIntegradorBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubConjuntosIntegradorBAL()
                                Dim oSubConjuntosIntegradorValue As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo()

                                Dim oSubconjuntoBal2 As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet()
                                Dim oSubconjunto As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = Nothing
                                oSubconjunto = oSubconjuntoBal2.GetSubSetConfiguration(SubconjuntoValue.Code)
                                oSubConjuntosIntegradorValue.Id = 0
                                ' The link id is looked up by the integrator and subset pair, so
                                ' an existing link in the current project is the one that gets
                                ' saved over.
                                oSubConjuntosIntegradorValue.Id = oSubConjuntosIntegradorBAL.GetIdRelacion_IntegradorIdSubConjuntoId(IntegradorId, oSubconjunto.Id)
                                oSubConjuntosIntegradorValue.IntegradorId = IntegradorId

                                oSubConjuntosIntegradorValue.SubconjuntoId = oSubconjunto.Id
                                oSubConjuntosIntegradorValue.SubconjuntoName = oSubconjunto.Title
                                oSubConjuntosIntegradorBAL.Save(oSubConjuntosIntegradorValue)

                            Next
                        End If

                        If Not TablaPestanas Is Nothing AndAlso TablaPestanas.Rows.Count > 0 Then
                            For Each regPestana As DataRow In TablaPestanas.Rows
                                ' NUM_DOC here is the library tab id. The tab is loaded from the
                                ' library for its book and page data.
                                Dim BookOrigenId As Integer = CInt(regPestana("NUM_DOC"))
                                PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringBiblioteca

                                Dim oIntegrdorPestanaBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorPestanasBAL()
                                Dim oPestanasIntegradorValue = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo
                                oPestanasIntegradorValue = oIntegrdorPestanaBAL.GetEntityObject(BookOrigenId)
                                Dim BookIdOrigen As Integer = oPestanasIntegradorValue.BookId

                                Dim Book8 = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()

                                Dim BookDestino8 As String = Book8.GetBookName(BookIdOrigen)

                                PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual
                                Dim oIntegrdorPestanaBAL2 = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorPestanasBAL()
                                Dim oPestaniaDestino = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo()

                                oPestaniaDestino.Id = 0
                                ' Tabs are matched within the integrator by PageName, and the book
                                ' is translated by name just below.
                                oPestaniaDestino.Id = oIntegrdorPestanaBAL2.GetTabId_ByIntregadorIdAndTabName(IntegradorId, oPestanasIntegradorValue.PageName)
                                oPestaniaDestino.IdConfiguracion = IntegradorId
                                Dim BookDestino8Bal = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                                oPestaniaDestino.BookId = BookDestino8Bal.GetId(BookDestino8)
                                oPestaniaDestino.OrderIndex = oPestanasIntegradorValue.OrderIndex
                                oPestaniaDestino.PageDescription = oPestanasIntegradorValue.PageDescription
                                oPestaniaDestino.PageName = oPestanasIntegradorValue.PageName
                                oPestaniaDestino.RelationFieldName = oPestanasIntegradorValue.RelationFieldName

                                oPestaniaDestino.RelationType = oPestanasIntegradorValue.RelationType
                                oIntegrdorPestanaBAL2.Save(oPestaniaDestino)
                            Next
                        End If

                    Next

                    ' On success the shared connection is restored before the form is disposed and
                    ' closed.
                    MessageBox.Show("Proceso realizado con éxito.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual

                    Me.Dispose()
                    Me.Close()

                Else
                    MessageBox.Show("Proceso no fué llevado a cabo.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EjecutarBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
                EjecutarBarButtonItem.Enabled = True
                ' Restored whatever happened, so code that reads the shared connection after this
                ' handler works on the current project and not on the library.
                PROCNASA.GLOBAL.CONFIG.SystemConnectionString = ConnectionStringActual

            End Try
        End If
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick

    End Sub

End Class
End Namespace
