' Loads a document template's configuration from the database into the form's dataset, rebuilds
' the header tab pages and field controls from it, and writes edits back. Find_doc fills the
' dsConfDoc tables "TipoDoc", "Claves", "Datos" and "Numeros" through the DAConfDoc, DAClave,
' DATexto and DANumero adapters. It also sets the shared flags modificar, esVista_ and
' PlantillaPadre_, sets the toolbar state and caches the Excel import configuration. Each toolbar
' handler clears bEnableEvents while it runs and hands off to a worker such as Guardar. Guardar
' relies on what Find_doc left: with modificar set it saves _ActualTemplate and calls
' UpdateCampos, otherwise it calls Agregar. After a successful save the form is reset, so Find_doc
' must run again before the next update.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA
Imports System.Windows.Forms

Namespace eBook.Forms
Partial Public Class xEBC100013

    ''' <summary>
    ''' Template object for the key typed in txttipodoc. Find_doc creates it only when a key is
    ''' given, and New and a successful save set it back to Nothing. Guardar saves the
    ''' template-level data (description, panel height, pages, complementary grids) only when it is
    ''' not Nothing.
    ''' </summary>
    Private _ActualTemplate As CoreFoundation.eBook.BusinessLayer.CLS_Template
    ''' <summary>
    ''' Page list assigned to _ActualTemplate.Pages when an existing template is saved.
    ''' </summary>
    Private _arrPages As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo)

#Region "Variables"
#End Region

#Region "Funciones propias"

    ''' <summary>
    ''' Excel import settings read by Find_doc for non-view templates. When a save takes the insert
    ''' path, Guardar copies dtCommonConfig and dtImportConfig onto the new key, so they carry
    ''' whatever the last Find_doc call loaded.
    ''' </summary>
    Private dtCommonConfig As DataTable
    Private dtImportConfig As DataTable

#Region " FIND_DOC "
    Private Sub Find_doc()
        '//Esta función busca el documento.
        lblEstatus.Text = "Buscando plantilla..."
        lblEstatus.Visible = True
        Application.DoEvents()

        ' DataAdapter.Fill appends rows into existing tables, so both are cleared first; otherwise
        ' rows of the previously loaded template would stay next to the new ones.
        dtNOMBRES.Clear()
        dsConfDoc.Clear()

        ' An empty key queries CVE_DOC = 0; when no row has that key, the not-found branch further
        ' down blanks the form. A non-numeric key makes the CType in the Else branch throw before
        ' the Try, so that error reaches the caller.
        If txttipodoc.Text.Trim = String.Empty Then
            'Se accesó desde Clave Plantilla
            CType(DAConfDoc, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT * FROM dbCONF_DOC WHERE ESTATUS<>'D' AND CVE_DOC = 0"
        Else
            'Se accesó desde F4 Descripción
            CType(DAConfDoc, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT * FROM dbCONF_DOC WHERE ESTATUS<>'D' AND CVE_DOC = " & CType(txttipodoc.Text, Integer)
            _ActualTemplate = New CoreFoundation.eBook.BusinessLayer.CLS_Template(CType(txttipodoc.Text, Integer))
        End If

        Try
            ' Fill creates the "TipoDoc" table on the first call; every later lookup in this
            ' method and in Guardar reads only its first row.
            CType(DAConfDoc, CLS_SQL_DATA).DataAdapter.Fill(dsConfDoc, "TipoDoc")

            ' Rows.Count is used as a Boolean here, so any count other than zero counts as found.
            If dsConfDoc.Tables("TipoDoc").Rows.Count Then

                modificar = True

                txtdescripcion.Text = dsConfDoc.Tables("TipoDoc").Rows(0).Item("DESC_DOC").trim
                tbcEncabezado.Height = CType(dsConfDoc.Tables("TipoDoc").Rows(0).Item("ALTO_PNLENC"), Integer)

                ' esVista_ is only derived from the row while it is False, so a True value set
                ' before the call is kept. Example: PLANTILLAPADRE = 12 gives esVista_ True and
                ' PlantillaPadre_ 12, while DBNull or 0 gives False and 0.
                If Not esVista_ Then
                    If Not IsDBNull(dsConfDoc.Tables("TipoDoc").Rows(0).Item("PLANTILLAPADRE")) AndAlso dsConfDoc.Tables("TipoDoc").Rows(0).Item("PLANTILLAPADRE") > 0 Then
                        esVista_ = True
                    Else
                        esVista_ = False
                    End If
                End If


                ' PlantillaPadre_ is refreshed from the row whether or not esVista_ was already
                ' set.
                If Not IsDBNull(dsConfDoc.Tables("TipoDoc").Rows(0).Item("PLANTILLAPADRE")) AndAlso dsConfDoc.Tables("TipoDoc").Rows(0).Item("PLANTILLAPADRE") > 0 Then
                    PlantillaPadre_ = CType(dsConfDoc.Tables("TipoDoc").Rows(0).Item("PLANTILLAPADRE"), Integer)
                Else
                    PlantillaPadre_ = 0
                End If

                ChecaSiEsVirtual(dsConfDoc.Tables("TipoDoc").Rows(0).Item("CVE_DOC"))

                ' The three child tables are filled by the same CVE_DOC into dsConfDoc.
                ' UpdateCampos writes "Datos", "Claves" and "Numeros" back through these same
                ' adapters, so each table must stay paired with its adapter.
                CType(DAClave, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT * FROM dbDOC_CVE02 WHERE CVE_DOC = " & CInt(dsConfDoc.Tables("TipoDoc").Rows(0).Item("CVE_DOC"))
                CType(DAClave, CLS_SQL_DATA).DataAdapter.Fill(dsConfDoc, "Claves")

                CType(DATexto, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT * FROM dbDOC_GRL01 WHERE CVE_DOC = " & CInt(dsConfDoc.Tables("TipoDoc").Rows(0).Item("CVE_DOC"))
                CType(DATexto, CLS_SQL_DATA).DataAdapter.Fill(dsConfDoc, "Datos")

                CType(DANumero, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT * FROM dbDOC_NUM03 WHERE CVE_DOC = " & CInt(dsConfDoc.Tables("TipoDoc").Rows(0).Item("CVE_DOC"))
                CType(DANumero, CLS_SQL_DATA).DataAdapter.Fill(dsConfDoc, "Numeros")

                ' Existing controls are removed before CreaTabPages and CreaLabels rebuild them;
                ' for views the list view items are left in place.
                QuitaLabels()
                If Not esVista_ Then
                    QuitaListViewItems()
                End If
                ' For a new view (vistaNueva_) the tab pages are not rebuilt; every other case
                ' rebuilds them from the key in txttipodoc, which is the key the query used.
                If esVista_ Then
                    If vistaNueva_ Then
                    Else
                        CreaTabPages(CType(txttipodoc.Text, Integer))
                    End If
                Else
                    CreaTabPages(CType(txttipodoc.Text, Integer))
                End If

                ' A new view is then treated as an insert: modificar becomes False, so Guardar
                ' calls Agregar instead of updating the loaded template.
                If vistaNueva_ Then
                    modificar = Not vistaNueva_
                End If

                'Añade labels y textboxes para cada control configurado
                CreaLabels()

                LoadComplementaryControls(txttipodoc.Text.Trim)

                If Not esVista_ Then
                    ' Virtual templates also get the CAMPOS button and the field list, and
                    ' ChecaItemsyaExistan is run against lsvCampos.
                    If esVirtual_ Then
                        btnPlantilla.Text = "CAMPOS"
                        btnPlantilla.Visible = True
                        CamposVirtual(txttipodoc.Text.Trim)
                        lsvCampos.Visible = True
                        ChecaItemsyaExistan(lsvCampos)
                    End If

                    ' Every button is enabled first, and Save is then overridden. Delete copies
                    ' Save's final state, so the two are always on or off together.
                    habilita_ToolbarInicial()
                    NewBarButtonItem.Enabled = True
                    SaveBarButtonItem.Enabled = True
                    SearchBarButtonItem.Enabled = True
                    CopyBarButtonItem.Enabled = True
                    DeleteBarButtonItem.Enabled = True
                    BooksBarButtonItem.Enabled = True
                    TabPagesBarButtonItem.Enabled = True

                    'VALIDACION PARA LA COMBINACION DE UNA PLANTILLA DADA DE ALTA EN EL SISTEMA SE CORE
                    If (esBookInterno(dsConfDoc.Tables("TipoDoc").Rows(0).Item("CVE_DOC")) Or esBookExterno()) Then
                        SaveBarButtonItem.Enabled = False
                    Else
                        SaveBarButtonItem.Enabled = True
                    End If

                    DeleteBarButtonItem.Enabled = SaveBarButtonItem.Enabled

                Else
                    ' A view leaves only Save active.
                    deshabilita_todoToolbar()
                    SaveBarButtonItem.Enabled = True
                End If

                If Not esVista_ Then
                    ' Cached here for Guardar's insert path; views skip this, which leaves
                    ' whatever was cached before.
                    dtCommonConfig = CoreFoundation.eBook.CLS_CONFIGIMPORTEXCEL.getConfigTable2(txttipodoc.Text)
                    dtImportConfig = CoreFoundation.eBook.BusinessLayer.CLS_EXCEL_IMPORT_CNF.getConfigInfo(txttipodoc.Text)
                End If
            Else
                ' Not found: with modificar False, a later Save inserts a new template instead of
                ' updating one.
                txtdescripcion.Text = ""
                modificar = False
                deshabilita_ToolbarInicial()
            End If

            lblEstatus.Visible = False
            Application.DoEvents()

        Catch ex As Exception
            ' ex.TargetSite names the method where the exception arose, which may be inside the
            ' data layer rather than Find_doc.
            MessageBox.Show(String.Format("Error en la función {0}: {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#End Region


#Region "DevExpress"
    Private Sub NewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewBarButtonItem.ItemClick
        ' bEnableEvents serves as a busy flag: it is cleared for the handler's duration and
        ' restored in Finally. A second click that arrives while Guardar pumps messages through
        ' DoEvents is therefore ignored.
        If Me.bEnableEvents = True Then

            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            Try
                txttipodoc.Enabled = True 'Clave Documento
                txttipodoc.Text = ""
                txtdescripcion.Text = "" 'Descripción Documento
                ' With _ActualTemplate set to Nothing, a later update skips the template-level
                ' save until Find_doc loads a template again.
                _ActualTemplate = Nothing
                Plantilla_ = 0

                QuitaLabels2()
                txttipodoc.Focus() 'Nos lleva al control Clave Documento
                ' ProcessTabKey moves focus off txttipodoc so it can be disabled without holding
                ' focus.
                ProcessTabKey(True)
                txttipodoc.Enabled = False


                habilita_ToolbarInicial()

            Catch ex As Exception
                MessageBox.Show(String.Format("NewBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")

                Me.bEnableEvents = True

                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If Me.bEnableEvents = True Then

            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            Try
                Guardar()

            Catch ex As Exception
                MessageBox.Show(String.Format("SaveBarButtonItem_ItemClick: {0}", ex.Message))
            Finally

                Me.SetProgramMessage("")

                Me.bEnableEvents = True

                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        If Me.bEnableEvents = True Then

            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            Try
                Dim dtPlantillas As DataTable
                Dim data As DataRow
                txttipodoc.Enabled = True
                ' ayudaF4x_ lists DESC_DOC and CVE_DOC, and the chosen row's key is written into
                ' txttipodoc. If nothing is chosen (Nothing returned), the key box keeps its
                ' previous text.
                dtPlantillas = CoreFoundation.eBook.CLS_PLANTILLA.GetAllDescPlantillas()
                If dtPlantillas IsNot Nothing AndAlso dtPlantillas.Rows.Count > 0 Then
                    data = LORVAVEX.EVRERA.Funciones.ayudaF4x_(dtPlantillas, "", "Ayuda de Plantillas", "DESC_DOC", "Descripción", "CVE_DOC", "Cve Doc.", "", "", "", "")
                    If data IsNot Nothing Then
                        txttipodoc.Text = data("CVE_DOC")
                    End If
                    ' Focusing the key box and then the description box moves focus through
                    ' txttipodoc after its text has changed.
                    txttipodoc.Focus()
                    txtdescripcion.Focus()
                Else
                    MessageBox.Show("No existen datos para ser desplegados.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("SearchBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")

                Me.bEnableEvents = True

                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If Me.bEnableEvents = True Then

            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            Try
                borraPlantilla()

            Catch ex As Exception
                MessageBox.Show(String.Format("DeleteBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")

                Me.bEnableEvents = True

                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub CopyBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles CopyBarButtonItem.ItemClick
        If Me.bEnableEvents = True Then

            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            Try
                PrepareForCopyTemplate()

            Catch ex As Exception
                MessageBox.Show(String.Format("CopyBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")

                Me.bEnableEvents = True

                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BooksBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BooksBarButtonItem.ItemClick
        If Me.bEnableEvents = True Then

            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            Try
                Dim xFrm As New xEBC120013
                ' A form shown with ShowDialog is not disposed when it closes, hence the explicit
                ' Dispose.
                xFrm.ShowDialog()
                xFrm.Dispose()

            Catch ex As Exception
                MessageBox.Show(String.Format("BooksBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")

                Me.bEnableEvents = True

                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub TabPagesBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles TabPagesBarButtonItem.ItemClick
        If Me.bEnableEvents = True Then

            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            Try
                ABCPestañas()

            Catch ex As Exception
                MessageBox.Show(String.Format("TabPagesBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")

                Me.bEnableEvents = True

                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region

#Region "Save"

    ''' <summary>
    ''' Runs in a fixed order: build the derived fields, validate, then update or insert, then reset
    ''' the form. Each failed validation uses Exit Try, which jumps to Finally, so nothing is
    ''' written to the database.
    ''' </summary>
    Private Sub Guardar()
        Dim existeNombre As String
        Dim nombreBook As String = ""
        Dim claveNueva As Integer = 0

        Try
            Me.Cursor = Cursors.WaitCursor
            lblEstatus.Visible = True

            If Not esVista_ Then
                ' createTotalFields and CreateMultipleSelectionFields run before validation, so
                ' the fields they add are included in the duplicate-name and base-field checks.
                createTotalFields()
                CreateMultipleSelectionFields()
            End If

            lblEstatus.Text = "Ejecutando validaciones..."
            Application.DoEvents()

            'Verifica si el usuario ingresó un nombre para la plantilla.
            If txtdescripcion.Text = "" Then
                MessageBox.Show("Debe establecer un nombre para la plantilla", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtdescripcion.Focus()
                Exit Try
            Else
                'Revisar que el template no exista en la BD, pero solo si se creará un nuevo template
                If Not modificar AndAlso CoreFoundation.eBook.CLS_PLANTILLA.chkIfTemplateExists(txtdescripcion.Text.Trim) Then
                    MessageBox.Show("El nombre de la plantilla ya existe, favor de elegir otro nombre.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtdescripcion.Focus()
                    Exit Try
                End If
            End If

            ' Only the first tab page is checked; fields on other pages don't satisfy this rule.
            If tbcEncabezado.TabPages(0).Controls.Count = 0 Then
                MessageBox.Show("Al menos un campo es requerido en la parte de encabezado, de la página principal", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End If

            ' Returns the first name used by two fields, or an empty string when every name is
            ' unique.
            existeNombre = ValidaNombresDuplicados()

            If Not existeNombre = String.Empty Then
                MessageBox.Show(String.Format("El nombre {0} está siendo utilizado para 2 campos, favor de cambiarlos.", existeNombre), "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End If

            'Validacion de clave básica
            If Not ValidaCamposBase() Then
                Exit Try
            End If

            ValidaAyudasMultiples()

            ' When the scroll position is not zero, child Location values are shifted by that
            ' offset. Example: scrolled down 120 px, a control placed at y = 300 reports 180, and
            ' UpdateCampos would store 180. Resetting the scroll first makes the stored
            ' coordinates absolute.
            tbpPrincipal.VerticalScroll.Value = 0
            tbpPrincipal.HorizontalScroll.Value = 0

            If modificar Then
                '---BUSCAR Y AGREGAR LOS CONTROLES DE TIPO DIFERENTE A TEXTBOX (COMPLEMENTARYDATAGRIDVIEW, COMPLEMENTARYLABELS) -----
                lblEstatus.Text = "Actualizando configuración..."
                Application.DoEvents()
                'crear o actualizar configuración

                If Not _ActualTemplate Is Nothing Then
                    _ActualTemplate.Description = txtdescripcion.Text
                    _ActualTemplate.PnlHeight = tbcEncabezado.Height()
                    _ActualTemplate.Pages = _arrPages
                    ' The configuration of every complementary grid on every page is appended to
                    ' the template's list before Save.
                    For Each tbpage As TabPage In Me.tbcEncabezado.TabPages
                        For Each ctrl As Control In tbpage.Controls
                            If GetType(CTRL_ComplementaryDataGridView).Equals(ctrl.GetType) Then
                                If _ActualTemplate.ComplementaryControls Is Nothing Then
                                    _ActualTemplate.ComplementaryControls = New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo)
                                End If
                                _ActualTemplate.ComplementaryControls.Add(CType(ctrl, CTRL_ComplementaryDataGridView).ControlConfig)
                            End If
                        Next
                    Next

                    Dim pr As Integer = _ActualTemplate.Save()
                End If
                lblEstatus.Text = "Actualizando controles..."
                Application.DoEvents()


                ' The key comes from the loaded "TipoDoc" row, so the update path needs Find_doc's
                ' data. An empty table throws here, and the Catch below reports it.
                UpdateCampos(CType(dsConfDoc.Tables("TipoDoc").Rows(0).Item("CVE_DOC"), Integer))
                lblEstatus.Text = "Ejecutando cambios en el book..."
                Application.DoEvents()

                If Not esVista_ Then
                    ' The book's table columns are altered only for non-view templates, and only
                    ' after the field rows have been written.
                    AlterTableFields()
                End If

                MessageBox.Show("El documento fue grabado exitosamente", "Documento Guardado", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Agregar returns the new template key, and the cached import settings are copied
                ' onto that key.
                claveNueva = Agregar()
                CoreFoundation.eBook.CLS_CONFIGIMPORTEXCEL.replaceConfigInfo(claveNueva, dtCommonConfig)
                CoreFoundation.eBook.BusinessLayer.CLS_EXCEL_IMPORT_CNF.replaceConfigInfo(claveNueva, dtImportConfig)
                MessageBox.Show("Documento grabado exitosamente con clave " & claveNueva, "Documento Guardado", MessageBoxButtons.OK, MessageBoxIcon.Information)
                nombreBook = txtdescripcion.Text.Trim
            End If

            lblEstatus.Visible = False
            Application.DoEvents()

            ' The key box, description, dataset, template object and controls are all reset, so
            ' the next action starts from an unloaded form.
            txttipodoc.Enabled = True
            txttipodoc.Text = ""
            txtdescripcion.Text = ""
            dsConfDoc.Clear()
            txttipodoc.Focus()

            _ActualTemplate = Nothing

            QuitaLabels()

            deshabilita_ToolbarInicial()

            ' If the form was opened with ShowDialog, setting DialogResult closes it once this
            ' call chain returns.
            DialogResult = DialogResult.OK

            ' The book-creation prompt appears only for a non-view, non-virtual template just
            ' inserted with a positive key and a non-empty name. A virtual template or a view
            ' disposes the form instead.
            If Not esVista_ Then
                If Not esVirtual_ Then
                    If Not modificar Then
                        If claveNueva > 0 Then
                            If Not nombreBook = String.Empty Then
                                If MessageBox.Show("¿Desea crear el book para esta plantilla?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                    ' The book form receives the new template's name and key, so
                                    ' the book is created for this template.
                                    Dim xFrm706 As New EC200020()
                                    xFrm706.Book_Description = nombreBook
                                    xFrm706.txtNomBloq.Text = nombreBook
                                    xFrm706.TemplateId = claveNueva
                                    xFrm706.ShowDialog()
                                    xFrm706.Dispose()
                                End If
                            End If
                        End If
                    End If
                Else
                    Me.Dispose()
                End If
            Else
                Me.Dispose()
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función Guardar({0}): {1}", ex.TargetSite.Name.Trim, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            lblEstatus.Visible = False
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub
#End Region

#Region "Update"
    ''' <summary>
    ''' Writes the edited field data back in two stages. First it pushes the pending row changes of
    ''' "Datos", "Claves" and "Numeros" through their adapters. Then it stores each header control
    ''' and each grid column style under template key dato.
    ''' </summary>
    Private Sub UpdateCampos(ByVal dato As Integer)
        Dim conFileMgr As New CLS_DATA(BookConnectionString)
        Dim pagina As Integer = 0


        Try
            '---modificar instrucción ---
            Try
                CType(DATexto, CLS_SQL_DATA).DataAdapter.Update(dsConfDoc.Tables("Datos")) '   Update

                'Tambien actualizamos los nombres de los campos editables (Claves, Números)
                CType(DAClave, CLS_SQL_DATA).DataAdapter.Update(dsConfDoc.Tables("Claves"))
                CType(DANumero, CLS_SQL_DATA).DataAdapter.Update(dsConfDoc.Tables("Numeros"))

            Catch ex As Exception
                ' Answering No turns the failure into an OperationCanceledException. The outer
                ' handler rethrows it without asking again, and Guardar's Catch then shows it.
                If MessageBox.Show("Error 08: " & ex.Message & " ¿Desea continuar? ", "Error", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                    Throw New OperationCanceledException(ex.Message, ex)
                End If
            End Try

            ' pagina is the 0-based tab index and goes up by one per page, so a control on the
            ' third tab gets PageIndex 2.
            For Each tbPage As TabPage In Me.tbcEncabezado.TabPages
                For Each ctrl As Control In tbPage.Controls
                    ' The exact type is matched with GetType().Equals, so a subclass of these
                    ' control types is matched by none of the branches and is skipped.
                    If GetType(CLS_Controles).Equals(ctrl.GetType) Then
                        With CType(ctrl, CLS_Controles)
                            .ID_Plantilla = dato
                            .PAGEINDEX = pagina
                            ' ID_Datos = 0 marks a field not yet stored, which is inserted only
                            ' when its name is not blank; any other value updates the stored row.
                            If .ID_Datos = 0 Then
                                'Este updateo se hace sólo si el nombre no está vacío
                                If Not .Nombre.Trim = String.Empty Then
                                    .Insert()
                                End If
                            Else
                                .Update_()
                            End If
                        End With
                    ElseIf GetType(CTRL_ComplementaryDataGridView).Equals(ctrl.GetType) Then
                        With CType(ctrl, CTRL_ComplementaryDataGridView).ControlConfig
                            ' Location and size are narrowed to Short. Under VB's default overflow
                            ' checking, a value above 32767 throws OverflowException, which the
                            ' outer handler reports.
                            .CoordX = CType(ctrl.Location.X, Short)
                            .CoordY = CType(ctrl.Location.Y, Short)
                            .ControlType = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.DataGrid
                            .Height = CType(ctrl.Height, Short)
                            .Name = ctrl.Name
                            .PageIndex = CType(pagina, Short)
                            .TemplateId = dato
                        End With
                        ' A new CLS_ComplementaryTemplateControls instance saves each control's
                        ' configuration, which carries the template key and page set just above.
                        With New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ComplementaryTemplateControls()
                            .Save(CType(ctrl, CTRL_ComplementaryDataGridView).ControlConfig)
                        End With
                    ElseIf GetType(Controls.CTRL_ComplementaryLabelXtraUserControl).Equals(ctrl.GetType) Then
                        With CType(ctrl, Controls.CTRL_ComplementaryLabelXtraUserControl).ControlConfig
                            .CoordX = CType(ctrl.Location.X, Short)
                            .CoordY = CType(ctrl.Location.Y, Short)
                            .ControlType = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Label
                            .Height = CType(ctrl.Height, Short)
                            .Width = CType(ctrl.Width, Short)
                            .Name = ctrl.Name
                            .Caption = CType(ctrl, Controls.CTRL_ComplementaryLabelXtraUserControl).LabelControl.Text
                            .PageIndex = CType(pagina, Short)
                            .TemplateId = dato
                        End With
                        With New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ComplementaryTemplateControls()
                            .Save(CType(ctrl, Controls.CTRL_ComplementaryLabelXtraUserControl).ControlConfig)
                        End With
                    End If
                Next

                pagina = pagina + 1

            Next

            ' Every entry in GridColumnStyles is cast to CLS_TextBoxColumn; an entry of another
            ' type throws InvalidCastException into the outer handler. Unlike header controls,
            ' ID_Plantilla is set only on the insert path.
            For Each dgvTS As Object In Me.TableStyle1.GridColumnStyles
                With CType(dgvTS, CLS_TextBoxColumn)
                    If .ID_Datos = 0 Then
                        .ID_Plantilla = dato
                        'Este updateo se hace sólo si el nombre no está vacío
                        If Not .Nombre.Trim = String.Empty Then
                            .Insert_()
                        End If
                    Else
                        .Update_()
                    End If
                End With
            Next

        Catch ex As OperationCanceledException
            ' Rethrown as is, so the user who already chose No is not asked a second time.
            Throw
        Catch ex As Exception
            ' Answering Yes swallows the error: the remaining controls and columns after the
            ' failing one are not saved, and Guardar goes on to report success.
            If MessageBox.Show(String.Format("Error 07: {0} ¿Desea continuar?", ex.Message), "Error", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                Throw
            End If
        End Try

    End Sub

#End Region

End Class
End Namespace
