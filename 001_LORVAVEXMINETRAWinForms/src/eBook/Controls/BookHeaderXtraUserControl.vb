' Builds a data-entry header panel for one book from its template. It resolves the book and
' template, loads the book's dataset, lays out header tabs, creates a bound editor for each
' template field that has a header column, and adds complementary grids and labels. LoadControls
' runs these steps in order, and they share two pieces of state: tbcEncabezado, which exists only
' when the template has more than one header page, and objDocumentUI, which the field editors and
' grids receive. The public edit, validation and save methods forward to objDocumentUI once it
' exists, and Save uses the document number the dataset returns for notes, files and mandatory
' post-save steps. Progress text goes to an optional status bar item, and most methods catch their
' own errors and show them in message boxes.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.eBookDefinitions
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.EventArguments
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports DevExpress.Utils

Namespace eBook.Controls
Public Class BookHeaderXtraUserControl

    ''' <summary>
    ''' Created only when the template has more than one header page; while it is Nothing, every
    ''' editor, grid and label goes straight onto ClientXtraScrollableControl, and each placement
    ''' branch tests this field first.
    ''' </summary>
    Private tbcEncabezado As DevExpress.XtraTab.XtraTabControl

    ''' <summary>
    ''' Read only when choosing the connection string for the template fields, together with
    ''' isExternalBook: when both are True the fields come from the system connection.
    ''' </summary>
    Public isView As Boolean = False
    ''' <summary>
    ''' Set by LoadBookConfiguration only when it has to fetch the book by BookId; a Book supplied
    ''' by the caller leaves it False.
    ''' </summary>
    Private isExternalBook As Boolean = False

    Private m_BookId As Integer
    ''' <summary>
    ''' Used to fetch the book when Book was not supplied, and passed unchanged to the
    ''' CLS_BookDataset constructor when the dataset is built here.
    ''' </summary>
    Public Property BookId() As Integer
        Get
            Return m_BookId
        End Get
        Set(ByVal value As Integer)
            m_BookId = value
        End Set
    End Property

    Private m_Book As CLS_BookInfo
    ''' <summary>
    ''' May be supplied by the caller before LoadControls; otherwise LoadBookConfiguration loads it
    ''' from BookId, and every field editor receives this instance.
    ''' </summary>
    Public Property Book() As CLS_BookInfo
        Get
            Return m_Book
        End Get
        Set(ByVal value As CLS_BookInfo)
            m_Book = value
        End Set
    End Property

    Private m_TemplateId As Integer
    ''' <summary>
    ''' A value of zero or below makes LoadBookConfiguration take the book's TemplateId; header
    ''' pages, fields and complementary controls are all looked up by this id.
    ''' </summary>
    Public Property TemplateId() As Integer
        Get
            Return m_TemplateId
        End Get
        Set(ByVal value As Integer)
            m_TemplateId = value
        End Set
    End Property

    ''' <summary>
    ''' When set before LoadControls, CreateComplementaryControls uses this list as given and skips
    ''' its own lookup by TemplateId.
    ''' </summary>
    Public Property ComplementaryTemplateControls As List(Of CLS_ComplementaryTemplateControlInfo)


    Private m_Pages As List(Of CLS_Template_Header_Page)
    ''' <summary>
    ''' LoadHeaderPages reads its pages into a local variable of the same name, so this property is
    ''' not filled by the load steps.
    ''' </summary>
    Public Property Pages() As List(Of CLS_Template_Header_Page)
        Get
            Return m_Pages
        End Get
        Set(ByVal value As List(Of CLS_Template_Header_Page))
            m_Pages = value
        End Set
    End Property

    Private m_Fields As CLS_Template_Field_Collection
    ''' <summary>
    ''' A collection supplied here replaces the template query in LoadHeaderControls, but it is
    ''' still re-sorted by tab index before any control is created.
    ''' </summary>
    Public Property Fields() As CLS_Template_Field_Collection
        Get
            Return m_Fields
        End Get
        Set(ByVal value As CLS_Template_Field_Collection)
            m_Fields = value
        End Set
    End Property

    Private m_ProgramMessageStaticBarItem As BarStaticItem
    ''' <summary>
    ''' Optional; when it is Nothing, SetProgramMessage does nothing and no progress text is shown.
    ''' </summary>
    Public Property ProgramMessageStaticBarItem() As BarStaticItem
        Get
            Return m_ProgramMessageStaticBarItem
        End Get
        Set(ByVal value As BarStaticItem)
            m_ProgramMessageStaticBarItem = value
        End Set
    End Property

    Private m_BookDataset As CLS_BookDataset
    ''' <summary>
    ''' Built by LoadBookDocument only if none was supplied. Its HeaderTable decides which fields
    ''' get a control, is the binding target when no BookBindingSource is set, and its first row is
    ''' what SaveDocument writes and reads back.
    ''' </summary>
    Public Property BookDataset() As CLS_BookDataset
        Get
            Return m_BookDataset
        End Get
        Set(value As CLS_BookDataset)
            m_BookDataset = value
        End Set
    End Property

    ''' <summary>
    ''' Only reaches the data when LoadBookDocument builds the dataset itself; it has no effect on a
    ''' dataset supplied through BookDataset.
    ''' </summary>
    Private m_PredefinedFilter As String = "", m_objDocumentUI As CLS_Book_Document
    Public Property PredefinedFilter() As String
        Get
            Return m_PredefinedFilter
        End Get
        Set(value As String)
            m_PredefinedFilter = value
        End Set
    End Property

    ''' <summary>
    ''' LoadHeaderControls replaces this with a new instance on each call, so a value assigned
    ''' before LoadControls is discarded. All the public edit and save methods do nothing when it is
    ''' still Nothing.
    ''' </summary>
    Public Property objDocumentUI As CLS_Book_Document
        Get
            Return m_objDocumentUI
        End Get
        Set(value As CLS_Book_Document)
            m_objDocumentUI = value
        End Set
    End Property

    Private m_BindingSource As BindingSource
    ''' <summary>
    ''' When set, every field editor binds to this source instead of directly to the dataset's
    ''' HeaderTable.
    ''' </summary>
    Public Property BookBindingSource As BindingSource
        Get
            Return m_BindingSource
        End Get
        Set(value As BindingSource)
            m_BindingSource = value
        End Set
    End Property

    Private m_frmNotes As Forms.xEBN180021
    ''' <summary>
    ''' Its note is saved only when the form's DialogResult is OK at save time, after it has been
    ''' given the new document number.
    ''' </summary>
    Public Property frmNotes() As Forms.xEBN180021
        Get
            Return m_frmNotes
        End Get
        Set(ByVal value As Forms.xEBN180021)
            m_frmNotes = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as the system connection string and is used for the external-book check, the dataset
    ''' and, in most cases, the template field query.
    ''' </summary>
    Private m_BookConnectionString As String = CONFIG.SystemConnectionString

    ''' <summary>
    ''' The order matters. The book and template must be known before the dataset is built, the tabs
    ''' must exist before any control is placed on them, and complementary controls are created
    ''' after objDocumentUI is replaced. Each step catches its own errors, so the later steps still
    ''' run after an earlier one fails.
    ''' </summary>
    Public Sub LoadControls()
        Try
            LoadBookConfiguration()
            LoadBookDocument()
            LoadHeaderPages()
            LoadHeaderControls()
            CreateComplementaryControls()
        Catch ex As Exception
            MessageBox.Show($"LoadControls: {ex.Message}")
        Finally
            ' Runs whether the steps succeed or fail, so the status bar item never keeps the last
            ' step's text.
            SetProgramMessage("")
        End Try
    End Sub

    ''' <summary>
    ''' Fills in Book and TemplateId when the caller did not supply them. If Book is still Nothing
    ''' afterwards, reading Book.TemplateId raises an error that the Catch shows, and TemplateId
    ''' stays unset.
    ''' </summary>
    Private Sub LoadBookConfiguration()
        Try
            SetProgramMessage("Obteniendo la configuración del book.")
            If Book Is Nothing Then
                If BookId > 0 Then
                    Dim oBook As New CLS_Book()
                    Book = oBook.GetBook(BookId)
                    ' Only a book fetched here is checked for external data, so isExternalBook can
                    ' become True only on this path.
                    isExternalBook = oBook.CheckAndGetExternalBookData(Book, m_BookConnectionString)
                Else
                    ' Neither a Book nor a positive BookId was given; the message box shows this
                    ' text, and the later steps still run with whatever state they have.
                    Throw New Exception("No ha especificado el book a representar en este panel.")
                End If
            End If
            ' Example: with TemplateId left at 0 and Book.TemplateId 12, the panel uses template
            ' 12; a caller-supplied TemplateId of 5 is kept.
            If TemplateId <= 0 Then
                TemplateId = Book.TemplateId
            End If
        Catch ex As Exception
            MessageBox.Show($"LoadBookConfiguration: {ex.Message}")
        End Try
    End Sub

    Private Sub LoadBookDocument()
        Try
            SetProgramMessage("Cargando los datos a editar...")
            If BookDataset Is Nothing Then
                ' If this constructor fails, BookDataset stays Nothing, and LoadHeaderControls
                ' then fails on its first field when it reads HeaderTable.
                BookDataset = New CLS_BookDataset(m_BookConnectionString, BookId, PredefinedFilter)
            End If
        Catch ex As Exception
            MessageBox.Show($"LoadBookConfiguration: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Creates tabs only for templates with two or more header pages. Tab 0 is always the main
    ''' page, and every other page is appended in list order, so a field's or control's PageIndex is
    ''' its position in that order.
    ''' </summary>
    Private Sub LoadHeaderPages()
        Try
            SetProgramMessage("Obteniendo la configuración de pestañas de encabezado.")
            Dim filterPage As New CLS_TemplateHeaderPageInfo()
            filterPage.TemplateId = TemplateId
            ' This local variable hides the Pages property for the rest of the method.
            Dim Pages As List(Of CLS_TemplateHeaderPageInfo) = CLS_Template_Header_Page.FindBy(filterPage)

            If Pages IsNot Nothing AndAlso Pages.Count > 0 Then
                ' With exactly one page, no tab control is made and all controls are placed on the
                ' scrollable client area.
                If Pages.Count > 1 Then
                    Dim PageMain As New DevExpress.XtraTab.XtraTabPage()
                    PageMain.Text = "Principal"
                    PageMain.AutoScroll = True

                    ' Must be added to the client area before the loop so that the tabs exist when
                    ' LoadHeaderControls and CreateComplementaryControls place controls on them.
                    tbcEncabezado = New DevExpress.XtraTab.XtraTabControl()
                    tbcEncabezado.Dock = DockStyle.Fill
                    tbcEncabezado.TabStop = False
                    tbcEncabezado.ShowToolTips = DevExpress.Utils.DefaultBoolean.True
                    tbcEncabezado.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    tbcEncabezado.TabPages.Add(PageMain)
                    ClientXtraScrollableControl.Controls.Add(tbcEncabezado)

                    For Each page As CLS_TemplateHeaderPageInfo In Pages
                        If page IsNot Nothing Then
                            With page
                                ' A page with Order 0 renames the main tab instead of adding one.
                                ' Example: orders 0, 1, 2 give three tabs at indexes 0, 1 and 2;
                                ' orders 1 and 2 alone give tab 0 named Principal plus tabs 1 and
                                ' 2.
                                If .Order = 0 Then
                                    PageMain.Text = .Name
                                Else
                                    Dim newPage As New DevExpress.XtraTab.XtraTabPage()
                                    newPage.Text = .Name
                                    newPage.Tooltip = .Description
                                    newPage.AutoScroll = True
                                    tbcEncabezado.TabPages.Add(newPage)
                                End If
                            End With
                        End If
                    Next

                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"LoadHeaderPages: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Overridable, so a derived panel can replace how complementary controls are created. It
    ''' requires a positive TemplateId and does nothing unless the book named by
    ''' CLS_ComplementaryTemplateControls.BookName exists.
    ''' </summary>
    Protected Overridable Sub CreateComplementaryControls()
        Try
            SetProgramMessage("Creando los campos complementarios...")

            If TemplateId > 0 Then
                Dim objBook As New CLS_Book()

                If objBook.ChkifBookExists(New CLS_ComplementaryTemplateControls().BookName) Then
                    'Crear Controles Complementarios
                    'Campos complementarios (BookViews)

                    If ComplementaryTemplateControls Is Nothing Then
                        Dim objControls As New CLS_ComplementaryTemplateControls()
                        ' The lookup filters only by TemplateId; a list the caller has already
                        ' assigned is not replaced.
                        ComplementaryTemplateControls = objControls.FindBy(New CLS_ComplementaryTemplateControlInfo() With {.TemplateId = TemplateId})
                    End If

                    If ComplementaryTemplateControls IsNot Nothing Then
                        If ComplementaryTemplateControls.Count > 0 Then
                            For Each oBookViewColumn As CLS_ComplementaryTemplateControlInfo In ComplementaryTemplateControls
                                If oBookViewColumn IsNot Nothing Then

                                    With oBookViewColumn

                                        ' Only Grid and Label types produce a control; entries of
                                        ' any other ControlType are passed over without an error.
                                        Select Case .ControlType
                                            Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Grid
                                                Dim oGCTRL As New CTRL_ComplementaryDataGridView(oBookViewColumn)
                                                oGCTRL.Dock = DockStyle.Fill
                                                ' LoadHeaderControls has already created objDocumentUI,
                                                ' so the grid shares the instance used by the header
                                                ' fields and the save steps.
                                                oGCTRL.DocumentUI = objDocumentUI
                                                If tbcEncabezado IsNot Nothing Then
                                                    ' The grid fills whichever tab its PageIndex
                                                    ' selects, so a tab that holds a grid has no room
                                                    ' left for other docked content.
                                                    tbcEncabezado.TabPages(oBookViewColumn.PageIndex).Controls.Add(oGCTRL)
                                                Else
                                                    ClientXtraScrollableControl.Controls.Add(oGCTRL)
                                                End If
                                            ' Labels are placed by absolute coordinates and sized
                                            ' from the configuration, and unlike grids they are
                                            ' not given objDocumentUI.
                                            Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Label
                                                Dim LblCtrl As New CTRL_ComplementaryLabelXtraUserControl
                                                LblCtrl.ControlConfig = oBookViewColumn
                                                LblCtrl.Height = oBookViewColumn.Height
                                                LblCtrl.Width = oBookViewColumn.Width

                                                Dim NewLblCtrl As CTRL_ComplementaryLabelXtraUserControl = LblCtrl
                                                NewLblCtrl.Location = New System.Drawing.Point(oBookViewColumn.CoordX, oBookViewColumn.CoordY)

                                                If tbcEncabezado IsNot Nothing Then
                                                    tbcEncabezado.TabPages(oBookViewColumn.PageIndex).Controls.Add(NewLblCtrl)
                                                Else
                                                    ClientXtraScrollableControl.Controls.Add(NewLblCtrl)
                                                End If

                                        End Select

                                    End With

                                End If
                            Next
                        End If
                    End If
                End If
            Else
                ' Reached when LoadBookConfiguration could not set a template; the Catch shows the
                ' message and no complementary controls are made.
                Throw New Exception("No fue posible cargar la configuración de la plantilla.")
            End If

        Catch ex As Exception
            MessageBox.Show($"EC110013.CreateComplementaryControls: {ex.Message}")
        End Try

    End Sub

    ''' <summary>
    ''' Creates the shared document object, then one editor per template field whose FieldName is a
    ''' column of the header table. Each editor receives objDocumentUI, is placed on its tab, is
    ''' bound to the data and reports messages back to the status bar.
    ''' </summary>
    Private Sub LoadHeaderControls()
        Try

            ' A fresh instance on each call; the editors created below and the grids created later
            ' all share this one.
            objDocumentUI = New CLS_Book_Document()
            ' HeaderPanel is the tab control when the template has tabs, otherwise the scrollable
            ' client area, the same container the editors are added to.
            If tbcEncabezado IsNot Nothing Then
                objDocumentUI.HeaderPanel = tbcEncabezado
            Else
                objDocumentUI.HeaderPanel = ClientXtraScrollableControl
            End If

            SetProgramMessage("Obteniendo la configuración de campos de encabezado...")
            If Me.Fields Is Nothing Then
                ' The template is read with the "E" argument. The system connection string is used
                ' only when the book is external and the panel is in view mode; otherwise the
                ' book's connection string is used.
                Me.Fields = CLS_Template_Field_Collection.getTemplateFields(TemplateId, "E", IIf(isExternalBook And isView, CONFIG.SystemConnectionString, m_BookConnectionString))
            End If

            ' See if we should sort the fields according to the TabIndex property
            SetProgramMessage("Ordenando los campos para captura...")
            ' Runs on every call, including for a Fields collection supplied by the caller, so
            ' creation order and therefore tab order follow TabIndex.
            Me.Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(Me.Fields)

            SetProgramMessage("Cargando campos de Encabezado...")
            'Add each field as ... well, a field.
            If Not Me.Fields Is Nothing AndAlso Me.Fields.Count > 0 Then

                ' Fields without a matching header column, and FieldType values other than the six
                ' handled below, get no editor and raise no error.
                For Each field As BusinessLayer.CLS_Template_Fields In Me.Fields
                    If Not field Is Nothing Then
                        'Field Is in the original table, so... we'll use the control based on the DataGrid column values.
                        If m_BookDataset.HeaderTable.Columns.Contains(field.FieldName) Then
                            With field
                                ' FieldType is trimmed and upper-cased first, so " texto " and
                                ' "Texto" both select the TEXTO branch.
                                Select Case .FieldType.Trim.ToUpper

                                    Case "TEXTO"
                                        ' Multi-line text fields get a memo editor; all other text
                                        ' fields get a single-line text box. Both follow the same
                                        ' placement, binding and message steps.
                                        If .MultiLine Then
                                            Dim CtrlMemo As New CTRL_MEMO(field, objDocumentUI)

                                            With CtrlMemo
                                                .Book = Me.Book

                                                If tbcEncabezado IsNot Nothing Then
                                                    ' A PageIndex beyond the last tab leaves the editor
                                                    ' out of every container, but it is still bound and
                                                    ' still reports messages.
                                                    If field.PageIndex < tbcEncabezado.TabPages.Count Then
                                                        ' The editor is added to and then removed from tab 0
                                                        ' before it goes to its own tab, and DoEvents lets
                                                        ' the form process pending messages after each
                                                        ' placement.
                                                        tbcEncabezado.TabPages(0).Controls.Add(CtrlMemo)
                                                        tbcEncabezado.TabPages(0).Controls.Remove(CtrlMemo)
                                                        tbcEncabezado.TabPages(field.PageIndex).Controls.Add(CtrlMemo)
                                                        Application.DoEvents()
                                                    End If
                                                Else
                                                    ClientXtraScrollableControl.Controls.Add(CtrlMemo)
                                                End If

                                                ' Binding happens after the editor has been placed,
                                                ' and a BookBindingSource set by the caller takes
                                                ' priority over the raw HeaderTable.
                                                If Me.BookBindingSource IsNot Nothing Then
                                                    .BindTable(Me.BookBindingSource)
                                                Else
                                                    .BindTable(m_BookDataset.HeaderTable)
                                                End If
                                            End With
                                            ' Routes the editor's own status messages to the
                                            ' status bar item through MyMessage.
                                            AddHandler CtrlMemo.My_Message, AddressOf MyMessage

                                        Else
                                            Dim oTitleBox As New CTRL_TEXTO(field, objDocumentUI)
                                            With oTitleBox
                                                .Book = Me.Book

                                                If tbcEncabezado IsNot Nothing Then
                                                    If field.PageIndex < tbcEncabezado.TabPages.Count Then
                                                        tbcEncabezado.TabPages(0).Controls.Add(oTitleBox)
                                                        tbcEncabezado.TabPages(0).Controls.Remove(oTitleBox)
                                                        tbcEncabezado.TabPages(field.PageIndex).Controls.Add(oTitleBox)
                                                        Application.DoEvents()
                                                    End If
                                                Else
                                                    ClientXtraScrollableControl.Controls.Add(oTitleBox)
                                                End If

                                                If Me.BookBindingSource IsNot Nothing Then
                                                    .BindTable(Me.BookBindingSource)
                                                Else
                                                    .BindTable(m_BookDataset.HeaderTable)
                                                End If
                                            End With
                                            AddHandler oTitleBox.My_Message, AddressOf MyMessage

                                        End If

                                    ' Dates, keys, numbers, files and yes/no fields below repeat
                                    ' the text box steps: create with the field and objDocumentUI,
                                    ' set Book, place, bind and hook My_Message.
                                    Case "FECHA"
                                        Dim oDateBox As New CTRL_FECHA(field, objDocumentUI)
                                        With oDateBox
                                            .Book = Me.Book

                                            If tbcEncabezado IsNot Nothing Then
                                                If field.PageIndex < tbcEncabezado.TabPages.Count Then
                                                    tbcEncabezado.TabPages(0).Controls.Add(oDateBox)
                                                    tbcEncabezado.TabPages(0).Controls.Remove(oDateBox)
                                                    tbcEncabezado.TabPages(field.PageIndex).Controls.Add(oDateBox)
                                                    Application.DoEvents()
                                                End If
                                            Else
                                                ClientXtraScrollableControl.Controls.Add(oDateBox)
                                            End If

                                            If Me.BookBindingSource IsNot Nothing Then
                                                .BindTable(Me.BookBindingSource)
                                            Else
                                                .BindTable(m_BookDataset.HeaderTable)
                                            End If
                                        End With
                                        AddHandler oDateBox.My_Message, AddressOf MyMessage

                                    Case "CLAVE"
                                        Dim oKeyControl As New CTRL_CLAVE(field, objDocumentUI)

                                        With oKeyControl
                                            .Book = Me.Book

                                            If tbcEncabezado IsNot Nothing Then
                                                If field.PageIndex < tbcEncabezado.TabPages.Count Then
                                                    tbcEncabezado.TabPages(0).Controls.Add(oKeyControl)
                                                    tbcEncabezado.TabPages(0).Controls.Remove(oKeyControl)
                                                    tbcEncabezado.TabPages(field.PageIndex).Controls.Add(oKeyControl)
                                                    Application.DoEvents()
                                                End If
                                            Else
                                                ClientXtraScrollableControl.Controls.Add(oKeyControl)
                                            End If

                                            If Me.BookBindingSource IsNot Nothing Then
                                                .BindTable(Me.BookBindingSource)
                                            Else
                                                .BindTable(m_BookDataset.HeaderTable)
                                            End If
                                        End With
                                        AddHandler oKeyControl.My_Message, AddressOf MyMessage

                                    Case "NUMERO"
                                        Dim ctrlIUN As New CTRL_NUMERO(field, objDocumentUI)
                                        With ctrlIUN
                                            .Book = Me.Book

                                            If tbcEncabezado IsNot Nothing Then
                                                If field.PageIndex < tbcEncabezado.TabPages.Count Then
                                                    tbcEncabezado.TabPages(0).Controls.Add(ctrlIUN)
                                                    tbcEncabezado.TabPages(0).Controls.Remove(ctrlIUN)
                                                    tbcEncabezado.TabPages(field.PageIndex).Controls.Add(ctrlIUN)
                                                    Application.DoEvents()
                                                End If
                                            Else
                                                ClientXtraScrollableControl.Controls.Add(ctrlIUN)
                                            End If

                                            If Me.BookBindingSource IsNot Nothing Then
                                                .BindTable(Me.BookBindingSource)
                                            Else
                                                .BindTable(m_BookDataset.HeaderTable)
                                            End If
                                        End With
                                        AddHandler ctrlIUN.My_Message, AddressOf MyMessage

                                    ' Files chosen in these editors are stored only after a save,
                                    ' when SaveDocument calls objDocumentUI.AttachFileFields with
                                    ' the book id and the new CVE_ENC.
                                    Case "ARCHIVO"
                                        Dim oFileCtrl As New CTRL_FILE(field, objDocumentUI)
                                        With oFileCtrl
                                            .Book = Me.Book

                                            If tbcEncabezado IsNot Nothing Then
                                                If field.PageIndex < tbcEncabezado.TabPages.Count Then
                                                    tbcEncabezado.TabPages(0).Controls.Add(oFileCtrl)
                                                    tbcEncabezado.TabPages(0).Controls.Remove(oFileCtrl)
                                                    tbcEncabezado.TabPages(field.PageIndex).Controls.Add(oFileCtrl)
                                                    Application.DoEvents()
                                                End If
                                            Else
                                                ClientXtraScrollableControl.Controls.Add(oFileCtrl)
                                            End If

                                            If Me.BookBindingSource IsNot Nothing Then
                                                .BindTable(Me.BookBindingSource)
                                            Else
                                                .BindTable(m_BookDataset.HeaderTable)
                                            End If
                                        End With
                                        AddHandler oFileCtrl.My_Message, AddressOf MyMessage

                                    Case "SINO"
                                        Dim oCheckboxCtrl As New CTRL_CheckBox(field, objDocumentUI)
                                        With oCheckboxCtrl
                                            .Book = Me.Book

                                            If tbcEncabezado IsNot Nothing Then
                                                If field.PageIndex < tbcEncabezado.TabPages.Count Then
                                                    tbcEncabezado.TabPages(0).Controls.Add(oCheckboxCtrl)
                                                    tbcEncabezado.TabPages(0).Controls.Remove(oCheckboxCtrl)
                                                    tbcEncabezado.TabPages(field.PageIndex).Controls.Add(oCheckboxCtrl)
                                                    Application.DoEvents()
                                                End If
                                            Else
                                                ClientXtraScrollableControl.Controls.Add(oCheckboxCtrl)
                                            End If

                                            If Me.BookBindingSource IsNot Nothing Then
                                                .BindTable(Me.BookBindingSource)
                                            Else
                                                .BindTable(m_BookDataset.HeaderTable)
                                            End If
                                        End With
                                        AddHandler oCheckboxCtrl.My_Message, AddressOf MyMessage

                                End Select
                            End With
                        End If

                    End If
                Next field

            End If

        Catch ex As Exception
            MessageBox.Show($"LoadHeaderControls: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Handler for the My_Message event of every field editor; it passes the text to the status
    ''' bar.
    ''' </summary>
    Private Sub MyMessage(ByVal Sender As Object, ByVal e As CLS_MessageEventArgs)
        SetProgramMessage(e.Message)
    End Sub

    ''' <summary>
    ''' Catches its own errors, so a failing status update never stops a load or save step.
    ''' </summary>
    Private Sub SetProgramMessage(ByVal Message As String)
        Try
            If Me.ProgramMessageStaticBarItem IsNot Nothing Then
                Me.ProgramMessageStaticBarItem.Caption = Message
                ' DoEvents lets the new caption repaint while the long load and save steps keep
                ' running on the UI thread.
                Application.DoEvents()
            End If
        Catch ex As Exception
            MessageBox.Show($"SetProgramMessage: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Passes Nothing to bindingHeader, while SaveDocument passes the first header row. Before
    ''' LoadHeaderControls has run it does nothing.
    ''' </summary>
    Public Sub EndEdit()
        Try
            If Not Me.objDocumentUI Is Nothing Then
                Me.objDocumentUI.bindingHeader(Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show($"EndEdit: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to the shared document object; it does nothing before the header controls exist.
    ''' </summary>
    Public Sub CancelEdit()
        Try
            If Not Me.objDocumentUI Is Nothing Then
                Me.objDocumentUI.CancelHeaderEdition()
            End If
        Catch ex As Exception
            MessageBox.Show($"CancelEdit: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Save performs the same call itself before validating, so callers do not need to call this
    ''' first.
    ''' </summary>
    Public Sub CalculateFields()
        Try
            If Not Me.objDocumentUI Is Nothing Then
                Me.objDocumentUI.CalculateFields()
            End If
        Catch ex As Exception
            MessageBox.Show($"CalculateFields: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when objDocumentUI is Nothing or when an error is caught, because the function
    ''' then ends without a Return and gets the Boolean default.
    ''' </summary>
    Public Function DataIsValid() As Boolean
        Try
            If Not Me.objDocumentUI Is Nothing Then
                Return Me.objDocumentUI.DataIsValid()
            End If
        Catch ex As Exception
            MessageBox.Show($"DataIsValid: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the data validates and SaveDocument returns a positive document
    ''' number; every other path ends with the default False.
    ''' </summary>
    Public Function Save() As Boolean
        Try
            SetProgramMessage("Realizando los cálculos previos...")

            If Me.objDocumentUI IsNot Nothing Then
                ' Calculated values are refreshed before validation, so DataIsValid checks the
                ' values that will be saved.
                Me.objDocumentUI.CalculateFields()
            End If

            If DataIsValid() Then

                If Me.objDocumentUI IsNot Nothing Then
                    If SaveDocument(True) > 0 Then
                        Return True
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show($"LoadBookConfiguration: {ex.Message}")
        End Try
    End Function


    'Esta funcion debe ser invocada unicamente desde la Integracion de Libros
    Private Function SaveDocument(ByVal InteractiveMode As Boolean) As Integer
        ' The steps run in a fixed order. Links are saved first, control values are written into
        ' the first header row, and the dataset is updated. The resulting NUM_DOC then keys the
        ' note, the field notes, the attached files, the mandatory program and the mandatory
        ' stored object. When InteractiveMode is False, the progress messages are skipped, except
        ' the one for the document note.
        Try
            If InteractiveMode Then
                SetProgramMessage("Guardando links...")
            End If
            ' Runs before any check of the header table, so links are saved even when the method
            ' later reports that the capture cannot be saved.
            objDocumentUI.SaveLinks()

            If InteractiveMode Then
                SetProgramMessage("Escribiendo valores de controles...")
            End If
            If Not Me.BookDataset.HeaderTable Is Nothing AndAlso Me.BookDataset.HeaderTable.Rows.Count > 0 Then
                ' Only row 0 is written here, and only row 0 is read back afterwards and used for
                ' parameters, so the header is handled as a single row.
                objDocumentUI.bindingHeader(BookDataset.HeaderTable.Rows(0))
                Application.DoEvents()

                If InteractiveMode Then
                    SetProgramMessage("Guardando encabezado y detalle...")
                End If

                Try
                    ' A failed update shows its own warning and leaves at once, so the function
                    ' returns 0 and none of the later steps run.
                    Me.BookDataset.Update()
                Catch ex As Exception
                    MessageBox.Show($"Ocurrió el siguiente error al tratar de grabar el documento: {vbNewLine}{ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Function
                End Try

                Dim Num_Doc As Integer, EncabezadoId As Integer
                ' NUM_DOC is read after the update, so it holds whatever value the update left in
                ' the row. If it is null, Num_Doc stays 0 and CVE_ENC is not read.
                If Not IsDBNull(Me.BookDataset.HeaderTable.Rows(0).Item("NUM_DOC")) Then
                    Num_Doc = CType(Me.BookDataset.HeaderTable.Rows(0).Item("NUM_DOC"), Integer)
                    EncabezadoId = CType(Me.BookDataset.HeaderTable.Rows(0).Item("CVE_ENC"), Integer)
                    ' Assigning the function name here means that an error caught after this point
                    ' still makes the function return this number.
                    SaveDocument = Num_Doc
                End If

                If Num_Doc > 0 Then

                    ' Manejo de nota del documento
                    SetProgramMessage("Guardando nota del documento...")

                    ' The note form must have been closed with OK; otherwise no document note is
                    ' written for this save.
                    If Me.frmNotes IsNot Nothing AndAlso Me.frmNotes.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        frmNotes.Num_Doc = Num_Doc
                        frmNotes.SaveNote()
                    End If

                    If InteractiveMode Then
                        SetProgramMessage("Guardando notas relacionadas a los campos...")
                    End If
                    ' Save notes (if there are any)
                    'Todas las notas tienen que guardarse en funcion del Num_Doc
                    ' We no longer need to check the DataRows to save note records. We'll get them from
                    ' the controls collection instead.
                    objDocumentUI.SaveFieldNotes(Num_Doc)

                    If InteractiveMode Then
                        SetProgramMessage("Guardando archivos relacionados a los campos...")
                    End If
                    'Guardamos los archivos de los controles de archivo.
                    objDocumentUI.AttachFileFields(m_Book.Id, EncabezadoId)


                    'Ejecutamos el proceso obligatorio, si es que lo tiene configurado.
                    If InteractiveMode Then
                        SetProgramMessage("Ejecutando procedimiento obligatorio...")
                    End If

                    ' An empty MandatoryProcess skips this step. A path that does not exist shows
                    ' a message, and the save still counts as successful.
                    If m_Book IsNot Nothing AndAlso Not m_Book.MandatoryProcess.Trim() = "" Then
                        If System.IO.File.Exists(m_Book.MandatoryProcess.Trim) Then

                            Using p As New System.Diagnostics.Process
                                ' The arguments come from MandatoryParameters with placeholders
                                ' replaced by parseParametros, using the document number just
                                ' obtained.
                                p.StartInfo = New System.Diagnostics.ProcessStartInfo(m_Book.MandatoryProcess.Trim(), parseParametros(m_Book.MandatoryParameters.Trim(), Num_Doc))
                                p.Start()
                                ' WaitForExit has no timeout, so the UI thread, and with it Save's
                                ' result, waits until the external program ends.
                                p.WaitForExit()
                            End Using

                        Else
                            MessageBox.Show($"No fue posible ejecutar el proceso obligatorio ya que no encuentro el archivo {m_Book.MandatoryProcess.Trim()}")
                        End If
                    End If

                    'Agregamos la posibilidad de ejecutar un objeto obligatorio.
                    If InteractiveMode Then
                        SetProgramMessage("Ejecutando objeto obligatorio...")
                    End If

                    ' Runs after the external program, and only when the book names an object id
                    ' greater than zero that resolves to a record with a positive Id.
                    If m_Book IsNot Nothing AndAlso m_Book.IdObjetoObligatorio > 0 Then
                        Dim objectsDb As New CLS_ProceduresDbBAL
                        Dim procInfo As CLS_ProceduresDbInfo = objectsDb.GetEntityObjects(m_Book.IdObjetoObligatorio)

                        If procInfo IsNot Nothing AndAlso procInfo.Id > 0 Then
                            Dim newButtom As New CLS_ButtonInfo() With {.MinetraOptionType = CLS_OptionTypeInfo.eMinetraElement.Procedimiento, _
                                                                .Description = procInfo.Description,
                                                                .OptionTypeId = procInfo.Id, _
                                                                .ProcessType = CLS_ButtonInfo.eType.Stored, _
                                                                .ProgramName = "Minetra", _
                                                                .ProgramSectionName = "Integrador", _
                                                                .Prompt = "Prompt"
                                                                 }


                            ' The new document number is passed to the process under the key
                            ' FILTER_RESP01.
                            Dim ht As New Hashtable
                            ht.Add("FILTER_RESP01", Num_Doc)
                            Dim pr As New CLS_Process
                            pr.ExecuteProcess(newButtom, ht)

                        End If
                    End If


                    ' Returning here skips the error message below; that message is reached only
                    ' when NUM_DOC was null or not positive.
                    Return Num_Doc
                End If

                MessageBox.Show("No fue posible obtener el numero de documento", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Else
                ' Reached when the header table is Nothing or has no rows, in which case nothing
                ' beyond the links has been saved.
                MessageBox.Show("Existe un problema al intentar guardar los datos de su captura. Su captura no podrá guardarse.")
            End If
        Catch ex As Exception
            MessageBox.Show($"BookHeaderXtraUserControl.SaveDocument: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Splits the parameter line on single spaces and rebuilds it token by token, with a space
    ''' after each one. &amp;USR and &amp;PASS become the quoted login and password, &amp;CVE_BLOQ
    ''' and &amp;NUM_BLOQ the book id, and &amp;NUM_DOC the document number. Any other token, with
    ''' its &amp; signs removed, is replaced by the quoted header value when it names a header
    ''' column, and is otherwise copied as is.
    ''' </summary>
    Private Function parseParametros(ByVal cLine As String, ByVal num_doc As Integer) As String

        Try
            ' Runs of spaces produce empty tokens; these fall to Case Else, where the
            ' IsNullOrEmpty test drops them.
            Dim columnas() As String = cLine.Split(" ")
            Dim i As Integer
            Dim pLine As String = ""

            If columnas.Length > 0 Then
                For i = 0 To columnas.Length - 1

                    ' Example: with Num_Doc 57 and a header column FOLIO holding "A 1", the line
                    ' "&NUM_DOC &FOLIO /s" becomes 57 "A 1" /s followed by a trailing space.
                    Select Case columnas(i).Trim.ToUpper
                        Case "&USR"
                            pLine &= QuoteArgument(gUsuario.Login) & " "

                        Case "&PASS"
                            pLine &= QuoteArgument(gUsuario.Password) & " "

                        Case "&CVE_BLOQ", "&NUM_BLOQ"
                            ' Both names give the same value, the book's Id.
                            pLine &= m_Book.Id & " "

                        Case "&NUM_DOC"
                            pLine &= num_doc & " "

                        Case Else
                            Dim cColumn As String = columnas(i).Trim

                            If Not String.IsNullOrEmpty(cColumn) Then
                                cColumn = cColumn.Replace("&", "")

                                ' Header values are read from row 0 and trimmed before quoting, so
                                ' they reflect what the save just wrote.
                                If Not String.IsNullOrEmpty(cColumn) AndAlso m_BookDataset.HeaderTable.Columns.Contains(cColumn) Then
                                    pLine &= QuoteArgument(m_BookDataset.HeaderTable.Rows(0)(cColumn).ToString().Trim()) & " "
                                Else
                                    pLine &= cColumn & " "
                                End If
                            End If

                    End Select

                Next
                Return pLine
            Else
                Return ""
            End If

        Catch ex As Exception
            MessageBox.Show("parseParametros: " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Quotes one value so that a Windows program splitting its command line by the usual C runtime
    ''' rules gets it back as a single argument with the same text.
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        ' Values with no whitespace and no quote are returned untouched. Null and empty values
        ' become a pair of quotes, so they still keep their own place among the arguments.
        If String.IsNullOrEmpty(value) Then
            Return New String(ControlChars.Quote, 2)
        End If
        ' Example: C:\temp\file.txt has no blank and no quote, so it is returned unchanged,
        ' backslashes included.
        If value.IndexOfAny(New Char() {" "c, ControlChars.Tab, ControlChars.Lf, ControlChars.Cr, ControlChars.VerticalTab, ControlChars.Quote}) < 0 Then
            Return value
        End If
        Dim sb As New System.Text.StringBuilder()
        sb.Append(ControlChars.Quote)
        ' Backslashes are counted rather than copied, because how many to write depends on what
        ' follows them.
        Dim backslashes As Integer = 0
        For Each c As Char In value
            If c = "\"c Then
                backslashes += 1
            ElseIf c = ControlChars.Quote Then
                ' A quote inside the value is preceded by twice the pending backslashes plus one.
                ' Example: a\"b becomes "a\\\"b", which splits back to a\"b.
                sb.Append("\"c, backslashes * 2 + 1)
                sb.Append(c)
                backslashes = 0
            Else
                ' Before an ordinary character, backslashes have no special meaning and are
                ' written as they were.
                sb.Append("\"c, backslashes)
                sb.Append(c)
                backslashes = 0
            End If
        Next
        ' Trailing backslashes are doubled so that they do not escape the closing quote. Example:
        ' C:\my dir\ becomes "C:\my dir\\".
        sb.Append("\"c, backslashes * 2)
        sb.Append(ControlChars.Quote)
        Return sb.ToString()
    End Function

End Class
End Namespace
