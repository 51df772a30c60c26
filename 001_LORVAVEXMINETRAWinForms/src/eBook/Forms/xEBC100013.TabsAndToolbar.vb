Imports DevExpress.XtraGrid.Columns
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms.EncabezadosP
Namespace eBook.Forms

Partial Public Class xEBC100013

#Region "Atributos"

#End Region

    Private Sub LoadComplementaryControls(ByVal TemplateId As Int32)

        Try

            Dim ComplementaryTemplateControl As New CLS_ComplementaryTemplateControlInfo
            ComplementaryTemplateControl.TemplateId = TemplateId

            Dim ComplementaryTemplateControls As New CLS_ComplementaryTemplateControls

            Dim ComplementaryTemplateControlCollection As List(Of CLS_ComplementaryTemplateControlInfo)

            ComplementaryTemplateControlCollection = ComplementaryTemplateControls.FindBy(ComplementaryTemplateControl)


            ' A Nothing or empty result adds no controls and shows no message.
            If ComplementaryTemplateControlCollection IsNot Nothing AndAlso
                ComplementaryTemplateControlCollection.Count > 0 Then

                ' This loop reuses the variable that held the FindBy filter, so after the loop it
                ' refers to the last item found, not to the filter.
                For Each ComplementaryTemplateControl In ComplementaryTemplateControlCollection

                    If ComplementaryTemplateControl IsNot Nothing Then

                        Select Case ComplementaryTemplateControl.ControlType

                            Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Table

                                Dim ComplementaryDataGridView As New CTRL_ComplementaryDataGridView(ComplementaryTemplateControl, True)
                                ' Table controls fill their whole page, while labels keep their
                                ' own size and position.
                                ComplementaryDataGridView.Dock = DockStyle.Fill

                                ' The guard skips any control whose PageIndex is not below the tab
                                ' count, so a control saved for a page that no longer exists is
                                ' dropped without a message instead of making TabPages(...) throw.
                                If tbcEncabezado.TabPages.Count > ComplementaryTemplateControl.PageIndex Then

                                    tbcEncabezado.TabPages(CInt(ComplementaryTemplateControl.PageIndex)).Controls.Add(ComplementaryDataGridView)

                                End If

                            Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Label

                                Dim ComplementaryLabelXtraUserControl As New CTRL_ComplementaryLabelXtraUserControl()

                                ComplementaryLabelXtraUserControl.ControlConfig = ComplementaryTemplateControl
                                ComplementaryLabelXtraUserControl.IsInEditMode = True

                                If tbcEncabezado.TabPages.Count > ComplementaryTemplateControl.PageIndex Then

                                    tbcEncabezado.TabPages(CInt(ComplementaryTemplateControl.PageIndex)).Controls.Add(ComplementaryLabelXtraUserControl)

                                End If


                        End Select

                    End If

                Next

            End If

        Catch ex As Exception

            MessageBox.Show("EC100012.LoadComplementaryControls: " & ex.Message)

        End Try

    End Sub

    Private Sub QuitaLabels()
        ' An empty list makes the next Chk4MainPage rebuild the default main page.
        _arrPages = New List(Of CLS_TemplateHeaderPageInfo)
        'tomando en cuenta que cuando retira un label positivamente este se encuentra en la pagina acutal
        'del TabPage
        'Obteniendo la lista de colecciones de cajas
        tbpPrincipal.Controls.Clear()
        tbpPrincipal.Text = "Principal"
        ' This removes every tab, including extra pages, so after the reset tbpPrincipal is the
        ' only page.
        tbcEncabezado.TabPages.Clear()
        'Volviendo a agregar el TabPage principal
        tbcEncabezado.TabPages.Add(tbpPrincipal)

        'tomando en cuanta que una vez que se libera una plantilla se borran todos los renglones agregados en el 
        'grid con el fin de que al dar de alta una nueva plantilla esta empiece con un grid vacío
        tablaGrid.Columns.Clear()
        'Creando una instancia a la tabla de estilos que regirá como va a comportarse el grid en cuanto a estilos
        TableStyle1.GridColumnStyles.Clear()
        ' Unlike QuitaLabels2, this keeps the same TableStyle1 object and leaves idLetra and the
        ' main page's Tag and tooltip unchanged.
        dgDetalle.TableStyles.Clear()

        ' The old table is disposed and a new one named "Detalle" takes its place, with one blank
        ' row, so the grid shows an empty line to edit.
        tablaGrid.Dispose()

        tablaGrid = New DataTable("Detalle")

        Dim linea As DataRow
        linea = tablaGrid.NewRow()
        tablaGrid.Rows.Add(linea)

        dgDetalle.DataSource = tablaGrid

        'tomando en cuanta que una vez que se libera una plantilla se borra contador de el número de
        'cajas de texto agregadas para que en la siquiente plantilla inicie con el contador en 0 para
        'poder agregarle el número y de esta manera poder llevar un control de las cajas que se encuentran
        'agregadas en la plantilla y hacerle elmínimo nuevamente, pues ya que se sigue teniendo el contador en
        ' el limite y no se sigue avanzando para identificar el número de caja capturaba de letras

        id = 0
        idGrid = 0
        idMaximo = 0
        ' Pending changes recorded for the previous template are discarded.
        dtCambios.Rows.Clear()

    End Sub

    Private Sub QuitaLabels2()
        _arrPages = New List(Of CLS_TemplateHeaderPageInfo)
        'tomando en cuenta que cuando retira un label positivamente este se encuentra en la pagina acutal
        'del TabPage
        'Obteniendo la lista de colecciones de cajas
        tbpPrincipal.Controls.Clear()
        ' Tag holds a page Id elsewhere in this form. Resetting it to 0 keeps the previous
        ' template's page Id from carrying over.
        tbpPrincipal.Tag = 0
        tbpPrincipal.Text = "Principal"
        tbpPrincipal.ToolTipText = "Pagina default para encabezado."
        tbcEncabezado.TabPages.Clear()
        'Volviendo a agregar el TabPage principal
        tbcEncabezado.TabPages.Add(tbpPrincipal)

        'tomando en cuanta que una vez que se libera una plantilla se borran todos los renglones agregados en el 
        'grid con el fin de que al dar de alta una nueva plantilla esta empiece con un grid vacío
        tablaGrid.Columns.Clear()
        'Creando una instancia a la tabla de estilos que regirá como va a comportarse el grid en cuanto a estilos
        TableStyle1.GridColumnStyles.Clear()
        dgDetalle.TableStyles.Clear()

        tablaGrid.Dispose()
        ' TableStyle1 is public, so any reference to the old style held outside this method now
        ' points to a disposed object.
        TableStyle1.Dispose()

        tablaGrid = New DataTable("Detalle")

        TableStyle1 = New DataGridTableStyle

        ' One blank row so the new grid is not empty.
        tablaGrid.Rows.Add(tablaGrid.NewRow())

        'asignando el nombre de la tabla a la que regirá esta tabla de estilos
        TableStyle1.MappingName = tablaGrid.TableName

        'Asignandole color a la pantalla
        'PARA LA TABLA DE ESTILOS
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

        dgDetalle.DataSource = tablaGrid

        'tomando en cuanta que una vez que se libera una plantilla se borra contador de el número de
        'cajas de texto agregadas para que en la siquiente plantilla inicie con el contador en 0 para
        'poder agregarle el número y de esta manera poder llevar un control de las cajas que se encuentran
        'agregadas en la plantilla y hacerle elmínimo nuevamente, pues ya que se sigue teniendo el contador en
        ' el limite y no se sigue avanzando para identificar el número de caja capturaba de letras

        id = 0
        idGrid = 0
        idLetra = 0
        idMaximo = 0
        ' idLetra is reset here as well, unlike QuitaLabels.
        dtCambios.Rows.Clear()

    End Sub

    Private Sub Chk4MainPage()
        Try

            ' The default page is only created when there are no pages. An existing list is left
            ' as it is, even if it has no page with Order 0.
            If _arrPages Is Nothing OrElse _arrPages.Count = 0 Then
                _arrPages = New List(Of CLS_TemplateHeaderPageInfo)

                Dim PaginaPrincipal As New CLS_TemplateHeaderPageInfo
                With PaginaPrincipal
                    ' Without a current template, TemplateId keeps its default value.
                    If _ActualTemplate IsNot Nothing Then
                        .TemplateId = _ActualTemplate.Id
                    End If
                    .Name = "Principal"
                    .Description = "Pagina default para encabezado."
                    .Order = 0
                End With
                _arrPages.Add(PaginaPrincipal)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función EC100012.CreateMainPage({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub CreaTabPages(ByVal template_id As Integer)
        Dim P As TabPage

        Try
            ' A result that is not positive is treated as a database without header-page support,
            ' and no tabs are built.
            If CLS_TEMPLATEENCPAGES.getInternalBookId() > 0 Then
                If _ActualTemplate IsNot Nothing Then

                    ' When Pages is Nothing or empty, Chk4MainPage replaces _arrPages with a new
                    ' list holding only the main page, and that list is not stored back into
                    ' _ActualTemplate.
                    _arrPages = _ActualTemplate.Pages

                    Chk4MainPage()

                    If _arrPages IsNot Nothing AndAlso _arrPages.Count > 0 Then

                        For Each Pagina As CLS_TemplateHeaderPageInfo In _arrPages

                            If Pagina IsNot Nothing Then
                                With Pagina
                                    ' Order 0 marks the main page, which reuses tbpPrincipal
                                    ' instead of adding a tab. Other pages are added in list
                                    ' order, not sorted by Order. If several pages have Order 0,
                                    ' the last one's Id, name and tooltip win.
                                    If .Order = 0 Then
                                        'Carga pagina principal
                                        tbpPrincipal.Tag = .Id
                                        tbpPrincipal.Text = .Name
                                        tbpPrincipal.ToolTipText = .Description
                                    Else
                                        'Para las demás hojas
                                        P = New TabPage

                                        P.Tag = .Id
                                        P.Text = .Name
                                        P.ToolTipText = .Description
                                        P.AllowDrop = True
                                        P.AutoScroll = True
                                        P.ContextMenu = Me.ContextPanelEnca

                                        Me.tbcEncabezado.TabPages.Add(P)

                                        ' Pages built here get the same drag handlers and context
                                        ' menu as the pages ABCPestañas reattaches.
                                        AddHandler P.DragEnter, AddressOf pnlEncabezado_DragEnter
                                        AddHandler P.DragDrop, AddressOf pnlEncabezado_DragDrop

                                    End If
                                End With

                            End If

                        Next

                    End If

                Else
                    MessageBox.Show("No se inicializó correctamente el objeto plantilla")
                End If
            Else
                MessageBox.Show("Su base de datos necesita ser actualizada, favor de consultarlo con su administrador.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        Catch ex As Exception
            '' posibles errores al tabular columnas - tabulacioncontrolid
            MessageBox.Show(String.Format("Error en la función frmConfig_Doc_II.CreaTabPages({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' New, Search, Books and TabPages keep their current state.
    ''' </summary>
    Private Sub deshabilita_ToolbarInicial()
        SaveBarButtonItem.Enabled = False
        CopyBarButtonItem.Enabled = False
        DeleteBarButtonItem.Enabled = False
        Me.ToolBarCampos.Enabled = False
        toolCompControls.Enabled = False
    End Sub

    ''' <summary>
    ''' Copy and Delete are not turned back on here and keep whatever state they had.
    ''' </summary>
    Private Sub habilita_ToolbarInicial()
        SaveBarButtonItem.Enabled = True
        TabPagesBarButtonItem.Enabled = True
        Me.ToolBarCampos.Enabled = True
        toolCompControls.Enabled = True
    End Sub

    Private Sub deshabilita_todoToolbar()
        NewBarButtonItem.Enabled = False
        SaveBarButtonItem.Enabled = False
        SearchBarButtonItem.Enabled = False
        CopyBarButtonItem.Enabled = False
        DeleteBarButtonItem.Enabled = False
        BooksBarButtonItem.Enabled = False
        TabPagesBarButtonItem.Enabled = False
        Me.ToolBarCampos.Enabled = False
        toolCompControls.Enabled = False
    End Sub

    Private Sub txttipodoc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttipodoc.KeyDown
        If e.KeyCode = Keys.F4 Then
            templateHelp()
        ElseIf e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter is consumed and focus moves to the next control, as if Tab had been pressed.
            Me.ProcessTabKey(True)
        End If

    End Sub

    Private Sub txtdescripcion_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdescripcion.KeyDown
        If e.KeyCode = Keys.F4 Then
            templateNameHelp()
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens the same help as F4.
    ''' </summary>
    Private Sub txttipodoc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttipodoc.DoubleClick
        templateHelp()
    End Sub

    Private Sub txtdescripcion_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdescripcion.DoubleClick
        templateNameHelp()
    End Sub

    ''' <summary>
    ''' Enter moves to the next control, as in the other configuration screens.
    ''' </summary>
    Private Sub xEBC100013_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Me.ProcessTabKey(True)
        End If
    End Sub

    ''' <summary>
    ''' F4 on the template key: the template picked in the template help is loaded.
    ''' </summary>
    Private Sub templateHelp()
        Dim iTemplateId As Integer = CLS_BasicHelps.TemplateHelp()
        If iTemplateId > 0 Then
            txttipodoc.Text = iTemplateId.ToString
            Find_doc()
        End If
    End Sub

    ''' <summary>
    ''' F4 on the description: the template help lists the templates by description.
    ''' </summary>
    Private Sub templateNameHelp()
        templateHelp()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancelar.Click
    End Sub

    Private Sub ABCPestañas()

        Try
            If CLS_TEMPLATEENCPAGES.getInternalBookId() > 0 Then

                Chk4MainPage()

                ' The dialog gets the live TabControl, so it can change the tabs directly. The
                ' page list is only taken back when the result is OK.
                Using dlgPaginas As New xEBC460011
                With dlgPaginas
                    .TabControl = Me.tbcEncabezado

                    .PageCollection = _arrPages

                    .ShowDialog()

                    If .DialogResult = DialogResult.OK Then
                        _arrPages = .PageCollection
                    End If

                End With
                End Using

                For Each Pagina As TabPage In Me.tbcEncabezado.TabPages

                    Try
                        ' RemoveHandler on a handler that was never attached does nothing, so
                        ' removing before adding leaves every page with exactly one subscription,
                        ' including pages the dialog just created.
                        RemoveHandler Pagina.DragEnter, AddressOf pnlEncabezado_DragEnter
                        RemoveHandler Pagina.DragDrop, AddressOf pnlEncabezado_DragDrop

                        ' Pages added by the dialog get the header context menu here. An existing
                        ' menu is kept.
                        If Pagina.ContextMenu Is Nothing Then
                            Pagina.ContextMenu = Me.ContextPanelEnca
                        End If

                    Catch ex As Exception
                        MessageBox.Show("no existió el evento")
                    End Try

                    AddHandler Pagina.DragEnter, AddressOf pnlEncabezado_DragEnter
                    AddHandler Pagina.DragDrop, AddressOf pnlEncabezado_DragDrop
                Next
            Else
                MessageBox.Show("No es posible utilizar esta opción debido a que su base de datos necesita actualizarse. Favor de consultarlo con su administrador.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función frmConfig_Doc_II.ABCPestañas({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub borraPlantilla()

        Dim templateId As Integer = 0


        Try

            ' AndAlso makes sure CInt only runs on text that IsNumeric accepts. Text such as
            ' "1e10" passes IsNumeric but overflows CInt, and that error ends in the outer Catch.
            If txttipodoc.Text.Trim <> String.Empty AndAlso IsNumeric(txttipodoc.Text.Trim) AndAlso CInt(txttipodoc.Text.Trim) > 0 Then

                If MessageBox.Show("¿Esta seguro de querer eliminar la plantilla?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    Dim oBookInfo As New CLS_BookInfo
                    With oBookInfo
                        ' The book check reads the id from txttipodoc, but the deletion acts on
                        ' _ActualTemplate, so both have to refer to the same template.
                        .TemplateId = CInt(txttipodoc.Text.Trim)
                    End With

                    Dim oBook As New CLS_Book
                    Dim aoBookInfo As List(Of CLS_BookInfo) = oBook.FindBy(oBookInfo)

                    ' The template is only deleted when no book references it.
                    If aoBookInfo Is Nothing OrElse aoBookInfo.Count = 0 Then
                        If _ActualTemplate IsNot Nothing Then
                            _ActualTemplate.DeleteLogic()
                            MessageBox.Show("Plantilla borrada correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            txttipodoc.Text = ""
                            txtdescripcion.Text = ""
                            ' The reset runs after the text boxes are cleared, so the screen
                            ' returns to an empty new-template state with one main page.
                            QuitaLabels2()
                            txttipodoc.Focus()
                            habilita_ToolbarInicial()
                        Else
                            MessageBox.Show("No se ha especificado que plantilla desea borrar.")
                        End If
                    Else
                        If aoBookInfo IsNot Nothing AndAlso aoBookInfo.Count > 0 Then
                            ' Only the first book found is named, even when several use the
                            ' template.
                            MessageBox.Show(String.Format("El book [{0}] usa esta plantilla y está activo, primero debe borrar el book en configuración de books.", aoBookInfo(0).Name.Trim), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If
            Else
                MessageBox.Show("Debe seleccionar una plantilla.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txttipodoc.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función borraPlantilla(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ValidaAyudasMultiples()
        Try

            Dim objt_Cls_tab_est As CLS_TAB_EST

            For Each TabPagina As TabPage In tbcEncabezado.TabPages

                For Each objetoctroles As Control In TabPagina.Controls

                    ' The exact type comparison skips subclasses of CLS_Controles. Only controls
                    ' placed directly on a tab page are examined, not nested ones.
                    If GetType(CLS_Controles).Equals(objetoctroles.GetType) AndAlso CType(objetoctroles, CLS_Controles).Multiple = "1" AndAlso
                     CType(objetoctroles, CLS_Controles).Configuracion > 0 Then

                        objt_Cls_tab_est = New CLS_TAB_EST(CType(objetoctroles, CLS_Controles).Configuracion)

                        ' A BLQMULTI of 0 creates a help block. Any other value checks the
                        ' existing template for help.
                        If (objt_Cls_tab_est.BLQMULTI = 0) Then
                            CreaBloqueAyuda(objt_Cls_tab_est)
                        Else
                            chkTemplateforHelp(objt_Cls_tab_est)
                        End If

                    End If

                Next
            Next

            ' This walks the current TableStyle1. After QuitaLabels2 that is a new style with no
            ' columns.
            For Each columnas As DataGridColumnStyle In TableStyle1.GridColumnStyles
                If GetType(CLS_TextBoxColumn).Equals(columnas.GetType) Then

                    If CType(columnas, CLS_TextBoxColumn).Multiple = "1" AndAlso CType(columnas, CLS_TextBoxColumn).Configuracion > 0 Then

                        objt_Cls_tab_est = New CLS_TAB_EST(CType(columnas, CLS_TextBoxColumn).Configuracion)

                        If objt_Cls_tab_est.BLQMULTI = 0 Then
                            CreaBloqueAyuda(objt_Cls_tab_est)
                        Else
                            chkTemplateforHelp(objt_Cls_tab_est)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la funcíón ValidaAyudasMultiples({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class

End Namespace
