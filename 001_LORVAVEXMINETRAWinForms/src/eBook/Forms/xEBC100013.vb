' Lets a user lay out the header fields of a document template by dragging items onto the
' tbpPrincipal tab page. The Load handler runs once. It resolves the book and possibly an external
' template, then prepares the detail grid, the change and name tables, the data adapters and their
' schemas. After that it loads the active block configuration and, when a template id is set, the
' template itself. ToolBarCampos_MouseDown records the chosen field type in one of the pic flags
' and starts a drag. DragEnter classifies the payload into ajustar and fromPnl, and DragDrop reads
' those flags to build a CLS_Controles, either as a new field or as a copy of a list view item.
' The counters id and idMaximo advance after each control that is placed.
Option Explicit On
Option Infer Off

Imports System.Security.Permissions
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.Forms

    Partial Public Class xEBC100013

#Region "Controls"

#End Region

#Region "Form Variables"

        ''' <summary>
        ''' Checked in Load after a template is loaded; only when it is False are the save, tab
        ''' pages and complementary controls toolbars enabled.
        ''' </summary>
        Private IsInternalBook As Boolean = False
        ''' <summary>
        ''' Used only in Load to read the active dbCONF_BLOQ rows into dsTablas.
        ''' </summary>
        Private daConfig As New CLS_DATA(BookConnectionString)

#End Region

#Region "Class Variables"

        ''' <summary>
        ''' Backs dgDetalle; Load adds one blank row, and TableStyle1 maps onto it through its
        ''' TableName "Detalle".
        ''' </summary>
        Private tablaGrid As New DataTable("Detalle")
        Public TableStyle1 As New DataGridTableStyle

        ''' <summary>
        ''' Passed to each new CLS_Controles and written to dtCambios as id_Tabla; incremented
        ''' together with idMaximo after every placed control.
        ''' </summary>
        Private id As Integer
        ''' <summary>
        ''' Refreshed through ValidaNombresenBD before each toolbar drop, then passed to the new
        ''' control and incremented.
        ''' </summary>
        Private idMaximo As Integer

        ''' <summary>
        ''' ToolBarCampos_MouseDown sets exactly one of these six flags to True, and DragDrop reads
        ''' them in order to pick the type: 1 Clave, 2 Texto, 3 Fecha, 4 Numero, 5 ARCHIVO, 6 SINO.
        ''' </summary>
        Private pic1 As Boolean
        Private pic2 As Boolean
        Private pic3 As Boolean
        Private pic4 As Boolean
        Private pic5 As Boolean
        Private pic6 As Boolean

        ''' <summary>
        ''' Set by DragEnter. It is True only for a dragged Label, and DragDrop then exits without
        ''' doing anything.
        ''' </summary>
        Private ajustar As Boolean
        ''' <summary>
        ''' Set by DragEnter. It is True for toolbar buttons, labels and ToolStripButtons, and False
        ''' for CLS_ListViewItem payloads, which sends DragDrop to the list-copy branch.
        ''' </summary>
        Private fromPnl As Boolean

        ''' <summary>
        ''' Read by DragDrop whenever fromPnl is False, so it must already hold the dragged list
        ''' item before such a drop.
        ''' </summary>
        Private lstViewItemTemp As CLS_ListViewItem

        ''' <summary>
        ''' Load calls SetConnection_ on it after the external-book check; the four adapters below
        ''' are built on its Connection.
        ''' </summary>
        Private Conn As New CLS_DATA(BookConnectionString)
        Private DAClave As New CLS_DATA(BookConnectionString)
        Private DATexto As New CLS_DATA(BookConnectionString)
        Private DANumero As New CLS_DATA(BookConnectionString)
        Private DAConfDoc As New CLS_DATA(BookConnectionString)
        Private DATemporal As New CLS_DATA(BookConnectionString)

        ''' <summary>
        ''' When True, each field created from the toolbar also appends a row to dtCambios.
        ''' </summary>
        Private modificar As Boolean

        ''' <summary>
        ''' Load adds four tables here, ConfDoc, Datos, Claves and Numeros, and fills the schema of
        ''' the last three.
        ''' </summary>
        Private dsConfDoc As New DataSet("ConfDoc")
        Private dsTemporal As New DataSet("TEMPORAL")
        ''' <summary>
        ''' Change log with columns DelAdd, id_Tabla, Seccion, Tipo and Nom_Campo, defined in Load;
        ''' toolbar drops add rows with DelAdd 1 and Seccion "E".
        ''' </summary>
        Public dtCambios As New DataTable("Cambios")
        ''' <summary>
        ''' Holds one NOMBRE row for each control created from the toolbar.
        ''' </summary>
        Private dtNOMBRES As New DataTable("Nombres")

        Private bContinua As Boolean = True
        Private bViewTabOrder As Boolean = False
        Private IsExternalBook As Boolean = False
        ''' <summary>
        ''' Starts as the system connection string; Load passes it to CheckAndGetExternalBookData
        ''' before Conn or daConfig use it.
        ''' </summary>
        Private BookConnectionString As String = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString

        ''' <summary>
        ''' Template id, where 0 means no template. It comes from the constructor, or from the
        ''' external book's TemplateId when the book is external.
        ''' </summary>
        Private Plantilla_ As Integer
        ''' <summary>
        ''' Parent template; only used when loading an existing view, and skipped when it is 0.
        ''' </summary>
        Private PlantillaPadre_ As Integer
        Private dsTablas As DataSet
        Private CVE_BLOQ_ As Integer
        Private esVista_ As Boolean
        Private vistaNueva_ As Boolean
        Private esVirtual_ As Boolean
        Public bookId As Integer

#End Region

        ''' <summary>
        ''' Without a template id, Load hides btnPlantilla and puts focus on txttipodoc so an id can
        ''' be typed.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            InitializeComponent()
            Plantilla_ = 0
            inicio_ = True
            esVista_ = False
            vistaNueva_ = False
            CVE_BLOQ_ = 0
            esVirtual_ = False
        End Sub

        ''' <summary>
        ''' With a nonzero id, Load fills txttipodoc and calls Find_doc on the first load.
        ''' </summary>
        Public Sub New(pTemplateId As Integer)
            MyBase.New()
            InitializeComponent()
            Plantilla_ = pTemplateId
            inicio_ = True
            esVista_ = False
            vistaNueva_ = False
            CVE_BLOQ_ = 0
            esVirtual_ = False
        End Sub

#Region "PROPIEDADES"
        ''' <summary>
        ''' True from both constructors; Load performs the template loading only while it is True
        ''' and then clears it.
        ''' </summary>
        Private inicio_ As Boolean

        Public Property esVista() As Boolean
            Get
                Return esVista_
            End Get
            Set(ByVal value As Boolean)
                esVista_ = value
            End Set
        End Property

        Public Property VistaNueva() As Boolean
            Get
                Return vistaNueva_
            End Get
            Set(ByVal value As Boolean)
                vistaNueva_ = value
            End Set
        End Property
        Public Property esVirtual() As Boolean
            Get
                Return esVirtual_
            End Get
            Set(ByVal value As Boolean)
                esVirtual_ = value
            End Set
        End Property
        Public Property CVE_BLOQ() As Integer
            Get
                Return CVE_BLOQ_
            End Get
            Set(ByVal value As Integer)
                CVE_BLOQ_ = value
            End Set
        End Property
        Public Property ViewTabOrder() As Boolean
            Get
                Return bViewTabOrder
            End Get
            Set(ByVal value As Boolean)
                bViewTabOrder = value
            End Set
        End Property
        ''' <summary>
        ''' When True, Load calls PrepareForCopyTemplate after the template has been loaded.
        ''' </summary>
        Public Property BePrepareForCopyTemplate As Boolean
#End Region

        ''' <summary>
        ''' Carga del formulario
        ''' </summary>
        ''' <param name="sender">Objeto que envio el evento</param>
        ''' <param name="e">Información del evento</param>
        Private Sub xEBC100013_Load(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles MyBase.Load

            ' Clearing bStart makes the setup below run only on the first Load.
            If bStart Then

                bStart = False

                If bEnableEvents Then

                    Try

                        ' Events are suppressed during setup and re-enabled in the outer Finally,
                        ' even when an exception occurs.
                        bEnableEvents = False

                        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                        FormNameBarStaticItem.Caption = Me.Name
                        UserNameBarStaticItem.Caption = ""

                        Try

                            ' The form is shown before the slow work, and DoEvents lets the status
                            ' label and progress bar repaint between steps.
                            Show()

                            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                            lblEstatus.Visible = True
                            Application.DoEvents()

                            'COMPROBACION, EL LIBRO PARTICIPANTE SE ENCUENTRA EN OTRO BOOK
                            'si encuentra que el libro esta en otro Book, obtiene el nuevo BookConnectionString
                            Dim _CLS_Book As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                            Dim ObjBook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = _CLS_Book.GetBook(bookId)
                            ' When the book lives in another book, the external book's TemplateId
                            ' replaces the constructor's template id.
                            IsExternalBook = _CLS_Book.CheckAndGetExternalBookData(ObjBook, BookConnectionString)
                            If IsExternalBook = True Then
                                Plantilla_ = ObjBook.TemplateId
                            End If

                            AddHandler dgDetalle.ColumnSequenceChanged, AddressOf dgDetalle_ColumnSequenceChanged

                            dgDetalle.DataSource = tablaGrid

                            ' The grid shows one blank row from the start.
                            tablaGrid.Rows.Add(tablaGrid.NewRow())

                            ' Ten increments of 10 are made across Load, 100 in total.
                            pgrbar.Value += 10
                            lblEstatus.Text = "Estableciendo estilos..."
                            Application.DoEvents()

                            TableStyle1.MappingName = tablaGrid.TableName
                            TableStyle1.AlternatingBackColor = Color.GhostWhite
                            TableStyle1.BackColor = Color.GhostWhite
                            TableStyle1.ForeColor = Color.MidnightBlue
                            TableStyle1.GridLineColor = Color.RoyalBlue
                            TableStyle1.HeaderBackColor = Color.MidnightBlue
                            TableStyle1.HeaderFont = New Font("Tahoma", 8, FontStyle.Bold)
                            TableStyle1.HeaderForeColor = Color.Lavender
                            TableStyle1.LinkColor = Color.Teal
                            TableStyle1.SelectionBackColor = Color.MediumSlateBlue
                            TableStyle1.SelectionForeColor = Color.White
                            TableStyle1.AllowSorting = False

                            pgrbar.Value += 10

                            ' Columns are added only here; the bStart guard prevents adding them
                            ' twice, which would fail on duplicate names.
                            dtCambios.Columns.Add("DelAdd", GetType(Integer))
                            dtCambios.Columns.Add("id_Tabla", GetType(Integer))
                            dtCambios.Columns.Add("Seccion", GetType(String))
                            dtCambios.Columns.Add("Tipo", GetType(String))
                            dtCambios.Columns.Add("Nom_Campo", GetType(String))

                            dtNOMBRES.Columns.Add("NOMBRE", GetType(String))

                            lblEstatus.Text = "Estableciendo conexiones..."
                            Application.DoEvents()

                            pgrbar.Value += 10
                            ' The connection is set after the external-book check, so the adapters
                            ' below use the resolved connection string.
                            Conn.SetConnection_(BookConnectionString)

                            pgrbar.Value += 10
                            DAConfDoc.SetDataAdapter_("SELECT * FROM dbCONF_DOC", Conn.Connection)

                            pgrbar.Value += 10
                            DAClave.SetDataAdapter_("SELECT * FROM dbDOC_CVE02", Conn.Connection)

                            pgrbar.Value += 10
                            DATexto.SetDataAdapter_("SELECT * FROM dbDOC_GRL01", Conn.Connection)

                            pgrbar.Value += 10
                            DANumero.SetDataAdapter_("SELECT * FROM dbDOC_NUM03", Conn.Connection)

                            lblEstatus.Text = "Obteniendo esquemas..."
                            Application.DoEvents()

                            ' The tables must exist before FillSchema, which targets them by name.
                            dsConfDoc.Tables.Add("ConfDoc")
                            dsConfDoc.Tables.Add("Datos")
                            dsConfDoc.Tables.Add("Claves")
                            dsConfDoc.Tables.Add("Numeros")

                            pgrbar.Value += 10
                            ' SchemaType.Mapped copies column definitions through the adapter's
                            ' mappings and loads no rows.
                            DATexto.DataAdapter.FillSchema(dsConfDoc.Tables("Datos"), SchemaType.Mapped)
                            DAClave.DataAdapter.FillSchema(dsConfDoc.Tables("Claves"), SchemaType.Mapped)
                            DANumero.DataAdapter.FillSchema(dsConfDoc.Tables("Numeros"), SchemaType.Mapped)

                            pgrbar.Value += 10
                            pgrbar.Value += 10

                            deshabilita_ToolbarInicial()

                            pgrbar.Visible = False
                            Cursor = Cursors.Default

                            lsvCampos.Visible = False

                            lblEstatus.Text = "Inicializando Objetos..."
                            Application.DoEvents()

                            dsTablas = New DataSet("TablasPrincipales")

                            If inicio_ Then

                                ' Only block configurations with ESTATUS 'A' are loaded, into the
                                ' table "dbConf_Bloq" of dsTablas.
                                daConfig.SetDataAdapter_("SELECT * FROM dbCONF_BLOQ WHERE ESTATUS = 'A'", BookConnectionString)
                                daConfig.DataAdapter.Fill(dsTablas, "dbConf_Bloq")
                                ' For a nonzero template, the id goes into txttipodoc so Find_doc
                                ' can load that document type.
                                If Not Plantilla_ = 0 Then
                                    txttipodoc.Enabled = True
                                    txttipodoc.Text = CStr(Plantilla_)
                                    Find_doc()

                                    ' A new view clears the id and description and starts from the
                                    ' fields of Plantilla_ as base fields. An existing view loads
                                    ' the fields of PlantillaPadre_ when one is set.
                                    If esVista_ Then
                                        If vistaNueva_ Then
                                            txttipodoc.Text = ""
                                            txtdescripcion.Text = ""
                                            CamposPlantilla(Plantilla_)
                                            initAllCamposBase()
                                        Else
                                            If Not PlantillaPadre_ = 0 Then
                                                CamposPlantilla(PlantillaPadre_)
                                            End If
                                        End If

                                    End If

                                    ' Locked after loading so the loaded template id cannot be
                                    ' edited.
                                    txttipodoc.Enabled = False

                                    If IsInternalBook = False Then
                                        SaveBarButtonItem.Enabled = True
                                        TabPagesBarButtonItem.Enabled = True
                                        toolCompControls.Enabled = True
                                    End If

                                    If BePrepareForCopyTemplate Then
                                        PrepareForCopyTemplate()
                                    End If

                                Else
                                    btnPlantilla.Visible = False
                                    txttipodoc.Focus()
                                End If
                                inicio_ = False
                            End If

                            lblEstatus.Visible = False

                            Application.DoEvents()

                        Catch ex As Exception
                            ' Any setup error is shown with the method name prefixed, and the
                            ' outer Finally still restores the cursor and events.
                            MessageBox.Show(String.Format("xEBC100013_Load: {0}", ex.Message))
                        Finally
                        End Try

                    Finally

                        SetProgramMessage("")
                        bEnableEvents = True

                        Me.Cursor = System.Windows.Forms.Cursors.Default

                    End Try

                End If

            End If

        End Sub

        ''' <summary>
        ''' Maps the cursor's x position in ToolBarCampos to a fixed pixel band: up to 41 Clave, 83
        ''' Texto, 128 Fecha, 183 Numero, 238 file and 293 check box. For example, x = 100 falls in
        ''' the third band, so pic3 is set and tbbfecha is dragged. A click beyond 293 starts no
        ''' drag.
        ''' </summary>
        Private Sub ToolBarCampos_MouseDown(sender As Object, e As MouseEventArgs) Handles ToolBarCampos.MouseDown

            Dim p As Point = CType(Me.ToolBarCampos, Control).PointToClient(MousePosition)

            Dim btnSize As Size = ToolBarCampos.ButtonSize

            Dim bitSeparado As Integer = btnSize.Width

            If p.X > 0 And p.X <= 41 Then

                pic1 = True
                pic2 = False
                pic3 = False
                pic4 = False
                pic5 = False
                pic6 = False

                ' DoDragDrop does not return until the drop ends, so DragDrop already sees the pic
                ' flag set here; PartialPush toggles only afterwards.
                ToolBarCampos.DoDragDrop(data:=Me.tbbclave, allowedEffects:=DragDropEffects.Copy)
                tbbclave.PartialPush = Not (tbbclave.PartialPush)
            ElseIf p.X > 41 And p.X <= 83 Then

                pic1 = False
                pic2 = True
                pic3 = False
                pic4 = False
                pic5 = False
                pic6 = False

                ToolBarCampos.DoDragDrop(data:=Me.tbbtexto, allowedEffects:=DragDropEffects.Copy)
                tbbtexto.PartialPush = Not (tbbtexto.PartialPush)
            ElseIf p.X > 83 And p.X <= 128 Then

                pic1 = False
                pic2 = False
                pic3 = True
                pic4 = False
                pic5 = False
                pic6 = False

                ToolBarCampos.DoDragDrop(data:=Me.tbbfecha, allowedEffects:=DragDropEffects.Copy)
                tbbfecha.PartialPush = Not (tbbfecha.PartialPush)
            ElseIf p.X > 128 And p.X <= 183 Then

                pic1 = False
                pic2 = False
                pic3 = False
                pic4 = True
                pic5 = False
                pic6 = False

                ToolBarCampos.DoDragDrop(data:=Me.tbbnumero, allowedEffects:=DragDropEffects.Copy)
                tbbnumero.PartialPush = Not (tbbnumero.PartialPush)
            ElseIf p.X > 183 And p.X <= 238 Then

                pic1 = False
                pic2 = False
                pic3 = False
                pic4 = False
                pic5 = True
                pic6 = False

                ToolBarCampos.DoDragDrop(data:=Me.tbbFile, allowedEffects:=DragDropEffects.Copy)
                tbbFile.PartialPush = Not (tbbFile.PartialPush)
            ElseIf p.X > 238 And p.X <= 293 Then

                pic1 = False
                pic2 = False
                pic3 = False
                pic4 = False
                pic5 = False
                pic6 = True

                ' The payload is a ToolBarButton, which DragEnter accepts as a toolbar drag; the
                ' field type comes from pic6, not from the payload.
                ToolBarCampos.DoDragDrop(data:=Me.tbbFile, allowedEffects:=DragDropEffects.Copy)
                tbbCheckBox.PartialPush = Not (tbbCheckBox.PartialPush)

            End If
        End Sub

        ''' <summary>
        ''' Drags the ToolStripButton itself; DragDrop passes it to AddComplementaryControl instead
        ''' of building a field.
        ''' </summary>
        Private Sub tsbGrid_MouseDown(sender As Object, e As MouseEventArgs) Handles tsbGrid.MouseDown, LabelToolStripButton.MouseDown
            toolCompControls.DoDragDrop(data:=sender, allowedEffects:=DragDropEffects.Copy)
        End Sub

        ''' <summary>
        ''' The checks run in order, ToolBarButton, Label, CLS_ListViewItem, then ToolStripButton;
        ''' any other payload gets DragDropEffects.None, so no drop is allowed.
        ''' </summary>
        Private Sub pnlEncabezado_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles tbpPrincipal.DragEnter

            If e.Data.GetDataPresent(GetType(System.Windows.Forms.ToolBarButton)) Then
                e.Effect = DragDropEffects.Copy

                ajustar = False

                fromPnl = True

            ElseIf (e.Data.GetDataPresent(GetType(System.Windows.Forms.Label))) Then

                e.Effect = DragDropEffects.Copy

                ajustar = True

                fromPnl = True

            ElseIf (e.Data.GetDataPresent(GetType(CLS_ListViewItem))) Then

                e.Effect = DragDropEffects.Copy

                ajustar = False

                fromPnl = False

            ElseIf (e.Data.GetDataPresent(GetType(ToolStripButton))) Then

                e.Effect = DragDropEffects.Copy

                ajustar = False

                fromPnl = True

            Else

                e.Effect = DragDropEffects.None

            End If

        End Sub


        Private Sub pnlEncabezado_DragDrop(sender As Object, e As DragEventArgs) Handles tbpPrincipal.DragDrop

            ' The drop point is converted to the client coordinates of the tab page that raised
            ' the event, and controls are placed there.
            Dim p As System.Drawing.Point = sender.PointToClient(MousePosition)
            Dim dr As DataRow
            Dim sNombre As String

            If fromPnl Then
                If ajustar Then Exit Sub
                If e.Data.GetDataPresent(GetType(ToolStripButton)) Then

                    AddComplementaryControl(CType(e.Data.GetData(GetType(ToolStripButton)),
                                                  ToolStripButton),
                                            sender,
                                            p)

                Else

                    ' idMaximo is refreshed before use, so a new field's number reflects names
                    ' already stored in the database.
                    idMaximo = ValidaNombresenBD(idMaximo)

                    Dim cControl As New CLS_Controles(esVista_)

                    'obVariables y envio a clase
                    cControl.ID = id
                    cControl.idMaximo = idMaximo
                    cControl.FromToolbar = True

                    If pic1 Then
                        cControl.TipoCampo = "Clave"

                    ElseIf pic2 Then
                        cControl.TipoCampo = "Texto"
                    ElseIf pic3 Then
                        cControl.TipoCampo = "Fecha"
                    ElseIf pic4 Then
                        cControl.TipoCampo = "Numero"
                        ' Numeric fields each need a letter; when getNextLetter returns nothing or
                        ' blank, the method exits before any control is created or any counter
                        ' changes.
                        sNombre = getNextLetter()
                        If sNombre Is Nothing OrElse sNombre.Trim = String.Empty Then
                            MessageBox.Show("No podrá guardar este campo debido a que ya superó el numero máximo de campos numéricos.", _
                                  "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                        cControl.Letra = sNombre
                    ElseIf pic5 Then
                        cControl.TipoCampo = "ARCHIVO"
                    ElseIf pic6 Then
                        cControl.TipoCampo = "SINO"
                    End If

                    ' Places the control at p on the tab page, and only then records its name and
                    ' hooks its events.
                    cControl.addControl(sender, p)
                    dr = dtNOMBRES.NewRow
                    dr.Item("NOMBRE") = cControl.Nombre
                    dtNOMBRES.Rows.Add(dr)

                    ' Double-click, delete and base-field events from the control are routed to
                    ' this form.
                    AddHandler cControl.Mi_DobleClick, AddressOf Labels_Click
                    AddHandler cControl.BorrarClick, AddressOf EventoBorrarEnc
                    AddHandler cControl.SetCampoBase, AddressOf SetCampoBase


                    ' In modify mode, the addition is logged with DelAdd 1, the current id and
                    ' section "E", with a Tipo matching the pic flag.
                    If modificar Then

                        Dim DRowModifica As DataRow

                        DRowModifica = Me.dtCambios.NewRow

                        DRowModifica.Item("DelAdd") = 1
                        DRowModifica.Item("id_Tabla") = Me.id
                        DRowModifica.Item("Seccion") = "E"
                        DRowModifica.Item("Nom_Campo") = cControl.Nombre

                        If pic1 Then
                            DRowModifica.Item("Tipo") = "Clave"

                        ElseIf pic2 Then
                            DRowModifica.Item("Tipo") = "Texto"
                        ElseIf pic3 Then
                            DRowModifica.Item("Tipo") = "Fecha"
                        ElseIf pic4 Then
                            DRowModifica.Item("Tipo") = "Numero"
                        ElseIf pic5 Then
                            DRowModifica.Item("Tipo") = "ARCHIVO"
                        ElseIf pic6 Then
                            DRowModifica.Item("Tipo") = "SINO"
                        End If

                        dtCambios.Rows.Add(DRowModifica)

                    End If

                    ' Both counters advance only after a successful placement, so the next control
                    ' gets the next id.
                    id += 1
                    idMaximo += 1
                End If

            Else
                ' True when TipoCampo is one of Clave, Texto, Fecha, Numero, ARCHIVO or SINO; for
                ' any other type the drop is ignored without a message.
                If Not (lstViewItemTemp.TipoCampo <> "Clave" AndAlso _
                     lstViewItemTemp.TipoCampo <> "Texto" AndAlso _
                     lstViewItemTemp.TipoCampo <> "Fecha" AndAlso _
                      lstViewItemTemp.TipoCampo <> "Numero" AndAlso _
                       lstViewItemTemp.TipoCampo <> "ARCHIVO") OrElse lstViewItemTemp.TipoCampo = "SINO" Then
                    ' Only header-section ("E") fields may be dropped here; any other section gets
                    ' the detail-field warning.
                    If lstViewItemTemp.TipoSec.Trim = "E" Then
                        ' ControlyaExiste prevents a second copy of the same field, including one
                        ' that is hidden on the panel.
                        If Not ControlyaExiste(lstViewItemTemp, True) Then

                            ' Rebuilds the field from the list item, copying its configuration one
                            ' property at a time before placing it.
                            Dim cControl As New CLS_Controles(esVista_)

                            cControl.ID = id
                            cControl.idMaximo = idMaximo
                            cControl.FromToolbar = False
                            cControl.TipoCampo = lstViewItemTemp.TipoCampo()
                            cControl.Descripcion = lstViewItemTemp.Descripcion()
                            cControl.Campo_Filtro = lstViewItemTemp.Campo_Filtro()
                            cControl.Campo_Padre = lstViewItemTemp.Campo_Padre()
                            cControl.Configuracion = lstViewItemTemp.Configuracion()
                            cControl.Documentacion = lstViewItemTemp.Documentacion()
                            cControl.Duplicado = lstViewItemTemp.Duplicado()
                            cControl.Es_Campo_Llave_BNG = lstViewItemTemp.Es_Campo_Llave_BNG()
                            cControl.esCampoBase = lstViewItemTemp.EsCampoBase()
                            cControl.Formula = lstViewItemTemp.Formula()
                            cControl.FuncionAutomatica = lstViewItemTemp.FuncionAutomatica()
                            cControl.FuncionEspecial = lstViewItemTemp.FuncionEspecial()
                            cControl.ID_Datos = lstViewItemTemp.ID_Datos()
                            cControl.ID_Plantilla = lstViewItemTemp.ID_Plantilla

                            ' An existing letter is kept; otherwise the next free letter is
                            ' assigned, and when none is left the drop is cancelled before
                            ' placement.
                            If lstViewItemTemp.TipoCampo.Trim.ToUpper = "NUMERO" Then
                                If lstViewItemTemp.Letra().Trim <> "" Then
                                    cControl.Letra = lstViewItemTemp.Letra()
                                Else
                                    sNombre = getNextLetter()
                                    If sNombre Is Nothing OrElse sNombre.Trim = String.Empty Then
                                        MessageBox.Show("No podrá guardar este campo debido a que ya superó el numero máximo de campos numéricos.", _
                                              "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                    cControl.Letra = sNombre
                                End If
                            End If

                            cControl.LinkaVista = lstViewItemTemp.LinkaVista()
                            cControl.LinkToBook = lstViewItemTemp.LinkToBook()
                            cControl.UseColor = lstViewItemTemp.UseColor
                            cControl.Longitud = lstViewItemTemp.Longitud()
                            cControl.Multiple = lstViewItemTemp.Multiple()
                            cControl.Nombre = lstViewItemTemp.Nombre()
                            cControl.Nombre_Campo_BNG = lstViewItemTemp.Nombre_Campo_BNG()
                            cControl.Obligatorio = lstViewItemTemp.Obligatorio()
                            cControl.Oculto = lstViewItemTemp.Oculto()
                            cControl.OrdenCalculo = lstViewItemTemp.OrdenCalculo()
                            cControl.Password = lstViewItemTemp.Password()
                            cControl.Relacional = lstViewItemTemp.Relacional()
                            cControl.SoloLectura = lstViewItemTemp.SoloLectura()
                            cControl.Tabla_BNG = lstViewItemTemp.Tabla_BNG
                            cControl.TablaPassword = lstViewItemTemp.TablaPassword
                            cControl.Validacion = lstViewItemTemp.Validacion
                            cControl.ValidacionEspecial = lstViewItemTemp.ValidacionEspecial
                            cControl.WebService = lstViewItemTemp.WebService
                            cControl.Width = lstViewItemTemp.Width
                            cControl.Multilinea = lstViewItemTemp.Multilinea
                            cControl.FieldIsEmail = lstViewItemTemp.FieldIsEmail
                            cControl.addControl(sender, p)

                            ' The ItemCheck handler is detached while the focused item is marked
                            ' as checked, so lsvCampos_ItemCheck does not run for this change.
                            RemoveHandler lsvCampos.ItemCheck, AddressOf lsvCampos_ItemCheck
                            lsvCampos.FocusedItem.Checked = True
                            AddHandler lsvCampos.ItemCheck, AddressOf lsvCampos_ItemCheck

                            AddHandler cControl.Mi_DobleClick, AddressOf Labels_Click
                            AddHandler cControl.BorrarClick, AddressOf EventoBorrarEnc
                            AddHandler cControl.SetCampoBase, AddressOf SetCampoBase
                            ' Unlike the toolbar branch, this branch adds no row to dtNOMBRES or
                            ' dtCambios.
                            id += 1
                            idMaximo += 1

                        Else
                            MessageBox.Show("El Control ya existe dentro del panel, es posible que el control este oculto", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        MessageBox.Show(String.Format("El campo ({0}) no puede ser agregado en esta sección debido a que es de detalle",
                                      lstViewItemTemp.Descripcion.Trim), _
                                       "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            End If

        End Sub

    End Class
End Namespace
